Namespace MailViewerVBNET

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class ListForm
        Inherits System.Windows.Forms.Form

        'Form overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        Friend WithEvents AxMailboxViewer1 As AxTELMETIA.AxMailboxViewer
        Friend WithEvents AxFoldersTree1 As AxTELMETIA.AxFoldersTree
        Friend WithEvents AxMessagesList1 As AxTELMETIA.AxMessagesList
        Friend WithEvents AxMessageBrowser1 As AxTELMETIA.AxMessageBrowser

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.AxMailboxViewer1 = New AxTELMETIA.AxMailboxViewer()
            Me.AxFoldersTree1 = New AxTELMETIA.AxFoldersTree()
            Me.AxMessagesList1 = New AxTELMETIA.AxMessagesList()
            Me.AxMessageBrowser1 = New AxTELMETIA.AxMessageBrowser()
            CType(Me.AxMailboxViewer1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.AxFoldersTree1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.AxMessagesList1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.AxMessageBrowser1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'AxMailboxViewer1
            '
            Me.AxMailboxViewer1.Location = New System.Drawing.Point(8, 8)
            Me.AxMailboxViewer1.Name = "AxMailboxViewer1"
            Me.AxMailboxViewer1.Size = New System.Drawing.Size(240, 480)
            Me.AxMailboxViewer1.TabIndex = 0
            '
            'AxFoldersTree1
            '
            Me.AxFoldersTree1.Location = New System.Drawing.Point(256, 8)
            Me.AxFoldersTree1.Name = "AxFoldersTree1"
            Me.AxFoldersTree1.Size = New System.Drawing.Size(200, 480)
            Me.AxFoldersTree1.TabIndex = 1
            '
            'AxMessagesList1
            '
            Me.AxMessagesList1.Location = New System.Drawing.Point(464, 8)
            Me.AxMessagesList1.Name = "AxMessagesList1"
            Me.AxMessagesList1.Size = New System.Drawing.Size(280, 480)
            Me.AxMessagesList1.TabIndex = 2
            '
            'AxMessageBrowser1
            '
            Me.AxMessageBrowser1.Location = New System.Drawing.Point(752, 8)
            Me.AxMessageBrowser1.Name = "AxMessageBrowser1"
            Me.AxMessageBrowser1.Size = New System.Drawing.Size(320, 480)
            Me.AxMessageBrowser1.TabIndex = 3
            '
            'ListForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(1080, 496)
            Me.Controls.Add(Me.AxMailboxViewer1)
            Me.Controls.Add(Me.AxFoldersTree1)
            Me.Controls.Add(Me.AxMessagesList1)
            Me.Controls.Add(Me.AxMessageBrowser1)
            Me.Name = "ListForm"
            Me.Text = "Mail Viewer"
            CType(Me.AxMailboxViewer1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.AxFoldersTree1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.AxMessagesList1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.AxMessageBrowser1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

    End Class

End Namespace

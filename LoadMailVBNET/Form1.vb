''' <summary>
''' Lists the mailboxes the Engine library reports, opens the chosen one, shows its folders as a
''' tree, and imports a message file into the selected folder. On load the registration key is set
''' and the mailbox list text is split into list items. Every Engine call after that depends on
''' MailboxHandle, which OpenSelectedMailbox replaces after closing the earlier mailbox. Tree nodes
''' keep folder ids in their Tag, and GetFolderIndex turns an id back into the index that
''' CreateMailFromFile takes.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' Starts at zero, below the 3840 threshold the code uses to decide whether a mailbox is open.
    ''' </summary>
    Private MailboxHandle As Integer


    <System.STAThread()> Shared Sub Main()
        System.Windows.Forms.Application.Run(My.Forms.Form1)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        System.Windows.Forms.Application.Exit()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim RegName As String = "YOUR-REGISTRATION-KEY"
        ' Any exception from registering ends the application before the mailbox list is read.
        Try
            Engine.SetRegisterKey(RegName)
        Catch
            MessageBox.Show("WARNING: This application need 'Engine.dll' for execute. Please visit our web site for details: http://melvatia-software.com")
            Application.Exit()
            Exit Sub
        End Try



        ' GetAllMailboxes fills this 4016-capacity buffer with mailbox names ended by line breaks.
        Dim Mailboxes As New System.Text.StringBuilder(4016)
        Engine.GetAllMailboxes(Mailboxes)
        Dim MailboxName As String
        MailboxName = ""
        ' LF is skipped and each CR ends a name, so "A\r\nB\r\n" gives the items A and B. An empty
        ' string equals Nothing in VB, so repeated line breaks add no blank items.
        For Idx As Integer = 0 To Mailboxes.Length() - 1
            If Mailboxes(Idx) = Chr(10) Then
            ElseIf Mailboxes(Idx) = Chr(13) Then
                If MailboxName <> Nothing Then
                    ListBox1.Items.Add(MailboxName)
                    MailboxName = ""
                End If
            Else
                MailboxName = MailboxName & Mailboxes(Idx)
            End If
        Next

        ' Preselects the first mailbox so the open button works without a click.
        If ListBox1.Items.Count > 0 Then
            ListBox1.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Searches the tree under ParentNode depth first for the node whose Tag equals the folder's
    ''' ParentId, adds Node there and returns True at the first match. If no match is found, it
    ''' returns False and the folder is left out, so a parent must be listed before its children.
    ''' </summary>
    Private Function FindParent(ByVal ParentNode As TreeNode, ByVal Node As TreeNode, ByVal FolderProp As Engine.TFolderProp) As Boolean
        FindParent = False
        If FolderProp.ParentId = ParentNode.Tag Then
            If FolderProp.MailCount > 0 Then
                Node.Text = FolderProp.Name & " (" & FolderProp.MailCount.ToString() & ")"
            Else
                Node.Text = FolderProp.Name
            End If
            Node.Tag = FolderProp.Id
            ParentNode.Nodes.Add(Node)
            FindParent = True
        Else
            For idx As Integer = 0 To ParentNode.Nodes.Count - 1
                FindParent = FindParent(ParentNode.Nodes(idx), Node, FolderProp)
                If FindParent Then Exit For
            Next
        End If
    End Function

    ''' <summary>
    ''' Scans all folders of the open mailbox for the given id and returns its Index, or -1 when
    ''' none matches.
    ''' </summary>
    Private Function GetFolderIndex(ByVal FolderId As Integer) As Integer
        Dim FolderProp As Engine.TFolderProp
        GetFolderIndex = -1
        For FolderIdx As Integer = 0 To Engine.GetFolderCount(MailboxHandle) - 1
            Engine.GetFolderProp(MailboxHandle, FolderIdx, FolderProp)
            If FolderProp.Id = FolderId Then
                GetFolderIndex = FolderProp.Index
                Exit For
            End If
        Next

    End Function

    Private Sub OpenSelectedMailbox()
        If ListBox1.SelectedIndex = -1 Then
            Exit Sub
        End If

        ' The mailbox opened before is closed first, so its handle is not lost.
        If MailboxHandle >= 3840 Then
            Engine.CloseMailbox(MailboxHandle)
        End If
        MailboxHandle = Engine.OpenMailboxEx(CStr(ListBox1.Items(ListBox1.SelectedIndex)), 255)
        ' Handles below 3840 are treated as failure, and the old tree is left in place.
        If MailboxHandle < 3840 Then
            MessageBox.Show("Selected mailbox can't be open for write.")
            Exit Sub
        End If
        TreeView1.Nodes.Clear()
        For FolderIdx As Integer = 0 To Engine.GetFolderCount(MailboxHandle) - 1
            Dim FolderProp As Engine.TFolderProp
            Engine.GetFolderProp(MailboxHandle, FolderIdx, FolderProp)
            Dim TreeNode As New TreeNode()
            ' A ParentId of 0 marks a top-level folder.
            If FolderProp.ParentId = 0 Then
                If FolderProp.MailCount > 0 Then
                    TreeNode.Text = FolderProp.Name & " (" & FolderProp.MailCount.ToString() & ")"
                Else
                    TreeNode.Text = FolderProp.Name
                End If
                TreeNode.Tag = FolderProp.Id
                TreeView1.Nodes.Add(TreeNode)
            Else
                ' Tries each root in turn until one subtree accepts the folder.
                For ParentIdx As Integer = 0 To TreeView1.Nodes.Count - 1
                    If FindParent(TreeView1.Nodes(ParentIdx), TreeNode, FolderProp) = True Then
                        Exit For
                    End If
                Next
            End If
        Next
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        OpenSelectedMailbox()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Try
                ' Any exception, including one from having no folder selected, is reported and the
                ' mailbox is still reopened.
                Dim Code As Integer = Engine.CreateMailFromFile(MailboxHandle, GetFolderIndex(TreeView1.SelectedNode.Tag), OpenFileDialog1.FileName)
                ' A nonzero return is an error code, shown as is.
                If Code <> 0 Then
                    MessageBox.Show("Mail message load problem, code: " & Code.ToString())
                End If
            Catch Ex As Exception
                MessageBox.Show("Mail message load problem: " & Ex.Message)
            End Try

            ' Reopening closes the mailbox and rebuilds the tree so the message counts include the
            ' new message.
            OpenSelectedMailbox()
        End If

    End Sub

End Class

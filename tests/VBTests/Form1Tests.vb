''' <summary>
''' Runs LoadMailVBNET.Form1 end to end on a private copy of the sample mailboxes. The test copies
''' the sample tree to a new temp folder and sets ENGINE_MAILBOXES to it in this process before
''' creating the form. It then checks the mailbox list and opens the first mailbox with Button2.
''' Next it checks the folder nodes with their counts, selects Sent, and adds a new .eml through
''' Button1 and the open-file dialog. The Folder helper does all node lookups, and AnswerFileDialog
''' must be armed before Button1 is clicked.
''' </summary>
Public Class Form1Tests

    Private Shared Function Folder(ByVal Nodes As TreeNodeCollection, ByVal Text As String) As TreeNode
        ' Only direct children are searched; SingleOrDefault throws on two matches and gives
        ' Nothing on none.
        Folder = Nodes.Cast(Of TreeNode)().SingleOrDefault(Function(Node) Node.Text = Text)
        Assert.True(Folder IsNot Nothing, "no folder " & Text)
    End Function

    ''' <summary>
    ''' Answers the program's open-file dialog, once it is shown, with the given file.
    ''' </summary>
    Private Shared Sub AnswerFileDialog(ByVal Owner As Form, ByVal FileName As String)
        ' A Windows Forms timer ticks through the message loop, so it can run while a dialog
        ' opened by Button1's click is pumping messages.
        Dim Timer As New Timer()
        Timer.Interval = 100
        AddHandler Timer.Tick,
            Sub()
                Dim Dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(F) F IsNot Owner AndAlso F.Visible)
                If Dialog Is Nothing Then Exit Sub
                ' Stopping first keeps later ticks from acting on the same dialog again.
                Timer.Stop()
                Dialog.ActiveControl.Text = FileName
                Dim Controls As New List(Of Control)
                ' A breadth-first walk gathers nested controls too, since the Open button may sit
                ' inside a container.
                Dim Pending As New Queue(Of Control)(Dialog.Controls.Cast(Of Control)())
                While Pending.Count > 0
                    Dim C As Control = Pending.Dequeue()
                    Controls.Add(C)
                    For Each Child As Control In C.Controls
                        Pending.Enqueue(Child)
                    Next
                End While
                ' Removing "&" lets a mnemonic caption such as "&Open" match; First throws if no
                ' such button exists.
                Controls.OfType(Of Button)().First(Function(B) B.Text.Replace("&", "") = "Open").PerformClick()
            End Sub
        Timer.Start()
    End Sub

    <Fact>
    Public Sub OpensAMailboxShowsItsFoldersAndLoadsAMessageIntoTheChosenFolder()
        Dim Mailboxes As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Dim Sample As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample")
        For Each File As String In IO.Directory.GetFiles(Sample, "*", IO.SearchOption.AllDirectories)
            ' The relative part keeps its leading separator, so sample/Personal/x.eml becomes
            ' Mailboxes & "/Personal/x.eml".
            Dim Target As String = Mailboxes & File.Substring(Sample.Length)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Target))
            IO.File.Copy(File, Target)
        Next
        Environment.SetEnvironmentVariable("ENGINE_MAILBOXES", Mailboxes)
        Dim Message As String = IO.Path.Combine(Mailboxes, "new.eml")
        IO.File.WriteAllText(Message, "From: a@example.org" & vbCrLf & "Subject: new" & vbCrLf & vbCrLf & "Hello" & vbCrLf)

        Using Form As New LoadMailVBNET.Form1()
            Form.Show()
            Dim List As ListBox = CType(Form.Controls("ListBox1"), ListBox)
            Dim Tree As TreeView = CType(Form.Controls("TreeView1"), TreeView)

            Assert.Equal({Mailboxes & "/Personal", Mailboxes & "/Work"}, List.Items.Cast(Of String)().ToArray())
            Assert.Equal(0, List.SelectedIndex)

            CType(Form.Controls("Button2"), Button).PerformClick()

            ' Folder node texts carry a message count in parentheses; Archive has none.
            Dim Inbox As TreeNode = Folder(Tree.Nodes, "Inbox (2)")
            Folder(Folder(Inbox.Nodes, "Archive").Nodes, "2025 (1)")
            Tree.SelectedNode = Folder(Tree.Nodes, "Sent (1)")

            ' The answer is armed before the click because PerformClick does not return until the
            ' dialog closes.
            AnswerFileDialog(Form, Message)
            CType(Form.Controls("Button1"), Button).PerformClick()

            Folder(Tree.Nodes, "Sent (2)")
            ' The new message must also appear on disk, as a second .eml in Personal/Sent.
            Assert.Equal(2, IO.Directory.GetFiles(IO.Path.Combine(Mailboxes, "Personal", "Sent"), "*.eml").Length)
        End Using
    End Sub

End Class

Namespace MailViewerVBNET

    ''' <summary>
    ''' The viewer's main form: the mailbox list, the folder tree, the message list and the
    ''' message browser controls, linked to each other.
    ''' </summary>
    Public Class ListForm

        Private Sub ListForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            AxMailboxViewer1.SetRegistKey("YOUR-REGISTRATION-KEY")
            AxMailboxViewer1.FolderTree = AxFoldersTree1.GetSelfInterface
            AxFoldersTree1.MessagesList = AxMessagesList1.GetSelfInterface
            AxMessageBrowser1.MessagesList = AxMessagesList1.GetSelfInterface
            AxMailboxViewer1.GetAllMailboxes()
        End Sub

    End Class

End Namespace

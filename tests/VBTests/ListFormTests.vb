''' <summary>
''' Builds the viewer's main form through the application class's non-public OnCreateMainForm, found
''' by reflection, and reads back MainForm. It then checks that the form is a ListForm.
''' </summary>
Public Class ListFormTests

    <Fact>
    Public Sub TheProgramsMainFormHoldsTheFourViewerControls()
        Dim AppType As Type = GetType(MailViewerVBNET.ListForm).Assembly.GetType("My.MyApplication")
        Dim App As Object = Activator.CreateInstance(AppType, True)
        AppType.GetMethod("OnCreateMainForm", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(App, Nothing)
        Dim Main As Form = CType(AppType.GetProperty("MainForm", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(App), Form)

        Assert.IsType(Of MailViewerVBNET.ListForm)(Main)
        ' A count of four together with the four Single checks allows no other control on the
        ' form.
        Assert.Equal(4, Main.Controls.Count)
        Assert.Single(Main.Controls.OfType(Of AxTELMETIA.AxMailboxViewer)())
        Assert.Single(Main.Controls.OfType(Of AxTELMETIA.AxFoldersTree)())
        Assert.Single(Main.Controls.OfType(Of AxTELMETIA.AxMessagesList)())
        Assert.Single(Main.Controls.OfType(Of AxTELMETIA.AxMessageBrowser)())
    End Sub

End Class

''' <summary>
''' Runs the console program under mono as a child process, writes scripted answers to its standard
''' input and checks what it prints. One test picks mailbox 1 and then 1 and expects both sample
''' mailboxes listed, the mailbox opened and the save completed. The other cases give either a bad
''' second answer or a non-numeric first one and expect the matching error report with no
''' unregistered-copy notice.
''' </summary>
Public Class SaveMailConsoleVBNETTests

    ''' <summary>
    ''' Runs SaveMailConsoleVBNET under Mono on the engine stand-in's sample mailboxes, in a new
    ''' working folder, with the given input; returns what it printed.
    ''' </summary>
    Private Shared Function Run(ByVal Input As String) As String
        Dim Dir As String = AppDomain.CurrentDomain.BaseDirectory
        Dim Work As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(Work)
        ' The quotes keep a path with spaces as a single argument.
        Dim Start As New Diagnostics.ProcessStartInfo("mono", """" & IO.Path.Combine(Dir, "SaveMailConsoleVBNET.exe") & """")
        Start.UseShellExecute = False
        Start.RedirectStandardInput = True
        Start.RedirectStandardOutput = True
        Start.WorkingDirectory = Work
        ' The variable is set only for the child process, not for the test process.
        Start.EnvironmentVariables("ENGINE_MAILBOXES") = IO.Path.Combine(Dir, "sample")
        Using Process As Diagnostics.Process = Diagnostics.Process.Start(Start)
            Process.StandardInput.Write(Input)
            ' Closing the input marks its end, so any further read by the child finds no more
            ' answers.
            Process.StandardInput.Close()
            ' Reading all output before waiting keeps the child from blocking on a full output
            ' pipe.
            Run = Process.StandardOutput.ReadToEnd()
            Assert.True(Process.WaitForExit(60000))
        End Using
    End Function

    <Fact>
    Public Sub SavingAMailboxReportsTheUnregisteredEngine()
        Dim Output As String = Run("1" & vbLf & "1" & vbLf)

        ' The line endings may be either LF or CRLF, and the two mailboxes must appear in this
        ' order.
        Assert.Matches("1\).*/Personal\r?\n2\).*/Work\r?\n", Output)
        Assert.Contains("Mailbox is open", Output)
        Assert.Contains("You use unregistered Mail Processor SDK copy.", Output)
        Assert.Contains("Save mail messages is complete.", Output)
    End Sub

    <Theory>
    <InlineData("2" & vbLf & "7" & vbLf, "Bad object type.")>
    <InlineData("x" & vbLf, "Application execute problem: ")>
    Public Sub BadInputIsReported(ByVal Input As String, ByVal Report As String)
        Dim Output As String = Run(Input)

        Assert.Contains(Report, Output)
        Assert.DoesNotContain("unregistered", Output)
    End Sub

End Class

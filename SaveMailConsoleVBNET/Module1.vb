''' <summary>
''' Lists the mailboxes reported by GetAllMailboxes and asks the user to pick one and a kind of
''' object to save. It then opens that mailbox and walks every folder and every mail, saving each
''' item to files under C:\MailStore. The key is registered first, the mailbox list is read into a
''' StringBuilder and split into names, and the handle from OpenMailbox drives all the count and
''' save calls until CloseMailbox. hMailbox is declared outside the Try so the Catch block can close
''' a mailbox that was opened before an exception.
''' </summary>
Module Module1

    Sub Main()
        Console.WriteLine("Mail Processor SDK sample application - save mail messages to files.")
        Console.WriteLine("(c) Example Software LLC")
        Console.WriteLine("--------------------------------------------------------------------")
        Console.WriteLine()
        Console.WriteLine("This sample save mail messages or attaches in separate files.")
        Console.WriteLine()
        Console.WriteLine("Displays a list of all registered at your system mailboxes and offered" & vbCrLf & _
        "to selectone of them. After a mailbox is selected, SaveMailConsole" & vbCrLf & _
        "creates folder 'C:\MailStore'and saves all mail messages or" & vbCrLf & _
        "attached files from mailbox to files.")
        Console.WriteLine()
        Console.WriteLine("Press enter key to continue")
        Console.ReadKey()


        Dim serial As String = "YOUR-REGISTRATION-KEY"
        ' This runs before any other SDK call; the save calls below can still return
        ' OMS_MAILBOXSDKNOTREGISTER, which ends both loops.
        SetRegisterKey(serial)

        Dim MailboxArray() As String
        ' GetAllMailboxes fills this buffer with mailbox names separated by CRLF; 4018 is only the
        ' initial capacity.
        Dim buff As New System.Text.StringBuilder(4018)
        Dim hMailbox As Integer
        Try

            GetAllMailboxes(buff)
            Dim MailboxArrayStr() As String = Split(buff.ToString, vbCrLf)
            Dim Index As Integer = 0
            Dim Count As Integer = 0
            For Index = 0 To MailboxArrayStr.Length - 1
                ' Empty pieces are skipped, so a trailing CRLF adds no entry; for example "A" CRLF
                ' "B" CRLF splits into "A", "B" and "", which lists 1)A and 2)B and leaves Count
                ' at 2.
                If MailboxArrayStr(Index).Length > 0 Then
                    Console.WriteLine((Count + 1).ToString + ")" + MailboxArrayStr(Index))
                    ReDim Preserve MailboxArray(Count + 1)
                    MailboxArray(Count) = MailboxArrayStr(Index)
                    Count += 1
                End If
            Next
            Console.WriteLine("Please enter mailbox number and press enter: ")
            Dim MailboxNumber As Integer
            ' Non-numeric input makes Convert.ToInt32 throw, and that exception is handled by the
            ' Catch below.
            MailboxNumber = Convert.ToInt32(Console.ReadLine)
            ' The menu is 1-based and the array is 0-based, so entering 2 selects MailboxArray(1).
            MailboxNumber -= 1


            Dim MailStorePath As String = "C:\MailStore"
            ' CreateDirectory also succeeds when the folder already exists; the backslash is added
            ' afterwards so file names can be appended directly.
            System.IO.Directory.CreateDirectory(MailStorePath)
            MailStorePath += "\"

            Console.WriteLine("Save mail messages from " & MailboxArray(MailboxNumber) & " to " & MailStorePath)

            Dim nRes As Integer
            Dim NumberOfProcessedObjects As Integer = 0
            hMailbox = OpenMailbox(MailboxArray(MailboxNumber))
            ' Values above OMS_NOERROR are used as a mailbox handle; anything else is printed as an
            ' error code.
            If hMailbox > MPErrors.OMS_NOERROR Then
                Console.WriteLine("Mailbox is open, now choose object type to save:")
                Console.WriteLine(" 1) mail messages")
                Console.WriteLine(" 2) mail messages text only")
                Console.WriteLine(" 3) attached files")

                Console.Write("Please enter object type number and press enter: ")

                Dim ObjectTypeNumber As Integer = Convert.ToInt32(Console.ReadLine)
                nRes = MPErrors.OMS_NOERROR
                Dim Folder, Mail As Integer
                For Folder = 0 To GetFolderCount(hMailbox) - 1
                    For Mail = 0 To GetMailCount(hMailbox, Folder) - 1
                        Select Case ObjectTypeNumber
                            'Save mail messages
                            Case 1
                                ' The name joins the handle, folder index and mail index, so
                                ' handle 5, folder 0 and mail 3 give C:\MailStore\5_0_3; case 2
                                ' adds ".txt", and case 3 passes only the directory.
                                nRes = SaveMailToFile(hMailbox, Folder, Mail, MailStorePath + hMailbox.ToString + "_" + Folder.ToString + "_" + Mail.ToString)
                                'Save mail messages text only
                            Case 2
                                nRes = SaveMailToFileAs(hMailbox, Folder, Mail, MailStorePath + hMailbox.ToString + "_" + Folder.ToString + "_" + Mail.ToString + ".txt", MPSaveFlags.SaveAsText)
                                'Save attached files
                            Case 3
                                nRes = SaveMailToFileAs(hMailbox, Folder, Mail, MailStorePath, MPSaveFlags.SaveAttach)
                            ' An invalid choice sets OMS_BADMESSAGE, so the loops stop at the
                            ' first mail and the message prints once.
                            Case Else
                                Console.WriteLine("Bad object type.")
                                nRes = MPErrors.OMS_BADMESSAGE
                        End Select
                        ' Only OMS_OK counts as processed; any other code is passed over unless it
                        ' is one of the two stop codes below.
                        If nRes = MPErrors.OMS_OK Then
                            NumberOfProcessedObjects = NumberOfProcessedObjects + 1
                        End If

                        ' Exit For leaves the mail loop; the folder loop is left after it.
                        If nRes = MPErrors.OMS_MAILBOXSDKNOTREGISTER Then
                            Console.WriteLine("You use unregistered Mail Processor SDK copy.")
                            Exit For
                        End If
                        If nRes = MPErrors.OMS_BADMESSAGE Then
                            Exit For
                        End If

                        ' Chr(13) returns the cursor to the start of the line, so the counter
                        ' overwrites itself instead of scrolling.
                        Console.Write("Processed objects count: " & NumberOfProcessedObjects.ToString & Chr(13))
                    Next
                    ' nRes is checked again because Exit For above only leaves the inner loop.
                    If nRes = MPErrors.OMS_MAILBOXSDKNOTREGISTER Or nRes = MPErrors.OMS_BADMESSAGE Then
                        Exit For
                    End If
                Next
                CloseMailbox(hMailbox)
            Else
                Console.WriteLine("Selected mailbox open problem, code: " + hMailbox.ToString)
            End If

            Console.WriteLine(vbCrLf + "Save mail messages is complete.")
            Console.WriteLine("Please open 'C:\MailStore' folder and see saved files.")


        Catch ex As Exception
            Console.WriteLine("Application execute problem: " + ex.Message)
            ' This uses the same test as after OpenMailbox, so an error code returned by
            ' OpenMailbox is never passed to CloseMailbox.
            If hMailbox > MPErrors.OMS_NOERROR Then
                CloseMailbox(hMailbox)
            End If
        End Try

        Console.WriteLine("Press enter key to close this application.")
        Console.ReadKey()
    End Sub

End Module

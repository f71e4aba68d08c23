/*
 * Runs an interactive console export of one mailbox. It loads the engine by setting a registration
 * key, reads the mailbox list from GetAllMailboxes, and prints it numbered. It then opens the
 * mailbox the user picks, walks every folder and message, and saves either whole messages, text
 * only or attachments into C:\MailStore. The mailbox handle is kept in a variable outside the try
 * so that the catch can still close it if something fails part way through.
 */
using System;
using System.Collections.Generic;
using System.Text;

/*
 * This sample save mail messages or attaches in separate files.
 * Displays a list of all registered at your system mailboxes and offered
 * to selectone of them. After a mailbox is selected, SaveMailConsole
 * creates folder 'C:\MailStore'and saves all mail messages or
 * attached files from mailbox to files.
 *
 */

namespace SaveMailConsoleCS
{
    class Program
    {
        static void Main(string[] args)
        {
            Console.WriteLine("Mail Processor SDK sample application - save mail messages to files.");
            Console.WriteLine("(c) Sample Vendor Inc.");
            Console.WriteLine("--------------------------------------------------------------------");
            Console.WriteLine();
            Console.WriteLine("This sample save mail messages or attaches in separate files.\n");
            Console.WriteLine("Displays a list of all registered at your system mailboxes and offered\n" +
                            "to selectone of them. After a mailbox is selected, SaveMailConsole\n" +
                            "creates folder 'C:\\MailStore'and saves all mail messages or\n" +
                            "attached files from mailbox to files.\n");
            Console.WriteLine("Press enter key to continue");
            Console.ReadKey();

            // This is the first call into Engine.dll, so a failure to load the library surfaces
            // here; the bare catch treats any exception as a missing engine and exits.
            try
            {
                MailProcessor.MPWrap.SetRegisterKey("YOUR-REGISTRATION-KEY");
            }
            catch
            {
                Console.WriteLine("WARNING: This application need 'Engine.dll' for execute.");
                Console.WriteLine("Please visit our web site for details: http://vendor.example\n\r");
                Console.WriteLine("Press any key for exit.");
                Console.ReadKey();
                return;
            }

            // The capacity of MSTRING_LENGTH (4016) is the buffer the native side fills with the
            // mailbox list.
            StringBuilder mailboxes = new StringBuilder(MailProcessor.MPConst.MSTRING_LENGTH);
            List<String> lst;
            int i, j;
            String savefolder;
            int code = 0;
            // Starting at 0 keeps the catch from closing anything if the mailbox was never opened.
            int mailbox = 0;

            try
            {
                // The returned count is ignored; the list is taken only from the buffer text.
                MailProcessor.MPWrap.GetAllMailboxes(mailboxes);
                char[] cr = { '\n', '\r' };
                // Splitting on both '\n' and '\r' turns each "\r\n" into an empty entry, so
                // "a\r\nb" gives "a", "", "b".
                lst = new List<string>(mailboxes.ToString().Split(cr));

                // Show all registered mailboxes
                for (i = 0; i != lst.Count; )
                {
                    // Remove("") deletes the first empty entry, and i is not advanced, so the
                    // entry that shifts into slot i is checked next; the printed numbers then
                    // match the list indexes plus one.
                    if (lst[i].Length == 0)
                        lst.Remove("");
                    else
                    {
                        Console.WriteLine((i + 1).ToString() + ")" + lst[i]);
                        i++;
                    }
                }

                // Open selected mailbox, create "C:\MailStore" folder and save mail to this folder
                Console.Write("\nPlease enter mailbox number and press enter: ");
                // Non-numeric input throws FormatException, and a number outside the list makes
                // lst[j] throw; the outer catch handles both. The decrement turns the 1-based
                // choice into a list index.
                j = Convert.ToInt32(Console.ReadLine());
                j--;
                savefolder = "C:\\MailStore";
                System.IO.Directory.CreateDirectory(savefolder);
                // The trailing separator lets the file names below be appended directly, and it is
                // passed as-is as the target folder for attachments.
                savefolder += "\\";
                Console.WriteLine("Save mail messages from " + lst[j] + " to " + savefolder);
                int count = 0;
                mailbox = MailProcessor.MPWrap.OpenMailbox(lst[j]);
                // Only results above OMS_NOERROR (0x0F00) are treated as mailbox handles; any
                // smaller value is reported as an open error.
                if (mailbox > MailProcessor.MPErrors.OMS_NOERROR)
                {
                    Console.WriteLine("Mailbox is open, now choose object type to save:");
                    Console.WriteLine(" 1) mail messages");
                    Console.WriteLine(" 2) mail messages text only");
                    Console.WriteLine(" 3) attached files");
                    Console.Write("Please enter object type number and press enter: ");
                    int type = Convert.ToInt32(Console.ReadLine());
                    code = MailProcessor.MPErrors.OMS_NOERROR;
                    // GetFolderCount and GetMailCount are called again on every pass of their
                    // loops.
                    for (i = 0; i < MailProcessor.MPWrap.GetFolderCount(mailbox); i++)
                    {
                        for (j = 0; j < MailProcessor.MPWrap.GetMailCount(mailbox, i); j++)
                        {
                            switch (type)
                            {
                                case 1:
                                    // Names follow handle_folder_mail with no extension; for
                                    // example, handle 4000, folder 2, mail 7 gives
                                    // C:\MailStore\4000_2_7.
                                    code = MailProcessor.MPWrap.SaveMailToFile(mailbox, i, j,
                                        savefolder + mailbox.ToString() +"_"+ i.ToString() + "_" + j.ToString());
                                    break;
                                case 2:
                                    code = MailProcessor.MPWrap.SaveMailToFileAs(mailbox, i, j,
                                        savefolder + mailbox.ToString() +"_"+ i.ToString() + "_" + j.ToString() + ".txt",
                                        MailProcessor.MPSaveFlags.SaveAsText);
                                    break;
                                case 3:
                                    // Only the folder path is passed here, so SaveAttach leaves
                                    // the naming of the attachment files to the engine.
                                    code = MailProcessor.MPWrap.SaveMailToFileAs(mailbox, i, j,
                                        savefolder, MailProcessor.MPSaveFlags.SaveAttach);
                                    break;
                                default:
                                    Console.WriteLine("Bad object type.");
                                    // Any type other than 1 to 3 sets OMS_BADMESSAGE, so the breaks
                                    // below leave the message loop and then the folder loop.
                                    code = MailProcessor.MPErrors.OMS_BADMESSAGE;
                                    break;
                            }
                            // Only OMS_OK results are counted; any other code except the two
                            // checked below is skipped silently and the loop goes on.
                            if (code == MailProcessor.MPErrors.OMS_OK)
                                count++;
                            if (code == MailProcessor.MPErrors.OMS_MAILBOXSDKNOTREGISTER)
                            {
                                Console.WriteLine("You use unregistered Mail Processor SDK copy.");
                                // This break leaves the message loop; the one after it leaves
                                // the folder loop.
                                break;
                            }
                            if (code == MailProcessor.MPErrors.OMS_BADMESSAGE)
                                break;
                            // The trailing '\r' returns the cursor, so each update overwrites the
                            // same progress line.
                            Console.Write("Processed objects count: " + count.ToString() + "\r");
                        }
                        // This repeats the inner loop's stop test, because a break there ends only
                        // the message loop.
                        if (code == MailProcessor.MPErrors.OMS_MAILBOXSDKNOTREGISTER || code == MailProcessor.MPErrors.OMS_BADMESSAGE)
                            break;
                    }
                    // This is reached only when no exception escapes the loops; else the outer
                    // catch closes the mailbox.
                    MailProcessor.MPWrap.CloseMailbox(mailbox);
                }
                else
                    Console.WriteLine("Selected mailbox open problem, code: " +
                        mailbox.ToString());

                // This is printed even when the mailbox failed to open.
                Console.WriteLine("\nSave mail messages is complete.");
                Console.WriteLine("Please open 'C:\\MailStore' folder and see saved files.");
            }
            catch (Exception ex)
            {
                Console.WriteLine("Application execute problem: " + ex.Message);
                // The same handle test as at open time decides whether there is a mailbox to
                // close.
                if (mailbox > MailProcessor.MPErrors.OMS_NOERROR)
                    MailProcessor.MPWrap.CloseMailbox(mailbox);
            }

            Console.WriteLine("Press enter key to close this application.");
            Console.ReadKey();
        }
    }
}

/*
 * Runs the SaveMailConsoleCS console program under Mono with scripted standard input and checks
 * what it prints: a menu of the sample mailboxes, a completed save ending in the unregistered-copy
 * notice, and reports for bad choices or unreadable input. Each run gets a fresh temporary working
 * folder and an ENGINE_MAILBOXES variable pointing at the sample folder in the test output folder.
 */
using System;
using System.Diagnostics;
using System.IO;
using Xunit;

namespace CSharpTests
{
    public class SaveMailConsoleCSTests
    {
        /// <summary>
        /// Runs a console program of the output folder under Mono on the engine stand-in's sample
        /// mailboxes, in a new working folder, with the given input; returns what it printed.
        /// </summary>
        internal static string Run(string program, string input)
        {
            string dir = AppDomain.CurrentDomain.BaseDirectory;
            string work = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
            Directory.CreateDirectory(work);
            var start = new ProcessStartInfo("mono", "\"" + Path.Combine(dir, program) + "\"")
            {
                UseShellExecute = false,
                RedirectStandardInput = true,
                RedirectStandardOutput = true,
                WorkingDirectory = work,
            };
            start.EnvironmentVariables["ENGINE_MAILBOXES"] = Path.Combine(dir, "sample");
            using (var process = Process.Start(start))
            {
                process.StandardInput.Write(input);
                // Closing input tells the program no more input is coming, and output is read to
                // the end before waiting, so a full output pipe cannot stall the exit.
                process.StandardInput.Close();
                string output = process.StandardOutput.ReadToEnd();
                Assert.True(process.WaitForExit(60000));
                return output;
            }
        }

        [Fact]
        public void SavingAMailboxReportsTheUnregisteredEngine()
        {
            string output = Run("SaveMailConsoleCS.exe", "1\n1\n");

            // The menu must list Personal first and Work second, each line ending in either
            // newline style.
            Assert.Matches(@"1\).*/Personal\r?\n2\).*/Work\r?\n", output);
            Assert.Contains("Mailbox is open", output);
            Assert.Contains("You use unregistered Mail Processor SDK copy.", output);
            Assert.Contains("Save mail messages is complete.", output);
        }

        [Theory]
        [InlineData("2\n7\n", "Bad object type.")]
        [InlineData("x\n", "Application execute problem: ")]
        public void BadInputIsReported(string input, string report)
        {
            string output = Run("SaveMailConsoleCS.exe", input);

            Assert.Contains(report, output);
            Assert.DoesNotContain("unregistered", output);
        }
    }
}

/*
 * Extracts CAB archives through the main window's .rik import and the settings dialog's .rip
 * import, and checks a file that is not an archive. Archives are built with gcab from files whose
 * text is their own relative path, so every extracted file shows where it came from. The file
 * dialog blocks the calling thread, so Choose starts a second thread first, which waits for the
 * dialog, types the path and presses Return. The caller joins that thread after the import call
 * returns.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace PelnoTec.Tests
{
    /// <summary>
    /// The .rik import of the main window and the .rip import of the settings dialog, on CAB
    /// archives made here with gcab; the file dialog is answered by typing the archive's path.
    /// </summary>
    public class UnCabTests
    {
        /// <summary>Makes the archive Home/name from files (relative paths) whose text is their own path.</summary>
        static string MakeCab(TestEnv env, string name, params string[] files)
        {
            string src = Path.Combine(env.Home, "src");
            foreach (string file in files)
            {
                // Relative paths with subfolders, such as "部品/壁.txt", need their folders before
                // the file is written.
                Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(src, file)));
                File.WriteAllText(Path.Combine(src, file), file);
            }
            string cab = Path.Combine(env.Home, name);
            // Run sets the working folder to src, so the archive stores the relative names. -c
            // creates the archive and -z compresses it. Each name is quoted.
            Run("gcab", "-c -z \"" + cab + "\" " + string.Join(" ", files.Select(f => "\"" + f + "\"")), src);
            Assert.True(File.Exists(cab));
            return cab;
        }

        static string Run(string exe, string args, string dir)
        {
            // Standard output is read to its end before waiting for the exit, so a full output
            // pipe cannot stall the child while this side waits.
            ProcessStartInfo psi = new ProcessStartInfo(exe, args) { UseShellExecute = false, RedirectStandardOutput = true, WorkingDirectory = dir };
            using (Process p = Process.Start(psi))
            {
                string text = p.StandardOutput.ReadToEnd();
                p.WaitForExit();
                return text.Trim();
            }
        }

        /// <summary>
        /// From another thread, types the path into the next open-file dialog and presses Return
        /// (the dialog blocks the test's own thread). Join the thread after the blocking call.
        /// </summary>
        internal static Thread Choose(string path)
        {
            Thread thread = new Thread(() =>
            {
                // Polls every 200 ms for a visible window titled exactly "Open"; empty output
                // means none was found. After 20 seconds it types anyway.
                DateTime deadline = DateTime.Now.AddSeconds(20);
                while (DateTime.Now < deadline && Run("xdotool", "search --onlyvisible --name \"^Open$\"", "/") == "")
                {
                    Thread.Sleep(200);
                }
                // The pause gives the new dialog time to take keyboard input before the path is
                // typed.
                Thread.Sleep(500);
                Run("xdotool", "type --delay 20 \"" + path + "\"", "/");
                Run("xdotool", "key Return", "/");
            });
            thread.Start();
            return thread;
        }

        static void RikImport(string cab, MainRibbonForm form)
        {
            // The chooser must be started before the handler is called, because the handler does
            // not return until the dialog is answered.
            Thread chooser = Choose(cab);
            TestEnv.Call(form, "RibbonButtonNormelorFileIN_Click", null, EventArgs.Empty);
            chooser.Join();
        }

        static string[] Names(MainRibbonForm form)
        {
            return TestEnv.Names(TestEnv.Field<ListView>(form, "listView"));
        }

        [Fact]
        public void RikImportWithAGsmFileEndsAsGsmFolder()
        {
            using (TestEnv env = new TestEnv())
            {
                // One gallery file ends in ".gsm" and the other in ".GSM", so the check ignores
                // case. "部品/壁.txt" checks that subfolders survive extraction.
                string cab = MakeCab(env, "house.normelor", "plan.gsm", "roof.GSM", "部品/壁.txt");
                MainRibbonForm form = env.OpenMain();
                // Two gallery files rename the folder once, without a failure message.
                Assert.Empty(TestEnv.Drive(() => RikImport(cab, form), "OK", f => { }));

                // The folder name comes from the archive's name without its extension:
                // "house.normelor" becomes "建物GSM_house" when the archive holds gallery files.
                string dir = Path.Combine(env.DataRoot, "建物GSM_house");
                Assert.Equal("plan.gsm", File.ReadAllText(Path.Combine(dir, "plan.gsm")));
                Assert.Equal("roof.GSM", File.ReadAllText(Path.Combine(dir, "roof.GSM")));
                Assert.Equal("部品/壁.txt", File.ReadAllText(Path.Combine(dir, "部品", "壁.txt")));
                // After the import the main list shows the data root, holding only the new folder.
                Assert.Equal(new[] { "建物GSM_house" }, Names(form));
            }
        }

        [Fact]
        public void RikImportWithoutGsmKeepsTheFolderName()
        {
            using (TestEnv env = new TestEnv())
            {
                // Without gallery files, the same archive name gives "建物_house".
                string cab = MakeCab(env, "house.normelor", "plan.txt");
                MainRibbonForm form = env.OpenMain();
                RikImport(cab, form);

                Assert.True(File.Exists(Path.Combine(env.DataRoot, "建物_house", "plan.txt")));
                Assert.Equal(new[] { "建物_house" }, Names(form));
            }
        }

        [Fact]
        public void RipImportExtractsUnderTheDataRoot()
        {
            using (TestEnv env = new TestEnv())
            {
                string cab = MakeCab(env, "house.rip", "図面/1階.txt");
                env.OpenMain();
                // The settings dialog is opened after the main window, and its own .rip handler is
                // called directly.
                ConfigForm dialog = new ConfigForm();
                dialog.Show();
                Application.DoEvents();
                Thread chooser = Choose(cab);
                TestEnv.Call(dialog, "btnInRIP_Click", null, EventArgs.Empty);
                chooser.Join();

                // A .rip archive is extracted into a folder named after the archive, "house" from
                // "house.rip", directly under the data root.
                Assert.Equal("図面/1階.txt", File.ReadAllText(Path.Combine(env.DataRoot, "house", "図面", "1階.txt")));
            }
        }

        [Fact]
        public void AFileThatIsNoArchiveIsRefused()
        {
            using (TestEnv env = new TestEnv())
            {
                string file = Path.Combine(env.Home, "house.normelor");
                File.WriteAllText(file, "no archive");

                // The destination is joined with '\' as the imports pass it. A plain text file is
                // refused with an ApplicationException carrying that message.
                ApplicationException e = Assert.Throws<ApplicationException>(() => UnCab.CabExtractArchive(file, env.DataRoot + "\\建物_house"));
                Assert.Equal("対応書庫ではありません", e.Message);
                // The refusal leaves the data root empty, so the destination folder is not
                // created.
                Assert.Empty(Directory.GetFileSystemEntries(env.DataRoot));
            }
        }
    }
}

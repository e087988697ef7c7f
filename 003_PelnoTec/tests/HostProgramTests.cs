/*
 * Tests the jobs that set up and start the CAD program and its companion programs. Layout runs
 * make-layout.sh to build an install folder for a given CAD version, then points the user INI at
 * it. Record waits for the log a started program writes beside its exe. Tests call main-window
 * handlers or open dialogs directly, then check rewritten INI files, library file extensions and
 * the recorded starts. The registry tests depend on the static constructor's redirect, and delete
 * their keys in finally.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Microsoft.Win32;
using Xunit;

namespace PelnoTec.Tests
{
    /// <summary>
    /// The jobs that prepare and start the CAD program and its companion programs, against the
    /// stand-in install laid out by stubs/HostPrograms/make-layout.sh; each stand-in records its
    /// starts in &lt;name&gt;.log beside itself.
    /// </summary>
    public class HostProgramTests
    {
        /// <summary>
        /// The script is found four folders above the test binaries.
        /// </summary>
        static readonly string Script = Path.GetFullPath(Path.Combine(TestEnv.BinDir, "..", "..", "..", "..", "stubs", "HostPrograms", "make-layout.sh"));

        /// <summary>
        /// Setting the variable in the static constructor makes it take effect before any test here
        /// touches Registry.
        /// </summary>
        static HostProgramTests()
        {
            // Mono keeps HKEY_CLASSES_ROOT and HKEY_LOCAL_MACHINE under this folder.
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Path.GetTempPath(), "pelnotec-tests-registry"));
        }

        /// <summary>Lays out the install, the CAD program at this version, and points the user INI at it.</summary>
        static string Layout(TestEnv env, int version)
        {
            string dest = Path.Combine(env.Home, "hosts");
            // The script path and destination are quoted because they may hold spaces; the version
            // is a plain number.
            using (Process p = Process.Start(new ProcessStartInfo("bash", "\"" + Script + "\" \"" + dest + "\" " + version) { UseShellExecute = false, RedirectStandardOutput = true }))
            {
                // The output is read to the end before WaitForExit. A full output pipe would
                // otherwise block the script and the wait would never end.
                p.StandardOutput.ReadToEnd();
                p.WaitForExit();
                Assert.Equal(0, p.ExitCode);
            }
            // The paths point at the program folders the script made. The concierge program's
            // start flag is turned off so it stays unstarted unless a test asks for it.
            env.Ini.setValueString("RIKCAD21", "AppPath", Path.Combine(dest, "RIKCAD"));
            env.Ini.setValueString("PRESEN", "AppPath", Path.Combine(dest, "PRESEN"));
            env.Ini.setValueString("RETOUCH", "AppPath", Path.Combine(dest, "RETOUCH"));
            env.Ini.setValueString("RIKCONCIER", "AppStartFlg", "0");
            env.Ini.setValueString("RIKCONCIER", "AppPath", Path.Combine(dest, "NORMELORConcier"));
            return dest;
        }

        /// <summary>The record of the stand-in at exe once it has written it, or null after 20 seconds.</summary>
        static string Record(string exe)
        {
            string log = Path.ChangeExtension(exe, ".log");
            // Polls every 200 ms until the log appears, about 100 checks before giving up.
            for (DateTime deadline = DateTime.Now.AddSeconds(20); DateTime.Now < deadline; System.Threading.Thread.Sleep(200))
            {
                if (File.Exists(log))
                {
                    return File.ReadAllText(log);
                }
            }
            return null;
        }

        static string[] Sorted(IEnumerable<string> names)
        {
            return names.OrderBy(n => n, StringComparer.Ordinal).ToArray();
        }

        /// <summary>Presses OK in the new-project dialog on folder tg.</summary>
        static void NewProject(string tg, Action<CheckedListBox> check)
        {
            // Built directly, with tgdir as the folder for the new project.
            FormRIKCADstart dialog = new FormRIKCADstart();
            dialog.tgdir = tg;
            dialog.Show();
            // The callback sees the checklist before OK, so a test can read and change the
            // libraries.
            check(dialog.CheckedListBox);
            dialog.btnOK.PerformClick();
        }

        [Fact]
        public void NewProjectAtVersion10WritesRikcadCcfAndCopiesTheGsmFolders()
        {
            // These folders sit outside the test's home, so they are tracked for removal.
            string normelor = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "NORMELOR");
            string ccfDir = Path.Combine(normelor, "RIKCAD10");
            // Only what the test creates is deleted. If NORMELOR is missing, the whole folder
            // goes; if only RIKCAD10 is missing, just that goes; if both exist, nothing does.
            string made = !Directory.Exists(normelor) ? normelor : !Directory.Exists(ccfDir) ? ccfDir : null;
            using (TestEnv env = new TestEnv())
            {
                try
                {
                    string cad = Path.Combine(Layout(env, 10), "RIKCAD");
                    string lib = Path.Combine(cad, "RIKCAD21ﾗｲﾌﾞﾗﾘ");
                    string tg = Path.Combine(env.DataRoot, "邸A");
                    Directory.CreateDirectory(Path.Combine(tg, "建物GSM_1"));
                    File.WriteAllText(Path.Combine(tg, "建物GSM_1", "壁.gsm"), "gsm");
                    // The main window is opened first; the dialog is then shown on its own.
                    env.OpenMain();

                    NewProject(tg, list =>
                    {
                        Assert.Equal(new[] { "外構", "家具", "建具", "設備" }, Sorted(list.Items.Cast<string>()));
                        // The layout starts with 家具 and 建具 loaded.
                        Assert.Equal(new[] { "家具", "建具" }, Sorted(list.CheckedItems.Cast<string>()));
                        list.SetItemChecked(list.Items.IndexOf("建具"), false);
                        // After these two changes 家具 and 設備 are loaded, and 外構 and 建具 are not.
                        list.SetItemChecked(list.Items.IndexOf("設備"), true);
                    });

                    // The template is copied into the project as <folder name>.pln.
                    Assert.Equal(File.ReadAllText(Path.Combine(cad, "RIKCAD21.tpl")), File.ReadAllText(Path.Combine(tg, "邸A.pln")));
                    Assert.Equal(new[] { "MACRO.lcf", "外構.lc_", "家具.lcf", "建具.lc_", "設備.lcf" },
                        Sorted(Directory.GetFiles(lib).Select(Path.GetFileName)));
                    IniFileHandler ccf = new IniFileHandler(Path.Combine(ccfDir, "RIKCAD.ccf"));
                    Assert.Equal(tg, ccf.getValueString("General", "DefaultPath"));
                    Assert.Equal("-z", ccf.getValueString("3DSConverter", "DIMENSION_Y"));
                    Assert.Equal("y", ccf.getValueString("3DSConverter", "DIMENSION_Z"));
                    Assert.Equal("gsm", File.ReadAllText(Path.Combine(lib, "Work", "建物GSM_1", "壁.gsm")));
                    // The CAD program was started on the new project file, with a backslash path.
                    Assert.Contains(tg + "\\邸A.pln", Record(Path.Combine(cad, "RIKCAD21.exe")));
                }
                finally
                {
                    if (made != null && Directory.Exists(made))
                    {
                        Directory.Delete(made, true);
                    }
                }
            }
        }

        [Fact]
        public void NewProjectAtVersion6RewritesTheIniAndThe3dsFileBesideTheExe()
        {
            using (TestEnv env = new TestEnv())
            {
                string cad = Path.Combine(Layout(env, 6), "RIKCAD");
                env.Ini.setValueString("RIKCAD21", "3DSCoodinate", "1");
                env.OpenMain();

                // The project goes in the data root itself, so the file is named after that
                // folder, data.pln.
                NewProject(env.DataRoot, list => { });

                // At version 6 the default path is written into RIKCAD21.ini beside the exe, not
                // into a RIKCAD.ccf.
                Assert.Equal(env.DataRoot, new IniFileHandler(Path.Combine(cad, "RIKCAD21.ini")).getValueString("General", "DefaultPath"));
                string[] lines = File.ReadAllLines(Path.Combine(cad, "3DS.ini"));
                // The header line of 3DS.ini is kept when the file is rewritten.
                Assert.Equal("3DS import settings", lines[0]);
                Assert.Contains("DIMENSION_Y   y", lines);
                Assert.Contains("AUTO_OVERWRITE   NO", lines);
                Assert.Contains(env.DataRoot + "\\data.pln", Record(Path.Combine(cad, "RIKCAD21.exe")));
            }
        }

        [Fact]
        public void PlnAndDmtFilesStartTheirProgramsOnTheFile()
        {
            using (TestEnv env = new TestEnv())
            {
                string dest = Layout(env, 6);
                File.WriteAllText(Path.Combine(env.DataRoot, "plan.pln"), "pln");
                File.WriteAllText(Path.Combine(env.DataRoot, "board.dmt"), "dmt");
                MainRibbonForm form = env.OpenMain();
                ListView list = TestEnv.Field<ListView>(form, "listView");

                // Each double-click opens the file with the program for its extension: .pln with
                // the CAD exe and .dmt with the presentation exe.
                foreach (string name in new[] { "plan.pln", "board.dmt" })
                {
                    ListOperationTests.Select(list, name);
                    TestEnv.Call(form, "listView_DoubleClick", list, EventArgs.Empty);
                }

                Assert.Contains(env.DataRoot + "\\plan.pln", Record(Path.Combine(dest, "RIKCAD", "RIKCAD21.exe")));
                Assert.Contains(env.DataRoot + "\\board.dmt", Record(Path.Combine(dest, "PRESEN", "PRESEN.exe")));
            }
        }

        [Fact]
        public void RikStartOfAFileInTheShownFolderKeepsItAndStartsTheCad()
        {
            using (TestEnv env = new TestEnv())
            {
                string cad = Path.Combine(Layout(env, 6), "RIKCAD");
                // The file sits in a subfolder that the test opens before choosing it.
                string rik = Path.Combine(Directory.CreateDirectory(Path.Combine(env.DataRoot, "House")).FullName, "Hut.normelor");
                File.WriteAllText(rik, "house plan");
                MainRibbonForm form = env.OpenMain();
                ListView list = TestEnv.Field<ListView>(form, "listView");
                ListOperationTests.Select(list, "House");
                TestEnv.Call(form, "listView_DoubleClick", list, EventArgs.Empty);

                // The thread from UnCabTests.Choose picks rik in the file dialog the handler
                // opens. Join waits for it, so the handler is done before the asserts.
                System.Threading.Thread chooser = UnCabTests.Choose(rik);
                TestEnv.Call(form, "RibbonButtonNormelorFileStart_Click", null, EventArgs.Empty);
                chooser.Join();

                // Starting the file leaves its content as it was.
                Assert.Equal("house plan", File.ReadAllText(rik));
                Assert.Contains(env.DataRoot + "\\House\\Hut.normelor", Record(Path.Combine(cad, "RIKCAD21.exe")));
            }
        }

        [Fact]
        public void LibraryLoadOkRenamesAsChecked()
        {
            using (TestEnv env = new TestEnv())
            {
                string lib = Path.Combine(Layout(env, 10), "RIKCAD", "RIKCAD21ﾗｲﾌﾞﾗﾘ");
                env.OpenMain();
                FormLibLoad dialog = new FormLibLoad();
                dialog.Show();
                // Uncheck 家具 and check 外構, from the layout's start of 家具 and 建具 loaded.
                dialog.CheckedListBox.SetItemChecked(dialog.CheckedListBox.Items.IndexOf("家具"), false);
                dialog.CheckedListBox.SetItemChecked(dialog.CheckedListBox.Items.IndexOf("外構"), true);

                Assert.Equal(new[] { "ライブラリロード設定を完了しました。設定した内容は、次回からのRIKCAD起動の際に反映されます。" },
                    TestEnv.Drive(() => dialog.btnOK.PerformClick(), "OK", f => { }));

                // The extensions now follow the checks: 外構 and 建具 end in .lcf, 家具 and 設備 in .lc_.
                Assert.Equal(new[] { "MACRO.lcf", "外構.lcf", "家具.lc_", "建具.lcf", "設備.lc_" },
                    Sorted(Directory.GetFiles(lib).Select(Path.GetFileName)));
            }
        }

        [Fact]
        public void LibraryLoadListsOnlyUnloadedLibrariesWhileRikcadRuns()
        {
            using (TestEnv env = new TestEnv())
            {
                Layout(env, 10);
                string fake = Path.Combine(env.Home, "RIKCAD");
                // A copy of sleep named RIKCAD gives a running process with that name for 60
                // seconds.
                File.Copy("/bin/sleep", fake);
                Process.Start(new ProcessStartInfo("chmod", "+x \"" + fake + "\"") { UseShellExecute = false }).WaitForExit();
                // Killed in finally, so a failed assertion does not leave it running.
                Process running = Process.Start(new ProcessStartInfo(fake, "60") { UseShellExecute = false });
                try
                {
                    env.OpenMain();
                    FormLibLoad dialog = new FormLibLoad();
                    dialog.Show();

                    // While the CAD program runs, only the unloaded libraries are offered: 外構 and
                    // 設備, since 家具 and 建具 start loaded.
                    Assert.Equal(new[] { "外構", "設備" }, Sorted(dialog.CheckedListBox.Items.Cast<string>()));
                    // A label tells the user the CAD program is running.
                    Assert.True(dialog.LabelRIKCAD.Visible);
                }
                finally
                {
                    running.Kill();
                    running.WaitForExit();
                }
            }
        }

        [Fact]
        public void PathGetFindsTheCadFolderThroughTheRegistry()
        {
            using (TestEnv env = new TestEnv())
            {
                string cad = Path.Combine(Layout(env, 10), "RIKCAD");
                env.Ini.setValueString("RIKCAD21", "AppStartFlg", "1");
                // The empty AppPath shows the folder comes from the registry, not the INI.
                env.Ini.setValueString("RIKCAD21", "AppPath", "");
                try
                {
                    // .pln maps to the class RIKCAD.pln.10, whose DefaultIcon holds "<exe
                    // path>,0". GetRikcadPath returns the exe's folder from it.
                    Registry.ClassesRoot.CreateSubKey(".pln").SetValue("", "RIKCAD.pln.10");
                    // PathGet drops the first character of a path without a drive colon, so a Unix
                    // path is written with a doubled leading '/'.
                    Registry.ClassesRoot.CreateSubKey(@"RIKCAD.pln.10\DefaultIcon").SetValue("", "/" + cad + "/RIKCAD21.exe,0");

                    Assert.Equal(cad, new PathGet().GetRikcadPath());
                }
                finally
                {
                    // false means a missing key is no error, so cleanup also works when a
                    // CreateSubKey failed.
                    Registry.ClassesRoot.DeleteSubKeyTree(".pln", false);
                    Registry.ClassesRoot.DeleteSubKeyTree("RIKCAD.pln.10", false);
                }
            }
        }

        [Fact]
        public void PathGetWithoutTheKeyFallsBackToAppPathAndResetsTheFlag()
        {
            using (TestEnv env = new TestEnv())
            {
                string cad = Path.Combine(Layout(env, 10), "RIKCAD");
                env.Ini.setValueString("RIKCAD21", "AppStartFlg", "1");

                // With the flag "1" and no .pln key, the call throws a general Exception.
                Exception e = Assert.Throws<Exception>(() => new PathGet().GetRikcadPath());

                Assert.StartsWith("現在設定されているRIKCADの拡張子の関連先が見つかりません。", e.Message);
                // The failed lookup turns the flag off.
                Assert.Equal("0", env.Ini.getValueString("RIKCAD21", "AppStartFlg"));
                // With the flag off, the next call takes the INI AppPath that Layout wrote.
                Assert.Equal(cad, new PathGet().GetRikcadPath());
            }
        }

        [Fact]
        public void TemplateUpdateStartsTheCadProgram()
        {
            using (TestEnv env = new TestEnv())
            {
                string exe = Path.Combine(Layout(env, 10), "RIKCAD", "RIKCAD21.exe");
                MainRibbonForm form = env.OpenMain();

                TestEnv.Call(form, "ribbonButton_TemplateUpdate_Click", null, EventArgs.Empty);

                // Carriage returns are dropped so the check works with either line ending. The
                // record's last line ends with the exe name.
                Assert.EndsWith("RIKCAD21.exe\n", Record(exe).Replace("\r", ""));
            }
        }

        [Fact]
        public void TemplateUpdateRefusesWithoutMaterialPln()
        {
            using (TestEnv env = new TestEnv())
            {
                string cad = Path.Combine(Layout(env, 10), "RIKCAD");
                // Without Material.pln the update is refused with the up-to-date notice and
                // nothing is started.
                File.Delete(Path.Combine(cad, "Material.pln"));
                MainRibbonForm form = env.OpenMain();

                Assert.Equal(new[] { "現在テンプレートは最新または未更新です。RIKコンシェルで最新データをご確認下さい。" },
                    TestEnv.Drive(() => TestEnv.Call(form, "ribbonButton_TemplateUpdate_Click", null, EventArgs.Empty), "OK", f => { }));
            }
        }

        [Fact]
        public void TemplateUpdateRefusesBelowVersion10()
        {
            using (TestEnv env = new TestEnv())
            {
                // Version 6 is below the update's minimum of 10.
                Layout(env, 6);
                MainRibbonForm form = env.OpenMain();

                Assert.Equal(new[] { "ご利用のRIKCADは対象バージョンではありません。\r\nテンプレート自動更新はRIKCAD10以上にてご利用頂けます。" },
                    TestEnv.Drive(() => TestEnv.Call(form, "ribbonButton_TemplateUpdate_Click", null, EventArgs.Empty), "OK", f => { }));
            }
        }

        [Fact]
        public void PresentationBoardPointsItsIniAtTheShownFolderAndStartsIt()
        {
            using (TestEnv env = new TestEnv())
            {
                string presen = Path.Combine(Layout(env, 10), "PRESEN");
                MainRibbonForm form = env.OpenMain();

                TestEnv.Call(form, "RibbonButtonPresenbord_Click", null, EventArgs.Empty);

                IniFileHandler ini = new IniFileHandler(Path.Combine(presen, "PRESEN_R.ini"));
                // All three folders are set to the data root, the folder the main window shows.
                Assert.Equal(env.DataRoot, ini.getValueString("Environment", "Dir_Open"));
                Assert.Equal(env.DataRoot, ini.getValueString("Environment", "Dir_Save"));
                Assert.Equal(env.DataRoot, ini.getValueString("Environment", "Dir_Image"));
                Assert.NotNull(Record(Path.Combine(presen, "PRESEN.exe")));
            }
        }

        [Fact]
        public void RetouchStartsTheRetouchProgram()
        {
            using (TestEnv env = new TestEnv())
            {
                string retouch = Path.Combine(Layout(env, 10), "RETOUCH");
                MainRibbonForm form = env.OpenMain();

                TestEnv.Call(form, "RibbonButtonRETOUCH_Click", null, EventArgs.Empty);

                Assert.NotNull(Record(Path.Combine(retouch, "RETOUCH.exe")));
            }
        }

        [Fact]
        public void NormelorConcierStartsInItsOwnFolder()
        {
            using (TestEnv env = new TestEnv())
            {
                string concier = Path.Combine(Layout(env, 10), "NORMELORConcier");
                MainRibbonForm form = env.OpenMain();

                TestEnv.Call(form, "RibbonButtonNORMELORConcier_Click", null, EventArgs.Empty);

                // The record begins with the working directory, which is the program's own folder.
                Assert.StartsWith("in " + concier + ": ", Record(Path.Combine(concier, "NORMELORConcier.exe")));
            }
        }
    }
}

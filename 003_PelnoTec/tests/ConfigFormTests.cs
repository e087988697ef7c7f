/*
 * Tests the settings dialog inside a TestEnv. Each test presses the dialog's buttons, then
 * compares the message texts collected by TestEnv.Drive, the user INI file and Config with what OK
 * or backup should leave. The refusal test moves the working directory and puts it back in
 * finally, so later tests see the old one. The OK test opens the dialog through the main window's
 * handler, so the window's label, list and check caption can be checked after it closes. The
 * backup test runs the same backup twice, the second time into a folder the user may not write to.
 */
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using Xunit;

namespace PelnoTec.Tests
{
    /// <summary>The settings dialog: its refusals, OK and the backup.</summary>
    public class ConfigFormTests
    {
        [Fact]
        public void OkRefusesAMissingFolderASystemFolderAndADriveRoot()
        {
            using (TestEnv env = new TestEnv())
            {
                string ini = File.ReadAllText(env.IniPath);
                Config.RootDir = env.DataRoot;
                // A relative "C:" names a folder of the working directory here.
                string cwd = Environment.CurrentDirectory;
                // Making Home\C: and moving the working directory to Home lets the relative "C:"
                // exist. It then passes the missing-folder check and reaches the root-folder
                // refusal instead.
                Directory.CreateDirectory(Path.Combine(env.Home, "C:"));
                Environment.CurrentDirectory = env.Home;
                try
                {
                    ConfigForm dialog = new ConfigForm();
                    dialog.Show();
                    // The paths are in the order of the expected messages: a folder that does not
                    // exist, the application-data folder as a system folder, and "C:".
                    string[] refused = { Path.Combine(env.Home, "nothing"), Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "C:" };
                    // SelectMany joins the messages of each press into one sequence. ToArray runs
                    // all three presses here rather than lazily at the assertion.
                    var messages = refused.SelectMany(path =>
                    {
                        dialog.txtboxDataPath.Text = path;
                        return TestEnv.Drive(() => dialog.btnOK.PerformClick(), "OK", f => { });
                    }).ToArray();

                    Assert.Equal(new[] { "入力されているデータフォルダーは存在しませんので、設定できません。",
                        "現在設定されているフォルダーはWindowsのシステムフォルダの為、指定できません。",
                        "現在設定されているフォルダーはルートフォルダ(C:\\直下)の為、指定できません。" }, messages);
                    // After the last refusal the dialog is still open and the path box is still
                    // red.
                    Assert.True(dialog.Visible);
                    Assert.Equal(Color.Red, dialog.txtboxDataPath.BackColor);
                    Assert.Equal(ini, File.ReadAllText(env.IniPath));
                    Assert.Equal(env.DataRoot, Config.RootDir);
                }
                finally
                {
                    Environment.CurrentDirectory = cwd;
                }
            }
        }

        [Fact]
        public void OkWritesTheIniAndConfigAndTheMainWindowShowsTheNewRoot()
        {
            using (TestEnv env = new TestEnv())
            {
                string root = Path.Combine(env.Home, "data2");
                Directory.CreateDirectory(Path.Combine(root, "邸C"));
                Directory.CreateDirectory(Path.Combine(env.Home, "presen"));
                env.Ini.setValueString("ListViewSort", "ComparerColumn", "1");
                MainRibbonForm form = env.OpenMain();

                // TestEnv.Call invokes the window's private click handler, so the window itself
                // opens the dialog and reacts to its result.
                var messages = TestEnv.Drive(() => TestEnv.Call(form, "RibbonButtonConfig_Click", null, EventArgs.Empty), "OK", f =>
                {
                    ConfigForm dialog = (ConfigForm)f;
                    dialog.txtboxDataPath.Text = root + " ";
                    dialog.TextBoxPRESEN.Text = Path.Combine(env.Home, "presen");
                    dialog.TextBoxRETOUCH.Text = Path.Combine(env.Home, "presen");
                    dialog.CheckBoxNORMELORConcier_Auto.Checked = true;
                    dialog.RadioButton3Dds02.Checked = true;
                    dialog.TextBoxChk01.Text = "契約済 ";
                    dialog.btnOK.PerformClick();
                });

                Assert.Empty(messages);
                Assert.Equal(root, env.Ini.getValueString("Common", "DataRoot"));
                // The CAD AppPath keeps env.CadDir, so OK leaves that value as it was.
                Assert.Equal(env.CadDir, env.Ini.getValueString("RIKCAD21", "AppPath"));
                Assert.Equal("0", env.Ini.getValueString("PRESEN_COMMON", "AppStartFlg"));
                Assert.Equal(Path.Combine(env.Home, "presen"), env.Ini.getValueString("RETOUCH", "AppPath"));
                Assert.Equal("1", env.Ini.getValueString("RIKCONCIER", "AppStartFlg"));
                Assert.Equal("1", env.Ini.getValueString("RIKCAD21", "3DSCoodinate"));
                Assert.Equal("契約済", env.Ini.getValueString("Chk", "Chk01"));
                // The user's other settings survive OK.
                Assert.Equal("1", env.Ini.getValueString("ListViewSort", "ComparerColumn"));
                Assert.Equal("NORMELORConcier.exe", env.Ini.getValueString("RIKCONCIER", "ExeFile"));
                Assert.Equal(root, Config.RootDir);
                Assert.Equal("契約済", Config.Freechk[0]);
                Assert.Equal(root, form.ribbonLabel.Text);
                Assert.Equal(new[] { "邸C" }, TestEnv.Field<ListView>(form, "listView").Items.Cast<ListViewItem>().Select(i => i.Text));
                Assert.Equal("契約済", form.chkBox01.Text);
            }
        }

        [Fact]
        public void BackupCopiesTheDataFolderIntoATimeStampedFolder()
        {
            using (TestEnv env = new TestEnv())
            {
                File.WriteAllText(Path.Combine(Directory.CreateDirectory(Path.Combine(env.DataRoot, "邸A")).FullName, "plan.txt"), "plan");
                string target = Directory.CreateDirectory(Path.Combine(env.Home, "backup")).FullName;
                Config.RootDir = env.DataRoot;
                ConfigForm dialog = new ConfigForm();
                dialog.Show();
                dialog.TabControlConfig.SelectedTab = dialog.TabPageBackUp;
                // The stamp is taken before the click in the same 14-digit format. Ordinal order
                // then matches time order, e.g. "20240101120000" < "20240101120005".
                string before = DateTime.Now.ToString("yyyyMMddHHmmss");

                Func<System.Collections.Generic.List<string>> backup = () => TestEnv.Drive(() => dialog.btnBackUp.PerformClick(), "OK", f =>
                {
                    // Mono's folder browser: the folder is chosen on the dialog its tree belongs to, then OK.
                    TreeView tree = f.Controls.OfType<TreeView>().Single();
                    // Mono's folder browser keeps the dialog in the tree's private parentDialog
                    // field; setting SelectedPath there picks the target.
                    TestEnv.Field<FolderBrowserDialog>(tree, "parentDialog").SelectedPath = target;
                    f.Controls.OfType<Button>().First(b => b.Text == "OK").PerformClick();
                });
                // Drive answers the confirmation with OK, so the copy runs.
                var messages = backup();

                // The expected texts are the confirmation question, then the completion notice.
                Assert.Equal(new[] { "データフォルダのバックアップを行います。\r\n(データ容量によっては数分かかることがあります。)\r\nバックアップを行いますか？",
                    "バックアップを完了しました" }, messages);
                // Single fails unless the backup made exactly one folder in the target.
                string copy = Directory.GetDirectories(target).Single();
                string stamp = Regex.Match(Path.GetFileName(copy), "^data(\\d{14})$").Groups[1].Value;
                Assert.InRange(string.CompareOrdinal(stamp, before), 0, int.MaxValue);
                Assert.InRange(string.CompareOrdinal(stamp, DateTime.Now.ToString("yyyyMMddHHmmss")), int.MinValue, 0);
                Assert.Equal("plan", File.ReadAllText(Path.Combine(copy, "邸A", "plan.txt")));

                // A folder the user may not write to: the failure is reported.
                TestEnv.AsOrdinaryUser(target, "555", () => messages = backup());
                // Only the last message is checked: the failure report that follows the
                // confirmation.
                Assert.StartsWith("バックアップに失敗しました。", messages.Last());
                // The failed run leaves nothing beside the first copy.
                Assert.Equal(new[] { copy }, Directory.GetDirectories(target));
            }
        }
    }
}

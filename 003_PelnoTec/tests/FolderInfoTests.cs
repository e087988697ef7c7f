/*
 * Tests the info tab of the main window. OpenInfoTab selects a folder's row, fires the
 * double-click handler to open that folder, then switches the docking tab to index 1. The tab's
 * fields then reflect that folder's dir_info.xml. Each test edits the fields and calls the private
 * btnOK_Click through TestEnv.Call. It then checks the saved XML, the message texts collected by
 * TestEnv.Drive, or that nothing was written.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;
using Xunit;

namespace PelnoTec.Tests
{
    /// <summary>The folder-info tab of the main window: dir_info.xml shown, edited and saved.</summary>
    public class FolderInfoTests
    {
        /// <summary>Opens the folder from the list, then the info tab, as a user does.</summary>
        static MainRibbonForm OpenInfoTab(TestEnv env, string folder)
        {
            MainRibbonForm form = env.OpenMain();
            ListView list = TestEnv.Field<ListView>(form, "listView");
            // First fails if the folder has no row. Selecting the row makes the double-click
            // handler open that folder.
            list.Items.Cast<ListViewItem>().First(i => i.Text == folder).Selected = true;
            TestEnv.Call(form, "listView_DoubleClick", list, EventArgs.Empty);
            // Index 1 is the info tab.
            TestEnv.Field<TabControl>(form, "c1DockingTab").SelectedIndex = 1;
            return form;
        }

        [Fact]
        public void TheTabShowsDirInfoAndOkSavesTheEdits()
        {
            using (TestEnv env = new TestEnv())
            {
                string dir = Path.Combine(env.DataRoot, "邸A");
                Directory.CreateDirectory(dir);
                // The file holds only three elements; the fields it lacks start empty or
                // unchecked.
                File.WriteAllText(Path.Combine(dir, "dir_info.xml"),
                    "<Dir_data><BukkenName>山田様邸</BukkenName><BukkenTodoufuken>東京都</BukkenTodoufuken><chkBox02>True</chkBox02></Dir_data>");
                MainRibbonForm form = OpenInfoTab(env, "邸A");

                Assert.Equal(1, TestEnv.Field<TabControl>(form, "c1DockingTab").SelectedIndex);
                Assert.Equal("邸A", form.LabelFolderName.Text);
                Assert.Equal("山田様邸", form.txtBukkenName.Text);
                Assert.Equal("東京都", form.cmbBoxKenTodouFuken.Text);
                // chkBox02 is read from its "True" text.
                Assert.True(form.chkBox02.Checked);

                form.txtBukkenName.Text = "佐藤様邸";
                form.txtKenZipcode01.Text = "123";
                form.txtKenZipcode02.Text = "4567";
                form.txtCsTel01.Text = "03";
                form.txtMail.Text = "sato@example.jp";
                form.chkBox02.Checked = false;
                form.chkBox10.Checked = true;
                // The handler is called with a null sender, which it accepts.
                var messages = TestEnv.Drive(() => TestEnv.Call(form, "btnOK_Click", null, EventArgs.Empty), "OK", f => { });

                Assert.Equal(new[] { "保存しました。" }, messages);
                XElement saved = XDocument.Load(Path.Combine(dir, "dir_info.xml")).Root;
                // The saved file has all 33 elements, even though the file read had three.
                Assert.Equal(33, saved.Elements().Count());
                Assert.Equal("佐藤様邸", (string)saved.Element("BukkenName"));
                Assert.Equal("4567", (string)saved.Element("BukkenZipcode02"));
                // The prefecture read from the file is written back unchanged.
                Assert.Equal("東京都", (string)saved.Element("BukkenTodoufuken"));
                Assert.Equal("03", (string)saved.Element("CsTel01"));
                Assert.Equal("sato@example.jp", (string)saved.Element("txtMail"));
                Assert.Equal("False", (string)saved.Element("chkBox02"));
                Assert.Equal("True", (string)saved.Element("chkBox10"));
                // The label shows the file's new write time in DateTime.ToString's format.
                Assert.Equal(File.GetLastWriteTime(Path.Combine(dir, "dir_info.xml")).ToString(), form.LabelinfoUpdateTime.Text);
            }
        }

        [Fact]
        public void NonDigitsAndABadMailAreAllReportedAndNothingIsSaved()
        {
            using (TestEnv env = new TestEnv())
            {
                Directory.CreateDirectory(Path.Combine(env.DataRoot, "邸A"));
                MainRibbonForm form = OpenInfoTab(env, "邸A");
                form.txtBukkenName.Text = "山田様邸";
                // Each of these four fields fails a different check. Full-width digits count as
                // non-digits too.
                form.txtKenZipcode02.Text = "45x";
                form.txtCsTel02.Text = "１２３";
                form.txtKeitai03.Text = "-";
                form.txtMail.Text = "yamada@example";
                var messages = TestEnv.Drive(() => TestEnv.Call(form, "btnOK_Click", null, EventArgs.Empty), "OK", f => { });

                // All four problems are reported together in one message, each on its own line
                // ending in \r\n.
                Assert.Equal(new[] { "建築地 郵便番号には数字以外の文字は入力できません。\r\n電話番号には数字以外の文字は入力できません。\r\n"
                    + "携帯番号には数字以外の文字は入力できません。\r\nMailアドレスの書式が間違えています。\r\n" }, messages);
                // A failed check writes no file.
                Assert.False(File.Exists(Path.Combine(env.DataRoot, "邸A", "dir_info.xml")));
            }
        }

        [Fact]
        public void SavingIntoAFolderThatIsGoneIsReported()
        {
            using (TestEnv env = new TestEnv())
            {
                Directory.CreateDirectory(Path.Combine(env.DataRoot, "邸A"));
                MainRibbonForm form = OpenInfoTab(env, "邸A");
                form.txtBukkenName.Text = "山田様邸";
                // The folder is removed after the tab was opened, so the save must fail.
                Directory.Delete(Path.Combine(env.DataRoot, "邸A"));
                var messages = TestEnv.Drive(() => TestEnv.Call(form, "btnOK_Click", null, EventArgs.Empty), "OK", f => { });

                Assert.StartsWith("XMLファイルの作成に失敗しました。", messages.Single());
                // The save error is reported and the main window stays open.
                Assert.False(form.IsDisposed);
            }
        }
    }
}

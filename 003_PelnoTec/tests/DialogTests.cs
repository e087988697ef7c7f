/*
 * Tests the new-folder, sort-setting and search dialogs. Each is opened either through a
 * main-window handler called by TestEnv.Call or built directly. Drive supplies the callback that
 * fills in and confirms a dialog when it appears. The assertions read the data folder on disk, the
 * user INI and the rows of the main or search list. WriteDirInfo writes the dir_info.xml files the
 * search reads, so the search test needs no saved info tab.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using System.Xml.Linq;
using Xunit;

namespace PelnoTec.Tests
{
    /// <summary>The new-folder, sort-setting and folder-info search dialogs, opened as the program opens them.</summary>
    public class DialogTests
    {
        /// <summary>
        /// Passes "OK" as TestEnv.Drive's second argument, which every test in this class uses.
        /// </summary>
        static List<string> Drive(Action call, Action<Form> onForm)
        {
            return TestEnv.Drive(call, "OK", onForm);
        }

        [Fact]
        public void NewFolderButtonMakesTheFolderAndListsIt()
        {
            using (TestEnv env = new TestEnv())
            {
                MainRibbonForm form = env.OpenMain();
                // The callback types the name and presses OK inside the dialog opened by the
                // handler; no message is expected.
                List<string> messages = Drive(() => TestEnv.Call(form, "RibbonButtonFolderNew_Click", null, EventArgs.Empty), f =>
                {
                    FormCreateDir dialog = (FormCreateDir)f;
                    dialog.txtboxDirName.Text = "新築邸";
                    dialog.btnOK.PerformClick();
                });

                Assert.Empty(messages);
                Assert.True(Directory.Exists(Path.Combine(env.DataRoot, "新築邸")));
                // The new folder appears in the main list, so the window refreshed after the
                // dialog closed.
                Assert.Contains("新築邸", TestEnv.Names(TestEnv.Field<ListView>(form, "listView")));
            }
        }

        [Fact]
        public void NewFolderRefusesANameWithAnInvalidCharacter()
        {
            using (TestEnv env = new TestEnv())
            {
                // Built directly, with tgdir as the folder the new folder would be made in.
                FormCreateDir dialog = new FormCreateDir();
                dialog.tgdir = env.DataRoot;
                dialog.Show();
                // The "/" in the name triggers the invalid-character refusal.
                dialog.txtboxDirName.Text = "邸A/B";
                List<string> messages = Drive(() => dialog.btnOK.PerformClick(), f => { });

                Assert.Equal(new[] { "フォルダ名に次の文字などは使えません。\r\n\\ / : . ; * ? <> | " }, messages);
                // After the refusal resultOK stays false and the dialog stays open.
                Assert.False(dialog.resultOK);
                Assert.True(dialog.Visible);
                // Nothing was created under the data root.
                Assert.Empty(Directory.GetFileSystemEntries(env.DataRoot));
            }
        }

        [Fact]
        public void SortSettingIsSavedAndSortsTheMainList()
        {
            using (TestEnv env = new TestEnv())
            {
                // The write times are chosen so that date order differs from name order: B is
                // 2010, A is 2020 and C is 2030.
                DateTime[] times = { new DateTime(2020, 1, 1), new DateTime(2010, 1, 1), new DateTime(2030, 1, 1) };
                for (int i = 0; i < 3; i++)
                {
                    string dir = Path.Combine(env.DataRoot, "邸" + "ABC"[i]);
                    Directory.CreateDirectory(dir);
                    // The time is set after the folder is made, because making the folder sets the
                    // time itself.
                    Directory.SetLastWriteTime(dir, times[i]);
                }
                MainRibbonForm form = env.OpenMain();
                ListView list = TestEnv.Field<ListView>(form, "listView");
                // With no sort settings yet, the list opens in name order.
                Assert.Equal(new[] { "邸A", "邸B", "邸C" }, TestEnv.Names(list));

                bool shownNameAscending = false;
                Drive(() => TestEnv.Call(form, "RibbonButtonViewSort_Click", null, EventArgs.Empty), f =>
                {
                    FormSortSetting dialog = (FormSortSetting)f;
                    // Reads the radio buttons as the dialog first shows them, before the callback
                    // changes them.
                    shownNameAscending = dialog.RadioButtonName.Checked && dialog.RadioButtonAscending.Checked;
                    dialog.RadioButtonDate.Checked = true;
                    dialog.RadioButtonDescending.Checked = true;
                    dialog.btnOK.PerformClick();
                });

                Assert.True(shownNameAscending);
                // The date/descending choice is saved as ComparerColumn "1" and ComparerOrder "1".
                Assert.Equal("1", env.Ini.getValueString("ListViewSort", "ComparerColumn"));
                Assert.Equal("1", env.Ini.getValueString("ListViewSort", "ComparerOrder"));
                // Date descending gives C (2030), A (2020), B (2010).
                Assert.Equal(new[] { "邸C", "邸A", "邸B" }, TestEnv.Names(list));
            }
        }

        /// <summary>Writes dir_info.xml with the element names the info tab saves.</summary>
        static void WriteDirInfo(string dir, string bukkenName, bool chk01)
        {
            // 23 text elements, all empty except BukkenName.
            string[] names = { "BukkenName", "BukkenZipcode01", "BukkenZipcode02", "BukkenTodoufuken", "BukkenAddress01", "BukkenAddress02",
                "CsName", "CsZipcode01", "CsZipcode02", "CsTodoufuken", "CsAddress01", "CsAddress02", "CsTel01", "CsTel02", "CsTel03",
                "CsFax01", "CsFax02", "CsFax03", "CsKeitai01", "CsKeitai02", "CsKeitai03", "txtMail", "Bikou" };
            XElement data = new XElement("Dir_data", names.Select(n => new XElement(n, n == "BukkenName" ? bukkenName : "")));
            // chkBox01 comes from the argument and chkBox02 to chkBox10 are "False", giving 33
            // elements in all. This matches the count the info tab saves.
            data.Add(new XElement("chkBox01", chk01.ToString()));
            for (int i = 2; i <= 10; i++)
            {
                data.Add(new XElement("chkBox" + i.ToString("00"), "False"));
            }
            // The folder is made first, because XDocument.Save does not create missing folders.
            Directory.CreateDirectory(dir);
            new XDocument(data).Save(Path.Combine(dir, "dir_info.xml"));
        }

        [Fact]
        public void SearchByFolderInfoFindsOnlyTheMatchingFolder()
        {
            using (TestEnv env = new TestEnv())
            {
                // Only 邸A matches both the name and a checked chkBox01. 邸B has the name but not
                // the check, and 邸C has the check but another name.
                WriteDirInfo(Path.Combine(env.DataRoot, "邸A"), "山田様邸", true);
                WriteDirInfo(Path.Combine(env.DataRoot, "邸B"), "山田様邸", false);
                WriteDirInfo(Path.Combine(env.DataRoot, "邸C"), "佐藤様邸", true);
                env.Ini.setValueString("Chk", "Chk01", "契約済");
                MainRibbonForm form = env.OpenMain();
                TestEnv.Call(form, "RibbonButtonSearch_Click", null, EventArgs.Empty);
                // Single fails if the search window did not open, or opened twice.
                FormSearch search = Application.OpenForms.OfType<FormSearch>().Single();
                // Switches the search to folder-info mode before its info button is pressed.
                search.RadioButton_i.Checked = true;

                string label = null;
                Drive(() => search.button_info.PerformClick(), f =>
                {
                    FormSearchInfoInput dialog = (FormSearchInfoInput)f;
                    label = dialog.lblChk01.Text;
                    dialog.txtBukkenName.Text = "山田";
                    dialog.cmbChk01.SelectedIndex = 1;
                    dialog.btnOK.PerformClick();
                });
                // ButtonSearch is private, so it is reached through TestEnv.Field.
                TestEnv.Field<Button>(search, "ButtonSearch").PerformClick();

                Assert.Equal("契約済", label);
                Assert.Equal(new[] { "邸A" }, TestEnv.Names(TestEnv.Field<ListView>(search, "ListViewSearchResult")));
            }
        }
    }
}

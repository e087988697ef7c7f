/*
 * Drives the search window against a data folder made in a temporary home. The window is opened by
 * calling the main window's search button handler. Each search clicks the window's search button
 * and reads the result names in ordinal order. The tests cover name parts with the file/folder
 * choice, a folder that cannot be read, the date range, and the jump back to the main window on a
 * double click.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace PelnoTec.Tests
{
    /// <summary>The search window, opened from the main window's search button.</summary>
    public class SearchTests
    {
        static FormSearch OpenSearch(MainRibbonForm form)
        {
            // Single needs exactly one search window among the open forms. That holds because each
            // TestEnv disposes every open form when it ends.
            TestEnv.Call(form, "RibbonButtonSearch_Click", null, EventArgs.Empty);
            return Application.OpenForms.OfType<FormSearch>().Single();
        }

        static string[] Search(FormSearch search)
        {
            TestEnv.Field<Button>(search, "ButtonSearch").PerformClick();
            // The names are sorted ordinally, so the asserts do not depend on the list's own
            // order. Under this order the ASCII names "memo.txt" through "plans" come before "邸A"
            // and "邸B".
            return search.ListViewSearchResult.Items.Cast<ListViewItem>().Select(i => i.Text).OrderBy(n => n, StringComparer.Ordinal).ToArray();
        }

        /// <summary>邸A/plan1.txt, 邸A/plans/plan2.txt, 邸A/dir_info.xml and 邸B/memo.txt.</summary>
        static void MakeData(TestEnv env)
        {
            // One call creates both 邸A and its subfolder plans.
            Directory.CreateDirectory(Path.Combine(env.DataRoot, "邸A", "plans"));
            Directory.CreateDirectory(Path.Combine(env.DataRoot, "邸B"));
            File.WriteAllText(Path.Combine(env.DataRoot, "邸A", "plan1.txt"), "x");
            File.WriteAllText(Path.Combine(env.DataRoot, "邸A", "plans", "plan2.txt"), "x");
            // The file gets real XML content, yet the search never lists it, at any level and
            // under any filter.
            File.WriteAllText(Path.Combine(env.DataRoot, "邸A", "dir_info.xml"), "<Dir_data />");
            File.WriteAllText(Path.Combine(env.DataRoot, "邸B", "memo.txt"), "x");
        }

        [Fact]
        public void ANamePartFindsFilesFoldersOrBoth()
        {
            using (TestEnv env = new TestEnv())
            {
                MakeData(env);
                FormSearch search = OpenSearch(env.OpenMain());

                // The gray hint text counts as no name; dir_info.xml is never listed.
                Assert.Equal(new[] { "memo.txt", "plan1.txt", "plan2.txt", "plans", "邸A", "邸B" }, Search(search));
                // The name part matches at every depth: both files and the folder plans hold
                // "plan".
                search.TextBoxName.Text = "plan";
                Assert.Equal(new[] { "plan1.txt", "plan2.txt", "plans" }, Search(search));
                // RadioButton_F limits the hits to files, and RadioButton_D to folders.
                search.RadioButton_F.Checked = true;
                Assert.Equal(new[] { "plan1.txt", "plan2.txt" }, Search(search));
                search.RadioButton_D.Checked = true;
                Assert.Equal(new[] { "plans" }, Search(search));
            }
        }

        [Fact]
        public void AFolderTheUserCannotReadEndsTheSearchWithAMessage()
        {
            using (TestEnv env = new TestEnv())
            {
                MakeData(env);
                FormSearch search = OpenSearch(env.OpenMain());
                // Both values are assigned inside the lambdas. found is filled by the search, and
                // messages is replaced by the list Drive returns.
                string[] found = null;
                var messages = new System.Collections.Generic.List<string>();
                // Mode "0" takes every right from 邸A. Because the tests run as root, the search
                // runs with the file rights of user 65534 so that the missing rights take effect.
                // The message box is answered with its OK button.
                TestEnv.AsOrdinaryUser(Path.Combine(env.DataRoot, "邸A"), "0",
                    () => messages = TestEnv.Drive(() => found = Search(search), "OK", f => { }));

                Assert.StartsWith("アクセス権限が無いフォルダがあった為、検索を中止しました。", messages.Single());
                // The first level is listed before any folder is read.
                Assert.Contains("邸A", found);
                Assert.Contains("邸B", found);
                // The status label shows the number of results followed by "個" (for example "2個"
                // for two rows), and it counts what was listed before the search stopped.
                Assert.Equal(found.Length + "個", TestEnv.Field<ToolStripStatusLabel>(search, "toolStripStatusLabel").Text);
            }
        }

        [Fact]
        public void TheDateRangeKeepsEntriesWrittenFromItsFirstToItsLastDay()
        {
            using (TestEnv env = new TestEnv())
            {
                MakeData(env);
                // The pickers keep 9:30 in their values, yet plan1.txt at 15:00 on the last day is
                // kept and 邸B at 0:00 on the first day is kept too. So the range runs from the
                // start of the first day to the end of the last. plan2.txt on 1 January 2021 and
                // memo.txt one minute before 2020 fall outside. 邸A and plans keep the time their
                // files were written during the run, so they fall outside as well.
                File.SetLastWriteTime(Path.Combine(env.DataRoot, "邸A", "plan1.txt"), new DateTime(2020, 12, 31, 15, 0, 0));
                File.SetLastWriteTime(Path.Combine(env.DataRoot, "邸A", "plans", "plan2.txt"), new DateTime(2021, 1, 1));
                File.SetLastWriteTime(Path.Combine(env.DataRoot, "邸B", "memo.txt"), new DateTime(2019, 12, 31, 23, 59, 0));
                Directory.SetLastWriteTime(Path.Combine(env.DataRoot, "邸B"), new DateTime(2020, 1, 1));
                FormSearch search = OpenSearch(env.OpenMain());

                search.CheckBoxDate.Checked = true;
                search.DateTimePicker01.Value = new DateTime(2020, 1, 1, 9, 30, 0);
                search.DateTimePicker02.Value = new DateTime(2020, 12, 31, 9, 30, 0);

                // Checking CheckBoxDate is what enables the pickers.
                Assert.True(search.DateTimePicker01.Enabled);
                Assert.Equal(new[] { "plan1.txt", "邸B" }, Search(search));
            }
        }

        [Fact]
        public void DoubleClickingAResultShowsItsFolderWithTheItemSelected()
        {
            using (TestEnv env = new TestEnv())
            {
                MakeData(env);
                // A hit directly in the data root checks that the jump also works at the top
                // level.
                File.WriteAllText(Path.Combine(env.DataRoot, "plan0.txt"), "x");
                MainRibbonForm form = env.OpenMain();
                ListView list = TestEnv.Field<ListView>(form, "listView");
                FormSearch search = OpenSearch(form);
                search.TextBoxName.Text = "plan";
                search.RadioButton_F.Checked = true;
                Search(search);

                // Each pair is a file name and the folder it lies in. The path is joined with '\',
                // as the tree's FullPath and the main window's label show it.
                foreach (string[] hit in new[] { new[] { "plan2.txt", env.DataRoot + "\\邸A\\plans" }, new[] { "plan0.txt", env.DataRoot } })
                {
                    // Only the wanted row may be selected when the handler reads the selection.
                    search.ListViewSearchResult.SelectedItems.Clear();
                    search.ListViewSearchResult.Items.Cast<ListViewItem>().First(i => i.Text == hit[0]).Selected = true;
                    TestEnv.Call(search, "ListViewSearchResult_DoubleClick", search.ListViewSearchResult, EventArgs.Empty);

                    // The double click has to leave the label, the tree's selected node, the main
                    // list and its selection all pointing at the hit and its folder.
                    Assert.Equal(hit[1], form.ribbonLabel.Text);
                    Assert.Equal(hit[1], TestEnv.Field<TreeView>(form, "TreeViewDataDir").SelectedNode.FullPath);
                    Assert.Contains(hit[0], list.Items.Cast<ListViewItem>().Select(i => i.Text));
                    Assert.Equal(new[] { hit[0] }, list.SelectedItems.Cast<ListViewItem>().Select(i => i.Text));
                }
            }
        }
    }
}

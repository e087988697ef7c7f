/*
 * Drives the main window's file list through its own handlers, called by reflection, and through
 * typed keys and mouse input. Each test creates files under the data root, opens the form, selects
 * items with Select and acts on them. It then checks both the disk and the list, because every
 * operation must change the two together. Message boxes are collected and answered through
 * TestEnv.Drive. That is how refusals are checked by their text, and how an empty result shows
 * that no box appeared.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace PelnoTec.Tests
{
    /// <summary>Rename, delete, copy / cut / paste, drag and drop and select all in the real main window's list.</summary>
    public class ListOperationTests
    {
        /// <summary>
        /// Marks exactly the named items as selected and clears every other one. It then gives
        /// focus to the first selected item in list order, which the handlers treat as the current
        /// item. If no name matches, SelectedItems[0] throws, so a misspelt name fails the test
        /// here.
        /// </summary>
        internal static ListViewItem Select(ListView list, params string[] names)
        {
            foreach (ListViewItem item in list.Items)
            {
                item.Selected = names.Contains(item.Text);
            }
            ListViewItem first = list.SelectedItems[0];
            first.Focused = true;
            return first;
        }

        /// <summary>
        /// Throws if no item has that text, so a missing entry fails at this point and not at a
        /// later null.
        /// </summary>
        static ListViewItem Item(ListView list, string name)
        {
            return list.Items.Cast<ListViewItem>().First(i => i.Text == name);
        }

        /// <summary>
        /// Sorting ordinally makes the checks independent of the list's current sort. In this order
        /// ASCII names come before the Japanese ones, and "B" comes before "b.txt".
        /// </summary>
        static string[] Names(ListView list)
        {
            return list.Items.Cast<ListViewItem>().Select(i => i.Text).OrderBy(n => n, StringComparer.Ordinal).ToArray();
        }

        /// <summary>Runs call and returns the texts of the message boxes it shows, each answered with answer.</summary>
        static List<string> Messages(Action call, DialogResult answer)
        {
            return TestEnv.Drive(call, answer.ToString(), f => { });
        }

        [Fact]
        public void F2AndTheRenameButtonEditTheNameInTheList()
        {
            using (TestEnv env = new TestEnv())
            {
                File.WriteAllText(Path.Combine(env.DataRoot, "a.txt"), "x");
                Directory.CreateDirectory(Path.Combine(env.DataRoot, "邸A"));
                MainRibbonForm form = env.OpenMain();
                ListView list = TestEnv.Field<ListView>(form, "listView");
                // The list takes focus before the edit starts, because the typed keys go to the
                // focused control.
                list.Focus();

                Select(list, "a.txt");
                // F2 is delivered through the KeyUp handler. The keys that follow clear the shown
                // name, type the new one and commit it with Return.
                TestEnv.Call(form, "listView_KeyUp", list, new KeyEventArgs(Keys.F2));
                TestEnv.Xdo("key ctrl+a BackSpace");
                TestEnv.Xdo("type b.txt");
                TestEnv.Xdo("key Return");
                Select(list, "邸A");
                // The same edit is started from the ribbon's Rename button, this time on a folder.
                TestEnv.Call(form, "RibbonButtonRename_Click", null, EventArgs.Empty);
                TestEnv.Xdo("key ctrl+a BackSpace");
                TestEnv.Xdo("type B");
                TestEnv.Xdo("key Return");

                Assert.Equal(new[] { "B", "b.txt" }, Directory.GetFileSystemEntries(env.DataRoot).Select(Path.GetFileName).OrderBy(n => n, StringComparer.Ordinal));
                Assert.Equal(new[] { "B", "b.txt" }, Names(list));
            }
        }

        [Fact]
        public void ASecondClickOnTheSelectedNameEditsIt()
        {
            TestEnv.WithVisualStyles(() =>
            {
                using (TestEnv env = new TestEnv())
                {
                    File.WriteAllText(Path.Combine(env.DataRoot, "a.txt"), "x");
                    Directory.CreateDirectory(Path.Combine(env.DataRoot, "邸A"));
                    MainRibbonForm form = env.OpenMain();
                    ListView list = TestEnv.Field<ListView>(form, "listView");

                    Rectangle bounds = Item(list, "a.txt").Bounds;
                    // The point lies 20 pixels into the item, halfway down, so it falls on the
                    // name text. For bounds of (0, 20, 300, 18) this is (20, 29) in list
                    // coordinates before the conversion to screen coordinates.
                    Point onName = list.PointToScreen(new Point(bounds.X + 20, bounds.Y + bounds.Height / 2));
                    // Two single clicks with a pause between them, so they do not count as a
                    // double click. The first click leaves a.txt selected and the second, on the
                    // selected name, opens the edit box.
                    TestEnv.Xdo("mousemove " + onName.X + " " + onName.Y + " click 1 sleep 1 click 1");
                    TestEnv.Xdo("key ctrl+a BackSpace");
                    TestEnv.Xdo("type b.txt");
                    TestEnv.Xdo("key Return");

                    Assert.True(File.Exists(Path.Combine(env.DataRoot, "b.txt")));
                    Assert.Equal(new[] { "b.txt", "邸A" }, Names(list));
                }
            });
        }

        [Fact]
        public void RenameRefusesWhatTheRulesForbid()
        {
            using (TestEnv env = new TestEnv())
            {
                File.WriteAllText(Path.Combine(env.DataRoot, "a.txt"), "x");
                File.WriteAllText(Path.Combine(env.DataRoot, "c.txt"), "x");
                MainRibbonForm form = env.OpenMain();
                ListView list = TestEnv.Field<ListView>(form, "listView");
                int index = Select(list, "a.txt").Index;
                // Calls AfterLabelEdit directly for a.txt's index and returns "cancel " if the
                // handler cancelled the edit, followed by the text of the single message box.
                // SingleOrDefault gives null when no box appears, which concatenates as nothing.
                // It throws if two boxes appear.
                Func<string, DialogResult, string> rename = (label, answer) =>
                {
                    LabelEditEventArgs e = new LabelEditEventArgs(index, label);
                    string message = Messages(() => TestEnv.Call(form, "listView_AfterLabelEdit", list, e), answer).SingleOrDefault();
                    return (e.CancelEdit ? "cancel " : "") + message;
                };

                // Keeping the same name is cancelled silently.
                Assert.Equal("cancel ", rename("a.txt", DialogResult.OK));
                // Changing the extension asks a question first, and answering No cancels the
                // rename.
                Assert.StartsWith("cancel 拡張子を変更すると", rename("a.doc", DialogResult.No));
                Assert.StartsWith("cancel 指定されたファイル名は既に存在します", rename("c.txt", DialogResult.OK));
                Assert.StartsWith("cancel フォルダまたはファイル名に次の文字などは使えません", rename("x/y.txt", DialogResult.OK));
                // The name length makes the full path exactly 255 characters. For a data root of
                // 40 characters that is 210 n's plus ".txt" (214), plus one separator, plus 40.
                Assert.StartsWith("cancel フォルダまたはファイル名の文字数が大きすぎます", rename(new string('n', 250 - env.DataRoot.Length) + ".txt", DialogResult.OK));
                // None of the refused attempts renamed anything on disk.
                Assert.Equal(new[] { "a.txt", "c.txt" }, Directory.GetFiles(env.DataRoot).Select(Path.GetFileName).OrderBy(n => n, StringComparer.Ordinal));
                // A name taken on disk since the list was shown: the rename fails and is reported.
                File.WriteAllText(Path.Combine(env.DataRoot, "d.txt"), "d");
                // d.txt exists on disk but not in the list. The pattern needs "cancel " followed
                // by some message, and the next line checks that the existing file kept its
                // content.
                Assert.Matches("^cancel .", rename("d.txt", DialogResult.OK));
                Assert.Equal("d", File.ReadAllText(Path.Combine(env.DataRoot, "d.txt")));

                // Answered Yes, the same question appears but the edit is not cancelled, and the
                // file gets the new extension.
                Assert.StartsWith("拡張子を変更すると", rename("a.doc", DialogResult.Yes));
                Assert.True(File.Exists(Path.Combine(env.DataRoot, "a.doc")));
            }
        }

        [Fact]
        public void DeleteRemovesTheSelectedFileAndFolder()
        {
            using (TestEnv env = new TestEnv())
            {
                File.WriteAllText(Path.Combine(env.DataRoot, "a.txt"), "x");
                File.WriteAllText(Path.Combine(env.DataRoot, "keep.txt"), "x");
                Directory.CreateDirectory(Path.Combine(env.DataRoot, "邸A", "図面"));
                MainRibbonForm form = env.OpenMain();
                ListView list = TestEnv.Field<ListView>(form, "listView");

                Select(list, "a.txt", "邸A");
                // An empty list means the delete shows no message box at all, not even a
                // confirmation. The folder is removed together with its subfolder.
                Assert.Empty(Messages(() => TestEnv.Call(form, "RibbonButtonDelete_Click", null, EventArgs.Empty), DialogResult.OK));

                Assert.Equal(new[] { "keep.txt" }, Directory.GetFileSystemEntries(env.DataRoot).Select(Path.GetFileName));
                Assert.Equal(new[] { "keep.txt" }, Names(list));
            }
        }

        [Fact]
        public void ACopyPastedIntoItsOwnFolderGetsACopyName()
        {
            using (TestEnv env = new TestEnv())
            {
                File.WriteAllText(Path.Combine(env.DataRoot, "a.txt"), "x");
                Directory.CreateDirectory(Path.Combine(env.DataRoot, "邸A"));
                MainRibbonForm form = env.OpenMain();
                ListView list = TestEnv.Field<ListView>(form, "listView");

                Select(list, "a.txt", "邸A");
                // Copy, then paste twice into the same folder. The first paste adds " - コピー" and
                // the second adds "(2)". For files the suffix goes before the extension, and for
                // folders it goes at the end of the name.
                TestEnv.Call(form, "RibbonButtonCopy_Click", null, EventArgs.Empty);
                List<string> messages = Messages(() =>
                {
                    TestEnv.Call(form, "RibbonButtonPaste_Click", null, EventArgs.Empty);
                    TestEnv.Call(form, "RibbonButtonPaste_Click", null, EventArgs.Empty);
                }, DialogResult.OK);

                Assert.Empty(messages);
                Assert.Equal(new[] { "a - コピー(2).txt", "a - コピー.txt", "a.txt", "邸A", "邸A - コピー", "邸A - コピー(2)" }, Names(list));
                // The second copy carries the original file's content.
                Assert.Equal("x", File.ReadAllText(Path.Combine(env.DataRoot, "a - コピー(2).txt")));
            }
        }

        [Fact]
        public void ACutPastesIntoAnotherFolderButNotIntoItsOwn()
        {
            using (TestEnv env = new TestEnv())
            {
                File.WriteAllText(Path.Combine(env.DataRoot, "a.txt"), "x");
                Directory.CreateDirectory(Path.Combine(env.DataRoot, "邸A"));
                MainRibbonForm form = env.OpenMain();
                ListView list = TestEnv.Field<ListView>(form, "listView");

                Select(list, "a.txt");
                TestEnv.Call(form, "RibbonButtonCut_Click", null, EventArgs.Empty);
                // Cutting and pasting into the same folder is refused with exactly this one
                // message.
                List<string> refused = Messages(() => TestEnv.Call(form, "RibbonButtonPaste_Click", null, EventArgs.Empty), DialogResult.OK);
                Assert.Equal(new[] { "a.txtを移動できません。\r\n送り側と受け側のフォルダが同じです。" }, refused);
                // After the refusal the clipboard no longer holds a file list and the Paste button
                // is disabled, so the cut cannot be pasted a second time.
                Assert.False(Clipboard.ContainsFileDropList());
                Assert.False(TestEnv.Field<C1.Win.C1Ribbon.RibbonButton>(form, "RibbonButtonPaste").Enabled);

                Select(list, "a.txt");
                TestEnv.Call(form, "RibbonButtonCut_Click", null, EventArgs.Empty);
                Select(list, "邸A");
                // The double click opens the folder, so the paste that follows targets 邸A, and the
                // list then shows only its contents.
                TestEnv.Call(form, "listView_DoubleClick", list, EventArgs.Empty);
                TestEnv.Call(form, "RibbonButtonPaste_Click", null, EventArgs.Empty);

                Assert.Equal(new[] { "a.txt" }, Names(list));
                Assert.True(File.Exists(Path.Combine(env.DataRoot, "邸A", "a.txt")));
                Assert.False(File.Exists(Path.Combine(env.DataRoot, "a.txt")));
            }
        }

        [Fact]
        public void DroppingItemsOnAFolderMovesThemAndWithCtrlCopies()
        {
            using (TestEnv env = new TestEnv())
            {
                File.WriteAllText(Path.Combine(env.DataRoot, "a.txt"), "x");
                File.WriteAllText(Path.Combine(env.DataRoot, "b.txt"), "x");
                Directory.CreateDirectory(Path.Combine(env.DataRoot, "邸A"));
                MainRibbonForm form = env.OpenMain();
                ListView list = TestEnv.Field<ListView>(form, "listView");
                // Simulates a drag of one item onto 邸A. The point is 5 pixels into the folder
                // item, converted to screen coordinates as DragEventArgs expects. The drop data
                // holds the file's full path. In keyState, 1 is the left mouse button and 8 is
                // Ctrl.
                Action<string, int> drag = (name, keyState) =>
                {
                    Select(list, name);
                    Rectangle bounds = Item(list, "邸A").Bounds;
                    Point onFolder = list.PointToScreen(new Point(bounds.X + 5, bounds.Y + bounds.Height / 2));
                    TestEnv.Call(form, "listView_MouseDown", list, new MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0));
                    DragEventArgs e = new DragEventArgs(new DataObject(DataFormats.FileDrop, new[] { Path.Combine(env.DataRoot, name) }), keyState, onFolder.X, onFolder.Y,
                        DragDropEffects.Copy | DragDropEffects.Move, DragDropEffects.None);
                    // The same args pass through DragOver and then DragDrop, as in a real drag, so
                    // whatever DragOver sets on them reaches DragDrop.
                    TestEnv.Call(form, "listView_DragOver", list, e);
                    TestEnv.Call(form, "listView_DragDrop", list, e);
                };

                drag("a.txt", 1);
                drag("b.txt", 1 | 8);

                // a.txt was moved out of the root, while b.txt, dropped with Ctrl, was copied and
                // stays in place.
                Assert.Equal(new[] { "b.txt", "邸A" }, Names(list));
                Assert.Equal(new[] { "a.txt", "b.txt" }, Directory.GetFiles(Path.Combine(env.DataRoot, "邸A")).Select(Path.GetFileName).OrderBy(n => n, StringComparer.Ordinal));
            }
        }

        [Fact]
        public void SelectAllSelectsEveryItem()
        {
            using (TestEnv env = new TestEnv())
            {
                File.WriteAllText(Path.Combine(env.DataRoot, "a.txt"), "x");
                File.WriteAllText(Path.Combine(env.DataRoot, "b.txt"), "x");
                Directory.CreateDirectory(Path.Combine(env.DataRoot, "邸A"));
                MainRibbonForm form = env.OpenMain();
                ListView list = TestEnv.Field<ListView>(form, "listView");

                TestEnv.Call(form, "ToolStripMenuItemAllSelect_Click", null, EventArgs.Empty);

                // All three entries are selected, folders included, and the list gets the focus.
                Assert.Equal(3, list.SelectedItems.Count);
                Assert.True(list.Focused);
            }
        }
    }
}

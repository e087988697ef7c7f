/*
 * Opens the real main window on a temporary data root and checks how it starts, browses, sorts,
 * shows thumbnails and keeps view settings. The form is driven by calling its handlers through
 * TestEnv.Call, by setting ribbon and tree controls directly, and by real mouse input. Results are
 * read from the folder label, the list, the tree and the user ini file. Several tests remove or
 * rename folders after the form has listed them, to check that the window falls back to the root.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace PelnoTec.Tests
{
    /// <summary>Start and browsing through the real main window.</summary>
    public class MainWindowTests
    {
        [Fact]
        public void StartReadsTheIniAndListsTheRoot()
        {
            using (TestEnv env = new TestEnv())
            {
                Directory.CreateDirectory(Path.Combine(env.DataRoot, "邸A"));
                File.WriteAllText(Path.Combine(env.DataRoot, "memo.txt"), "x");
                // The saved window position and size are set before the form opens, so startup
                // must apply them.
                Properties.Settings.Default.MyLocation = new System.Drawing.Point(120, 80);
                Properties.Settings.Default.MyClientSize = new System.Drawing.Size(900, 650);
                MainRibbonForm form = env.OpenMain();
                ListView list = TestEnv.Field<ListView>(form, "listView");

                Assert.Equal(new System.Drawing.Point(120, 80), form.Location);
                Assert.Equal(new System.Drawing.Size(900, 650), form.ClientSize);
                // The ribbon label shows the folder the list is currently displaying.
                Assert.Equal(env.DataRoot, form.ribbonLabel.Text);
                Assert.Equal(new[] { "memo.txt", "邸A" }, TestEnv.Names(list).OrderBy(n => n, System.StringComparer.Ordinal).ToArray());
                // Folders are grouped in the list under their own group header.
                Assert.Equal("フォルダ", list.Items.Cast<ListViewItem>().First(i => i.Text == "邸A").Group.Header);
                Assert.Equal(View.Details, list.View);
                Assert.Equal(env.DataRoot, TestEnv.Field<TreeView>(form, "TreeViewDataDir").Nodes[0].Text);
            }
        }

        [Fact]
        public void AFolderOpensByDoubleClickAndUpReturns()
        {
            TestEnv.WithVisualStyles(() =>
            {
                using (TestEnv env = new TestEnv())
                {
                    Directory.CreateDirectory(Path.Combine(env.DataRoot, "邸A", "図面"));
                    File.WriteAllText(Path.Combine(env.DataRoot, "memo.txt"), "x");
                    MainRibbonForm form = env.OpenMain();
                    ListView list = TestEnv.Field<ListView>(form, "listView");

                    // The folder is shown first but sorts after memo.txt.
                    System.Drawing.Rectangle bounds = list.Items.Cast<ListViewItem>().First(i => i.Text == "邸A").Bounds;
                    System.Drawing.Point onName = list.PointToScreen(new System.Drawing.Point(bounds.X + 20, bounds.Y + bounds.Height / 2));
                    // Two clicks 100 ms apart on the folder's name, close enough together to count
                    // as a double click.
                    TestEnv.Xdo("mousemove " + onName.X + " " + onName.Y + " click --repeat 2 --delay 100 1");
                    Assert.Equal(env.DataRoot + "\\邸A", form.ribbonLabel.Text);
                    Assert.Equal(new[] { "図面" }, TestEnv.Names(list));

                    // Up returns from 邸A to the data root and lists it again.
                    TestEnv.Call(form, "RibbonButtonUp_Click", null, System.EventArgs.Empty);
                    Assert.Equal(env.DataRoot, form.ribbonLabel.Text);
                    Assert.Equal(new[] { "memo.txt", "邸A" }, TestEnv.Names(list));
                }
            });
        }

        [Fact]
        public void AColumnClickSortsAndASecondReverses()
        {
            using (TestEnv env = new TestEnv())
            {
                File.WriteAllText(Path.Combine(env.DataRoot, "a.txt"), new string('x', 3000));
                File.WriteAllText(Path.Combine(env.DataRoot, "b.txt"), new string('x', 100));
                File.WriteAllText(Path.Combine(env.DataRoot, "c.txt"), new string('x', 20000));
                MainRibbonForm form = env.OpenMain();
                ListView list = TestEnv.Field<ListView>(form, "listView");

                // Column 2 sorts by size. The expected b, a, c order is numeric (100 < 3000 <
                // 20000 bytes), and the second click on the same column reverses it.
                TestEnv.Call(form, "listView_ColumnClick", list, new ColumnClickEventArgs(2));
                Assert.Equal(new[] { "b.txt", "a.txt", "c.txt" }, TestEnv.Names(list));
                TestEnv.Call(form, "listView_ColumnClick", list, new ColumnClickEventArgs(2));
                Assert.Equal(new[] { "c.txt", "a.txt", "b.txt" }, TestEnv.Names(list));
            }
        }

        [Fact]
        public void ImagesShowInTheThumbnailPane()
        {
            using (TestEnv env = new TestEnv())
            {
                // A blank 64 by 48 PNG is enough to get an entry in the thumbnail pane.
                using (System.Drawing.Bitmap red = new System.Drawing.Bitmap(64, 48))
                {
                    red.Save(Path.Combine(env.DataRoot, "red.png"), System.Drawing.Imaging.ImageFormat.Png);
                }
                MainRibbonForm form = env.OpenMain();
                ListView thumbnails = TestEnv.Field<ListView>(form, "listThumbnailView");

                Assert.Equal(new[] { "red.png" }, TestEnv.Names(thumbnails));
                // The thumbnail image list hands out every image at its fixed 220 by 165 size,
                // whatever the source size.
                Assert.Equal(new System.Drawing.Size(220, 165), thumbnails.LargeImageList.Images[0].Size);
            }
        }

        [Fact]
        public void ViewTogglesSwitchTheListAndPanesAndTheNextStartRestoresThem()
        {
            using (TestEnv env = new TestEnv())
            {
                MainRibbonForm form = env.OpenMain();
                ListView list = TestEnv.Field<ListView>(form, "listView");
                Assert.Equal(View.Details, list.View);

                // Setting Pressed runs the ribbon's handler. The list switches to large icons and
                // the Details toggle is released, so the view toggles behave as mutually
                // exclusive.
                TestEnv.Field<C1.Win.C1Ribbon.RibbonToggleButton>(form, "RibbonToggleButtonLargeIcons").Pressed = true;
                Assert.Equal(View.LargeIcon, list.View);
                Assert.False(TestEnv.Field<C1.Win.C1Ribbon.RibbonToggleButton>(form, "RibbonToggleButtonDetails").Pressed);
                TestEnv.Field<C1.Win.C1Ribbon.RibbonCheckBox>(form, "RibbonCheckBoxThumbNail").Checked = false;
                TestEnv.Field<C1.Win.C1Ribbon.RibbonCheckBox>(form, "RibbonCheckBoxTreeNode").Checked = false;
                // Unchecking the thumbnail and tree boxes collapses these two panels.
                Assert.True(TestEnv.Field<SplitContainer>(form, "splitContainer1").Panel1Collapsed);
                Assert.True(TestEnv.Field<SplitContainer>(form, "splitContainer2").Panel2Collapsed);
                // Closing the form writes the view flags to the user ini, which are checked next.
                form.Close();

                Assert.Equal("0", env.Ini.getValueString("Thumbnail_view", "view_flg"));
                Assert.Equal("0", env.Ini.getValueString("DataDir_view", "view_flg"));
                Assert.Equal("0", env.Ini.getValueString("View", "Detail_flg"));

                // A second start reads those flags back and restores the view, the checkbox and
                // the collapsed panels.
                form = env.OpenMain();
                Assert.Equal(View.LargeIcon, TestEnv.Field<ListView>(form, "listView").View);
                Assert.False(TestEnv.Field<C1.Win.C1Ribbon.RibbonCheckBox>(form, "RibbonCheckBoxTreeNode").Checked);
                Assert.True(TestEnv.Field<SplitContainer>(form, "splitContainer1").Panel1Collapsed);
                Assert.True(TestEnv.Field<SplitContainer>(form, "splitContainer2").Panel2Collapsed);
            }
        }

        [Fact]
        public void HeaderClicksStillReverseAfterTheSortSetting()
        {
            using (TestEnv env = new TestEnv())
            {
                File.WriteAllText(Path.Combine(env.DataRoot, "a.txt"), "x");
                File.WriteAllText(Path.Combine(env.DataRoot, "b.txt"), "x");
                MainRibbonForm form = env.OpenMain();
                ListView list = TestEnv.Field<ListView>(form, "listView");
                // Opens the sort-setting dialog and cancels it. The test then checks that the
                // header clicks still reverse the order afterwards.
                TestEnv.Drive(() => TestEnv.Call(form, "RibbonButtonViewSort_Click", null, System.EventArgs.Empty), "OK",
                    f => ((FormSortSetting)f).btnCancel.PerformClick());

                // The list raises its event, as a header click does.
                TestEnv.Call(list, "OnColumnClick", new ColumnClickEventArgs(0));
                // The first click on the name column reverses the initial a, b order, and the
                // second restores it.
                Assert.Equal(new[] { "b.txt", "a.txt" }, TestEnv.Names(list));
                TestEnv.Call(list, "OnColumnClick", new ColumnClickEventArgs(0));
                Assert.Equal(new[] { "a.txt", "b.txt" }, TestEnv.Names(list));
            }
        }

        [Fact]
        public void AVanishedFolderFallsBackToTheRoot()
        {
            using (TestEnv env = new TestEnv())
            {
                Directory.CreateDirectory(Path.Combine(env.DataRoot, "邸A"));
                MainRibbonForm form = env.OpenMain();
                TreeView tree = TestEnv.Field<TreeView>(form, "TreeViewDataDir");
                // The folder is renamed on disk after the tree was built, so the tree's node still
                // carries the old name.
                Directory.Move(Path.Combine(env.DataRoot, "邸A"), Path.Combine(env.DataRoot, "邸B"));

                // Selecting the stale node must show exactly one message and must not close the
                // form. The selection moves to the root, and the list is reloaded and shows 邸B.
                System.Collections.Generic.List<string> messages = TestEnv.Drive(() => tree.SelectedNode = tree.Nodes[0].Nodes[0], "OK", f => { });

                Assert.Equal(new[] { "この階層は存在しませんので最上位階層に移動します。" }, messages);
                Assert.False(form.IsDisposed);
                Assert.Same(tree.Nodes[0], tree.SelectedNode);
                Assert.Equal(env.DataRoot, form.ribbonLabel.Text);
                Assert.Equal(new[] { "邸B" }, TestEnv.Names(TestEnv.Field<ListView>(form, "listView")));
            }
        }

        [Fact]
        public void RefreshShowsTheRootWhenTheShownFolderOrItsParentIsGone()
        {
            using (TestEnv env = new TestEnv())
            {
                Directory.CreateDirectory(Path.Combine(env.DataRoot, "邸A", "図面"));
                Directory.CreateDirectory(Path.Combine(env.DataRoot, "邸B", "図面"));
                MainRibbonForm form = env.OpenMain();
                TreeView tree = TestEnv.Field<TreeView>(form, "TreeViewDataDir");
                // Expands the folder's node and selects its first child, 図面, then checks that the
                // label shows that path.
                Action<string> open = name =>
                {
                    TreeNode node = tree.Nodes[0].Nodes.Cast<TreeNode>().First(n => n.Text == name);
                    node.Expand();
                    tree.SelectedNode = node.Nodes[0];
                    Assert.Equal(env.DataRoot + "\\" + name + "\\図面", form.ribbonLabel.Text);
                };
                Action<string[]> refreshShowsRoot = names =>
                {
                    TestEnv.Call(form, "RibbonButtonRefresh_Click", null, EventArgs.Empty);
                    Assert.Same(tree.Nodes[0], tree.SelectedNode);
                    Assert.Equal(env.DataRoot, form.ribbonLabel.Text);
                    Assert.Equal(names, TestEnv.Names(TestEnv.Field<ListView>(form, "listView")).OrderBy(n => n, StringComparer.Ordinal));
                };

                open("邸A");
                // Only the displayed folder is removed here, and refresh must fall back to the
                // root.
                Directory.Delete(Path.Combine(env.DataRoot, "邸A", "図面"));
                refreshShowsRoot(new[] { "邸A", "邸B" });
                open("邸B");
                // This time the parent is deleted recursively, so the displayed folder disappears
                // with it. The root list no longer contains 邸B.
                Directory.Delete(Path.Combine(env.DataRoot, "邸B"), true);
                refreshShowsRoot(new[] { "邸A" });
            }
        }

        [Fact]
        public void TheFirstFolderOfAScrolledTreeIsNoRoot()
        {
            using (TestEnv env = new TestEnv())
            {
                // 80 folders named 邸00 to 邸79 ("D2" pads to two digits), enough for the tree to
                // scroll.
                for (int i = 0; i < 80; i++)
                {
                    Directory.CreateDirectory(Path.Combine(env.DataRoot, "邸" + i.ToString("D2")));
                }
                MainRibbonForm form = env.OpenMain();
                TreeView tree = TestEnv.Field<TreeView>(form, "TreeViewDataDir");
                C1.Win.C1Ribbon.RibbonButton up = TestEnv.Field<C1.Win.C1Ribbon.RibbonButton>(form, "RibbonButtonUp");
                TreeNode node = tree.Nodes[0].Nodes[40];
                // Scrolls the tree so that folder 40 becomes the first visible row.
                tree.TopNode = node;
                Assert.Same(node, tree.TopNode);

                tree.SelectedNode = node;
                // Up is enabled for this node even though it sits at the top of the view, because
                // it is not the root. On the root, Up is disabled.
                Assert.True(up.Enabled);
                tree.SelectedNode = tree.Nodes[0];
                Assert.False(up.Enabled);
            }
        }

        [Fact]
        public void WhatNoProgramCanOpenIsReported()
        {
            using (TestEnv env = new TestEnv())
            {
                Directory.CreateDirectory(Path.Combine(env.DataRoot, "邸A"));
                File.WriteAllText(Path.Combine(env.DataRoot, "memo.txt"), "x");
                // A file under the manual's name with only a PDF header. It is created in BinDir
                // and deleted in the finally block so it does not outlast the test.
                string manual = Path.Combine(TestEnv.BinDir, "RIK物件管理システム操作マニュアル.pdf");
                File.WriteAllText(manual, "%PDF-1.4");
                try
                {
                    MainRibbonForm form = env.OpenMain();
                    ListView list = TestEnv.Field<ListView>(form, "listView");
                    TreeView tree = TestEnv.Field<TreeView>(form, "TreeViewDataDir");
                    // Calls a handler and returns the text of its single message box. Single fails
                    // if there is no box or more than one.
                    Func<string, object, string> message = (handler, sender) =>
                        TestEnv.Drive(() => TestEnv.Call(form, handler, sender, EventArgs.Empty), "OK", f => { }).Single();

                    // Help only needs to report something non-empty.
                    Assert.NotEmpty(message("RibbonButtonHelp_Click", null));
                    ListOperationTests.Select(list, "memo.txt");
                    // Double-clicking a file that no program opens reports a failure to open it.
                    Assert.Contains("ファイルを開けませんでした。", message("listView_DoubleClick", list));
                    // Explorer on a folder that is gone: the root is shown.
                    tree.SelectedNode = tree.Nodes[0].Nodes[0];
                    // The folder is deleted after it was selected, so the Explorer button finds it
                    // missing.
                    Directory.Delete(Path.Combine(env.DataRoot, "邸A"));
                    Assert.StartsWith("フォルダが存在しない為、アクセスができません。", message("RibbonButtonWinExp_Click", null));
                    Assert.Same(tree.Nodes[0], tree.SelectedNode);
                }
                finally
                {
                    File.Delete(manual);
                }
            }
        }
    }
}

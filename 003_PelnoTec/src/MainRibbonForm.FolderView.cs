/*
 * Shows the folders under Config.RootDir as a lazily loaded tree and lists the selected folder's
 * contents in a grouped list view and a thumbnail view. ribbonLabel.Text holds the current folder
 * path: tree selection writes it, and the open, up, new-folder, explorer and refresh commands read
 * it to build paths. Tree nodes are TreeNodeEx items whose SubFoldersAdded flag stops a folder's
 * children from being read twice, and each expansion reads one level ahead. Selecting a node calls
 * ListFolderItems unless ListFolderItems_flg or listviewLoad_flg is off, which RefreshList uses to
 * walk the tree without listing each step. Most commands end by disabling the item buttons and
 * setting Paste from the clipboard.
 */
using System;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using C1.Win.C1Ribbon;

namespace PelnoTec
{
    public partial class MainRibbonForm : C1RibbonForm
    {
        /// <summary>
        /// Rebuilds the tree from scratch with the root node holding the full Config.RootDir path
        /// and one child per top-level folder. The root is marked as loaded so the expand handler
        /// will not read its folders again. Expanding it at the end raises BeforeExpand, which
        /// loads each child's own subfolders, so the children that have subfolders show an expand
        /// mark.
        /// </summary>
        private void RefreshTreeView()
        {
            TreeViewDataDir.Nodes.Clear();
            TreeNodeEx treeNodeEx = new TreeNodeEx(Config.RootDir);
            foreach (string item in Directory.EnumerateDirectories(Config.RootDir, "*", SearchOption.TopDirectoryOnly))
            {
                treeNodeEx.Nodes.Add(new TreeNodeEx(Path.GetFileName(item)));
            }
            treeNodeEx.SubFoldersAdded = true;
            TreeViewDataDir.Nodes.Add(treeNodeEx);
            TreeViewDataDir.TopNode.Expand();
        }

        /// <summary>
        /// Builds a disk path by joining node texts from the root down; this works because only the
        /// root holds a full path. Example: root "D:\Data", child "A", grandchild "B" gives
        /// "D:\Data\A\B".
        /// </summary>
        private string GetFullPath(TreeNodeEx node)
        {
            if (node.Parent == null)
            {
                return node.Text;
            }
            return Path.Combine(GetFullPath((TreeNodeEx)node.Parent), node.Text);
        }

        /// <summary>
        /// Runs before a node opens. Its children may have been added without their own subfolders,
        /// and AddNode reads those so the children can be expanded next.
        /// </summary>
        private void TreeViewDataDir_BeforeExpand(object sender, TreeViewCancelEventArgs e)
        {
            TreeNodeEx node = (TreeNodeEx)e.Node;
            AddNode(node);
        }

        /// <summary>
        /// Loads the node's subfolders if needed and then loads one level below each child. The
        /// result is that every visible node already knows whether it has subfolders.
        /// </summary>
        private void AddNode(TreeNodeEx node)
        {
            AddSubNodes(node);
            foreach (TreeNodeEx childNode in node.Nodes)
            {
                AddSubNodes(childNode);
            }
        }

        /// <summary>
        /// Reads a node's subfolders from disk only once. The flag is set before the read, so a
        /// later call on the same node returns at once and the names are never added twice.
        /// </summary>
        private void AddSubNodes(TreeNodeEx node)
        {
            if (node.SubFoldersAdded)
            {
                return;
            }
            node.SubFoldersAdded = true;
            DirectoryInfo directoryInfo = new DirectoryInfo(GetFullPath(node));
            DirectoryInfo[] directories = directoryInfo.GetDirectories();
            foreach (DirectoryInfo subDirectory in directories)
            {
                node.Nodes.Add(new TreeNodeEx(subDirectory.Name));
            }
        }

        /// <summary>
        /// Keeps the ribbon controls in step with the tree selection and lists the selected folder.
        /// </summary>
        private void TreeViewDataDir_AfterSelect(object sender, TreeViewEventArgs e)
        {
            if (TreeViewDataDir.SelectedNode == null)
            {
                return;
            }
            TreeNode treeNode = TreeViewDataDir.SelectedNode;
            // The first node is the data root: the Up commands and the second tab are disabled
            // there, and the view switches back to the first tab.
            if (TreeViewDataDir.Nodes[0] == TreeViewDataDir.SelectedNode)
            {
                c1DockingTabPage2.Enabled = false;
                RibbonButtonUp.Enabled = false;
                ToolStripMenuItemUp.Enabled = false;
                c1DockingTab.SelectedTab = c1DockingTabPage1;
            }
            else
            {
                RibbonButtonUp.Enabled = true;
                ToolStripMenuItemUp.Enabled = true;
                c1DockingTabPage2.Enabled = true;
            }
            // listviewLoad_flg gates the listing; when it is off, only the label and buttons are
            // updated here.
            if (listviewLoad_flg)
            {
                ListFolderItems(treeNode.FullPath, WithDetail: false);
            }
            // The node's FullPath joins texts with the tree's separator, so for the root-based
            // tree it matches the disk path and becomes the current folder used by the other
            // commands.
            ribbonLabel.Text = TreeViewDataDir.SelectedNode.FullPath;
            // The second tab is refreshed only while it is shown and only when it was last filled
            // for a different folder than the new one.
            if (c1DockingTab.SelectedIndex == 1 & label_tmpdirpath.Text != ribbonLabel.Text)
            {
                InfoViewSet();
            }
            // A new folder has no list selection yet, so the item commands start disabled.
            RibbonButtonCopy.Enabled = false;
            RibbonButtonCut.Enabled = false;
            RibbonButtonPaste.Enabled = false;
            RibbonButtonDelete.Enabled = false;
            RibbonButtonRename.Enabled = false;
        }

        /// <summary>
        /// Fills listView with the folder's subfolders and files and, when thumbnails are turned
        /// on, fills listThumbnailView with previews of image files. WithDetail is not read here.
        /// When ListFolderItems_flg is off it returns without touching either view.
        /// </summary>
        private void ListFolderItems(string FolderPath, bool WithDetail)
        {
            if (!ListFolderItems_flg)
            {
                return;
            }
            // A folder removed from disk sends the user back to the root: the label and FolderPath
            // switch to Config.RootDir and the tree is rebuilt. When RootDir_Check returns true
            // the form closes instead.
            if (!Directory.Exists(FolderPath))
            {
                MessageBox.Show("この階層は存在しませんので最上位階層に移動します。", "データフォルダー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                ribbonLabel.Text = Config.RootDir;
                FolderPath = Config.RootDir;
                if (RootDir_Check())
                {
                    Close();
                    return;
                }
                RefreshTreeView();
                TreeViewDataDir.SelectedNode = TreeViewDataDir.TopNode;
            }
            Cursor.Current = Cursors.WaitCursor;
            new DirectoryInfo(FolderPath + "\\");
            // BeginUpdate here and EndUpdate at the end keep the list from redrawing for each
            // added item.
            listView.BeginUpdate();
            listView.Items.Clear();
            // Both image lists are cleared on every listing so icon indexes restart. Index 0 is
            // the folder image and indexes 1 and 2 are the two file images; per-file icons follow
            // from index 3.
            ImageListListViewLarge.Images.Clear();
            ImageListListViewSmall.Images.Clear();
            ImageListListViewLarge.Images.Add(global::PelnoTec.Properties.Resources.Folder_Closed_32xLG2);
            ImageListListViewSmall.Images.Add(global::PelnoTec.Properties.Resources.Folder_Closed_32xLG2);
            ImageListListViewLarge.Images.Add(global::PelnoTec.Properties.Resources.File_32);
            ImageListListViewSmall.Images.Add(global::PelnoTec.Properties.Resources.File_32);
            ImageListListViewLarge.Images.Add(global::PelnoTec.Properties.Resources.File_32);
            ImageListListViewSmall.Images.Add(global::PelnoTec.Properties.Resources.File_32);
            listView.LargeImageList = ImageListListViewLarge;
            listView.SmallImageList = ImageListListViewSmall;
            ListViewItem listViewItem;
            // Folders come first, all with image 0 and group 0. Their size column is left blank
            // and their Tag holds the folder marker that RibbonButtonWinExp_Click compares
            // against. A folder that cannot be read is reported and skipped while the loop goes
            // on.
            foreach (string dirPath in Directory.EnumerateDirectories(FolderPath + "\\", "*", SearchOption.TopDirectoryOnly))
            {
                try
                {
                    ListViewItem folderItem = new ListViewItem(Path.GetFileName(dirPath), 0);
                    DirectoryInfo directoryInfo = new DirectoryInfo(dirPath + "\\");
                    folderItem.SubItems.Add(directoryInfo.LastWriteTime.ToString());
                    folderItem.SubItems.Add("");
                    folderItem.Tag = "フォルダ";
                    folderItem.Group = listView.Groups[0];
                    listView.Items.Add(folderItem);
                }
                catch (UnauthorizedAccessException ex)
                {
                    MessageBox.Show("アクセス権限が無いフォルダがありました。このフォルダをスキップします。\r\n" + ex.Message, "データフォルダー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                }
            }
            // Thumbnails are 220 by 165 pixels. thumbIndex counts only images that made it into
            // the thumbnail list, so each thumbnail item points to its own image.
            int thumbWidth = 220;
            int thumbHeight = 165;
            int thumbIndex = 0;
            // iconIndex starts past the three fixed images and advances once for every file whose
            // icon was added.
            int iconIndex = 3;
            ImageListListViewThumbnail.Images.Clear();
            ImageListListViewThumbnail.ImageSize = new Size(thumbWidth, thumbHeight);
            listThumbnailView.LargeImageList = ImageListListViewThumbnail;
            listThumbnailView.BeginUpdate();
            listThumbnailView.Items.Clear();
            // Each file's associated icon is added to both image lists before the item is built,
            // so the large and small lists keep the same indexes.
            foreach (string filePath in Directory.EnumerateFiles(FolderPath + "\\", "*", SearchOption.TopDirectoryOnly))
            {
                bool iconFailed = false;
                try
                {
                    Icon icon = Icon.ExtractAssociatedIcon(filePath);
                    ImageListListViewLarge.Images.Add(icon);
                    ImageListListViewSmall.Images.Add(icon);
                    icon.Dispose();
                }
                catch (ArgumentException)
                {
                    iconFailed = true;
                }
                catch (UnauthorizedAccessException ex)
                {
                    MessageBox.Show("アクセス権限が無いファイルがありました。このファイルをスキップします。\r\n" + ex.Message, "データフォルダー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    iconFailed = true;
                }
                // dir_info.xml always shows image 1 even when its own icon was added. Its icon
                // still advances iconIndex below, because the counter follows icons added, not
                // icons shown.
                if (Path.GetFileName(filePath) == "dir_info.xml")
                {
                    listViewItem = new ListViewItem(Path.GetFileName(filePath), 1);
                }
                else if (iconFailed)
                {
                    listViewItem = new ListViewItem(Path.GetFileName(filePath), 2);
                }
                else
                {
                    listViewItem = new ListViewItem(Path.GetFileName(filePath), iconIndex);
                }
                FileInfo fileInfo = new FileInfo(filePath);
                listViewItem.SubItems.Add(fileInfo.LastWriteTime.ToString());
                listViewItem.Tag = "ファイル";
                // Sizes are rounded up to whole kilobytes by adding one after integer division,
                // and only an empty file shows 0. Example: 1 byte gives "1 KB", 1024 bytes gives
                // "2 KB", 2,500,000 bytes gives 2441 + 1 = "2,442 KB".
                if (fileInfo.Length != 0L)
                {
                    listViewItem.SubItems.Add((fileInfo.Length / 1024L + 1).ToString("#,0") + " KB");
                }
                else
                {
                    listViewItem.SubItems.Add("0 KB");
                }
                // The group is chosen by exact extension text: only all-lowercase or all-uppercase
                // forms match, so ".Pdf" lands in the last group (12). Images go to group 4, and
                // group 11 is not assigned here.
                string extension = Path.GetExtension(filePath);
                if (extension == ".pln" | extension == ".PLN")
                {
                    listViewItem.Group = listView.Groups[1];
                }
                else if (extension == ".normelor" | extension == ".NORMELOR")
                {
                    listViewItem.Group = listView.Groups[2];
                }
                else if (extension == ".mod" | extension == ".MOD")
                {
                    listViewItem.Group = listView.Groups[3];
                }
                else if (extension == ".dmt" | extension == ".DMT")
                {
                    listViewItem.Group = listView.Groups[5];
                }
                else if (extension == ".rvs" | extension == ".RVS" | extension == ".r3d" | extension == ".R3D")
                {
                    listViewItem.Group = listView.Groups[6];
                }
                else if (extension == ".pdf" | extension == ".PDF")
                {
                    listViewItem.Group = listView.Groups[7];
                }
                else if (extension == ".3ds" | extension == ".3DS")
                {
                    listViewItem.Group = listView.Groups[8];
                }
                else if (extension == ".xls" | extension == ".xlsx" | extension == ".XLS" | extension == ".XLSX")
                {
                    listViewItem.Group = listView.Groups[9];
                }
                else if (extension == ".doc" | extension == ".docx" | extension == ".DOC" | extension == ".DOCX")
                {
                    listViewItem.Group = listView.Groups[10];
                }
                else if (extension == ".jpg" | extension == ".JPG" | extension == ".jpeg" | extension == ".JPEG" | extension == ".bmp" | extension == ".BMP" | extension == ".png" | extension == ".PNG" | extension == ".tif" | extension == ".TIF")
                {
                    listViewItem.Group = listView.Groups[4];
                    // Previews are built only for image files and only while the thumbnail check
                    // box is on. Any error while reading or scaling one image skips its preview
                    // without a message, and thumbIndex does not advance.
                    if (RibbonCheckBoxThumbNail.Checked)
                    {
                        try
                        {
                            // The source image is read from a stream that is closed once
                            // CreateThumbnail has drawn it into a new bitmap of its own.
                            using (FileStream stream = File.OpenRead(filePath))
                            using (Image image = Image.FromStream(stream, useEmbeddedColorManagement: false, validateImageData: false))
                            {
                                Image thumbnail = CreateThumbnail(image, thumbWidth, thumbHeight);
                                ImageListListViewThumbnail.Images.Add(thumbnail);
                            }
                            listThumbnailView.Items.Add(fileInfo.Name, thumbIndex);
                            thumbIndex++;
                        }
                        catch
                        {
                        }
                    }
                }
                else
                {
                    listViewItem.Group = listView.Groups[12];
                }
                listView.Items.Add(listViewItem);
                // Only a file whose icon was added takes up an index.
                if (!iconFailed)
                {
                    iconIndex++;
                }
            }
            listThumbnailView.EndUpdate();
            listView.EndUpdate();
        }

        /// <summary>
        /// Returns a new w by h bitmap with a white background and the image scaled to fit inside
        /// it at its own aspect ratio, centred. The scale is the smaller of the two ratios, and
        /// small images are scaled up. Example: a 1000 by 2000 image in 220 by 165 uses min(0.22,
        /// 0.0825) = 0.0825, so it is drawn 82 by 165 at x = (220 - 82) / 2 = 69. The caller owns
        /// the returned bitmap.
        /// </summary>
        private Image CreateThumbnail(Image image, int w, int h)
        {
            Bitmap bitmap = new Bitmap(w, h);
            Graphics graphics = Graphics.FromImage(bitmap);
            graphics.FillRectangle(Brushes.White, 0, 0, w, h);
            double ratioW = (double)w / image.Width;
            double ratioH = (double)h / image.Height;
            double ratio = Math.Min(ratioW, ratioH);
            int drawWidth = (int)(image.Width * ratio);
            int drawHeight = (int)(image.Height * ratio);
            // When the image carries property item 20507, that item's bytes are turned into an
            // image and drawn at the computed size. Otherwise GetThumbnailImage scales the full
            // image.
            int thumbnailIndex = Array.IndexOf(image.PropertyIdList, 20507);
            Image thumbnail = null;
            if (thumbnailIndex == -1)
            {
                thumbnail = image.GetThumbnailImage(drawWidth, drawHeight, () => false, IntPtr.Zero);
            }
            else
            {
                ImageConverter imageConverter = new ImageConverter();
                thumbnail = (Image)imageConverter.ConvertFrom(image.PropertyItems[thumbnailIndex].Value);
            }
            // Whichever source was used, it is drawn into the same fitted rectangle and then
            // disposed; only the new bitmap is returned.
            graphics.DrawImage(thumbnail, (w - drawWidth) / 2, (h - drawHeight) / 2, drawWidth, drawHeight);
            thumbnail.Dispose();
            graphics.Dispose();
            return bitmap;
        }

        private void listView_DoubleClick(object sender, EventArgs e)
        {
            // Mono's list unselects the item of a double-click that the groups show at another
            // place than its index; that item is still the focused one.
            if (listView.SelectedItems.Count == 0 && listView.FocusedItem != null)
            {
                listView.FocusedItem.Selected = true;
            }
            // Only a single selected item is opened; a double-click with several items selected
            // does nothing.
            if (listView.SelectedItems.Count != 1)
            {
                return;
            }
            Item_Click();
        }

        /// <summary>
        /// Opens the double-clicked preview with its shell association. The item text is the file
        /// name, so the path is the current folder plus that name, and a file that no longer exists
        /// is ignored.
        /// </summary>
        private void listThumbnailView_DoubleClick(object sender, EventArgs e)
        {
            if (listThumbnailView.SelectedItems.Count != 1)
            {
                return;
            }
            string filePath = ribbonLabel.Text + "\\" + listThumbnailView.SelectedItems[0].Text;
            if (File.Exists(filePath))
            {
                try
                {
                    Process.Start(filePath);
                }
                catch (Exception ex)
                {
                    MessageBox.Show(filePath + "\r\nファイルを開けませんでした。\r\n" + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                }
            }
        }

        /// <summary>
        /// Opens the single selected list item. A folder moves the tree selection to the matching
        /// child node, and selecting it lists that folder. A file of one of two listed extensions
        /// starts a configured program with the current folder as its working setting. Any other
        /// file opens through the shell.
        /// </summary>
        private void Item_Click()
        {
            // The separator is added only when the current path does not already end in one, as a
            // drive root does.
            string itemPath = (ribbonLabel.Text.EndsWith("\\") ? (ribbonLabel.Text + listView.SelectedItems[0].Text) : (ribbonLabel.Text + "\\" + listView.SelectedItems[0].Text));
            if (Directory.Exists(itemPath))
            {
                // Only the selected node's direct children are searched. When no child has the
                // same name, nothing changes.
                foreach (TreeNode node in TreeViewDataDir.SelectedNode.Nodes)
                {
                    if (!(node.Text == listView.SelectedItems[0].Text))
                    {
                        continue;
                    }
                    TreeViewDataDir.SelectedNode = node;
                    ribbonLabel.Text = itemPath;
                    break;
                }
            }
            else if (File.Exists(itemPath))
            {
                string extension = "";
                try
                {
                    extension = Path.GetExtension(itemPath);
                }
                catch (FileNotFoundException ex)
                {
                    MessageBox.Show(itemPath + "\r\n\a指定したファイルは存在しない為、アクセスができません\r\n" + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    return;
                }
                // Before the program starts, the current folder is written into its settings with
                // SyscofSetting. A failure there is reported and the start is skipped. This branch
                // and the next return early, so the button reset at the end does not run for them.
                if (extension == ".pln" | extension == ".PLN")
                {
                    if (!File.Exists(Config.RikcadPath + "\\" + Config.RikcadEXENAME))
                    {
                        MessageBox.Show("RIKCADの実行ファイルが存在しないため、RIKCADを起動できません。\r\nRIKCADシステムをインストールするかまたは、環境設定ボタンにてRIKCADのインストール先を再設定して下さい。", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                        return;
                    }
                    RikcadConfig rikcadConfig = new RikcadConfig();
                    try
                    {
                        rikcadConfig.SyscofSetting(ribbonLabel.Text);
                    }
                    catch (ArgumentException ex)
                    {
                        MessageBox.Show(ex.Message, "RIKCAD設定書き込み", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                        return;
                    }
                    try
                    {
                        rikcadConfig.SysStart(itemPath);
                    }
                    catch (ArgumentException ex)
                    {
                        MessageBox.Show(ex.Message, "RIKCAD起動", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    }
                    return;
                }
                if (extension == ".dmt" | extension == ".DMT")
                {
                    // The program folder is looked up again on every open and stored in
                    // Config.PresenPath. The ini file must exist there: it receives the current
                    // folder before the program is started with the quoted file path.
                    PathGet pathGet = new PathGet();
                    Config.PresenPath = pathGet.GetPresenPath();
                    if (File.Exists(Config.PresenPath + "\\" + Config.PresenININAME))
                    {
                        PresenConfigSet(Config.PresenPath);
                        Process.Start(Config.PresenPath + "\\" + Config.PresenEXENAME, "\"" + itemPath + "\"");
                        return;
                    }
                    MessageBox.Show("PRESEN_R.iniファイルが存在しないため、プレゼンを起動できません。", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    return;
                }
                // Any other file is opened by its shell association. The quotes keep paths that
                // contain spaces intact. A file no program is associated with is reported.
                try
                {
                    Process.Start("\"" + itemPath + "\"");
                }
                catch (Exception ex)
                {
                    MessageBox.Show(itemPath + "\r\nファイルを開けませんでした。\r\n" + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                }
            }
            // After a folder move or a shell open, the item commands are disabled and Paste
            // follows whether the clipboard holds a file list.
            RibbonButtonCopy.Enabled = false;
            RibbonButtonCut.Enabled = false;
            RibbonButtonFolderOpen.Enabled = false;
            RibbonButtonRename.Enabled = false;
            RibbonButtonDelete.Enabled = false;
            if (Clipboard.ContainsFileDropList())
            {
                RibbonButtonPaste.Enabled = true;
                ToolStripMenuItemPaste.Enabled = true;
            }
            else
            {
                RibbonButtonPaste.Enabled = false;
                ToolStripMenuItemPaste.Enabled = false;
            }
        }

        /// <summary>
        /// Writes the current folder into the three directory keys of the ini file's Environment
        /// section. Nothing is written when the file is missing.
        /// </summary>
        private void PresenConfigSet(string PresenPath)
        {
            if (File.Exists(PresenPath + "\\" + Config.PresenININAME))
            {
                IniFileHandler iniFileHandler = new IniFileHandler(PresenPath + "\\" + Config.PresenININAME);
                iniFileHandler.setValueString("Environment", "Dir_Open", ribbonLabel.Text);
                iniFileHandler.setValueString("Environment", "Dir_Save", ribbonLabel.Text);
                iniFileHandler.setValueString("Environment", "Dir_Image", ribbonLabel.Text);
            }
        }

        /// <summary>
        /// Shows the settings dialog modally. When the data root changed, the label is reset to the
        /// new root and the tree is rebuilt. The ten check box captions are reloaded either way, so
        /// Config.Freechk needs at least ten entries.
        /// </summary>
        private void RibbonButtonConfig_Click(object sender, EventArgs e)
        {
            string rootDir = Config.RootDir;
            ConfigForm configForm = new ConfigForm();
            configForm.ShowDialog(this);
            configForm.Dispose();
            if (rootDir != Config.RootDir)
            {
                ribbonLabel.Text = Config.RootDir;
                RefreshList(Config.RootDir);
            }
            chkBox01.Text = Config.Freechk[0];
            chkBox02.Text = Config.Freechk[1];
            chkBox03.Text = Config.Freechk[2];
            chkBox04.Text = Config.Freechk[3];
            chkBox05.Text = Config.Freechk[4];
            chkBox06.Text = Config.Freechk[5];
            chkBox07.Text = Config.Freechk[6];
            chkBox08.Text = Config.Freechk[7];
            chkBox09.Text = Config.Freechk[8];
            chkBox10.Text = Config.Freechk[9];
        }

        /// <summary>
        /// Rebuilds the tree and reselects the folder named in ribbonLabel.Text, which holds the
        /// current folder. The rebuilt tree has only the first level loaded, so a deeper folder
        /// must be reached by expanding its branch first. When RootDir_Check returns true the form
        /// closes instead.
        /// </summary>
        private void RefreshList(string path)
        {
            Cursor.Current = Cursors.WaitCursor;
            if (RootDir_Check())
            {
                Close();
                return;
            }
            RefreshTreeView();
            string currentPath = ribbonLabel.Text;
            if (ribbonLabel.Text == Config.RootDir)
            {
                TreeViewDataDir.SelectedNode = TreeViewDataDir.TopNode;
            }
            else
            {
                // The path is made relative to the root and split. Example: root "D:\Data" and
                // current "D:\Data\A" give "", "A" (length 2), a node that already exists.
                // "D:\Data\A\B" gives three parts and takes the else branch.
                string[] pathParts = currentPath.Replace(Config.RootDir, "").Split('\\');
                // A folder that is gone has no node; the root is shown in its place.
                if (pathParts.Length == 2)
                {
                    TreeViewDataDir.SelectedNode = SearchNodeFullpath(TreeViewDataDir.Nodes, currentPath) ?? TreeViewDataDir.Nodes[0];
                }
                else
                {
                    try
                    {
                        // Listing is switched off while the first-level folder is selected and
                        // fully expanded, so those selections do not list anything. ExpandAll
                        // loads every folder below it through BeforeExpand, which lets the deep
                        // node be found. The branch is then collapsed, listing is switched back
                        // on, and the final selection lists the target, or the root if the target
                        // is gone.
                        ListFolderItems_flg = false;
                        TreeViewDataDir.SelectedNode = SearchNodeFullpath(TreeViewDataDir.Nodes, Config.RootDir + "\\" + pathParts[1]);
                        TreeViewDataDir.SelectedNode?.ExpandAll();
                        TreeNode node = SearchNodeFullpath(TreeViewDataDir.Nodes, currentPath);
                        TreeViewDataDir.SelectedNode?.Collapse();
                        ListFolderItems_flg = true;
                        TreeViewDataDir.SelectedNode = node ?? TreeViewDataDir.Nodes[0];
                    }
                    catch (ArgumentException ex)
                    {
                        MessageBox.Show("更新に失敗しました。\r\n" + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                        TreeViewDataDir.SelectedNode = TreeViewDataDir.Nodes[0];
                    }
                }
            }
            // Only the Up button is touched here. The Up menu item and the second tab follow the
            // selection handler.
            if (ribbonLabel.Text == Config.RootDir)
            {
                RibbonButtonUp.Enabled = false;
            }
            RibbonButtonCopy.Enabled = false;
            RibbonButtonCut.Enabled = false;
            RibbonButtonFolderOpen.Enabled = false;
            RibbonButtonRename.Enabled = false;
            RibbonButtonDelete.Enabled = false;
            if (Clipboard.ContainsFileDropList())
            {
                RibbonButtonPaste.Enabled = true;
            }
            else
            {
                RibbonButtonPaste.Enabled = false;
            }
        }

        private void RibbonButtonRefresh_Click(object sender, EventArgs e)
        {
            RefreshList(ribbonLabel.Text);
        }

        /// <summary>
        /// Depth-first search of already loaded nodes, returning the first node whose FullPath
        /// equals the given path exactly, with case counting. Folders that were never loaded are
        /// not found, and null means no match.
        /// </summary>
        private TreeNode SearchNodeFullpath(TreeNodeCollection tns, string nodefullpath)
        {
            foreach (TreeNode tn in tns)
            {
                if (tn.FullPath.Equals(nodefullpath))
                {
                    return tn;
                }
                if (tn.Nodes != null)
                {
                    TreeNode treeNode = SearchNodeFullpath(tn.Nodes, nodefullpath);
                    if (treeNode != null)
                    {
                        return treeNode;
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// Same depth-first search as above but by node text alone. With duplicate folder names in
        /// different branches, the first one met in tree order is returned.
        /// </summary>
        private TreeNode SearchNodeText(TreeNodeCollection tns, string nodetext)
        {
            foreach (TreeNode tn in tns)
            {
                if (tn.Text.Equals(nodetext))
                {
                    return tn;
                }
                if (tn.Nodes != null)
                {
                    TreeNode treeNode = SearchNodeText(tn.Nodes, nodetext);
                    if (treeNode != null)
                    {
                        return treeNode;
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// Moves one level up on disk and in the tree together. This relies on the selected node
        /// matching the label's folder, since the node's parent is taken. At the root nothing
        /// happens, and reaching the root disables Up and the second tab.
        /// </summary>
        private void RibbonButtonUp_Click(object sender, EventArgs e)
        {
            if (!(ribbonLabel.Text == Config.RootDir))
            {
                string parentPath = Directory.GetParent(ribbonLabel.Text).ToString();
                ribbonLabel.Text = parentPath;
                if (parentPath == Config.RootDir)
                {
                    TreeViewDataDir.SelectedNode = TreeViewDataDir.SelectedNode.Parent;
                    RibbonButtonUp.Enabled = false;
                    c1DockingTabPage2.Enabled = false;
                }
                else
                {
                    TreeViewDataDir.SelectedNode = TreeViewDataDir.SelectedNode.Parent;
                }
                RibbonButtonCopy.Enabled = false;
                RibbonButtonCut.Enabled = false;
                RibbonButtonFolderOpen.Enabled = false;
                RibbonButtonRename.Enabled = false;
                RibbonButtonDelete.Enabled = false;
            }
        }

        /// <summary>
        /// Opens the new-folder dialog for the current folder and rebuilds the view only when the
        /// dialog reports success. resultOK is read after Dispose. If the current folder is gone,
        /// the label falls back to the root without a rebuild.
        /// </summary>
        private void RibbonButtonFolderNew_Click(object sender, EventArgs e)
        {
            if (!Directory.Exists(ribbonLabel.Text))
            {
                MessageBox.Show("この階層は存在しませんので最上位階層に移動します。", "データフォルダー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                ribbonLabel.Text = Config.RootDir;
                return;
            }
            FormCreateDir formCreateDir = new FormCreateDir();
            formCreateDir.tgdir = ribbonLabel.Text;
            formCreateDir.ShowDialog(this);
            formCreateDir.Dispose();
            if (formCreateDir.resultOK)
            {
                RefreshList(ribbonLabel.Text);
            }
        }

        private void listView_MouseUp(object sender, MouseEventArgs e)
        {
            _MouseDown_flg = false;
            _MouseButton_flg = false;
            Menu_EnableVisible();
        }

        /// <summary>
        /// Refuses clicks while the current folder is missing. When the previous drag has finished,
        /// the view is rebuilt once before the click is handled. The flags record that a button is
        /// down and whether it is the right one; listView_MouseUp clears both and updates the
        /// menus.
        /// </summary>
        private void listView_MouseDown(object sender, MouseEventArgs e)
        {
            if (!Directory.Exists(ribbonLabel.Text))
            {
                MessageBox.Show("現在表示されている階層は存在しない為、アクセスができません。更新ボタンにて再読み込みを行って下さい。", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }
            if (_DragStartEnd_flg)
            {
                RefreshList(ribbonLabel.Text);
                _DragStartEnd_flg = false;
            }
            _MouseDown_flg = true;
            if (e.Button != MouseButtons.Right)
            {
                _MouseButton_flg = false;
            }
            else
            {
                _MouseButton_flg = true;
            }
        }

        /// <summary>
        /// F2 starts renaming the focused item, but only with exactly one item selected and label
        /// editing turned on. The menu states are updated after every key.
        /// </summary>
        private void listView_KeyUp(object sender, KeyEventArgs e)
        {
            if (listView.SelectedItems.Count == 1)
            {
                System.Windows.Forms.ListView listView = sender as System.Windows.Forms.ListView;
                if (e.KeyCode == Keys.F2 && listView.FocusedItem != null && listView.LabelEdit)
                {
                    listView.FocusedItem.BeginEdit();
                }
            }
            Menu_EnableVisible();
        }

        /// <summary>
        /// Enter with one item selected opens it exactly as a double-click does.
        /// </summary>
        private void listView_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return && listView.SelectedItems.Count == 1)
            {
                Item_Click();
            }
        }

        /// <summary>
        /// Opens the current folder in the shell, or the selected subfolder when exactly one folder
        /// item is selected. A selected file opens its containing folder, and several selected
        /// items do nothing. A failure is reported and the tree returns to the root.
        /// </summary>
        private void RibbonButtonWinExp_Click(object sender, EventArgs e)
        {
            string targetPath = ribbonLabel.Text;
            if (listView.SelectedItems.Count == 1)
            {
                if (listView.SelectedItems[0].Tag.ToString() == "フォルダ")
                {
                    targetPath = targetPath + "\\" + listView.SelectedItems[0].Text;
                }
            }
            else if (listView.SelectedItems.Count > 1)
            {
                return;
            }
            try
            {
                Process.Start(targetPath);
            }
            catch (Exception ex)
            {
                MessageBox.Show("フォルダが存在しない為、アクセスができません。\r\n" + ex.Message, "WindowsExplorer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                TreeViewDataDir.SelectedNode = TreeViewDataDir.Nodes[0];
            }
        }

        /// <summary>
        /// Opens the Sample folder next to the running assembly through the shell. A missing folder
        /// is reported instead.
        /// </summary>
        private void RibbonButtonSampleDirOpen_Click(object sender, EventArgs e)
        {
            string directoryName = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location);
            if (!Directory.Exists(directoryName + "\\Sample"))
            {
                MessageBox.Show("Sampleフォルダが存在しない為、アクセスができません。", "サンプルフォルダ開く", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }
            try
            {
                Process.Start(directoryName + "\\Sample");
            }
            catch (ArgumentException ex)
            {
                MessageBox.Show(ex.Message, "サンプルフォルダ開く", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
            }
        }

        /// <summary>
        /// Selects every listed item and returns focus to the list so the selection shows at once.
        /// </summary>
        private void ToolStripMenuItemAllSelect_Click(object sender, EventArgs e)
        {
            foreach (ListViewItem item in listView.Items)
            {
                item.Selected = true;
            }
            listView.Focus();
        }

        /// <summary>
        /// Same rename start as F2: one selected item, a focused item and label editing turned on.
        /// </summary>
        private void RibbonButtonRename_Click(object sender, EventArgs e)
        {
            if (listView.SelectedItems.Count == 1)
            {
                if (listView.FocusedItem != null && listView.LabelEdit)
                {
                    listView.FocusedItem.BeginEdit();
                }
            }
        }

        /// <summary>
        /// While a name is being edited, delete, copy, paste and cut are all disabled in both the
        /// ribbon and the context menu.
        /// </summary>
        private void listView_BeforeLabelEdit(object sender, LabelEditEventArgs e)
        {
            ToolStripMenuItemDelete.Enabled = false;
            RibbonButtonDelete.Enabled = false;
            ToolStripMenuItemCopy.Enabled = false;
            RibbonButtonCopy.Enabled = false;
            ToolStripMenuItemPaste.Enabled = false;
            RibbonButtonPaste.Enabled = false;
            ToolStripMenuItemCut.Enabled = false;
            RibbonButtonCut.Enabled = false;
        }
    }
}

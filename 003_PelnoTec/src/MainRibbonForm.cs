/*
 * Runs the main window of a folder browser built on a ribbon form. At load it makes sure a
 * per-user copy of the settings INI exists and reads RIKCAD, checkbox-label and view settings from
 * it into the static Config. It then validates the data root folder, restores the list sort order
 * and builds the list columns and the tree. Ribbon and context-menu states are worked out from the
 * current selection by Menu_EnableVisible. Pane visibility and list mode go through INI keys that
 * are read at load and written back when the form closes. ListViewSortGet has to run before
 * SetUpListViewColumns, because the latter builds the shared listViewItemSorter from the Config
 * values that ListViewSortGet fills in.
 */
using System;
using System.ComponentModel;
using System.IO;
using System.Windows.Forms;
using C1.Win.C1Ribbon;
using PelnoTec.Properties;
using System.Configuration;
using C1.Win.C1Command;

namespace PelnoTec
{
    /// <summary>
    /// メインフォーム
    /// </summary>
    public partial class MainRibbonForm : C1RibbonForm
    {
        /// <summary>
        /// Built by SetUpListViewColumns and assigned to listView.ListViewItemSorter.
        /// listView_ColumnClick changes its column, so the column-click handler depends on
        /// SetUpListViewColumns having run, and it is that method which attaches the handler.
        /// </summary>
        ListViewItemComparer listViewItemSorter;
        private bool _MouseDown_flg;
        private bool _MouseButton_flg;
        private bool _DragStartEnd_flg;
        private System.Windows.Forms.ListViewItem _pointedListViewItem;
        private IContainer components;
        private C1.Win.C1Ribbon.C1Ribbon c1Ribbon1;
        private RibbonApplicationMenu ribbonApplicationMenu1;
        private RibbonConfigToolBar ribbonConfigToolBar1;
        private RibbonQat ribbonQat1;
        private RibbonTab ribbonTab1;
        private RibbonGroup ribbonGroup1;
        private System.Windows.Forms.SplitContainer splitContainer1;
        private System.Windows.Forms.SplitContainer splitContainer2;
        private System.Windows.Forms.TreeView TreeViewDataDir;
        private System.Windows.Forms.ImageList imageListDir;
        private System.Windows.Forms.ListView listView;
        private System.Windows.Forms.ImageList ImageListListViewSmall;
        private System.Windows.Forms.ImageList ImageListListViewLarge;
        internal System.Windows.Forms.ListView listThumbnailView;
        private System.Windows.Forms.ImageList ImageListListViewThumbnail;
        private RibbonGroup ribbonGroup2;
        private RibbonButton RibbonButtonCopy;
        private RibbonButton RibbonButtonPaste;
        private RibbonButton RibbonButtonCut;
        private RibbonGroup RibbonGroupOrga;
        private RibbonButton RibbonButtonDelete;
        private RibbonButton RibbonButtonRename;
        private RibbonButton RibbonButtonSearch;
        private RibbonGroup RibbonGroupNew;
        private RibbonButton RibbonButtonFolderNew;
        private RibbonButton RibbonButtonUp;
        private RibbonButton RibbonButtonFolderOpen;
        private RibbonButton RibbonButtonRefresh;
        private RibbonButton RibbonButtonConfig;
        private RibbonGroup RibbonGroupRIKCAD;
        private RibbonButton RibbonButtonRIKCADNew;
        private RibbonButton RibbonButtonRIKCADOpen;
        private RibbonButton RibbonButtonNormelorFileIN;
        private RibbonButton RibbonButtonNormelorFileStart;
        private RibbonButton RibbonButtonSamplePln;
        private RibbonGroup RibbonGroupPRESEN;
        private RibbonButton RibbonButtonPresenbord;
        private RibbonButton RibbonButtonRETOUCH;
        private RibbonGroup RibbonGroupOther;
        private RibbonButton RibbonButtonNORMELORConcier;
        private RibbonButton RibbonButtonAutoUpSys;
        private RibbonButton RibbonButtonRIKBOX;
        private RibbonTab RibbonTabView;
        private RibbonButton RibbonButtonWinExp;
        private RibbonGroup RibbonGroupWebSite;
        private RibbonButton RibbonButtonExplat;
        private RibbonButton RibbonButtonItemplat;
        private RibbonGroup RibbonGroupListView;
        private RibbonToggleButton RibbonToggleButtonDetails;
        private RibbonToggleButton RibbonToggleButtonLargeIcons;
        private RibbonToggleButton RibbonToggleButtonSmallIcons;
        private RibbonToggleButton RibbonToggleButtonTile;
        private RibbonGroup RibbonGroupSampleDir;
        private RibbonButton RibbonButtonSampleDirOpen;
        private RibbonGroup RibbonGroupViewOnOff;
        private RibbonCheckBox RibbonCheckBoxTreeNode;
        private RibbonCheckBox RibbonCheckBoxThumbNail;
        private RibbonCheckBox RibbonCheckBoxRikhp;
        private RibbonGroup RibbonGroupHelp;
        private RibbonButton RibbonButtonHelp;
        private C1DockingTab c1DockingTab;
        private C1DockingTabPage c1DockingTabPage1;
        private C1DockingTabPage c1DockingTabPage2;
        internal System.Windows.Forms.ContextMenuStrip ContextMenuListView;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemFolderCreate;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemWinExp;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemUp;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemReflesh;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemOpen;
        private System.Windows.Forms.ToolStripSeparator ToolStripSeparator1;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemCopy;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemCut;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemPaste;
        private System.Windows.Forms.ToolStripSeparator ToolStripSeparator2;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemRIKCAD;
        private System.Windows.Forms.ToolStripSeparator ToolStripSeparator3;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemDelete;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemName;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemAllSelect;
        private RibbonButton RibbonButtonViewSort;
        private System.Windows.Forms.Panel panelinfo;
        internal System.Windows.Forms.Button btnCancel;
        internal System.Windows.Forms.Label Label1;
        internal System.Windows.Forms.Button btnOK;
        internal System.Windows.Forms.Label LabelinfoUpdateTime;
        internal System.Windows.Forms.Label LabelFolderCreateTime;
        internal System.Windows.Forms.Label Label2;
        internal System.Windows.Forms.Label LabelFolderName;
        internal System.Windows.Forms.Label Label3;
        internal System.Windows.Forms.Label label4;
        internal System.Windows.Forms.Button btnKenZipToAddress;
        internal System.Windows.Forms.TextBox txtBukkenName;
        internal System.Windows.Forms.Label lblBukkenName;
        internal System.Windows.Forms.Label label5;
        internal System.Windows.Forms.TextBox txtKenZipcode02;
        internal System.Windows.Forms.TextBox txtKenZipcode01;
        internal System.Windows.Forms.Label lblKenZipcode;
        internal System.Windows.Forms.TextBox txtKenAddress02;
        internal System.Windows.Forms.Label lblKenAddress02;
        internal System.Windows.Forms.Label lblKenAddress01;
        internal System.Windows.Forms.ComboBox cmbBoxKenTodouFuken;
        internal System.Windows.Forms.TextBox txtKenAddress01;
        internal System.Windows.Forms.Label lblKenTodouFuken;
        internal System.Windows.Forms.Label label6;
        internal System.Windows.Forms.Button btnBukkenAddress;
        internal System.Windows.Forms.Button btnCsZipToAddress;
        internal System.Windows.Forms.TextBox txtMail;
        internal System.Windows.Forms.Label lblMail;
        internal System.Windows.Forms.Label Label17;
        internal System.Windows.Forms.TextBox txtKeitai03;
        internal System.Windows.Forms.Label Label18;
        internal System.Windows.Forms.TextBox txtKeitai02;
        internal System.Windows.Forms.TextBox txtKeitai01;
        internal System.Windows.Forms.Label lblKeitai;
        internal System.Windows.Forms.Label Label14;
        internal System.Windows.Forms.TextBox txtCsFax03;
        internal System.Windows.Forms.Label Label15;
        internal System.Windows.Forms.TextBox txtCsFax02;
        internal System.Windows.Forms.TextBox txtCsFax01;
        internal System.Windows.Forms.Label lblFax;
        internal System.Windows.Forms.Label Label13;
        internal System.Windows.Forms.TextBox txtCsTel03;
        internal System.Windows.Forms.Label Label11;
        internal System.Windows.Forms.TextBox txtCsTel02;
        internal System.Windows.Forms.TextBox txtCsTel01;
        internal System.Windows.Forms.Label lblCsTel;
        internal System.Windows.Forms.Label label7;
        internal System.Windows.Forms.TextBox txtCsZipcode02;
        internal System.Windows.Forms.TextBox txtCsZipcode01;
        internal System.Windows.Forms.Label lblCsZipcode;
        internal System.Windows.Forms.TextBox txtCsAddress02;
        internal System.Windows.Forms.Label lblCsAddress02;
        internal System.Windows.Forms.Label lblCsAddress01;
        internal System.Windows.Forms.ComboBox cmbBoxCsTodouFuken;
        internal System.Windows.Forms.TextBox txtCsAddress01;
        internal System.Windows.Forms.Label lblCsTodouFuken;
        internal System.Windows.Forms.TextBox txtCsName;
        internal System.Windows.Forms.Label lblCsName;
        internal System.Windows.Forms.CheckBox chkBox04;
        internal System.Windows.Forms.CheckBox chkBox06;
        internal System.Windows.Forms.CheckBox chkBox08;
        internal System.Windows.Forms.CheckBox chkBox10;
        internal System.Windows.Forms.CheckBox chkBox07;
        internal System.Windows.Forms.CheckBox chkBox09;
        internal System.Windows.Forms.CheckBox chkBox02;
        internal System.Windows.Forms.CheckBox chkBox05;
        internal System.Windows.Forms.CheckBox chkBox03;
        internal System.Windows.Forms.CheckBox chkBox01;
        internal System.Windows.Forms.TextBox txtBikou;
        internal System.Windows.Forms.Label lblBikou;
        internal System.Windows.Forms.Label label8;
        internal System.Windows.Forms.Label label_tmpdirpath;
        private System.Windows.Forms.GroupBox groupBox1;
        /// <summary>
        /// Its Text is the path of the folder being shown. Load sets it to Config.RootDir.
        /// Menu_EnableVisible compares it with Config.RootDir to tell whether the root is open, and
        /// the preview checkbox passes it to ListFolderItems.
        /// </summary>
        public RibbonLabel ribbonLabel;
        public C1StatusBar c1StatusBar1;
        private RibbonButton ribbonButtonLibLoad;
        private RibbonButton ribbonButton_TemplateUpdate;
        bool ListFolderItems_flg = true;
        bool listviewLoad_flg = true;

        /// <summary>
        /// コンストラクタ
        /// </summary>
        public MainRibbonForm()
        {
            InitializeComponent();
        }

        /// <summary>
        /// 設定が変更されたときに発生するイベント
        /// </summary>
        /// <param name="sender">イベント発生源</param>
        /// <param name="e">イベント</param>
        /// <remarks>最大化・最小の場合は例外の設定は変更不可にする</remarks>
        private void Default_SettingChanging(object sender, SettingChangingEventArgs e)
        {
            // Only a Normal window state lets the size and location settings change. While the
            // form is maximized or minimized, writes to MyClientSize and MyLocation are cancelled,
            // so the value that Settings.Default.Save stores at closing is the last one from the
            // normal state.
            if (WindowState != FormWindowState.Normal)
            {
                if (e.SettingName == "MyClientSize" || e.SettingName == "MyLocation")
                {
                    e.Cancel = true;
                }
            }
        }

        /// <summary>
        /// フォームロード時
        /// </summary>
        /// <param name="sender">イベント発生源</param>
        /// <param name="e">イベント</param>
        private void MainRibbonForm_Load(object sender, EventArgs e)
        {
            // Hooked before anything else at load, so any size or location setting change from
            // then on passes through the window-state check.
            Settings.Default.SettingChanging += new SettingChangingEventHandler(Default_SettingChanging);

            // With HideSelection off, the tree and list keep showing their selection while focus
            // is on the ribbon or a dialog.
            TreeViewDataDir.HideSelection = false;
            listView.HideSelection = false;

            // Thirteen groups are added in a fixed order, starting with folders and ending with
            // the catch-all group for other files.
            listView.Groups.Add(new ListViewGroup("フォルダ", HorizontalAlignment.Left));
            listView.Groups.Add(new ListViewGroup("RIKCAD物件ファイル", HorizontalAlignment.Left));
            listView.Groups.Add(new ListViewGroup(".rikファイル(建物ファイル)", HorizontalAlignment.Left));
            listView.Groups.Add(new ListViewGroup(".modファイル(モジュールファイル)", HorizontalAlignment.Left));
            listView.Groups.Add(new ListViewGroup("画像ファイル", HorizontalAlignment.Left));
            listView.Groups.Add(new ListViewGroup("プレゼンボードファイル", HorizontalAlignment.Left));
            listView.Groups.Add(new ListViewGroup("ViewSTYLEファイル", HorizontalAlignment.Left));
            listView.Groups.Add(new ListViewGroup("PDFファイル", HorizontalAlignment.Left));
            listView.Groups.Add(new ListViewGroup("3DSファイル", HorizontalAlignment.Left));
            listView.Groups.Add(new ListViewGroup("Microsoft Excelファイル", HorizontalAlignment.Left));
            listView.Groups.Add(new ListViewGroup("Microsoft Wordファイル", HorizontalAlignment.Left));
            listView.Groups.Add(new ListViewGroup("フォルダ情報ファイル", HorizontalAlignment.Left));
            listView.Groups.Add(new ListViewGroup("その他ファイル", HorizontalAlignment.Left));

            //データフォルダー、コンテキストメニュー制御
            RibbonButtonCopy.Enabled = false;
            RibbonButtonCut.Enabled = false;
            RibbonButtonPaste.Enabled = false;
            RibbonButtonDelete.Enabled = false;
            RibbonButtonRename.Enabled = false;
            RibbonButtonUp.Enabled = false;
            ToolStripMenuItemUp.Enabled = false;
            // The second docking page starts disabled. Menu_EnableVisible turns it on again only
            // when the folder being shown is not the data root.
            c1DockingTabPage2.Enabled = false;
            // The bundled INI is looked for in a Default folder beside the running assembly.
            string sPath1 = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location);
            // Without the bundled INI there is nothing to copy from. The form reports the missing
            // path, closes, and returns at once so that none of the later setup runs.
            if (!File.Exists(sPath1 + "\\Default\\" + Config.INI_NAME))
            {
                MessageBox.Show(sPath1 + "\\Default\\に" + Config.INI_NAME + "ファイルが見つかりません。\r\n物件管理システムを終了します。", "環境設定ファイルエラー", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                Close();
                return;
            }
            // The bundled file is copied only when the user copy is missing, so values written to
            // the user copy on later runs are kept.
            if (!File.Exists(Config.INI_USERPATH))
            {
                try
                {
                    Microsoft.VisualBasic.FileIO.FileSystem.CopyFile(sPath1 + "\\Default\\" + Config.INI_NAME, Config.INI_USERPATH, true);
                }
                catch (Exception ex)
                {
                    MessageBox.Show("Sys_config.iniをユーザーフォルダーへコピーできませんでした。\r\n" + ex.Message, "環境設定ファイルエラー", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    // Without the user copy no setting can be read, so the form closes, as it does
                    // when the bundled file is missing.
                    Close();
                    return;
                }
            }

            //環境設定ファイル(Sys_config.ini)をロードし、各項目の情報を取得する
            IniFileHandler iniFileHandler = new IniFileHandler(Config.INI_USERPATH);
            // From here on every read and write goes to the user copy. The DataRoot value stored
            // in Config.RootDir is what RootDir_Check validates further down.
            Config.RootDir = iniFileHandler.getValueString("Common", "DataRoot");


            // An empty DefIniFile entry is filled in and written back before the read below, so
            // Config.RikcadDefININAME gets the default name on this same run.
            if (iniFileHandler.getValueString("RIKCAD21", "DefIniFile") == "")
            {
                iniFileHandler.setValueString("RIKCAD21", "DefIniFile", "RIKCAD21Def.ini");
            }

            Config.RikcadEXENAME = iniFileHandler.getValueString("RIKCAD21", "ExeFile");
            Config.RikcadTPLPath = iniFileHandler.getValueString("RIKCAD21", "Template");
            Config.RikcadININAME = iniFileHandler.getValueString("RIKCAD21", "IniFile");
            Config.RikcadDefININAME = iniFileHandler.getValueString("RIKCAD21", "DefIniFile");

            //----------------------------------------------------------
            //インストールされているRIKCADパスを取得
            //----------------------------------------------------------

            try
            {
                // If looking up the RIKCAD path throws, the message is shown and loading goes on.
                // Config.RikcadPath then keeps whatever value it held before, and that value is
                // used in the file check that follows.
                PathGet paget = new PathGet();
                Config.RikcadPath = paget.GetRikcadPath();
            }
            catch (Exception SEx)
            {
                MessageBox.Show(SEx.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }

            // When the starter program exists in the RIKCAD folder, it replaces the ExeFile value
            // read earlier, both in Config and in the INI. Otherwise the separate RikcadExistsChk
            // path runs instead.
            if (File.Exists(Config.RikcadPath + "\\RIKCAD Starter.exe"))
            {
                Config.RikcadEXENAME = "RIKCAD Starter.exe";
                iniFileHandler.setValueString("RIKCAD21", "ExeFile", "RIKCAD Starter.exe");
            }
            else
            {
                RikcadExistsChk();
            }

            //ユーザー設定項目1から設定項目10の値を読み込み、初期値を設定する
            for (int i = 0; i < 10; i++)
            {
                string chknum = "";
                // The keys are zero-padded to two digits. For example, i = 0 gives "chk01", i = 8
                // gives "chk09", and only i = 9 skips the padding to give "chk10". Config.Freechk
                // needs at least ten slots.
                if (i == 9)
                {
                    chknum = "chk" + (i + 1).ToString();
                }
                else
                {
                    chknum = "chk0" + (i + 1).ToString();
                }

                Config.Freechk[i] = iniFileHandler.getValueString("Chk", chknum);
            }

            // The ten user-defined setting names read above become the captions of the ten
            // checkboxes on the info panel, in index order.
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

            // The NORMELORConcier defaults are written only when AppStartFlg is empty. Existing
            // entries in that section are left as they are, and none of them are read into Config
            // here.
            if (iniFileHandler.getValueString("RIKCONCIER", "AppStartFlg") == "")
            {
                iniFileHandler.setValueString("RIKCONCIER", "AppStartFlg", "1");
                iniFileHandler.setValueString("RIKCONCIER", "AppPath", "C:\\NORMELORConcier");
                iniFileHandler.setValueString("RIKCONCIER", "ExeFile", "NORMELORConcier.exe");
                iniFileHandler.setValueString("RIKCONCIER", "AppRegKey", "Software\\NORMELOR\\NORMELORConcier");
            }

            //RootDirチェック
            if (RootDir_Check())
            {
                Close();
                return;
            }

            // The browser opens at the data root, which is why the root comparisons in
            // Menu_EnableVisible hold at first.
            ribbonLabel.Text = Config.RootDir;

            // Fills Config.ComparerColumn and Config.ComparerOrder, which SetUpListViewColumns
            // reads on the next line.
            ListViewSortGet();

            SetUpListViewColumns(true);

            RefreshTreeView();

            // Only the exact value "1" shows the preview pane. A missing or other value unchecks
            // the box and collapses the pane directly.
            if (iniFileHandler.getValueString("Thumbnail_view", "view_flg") == "1")
            {
                RibbonCheckBoxThumbNail.Checked = true;
            }
            else
            {
                RibbonCheckBoxThumbNail.Checked = false;
                splitContainer2.Panel2Collapsed = true;
            }

            // The tree pane is read the same way: any value other than "1" hides it.
            if (iniFileHandler.getValueString("DataDir_view", "view_flg") == "1")
            {
                RibbonCheckBoxTreeNode.Checked = true;
            }
            else
            {
                RibbonCheckBoxTreeNode.Checked = false;
                splitContainer1.Panel1Collapsed = true;
            }

            // These toggles are set after SetUpListViewColumns has run. Its final Pressed checks
            // therefore saw the states from InitializeComponent, not the ones restored here. An
            // INI value other than "1" selects large icons.
            if (iniFileHandler.getValueString("View", "Detail_flg") == "1")
            {
                RibbonToggleButtonDetails.Pressed = true;
                RibbonToggleButtonLargeIcons.Pressed = false;
            }
            else
            {
                RibbonToggleButtonDetails.Pressed = false;
                RibbonToggleButtonLargeIcons.Pressed = true;
            }
        }

        /// <summary>
        /// フォームクローズ時
        /// </summary>
        /// <param name="sender">イベント発生源</param>
        /// <param name="e">イベント</param>
        private void MainRibbonForm_FormClosing(object sender, FormClosingEventArgs e)
        {
            // The pane and view flags are written first and the form's own settings saved second,
            // so both the INI and the settings store hold the state at closing.
            View_iniset();
            Settings.Default.Save();
        }

        /// <summary>
        /// リストビューソートの設定をINIファイルから取得し処理を行う
        /// </summary>
        private void ListViewSortGet()
        {
            IniFileHandler FileCtrl = new IniFileHandler(Config.INI_USERPATH);

            // An empty ComparerColumn is taken as a first run. Both keys are written as "0" and
            // the sort falls back to the name column, ascending.
            if (FileCtrl.getValueString("ListViewSort", "ComparerColumn") == "")
            {
                FileCtrl.setValueString("ListViewSort", "ComparerColumn", "0");
                FileCtrl.setValueString("ListViewSort", "ComparerOrder", "0");
                Config.ComparerColumn = 0;
                Config.ComparerOrder = 0;
                return;
            }
            else
            {
                try
                {
                    // If either parse throws, both values go back to 0. That covers an empty
                    // ComparerOrder next to a valid column, and text such as "abc". An
                    // out-of-range number such as 5 parses without error and is passed on as it
                    // is.
                    Config.ComparerColumn = int.Parse(FileCtrl.getValueString("ListViewSort", "ComparerColumn"));
                    Config.ComparerOrder = int.Parse(FileCtrl.getValueString("ListViewSort", "ComparerOrder"));
                }
                catch
                {
                    Config.ComparerColumn = 0;
                    Config.ComparerOrder = 0;
                }
            }
        }

        /// <summary>
        /// [ツリー表示]チェックボタン変更時
        /// </summary>
        /// <param name="sender">イベント発生源</param>
        /// <param name="e">イベント</param>
        private void RibbonCheckBoxTreeNode_CheckedChanged(object sender, EventArgs e)
        {
            // Collapsing Panel1 hides the folder tree and lets the list take the whole width.
            // Checking the box again restores it.
            splitContainer1.Panel1Collapsed = !(RibbonCheckBoxTreeNode.Checked);
        }

        /// <summary>
        /// [プレビュー]チェックボタン変更時
        /// </summary>
        /// <param name="sender">イベント発生源</param>
        /// <param name="e">イベント</param>
        private void RibbonCheckBoxThumbNail_CheckedChanged(object sender, EventArgs e)
        {
            // Panel2 of the inner splitter holds the preview pane, so the pane's visibility always
            // follows the checkbox.
            splitContainer2.Panel2Collapsed = !(RibbonCheckBoxThumbNail.Checked);
        }

        /// <summary>
        /// [プレビュー]押下時
        /// </summary>
        /// <param name="sender">イベント発生源</param>
        /// <param name="e">イベント</param>
        private void RibbonCheckBoxThumbNail_Click(object sender, EventArgs e)
        {
            // The current folder is listed again only when the preview is being turned on, so the
            // pane is filled for the folder on display. Turning it off does not list anything
            // again.
            if (RibbonCheckBoxThumbNail.Checked == true)
            {
                ListFolderItems(ribbonLabel.Text, true);
            }
        }

        /// <summary>
        /// [明細]変更時
        /// </summary>
        /// <param name="sender">イベント発生源</param>
        /// <param name="e">イベント</param>
        private void RibbonToggleButtonDetails_PressedButtonChanged(object sender, EventArgs e)
        {
            // The pressed-state handler and the click handler both only assign the list's View, so
            // it does no harm when both fire for one press.
            SetView(View.Details);
        }

        /// <summary>
        /// [明細]押下時
        /// </summary>
        /// <param name="sender">イベント発生源</param>
        /// <param name="e">イベント</param>
        private void RibbonToggleButtonDetails_Click(object sender, EventArgs e)
        {
            SetView(View.Details);
        }

        /// <summary>
        /// [大アイコン]変更時
        /// </summary>
        /// <param name="sender">イベント発生源</param>
        /// <param name="e">イベント</param>
        private void RibbonToggleButtonLargeIcons_PressedButtonChanged(object sender, EventArgs e)
        {
            // Same pattern as the details toggle: both events set large-icon mode.
            SetView(View.LargeIcon);
        }

        /// <summary>
        /// [大アイコン]クリック時
        /// </summary>
        /// <param name="sender">イベント発生源</param>
        /// <param name="e">イベント</param>
        private void RibbonToggleButtonLargeIcons_Click(object sender, EventArgs e)
        {
            SetView(View.LargeIcon);
        }


        /// <summary>
        /// 表示項目をINIファイルに出力（フォームクローズ時）
        /// </summary>
        private void View_iniset()
        {
            try
            {
                // Nothing is written when the user copy is gone, and the catch below swallows any
                // write error, so saving these flags never stops the form from closing.
                if (File.Exists(Config.INI_USERPATH))
                {

                    IniFileHandler FileCtrl = new IniFileHandler(Config.INI_USERPATH);

                    // Each flag is written as "1" or "0", the values that Load compares against
                    // "1" for the same section and key.
                    if (RibbonCheckBoxTreeNode.Checked)
                    {
                        FileCtrl.setValueString("DataDir_view", "view_flg", "1");
                    }
                    else
                    {
                        FileCtrl.setValueString("DataDir_view", "view_flg", "0");
                    }

                    if (RibbonCheckBoxThumbNail.Checked)
                    {
                        FileCtrl.setValueString("Thumbnail_view", "view_flg", "1");
                    }
                    else
                    {
                        FileCtrl.setValueString("Thumbnail_view", "view_flg", "0");
                    }

                    if (RibbonToggleButtonDetails.Pressed)
                    {
                        FileCtrl.setValueString("View", "Detail_flg", "1");
                    }
                    else
                    {
                        FileCtrl.setValueString("View", "Detail_flg", "0");
                    }
                }
            }
            catch
            {

            }
        }

        /// <summary>
        /// メニュー、コンテキストメニュー制御
        /// </summary>
        private void Menu_EnableVisible()
        {
            // The copy, cut, delete and rename buttons are first enabled, along with the related
            // items, and the branches below then take back what does not fit the selection. The Up
            // button and Up menu item are not touched here.
            RibbonButtonCopy.Enabled = true;
            RibbonButtonCut.Enabled = true;
            RibbonButtonDelete.Enabled = true;
            RibbonButtonRename.Enabled = true;

            RibbonButtonWinExp.Enabled = true;
            RibbonButtonFolderNew.Enabled = true;
            ToolStripMenuItemFolderCreate.Visible = true;
            ToolStripMenuItemFolderCreate.Enabled = true;
            ToolStripMenuItemWinExp.Visible = false;
            ToolStripMenuItemOpen.Visible = false;
            ToolStripMenuItemCopy.Visible = true;
            ToolStripMenuItemCopy.Enabled = true;
            ToolStripMenuItemCut.Visible = true;
            ToolStripMenuItemCut.Enabled = true;
            ToolStripMenuItemPaste.Visible = true;
            ToolStripMenuItemDelete.Visible = true;
            ToolStripMenuItemDelete.Enabled = true;
            // Select All is offered only when the list has at least one item, whatever the
            // selection.
            if (listView.Items.Count == 0)
            {
                ToolStripMenuItemAllSelect.Visible = false;
            }
            else
            {
                ToolStripMenuItemAllSelect.Visible = true;
            }
            // With exactly one item selected, Paste depends only on whether the clipboard holds a
            // file drop list.
            if (listView.SelectedItems.Count == 1)
            {
                ToolStripMenuItemName.Visible = true;
                ToolStripMenuItemName.Enabled = true;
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

                // A Tag equal to the folder group's name marks a folder row. Every list item
                // therefore needs a non-null Tag, or ToString throws here.
                if (listView.SelectedItems[0].Tag.ToString() == "フォルダ")
                {
                    ToolStripMenuItemWinExp.Visible = true;
                    ToolStripMenuItemOpen.Visible = true;

                    // For a selected folder, the second docking page stays disabled while the data
                    // root itself is on display.
                    if (ribbonLabel.Text == Config.RootDir)
                    {
                        c1DockingTabPage2.Enabled = false;
                    }
                    else
                    {
                        c1DockingTabPage2.Enabled = true;
                    }
                }
                else
                {
                    // A single selected file never enables the second docking page or the Explorer
                    // button.
                    RibbonButtonWinExp.Enabled = false;
                    RibbonButtonRename.Enabled = true;
                    c1DockingTabPage2.Enabled = false;
                }
            }
            else if (listView.SelectedItems.Count > 1)
            {
                // Several selected items disable rename, paste, the Explorer actions and the
                // second docking page, while copy, cut and delete stay enabled from the baseline.
                RibbonButtonRename.Enabled = false;
                RibbonButtonWinExp.Enabled = false;
                c1DockingTabPage2.Enabled = false;
                RibbonButtonPaste.Enabled = false;
                ToolStripMenuItemPaste.Enabled = false;
                ToolStripMenuItemName.Visible = false;
                ToolStripMenuItemWinExp.Visible = false;
            }
            else if (listView.SelectedItems.Count == 0)
            {
                // With nothing selected, the item actions are removed, while folder creation, the
                // Explorer item and paste from a file drop list stay available for the folder on
                // display.
                RibbonButtonCopy.Enabled = false;
                RibbonButtonCut.Enabled = false;
                RibbonButtonRename.Enabled = false;
                RibbonButtonDelete.Enabled = false;
                ToolStripMenuItemOpen.Visible = false;
                ToolStripMenuItemDelete.Visible = false;
                ToolStripMenuItemCopy.Visible = false;
                ToolStripMenuItemCut.Visible = false;
                ToolStripMenuItemDelete.Visible = false;
                ToolStripMenuItemName.Visible = false;
                ToolStripMenuItemWinExp.Visible = true;
                ToolStripMenuItemFolderCreate.Visible = true;
                ToolStripMenuItemFolderCreate.Enabled = true;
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

                // As with a selected folder, the second docking page is enabled only away from the
                // data root.
                if (ribbonLabel.Text == Config.RootDir)
                {
                    c1DockingTabPage2.Enabled = false;
                }
                else
                {
                    c1DockingTabPage2.Enabled = true;
                }
            }
        }

        /// <summary>
        /// リストビュー作成
        /// </summary>
        /// <param name="adclm">カラムの有無</param>
        private void SetUpListViewColumns(bool adclm)
        {
            // When adclm is false, the columns are left alone and only the sorter and view mode
            // are rebuilt.
            if (adclm == true)
            {
                // The columns and their click handler are added once, at load.
                listView.ColumnClick += new ColumnClickEventHandler(listView_ColumnClick);
                SetView(View.SmallIcon);

                // The three columns are name, modified date and time, and size. Their indexes 0, 1
                // and 2 match the comparer modes listed below.
                ColumnHeader columnHeader1 = listView.Columns.Add("名前");
                columnHeader1.Width = 300;

                SetView(View.Details);
                // The name column's width is set a second time once the list is in Details view.
                columnHeader1.Width = 330;
                ColumnHeader columnHeader2 = listView.Columns.Add("更新日時");
                columnHeader2.Width = 250;
                ColumnHeader columnHeader3 = listView.Columns.Add("サイズ");
                columnHeader3.Width = 300;
            }

            System.Windows.Forms.SortOrder order = System.Windows.Forms.SortOrder.Ascending;
            // Any nonzero ComparerOrder means descending.
            if (Config.ComparerOrder != 0)
            {
                order = System.Windows.Forms.SortOrder.Descending;
            }

            ListViewItemComparer.ComparerMode comparerMode = ListViewItemComparer.ComparerMode.String;
            // Column 0 sorts as text, 1 as date and time, and 2 as whole-number size. For example,
            // ComparerColumn 1 with ComparerOrder 1 sorts by the date column with the newest
            // entries first. Values outside 0 to 2 keep text mode.
            if (Config.ComparerColumn == 0)
            {
                comparerMode = ListViewItemComparer.ComparerMode.String;
            }
            else if (Config.ComparerColumn == 1)
            {
                comparerMode = ListViewItemComparer.ComparerMode.DateTime;
            }
            else if (Config.ComparerColumn == 2)
            {
                comparerMode = ListViewItemComparer.ComparerMode.IntegerSize;
            }

            listViewItemSorter = new ListViewItemComparer(Config.ComparerColumn, order, comparerMode);
            // This per-column array is indexed by column number and follows the column order added
            // above.
            listViewItemSorter.ColumnModes = new ListViewItemComparer.ComparerMode[] { 
                ListViewItemComparer.ComparerMode.String,
                ListViewItemComparer.ComparerMode.DateTime,
                ListViewItemComparer.ComparerMode.IntegerSize };

            // Assigning a comparer to ListView.ListViewItemSorter also sorts the current items.
            listView.ListViewItemSorter = listViewItemSorter;

            // Both toggles are checked in turn. If both are pressed, large icons wins because it
            // is applied last.
            if (RibbonToggleButtonDetails.Pressed)
            {
                SetView(View.Details);
            }

            if (RibbonToggleButtonLargeIcons.Pressed)
            {
                SetView(View.LargeIcon);
            }
        }

        /// <summary>
        /// リストビューのカラムヘッダーがクリックされた時の処理
        /// </summary>
        /// <param name="sender">イベント発生元</param>
        /// <param name="e">イベント</param>
        private void listView_ColumnClick(object sender, ColumnClickEventArgs e)
        {
            // クリックされた列番号を取得
            listViewItemSorter.Column = e.Column;

            // ソート
            listView.Sort();

        }

        /// <summary>
        ///リストビューの描画設定を変更する
        /// </summary>
        /// <param name="View">描画方法</param>
        private void SetView(View View)
        {
            // Only the display mode changes. Items, columns and sorting are untouched.
            listView.View = View;
        }


        /// <summary>
        ///RootDirのチェック
        /// </summary>
        /// <returns>true=データフォルダーが存在しない,もしくはwin系システムフォルダーに設定されている。 false=存在している</returns>
        private bool RootDir_Check()
        {
            // All three checks run one after another. Once a dialog has asked to exit, a later
            // dialog cannot take that back.
            bool rtn = false;
            //データが存在するかチェック
            bool isExistFolder = System.IO.Directory.Exists(Config.RootDir);
            // The three checks all test the same Config.RootDir value, so a folder that fails more
            // than one of them opens the settings dialog more than once.
            Vaildation vd = new Vaildation();

            // A missing data folder is reported first, and the dialog's answer becomes the result
            // so far.
            if (!isExistFolder)
            {
                //データフォルダー存在しない
                MessageBox.Show("現在設定されているデータフォルダーは存在しませんので、表示できません。", "データフォルダーエラー", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                rtn = ShowconfigDialog();
            }
            // The Windows system folder check runs even after a missing-folder report, so both
            // messages can appear one after the other.
            if (vd.WinSysDir_check(Config.RootDir))
            {
                //win系システムフォルダーに設定されている。
                MessageBox.Show("現在設定されているフォルダーはWindowsのシステムフォルダの為、表示できません。", "データフォルダーエラー", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                rtn |= ShowconfigDialog();
            }

            // A folder sitting directly under C:\ is refused in the same way, and its dialog
            // answer is OR-ed into the result.
            if (vd.RootC_Dir_check(Config.RootDir))
            {
                //ルートフォルダ(C:\\直下):C:\\XXXX
                MessageBox.Show("現在設定されているフォルダーはルートフォルダ(C:\\直下)の為、表示できません。", "データフォルダーエラー", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                rtn |= ShowconfigDialog();
            }
            return rtn;
        }

        /// <summary>
        /// 環境設定ダイアログを表示する
        /// </summary>
        /// <returns></returns>
        private bool ShowconfigDialog()
        {
            bool rtn = false;
            ConfigForm configForm = new ConfigForm();
            // The dialog is modal and owned by this form, so startup waits here until it closes.
            configForm.ShowDialog(this);
            // Only a Cancel result ends the program. The message tells the user that the settings
            // are saved and will apply after a restart. Any other result returns false and startup
            // carries on.
            if (configForm.DialogResult == DialogResult.Cancel)
            {
                MessageBox.Show("環境設定の設定を完了しました。物件管理システムを終了します。\r\n設定した内容を反映する場合、再度物件管理システムを起動して下さい。", "データフォルダーの設定", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                rtn = true;
            }
            // Forms shown with ShowDialog are not disposed when they close, so the dialog is
            // disposed here after its result has been read.
            configForm.Dispose();
            return rtn;
        }
    }
}

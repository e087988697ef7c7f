namespace PelnoTec
{
    partial class MainRibbonForm
    {
        #region Windows フォーム デザイナーで生成されたコード

        /// <summary>
        /// デザイナー サポートに必要なメソッドです。このメソッドの内容を
        /// コード エディターで変更しないでください。
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.c1Ribbon1 = new C1.Win.C1Ribbon.C1Ribbon();
            this.ribbonApplicationMenu1 = new C1.Win.C1Ribbon.RibbonApplicationMenu();
            this.ribbonConfigToolBar1 = new C1.Win.C1Ribbon.RibbonConfigToolBar();
            this.ribbonQat1 = new C1.Win.C1Ribbon.RibbonQat();
            this.ribbonTab1 = new C1.Win.C1Ribbon.RibbonTab();
            this.ribbonGroup1 = new C1.Win.C1Ribbon.RibbonGroup();
            this.RibbonButtonUp = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonButtonFolderOpen = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonButtonRefresh = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonButtonWinExp = new C1.Win.C1Ribbon.RibbonButton();
            this.ribbonGroup2 = new C1.Win.C1Ribbon.RibbonGroup();
            this.RibbonButtonCopy = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonButtonPaste = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonButtonCut = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonGroupOrga = new C1.Win.C1Ribbon.RibbonGroup();
            this.RibbonButtonDelete = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonButtonRename = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonButtonSearch = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonGroupNew = new C1.Win.C1Ribbon.RibbonGroup();
            this.RibbonButtonFolderNew = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonGroupRIKCAD = new C1.Win.C1Ribbon.RibbonGroup();
            this.RibbonButtonRIKCADNew = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonButtonRIKCADOpen = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonButtonNormelorFileIN = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonButtonNormelorFileStart = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonButtonSamplePln = new C1.Win.C1Ribbon.RibbonButton();
            this.ribbonButtonLibLoad = new C1.Win.C1Ribbon.RibbonButton();
            this.ribbonButton_TemplateUpdate = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonGroupPRESEN = new C1.Win.C1Ribbon.RibbonGroup();
            this.RibbonButtonPresenbord = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonButtonRETOUCH = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonGroupOther = new C1.Win.C1Ribbon.RibbonGroup();
            this.RibbonButtonNORMELORConcier = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonButtonAutoUpSys = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonButtonRIKBOX = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonButtonConfig = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonTabView = new C1.Win.C1Ribbon.RibbonTab();
            this.RibbonGroupListView = new C1.Win.C1Ribbon.RibbonGroup();
            this.RibbonToggleButtonDetails = new C1.Win.C1Ribbon.RibbonToggleButton();
            this.RibbonToggleButtonLargeIcons = new C1.Win.C1Ribbon.RibbonToggleButton();
            this.RibbonToggleButtonSmallIcons = new C1.Win.C1Ribbon.RibbonToggleButton();
            this.RibbonToggleButtonTile = new C1.Win.C1Ribbon.RibbonToggleButton();
            this.RibbonButtonViewSort = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonGroupViewOnOff = new C1.Win.C1Ribbon.RibbonGroup();
            this.RibbonCheckBoxTreeNode = new C1.Win.C1Ribbon.RibbonCheckBox();
            this.RibbonCheckBoxThumbNail = new C1.Win.C1Ribbon.RibbonCheckBox();
            this.RibbonCheckBoxRikhp = new C1.Win.C1Ribbon.RibbonCheckBox();
            this.RibbonGroupSampleDir = new C1.Win.C1Ribbon.RibbonGroup();
            this.RibbonButtonSampleDirOpen = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonGroupWebSite = new C1.Win.C1Ribbon.RibbonGroup();
            this.RibbonButtonExplat = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonButtonItemplat = new C1.Win.C1Ribbon.RibbonButton();
            this.RibbonGroupHelp = new C1.Win.C1Ribbon.RibbonGroup();
            this.RibbonButtonHelp = new C1.Win.C1Ribbon.RibbonButton();
            this.splitContainer1 = new System.Windows.Forms.SplitContainer();
            this.TreeViewDataDir = new System.Windows.Forms.TreeView();
            this.imageListDir = new System.Windows.Forms.ImageList(this.components);
            this.c1DockingTab = new C1.Win.C1Command.C1DockingTab();
            this.c1DockingTabPage1 = new C1.Win.C1Command.C1DockingTabPage();
            this.splitContainer2 = new System.Windows.Forms.SplitContainer();
            this.listView = new System.Windows.Forms.ListView();
            this.ContextMenuListView = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.ToolStripMenuItemFolderCreate = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemWinExp = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemUp = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemReflesh = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemOpen = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            this.ToolStripMenuItemCopy = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemCut = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemPaste = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripSeparator2 = new System.Windows.Forms.ToolStripSeparator();
            this.ToolStripMenuItemRIKCAD = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripSeparator3 = new System.Windows.Forms.ToolStripSeparator();
            this.ToolStripMenuItemDelete = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemName = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemAllSelect = new System.Windows.Forms.ToolStripMenuItem();
            this.ImageListListViewLarge = new System.Windows.Forms.ImageList(this.components);
            this.ImageListListViewSmall = new System.Windows.Forms.ImageList(this.components);
            this.listThumbnailView = new System.Windows.Forms.ListView();
            this.ImageListListViewThumbnail = new System.Windows.Forms.ImageList(this.components);
            this.c1DockingTabPage2 = new C1.Win.C1Command.C1DockingTabPage();
            this.panelinfo = new System.Windows.Forms.Panel();
            this.Label1 = new System.Windows.Forms.Label();
            this.LabelFolderName = new System.Windows.Forms.Label();
            this.Label2 = new System.Windows.Forms.Label();
            this.LabelFolderCreateTime = new System.Windows.Forms.Label();
            this.Label3 = new System.Windows.Forms.Label();
            this.LabelinfoUpdateTime = new System.Windows.Forms.Label();
            this.btnOK = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.label4 = new System.Windows.Forms.Label();
            this.lblBukkenName = new System.Windows.Forms.Label();
            this.txtBukkenName = new System.Windows.Forms.TextBox();
            this.lblKenZipcode = new System.Windows.Forms.Label();
            this.txtKenZipcode01 = new System.Windows.Forms.TextBox();
            this.label5 = new System.Windows.Forms.Label();
            this.txtKenZipcode02 = new System.Windows.Forms.TextBox();
            this.btnKenZipToAddress = new System.Windows.Forms.Button();
            this.lblKenTodouFuken = new System.Windows.Forms.Label();
            this.cmbBoxKenTodouFuken = new System.Windows.Forms.ComboBox();
            this.lblKenAddress01 = new System.Windows.Forms.Label();
            this.txtKenAddress01 = new System.Windows.Forms.TextBox();
            this.lblKenAddress02 = new System.Windows.Forms.Label();
            this.txtKenAddress02 = new System.Windows.Forms.TextBox();
            this.label6 = new System.Windows.Forms.Label();
            this.btnBukkenAddress = new System.Windows.Forms.Button();
            this.lblCsName = new System.Windows.Forms.Label();
            this.txtCsName = new System.Windows.Forms.TextBox();
            this.lblCsZipcode = new System.Windows.Forms.Label();
            this.txtCsZipcode01 = new System.Windows.Forms.TextBox();
            this.label7 = new System.Windows.Forms.Label();
            this.txtCsZipcode02 = new System.Windows.Forms.TextBox();
            this.btnCsZipToAddress = new System.Windows.Forms.Button();
            this.lblCsTodouFuken = new System.Windows.Forms.Label();
            this.cmbBoxCsTodouFuken = new System.Windows.Forms.ComboBox();
            this.lblCsAddress01 = new System.Windows.Forms.Label();
            this.txtCsAddress01 = new System.Windows.Forms.TextBox();
            this.lblCsAddress02 = new System.Windows.Forms.Label();
            this.txtCsAddress02 = new System.Windows.Forms.TextBox();
            this.lblCsTel = new System.Windows.Forms.Label();
            this.txtCsTel01 = new System.Windows.Forms.TextBox();
            this.Label11 = new System.Windows.Forms.Label();
            this.txtCsTel02 = new System.Windows.Forms.TextBox();
            this.Label13 = new System.Windows.Forms.Label();
            this.txtCsTel03 = new System.Windows.Forms.TextBox();
            this.lblFax = new System.Windows.Forms.Label();
            this.txtCsFax01 = new System.Windows.Forms.TextBox();
            this.Label15 = new System.Windows.Forms.Label();
            this.txtCsFax02 = new System.Windows.Forms.TextBox();
            this.Label14 = new System.Windows.Forms.Label();
            this.txtCsFax03 = new System.Windows.Forms.TextBox();
            this.lblKeitai = new System.Windows.Forms.Label();
            this.txtKeitai01 = new System.Windows.Forms.TextBox();
            this.Label18 = new System.Windows.Forms.Label();
            this.txtKeitai02 = new System.Windows.Forms.TextBox();
            this.Label17 = new System.Windows.Forms.Label();
            this.txtKeitai03 = new System.Windows.Forms.TextBox();
            this.lblMail = new System.Windows.Forms.Label();
            this.txtMail = new System.Windows.Forms.TextBox();
            this.label8 = new System.Windows.Forms.Label();
            this.lblBikou = new System.Windows.Forms.Label();
            this.txtBikou = new System.Windows.Forms.TextBox();
            this.label_tmpdirpath = new System.Windows.Forms.Label();
            this.chkBox01 = new System.Windows.Forms.CheckBox();
            this.chkBox02 = new System.Windows.Forms.CheckBox();
            this.chkBox03 = new System.Windows.Forms.CheckBox();
            this.chkBox04 = new System.Windows.Forms.CheckBox();
            this.chkBox05 = new System.Windows.Forms.CheckBox();
            this.chkBox06 = new System.Windows.Forms.CheckBox();
            this.chkBox07 = new System.Windows.Forms.CheckBox();
            this.chkBox08 = new System.Windows.Forms.CheckBox();
            this.chkBox09 = new System.Windows.Forms.CheckBox();
            this.chkBox10 = new System.Windows.Forms.CheckBox();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.c1StatusBar1 = new C1.Win.C1Ribbon.C1StatusBar();
            this.ribbonLabel = new C1.Win.C1Ribbon.RibbonLabel();
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).BeginInit();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.Panel2.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            this.c1DockingTab.SuspendLayout();
            this.c1DockingTabPage1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer2)).BeginInit();
            this.splitContainer2.Panel1.SuspendLayout();
            this.splitContainer2.Panel2.SuspendLayout();
            this.splitContainer2.SuspendLayout();
            this.ContextMenuListView.SuspendLayout();
            this.c1DockingTabPage2.SuspendLayout();
            this.panelinfo.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // c1Ribbon1
            // 
            this.c1Ribbon1.ApplicationMenuHolder = this.ribbonApplicationMenu1;
            this.c1Ribbon1.ConfigToolBarHolder = this.ribbonConfigToolBar1;
            this.c1Ribbon1.Location = new System.Drawing.Point(0, 0);
            this.c1Ribbon1.Name = "c1Ribbon1";
            this.c1Ribbon1.QatHolder = this.ribbonQat1;
            this.c1Ribbon1.Tabs.Add(this.ribbonTab1);
            this.c1Ribbon1.Tabs.Add(this.RibbonTabView);
            // 
            // ribbonTab1
            // 
            this.ribbonTab1.Groups.Add(this.ribbonGroup1);
            this.ribbonTab1.Groups.Add(this.ribbonGroup2);
            this.ribbonTab1.Groups.Add(this.RibbonGroupOrga);
            this.ribbonTab1.Groups.Add(this.RibbonGroupNew);
            this.ribbonTab1.Groups.Add(this.RibbonGroupRIKCAD);
            this.ribbonTab1.Groups.Add(this.RibbonGroupPRESEN);
            this.ribbonTab1.Groups.Add(this.RibbonGroupOther);
            this.ribbonTab1.Text = "ホーム";
            // 
            // ribbonGroup1
            // 
            this.ribbonGroup1.Items.Add(this.RibbonButtonUp);
            this.ribbonGroup1.Items.Add(this.RibbonButtonFolderOpen);
            this.ribbonGroup1.Items.Add(this.RibbonButtonRefresh);
            this.ribbonGroup1.Items.Add(this.RibbonButtonWinExp);
            this.ribbonGroup1.Text = "フォルダ";
            // 
            // RibbonButtonUp
            // 
            this.RibbonButtonUp.Text = "上へ";
            this.RibbonButtonUp.Click += new System.EventHandler(this.RibbonButtonUp_Click);
            // 
            // RibbonButtonFolderOpen
            // 
            this.RibbonButtonFolderOpen.Text = "開く";
            // 
            // RibbonButtonRefresh
            // 
            this.RibbonButtonRefresh.Text = "最新の情報に更新";
            this.RibbonButtonRefresh.Click += new System.EventHandler(this.RibbonButtonRefresh_Click);
            // 
            // RibbonButtonWinExp
            // 
            this.RibbonButtonWinExp.Text = "エクスプローラーで開く";
            this.RibbonButtonWinExp.Click += new System.EventHandler(this.RibbonButtonWinExp_Click);
            // 
            // ribbonGroup2
            // 
            this.ribbonGroup2.Items.Add(this.RibbonButtonCopy);
            this.ribbonGroup2.Items.Add(this.RibbonButtonPaste);
            this.ribbonGroup2.Items.Add(this.RibbonButtonCut);
            this.ribbonGroup2.Text = "クリップボード";
            // 
            // RibbonButtonCopy
            // 
            this.RibbonButtonCopy.Text = "コピー";
            this.RibbonButtonCopy.Click += new System.EventHandler(this.RibbonButtonCopy_Click);
            // 
            // RibbonButtonPaste
            // 
            this.RibbonButtonPaste.Text = "貼り付け";
            this.RibbonButtonPaste.Click += new System.EventHandler(this.RibbonButtonPaste_Click);
            // 
            // RibbonButtonCut
            // 
            this.RibbonButtonCut.Text = "切り取り";
            this.RibbonButtonCut.Click += new System.EventHandler(this.RibbonButtonCut_Click);
            // 
            // RibbonGroupOrga
            // 
            this.RibbonGroupOrga.Items.Add(this.RibbonButtonDelete);
            this.RibbonGroupOrga.Items.Add(this.RibbonButtonRename);
            this.RibbonGroupOrga.Items.Add(this.RibbonButtonSearch);
            this.RibbonGroupOrga.Text = "整理";
            // 
            // RibbonButtonDelete
            // 
            this.RibbonButtonDelete.Text = "削除";
            this.RibbonButtonDelete.Click += new System.EventHandler(this.RibbonButtonDelete_Click);
            // 
            // RibbonButtonRename
            // 
            this.RibbonButtonRename.Text = "名前の変更";
            this.RibbonButtonRename.Click += new System.EventHandler(this.RibbonButtonRename_Click);
            // 
            // RibbonButtonSearch
            // 
            this.RibbonButtonSearch.Text = "検索";
            this.RibbonButtonSearch.Click += new System.EventHandler(this.RibbonButtonSearch_Click);
            // 
            // RibbonGroupNew
            // 
            this.RibbonGroupNew.Items.Add(this.RibbonButtonFolderNew);
            this.RibbonGroupNew.Text = "新規";
            // 
            // RibbonButtonFolderNew
            // 
            this.RibbonButtonFolderNew.Text = "新しいフォルダ";
            this.RibbonButtonFolderNew.Click += new System.EventHandler(this.RibbonButtonFolderNew_Click);
            // 
            // RibbonGroupRIKCAD
            // 
            this.RibbonGroupRIKCAD.Items.Add(this.RibbonButtonRIKCADNew);
            this.RibbonGroupRIKCAD.Items.Add(this.RibbonButtonRIKCADOpen);
            this.RibbonGroupRIKCAD.Items.Add(this.RibbonButtonNormelorFileIN);
            this.RibbonGroupRIKCAD.Items.Add(this.RibbonButtonNormelorFileStart);
            this.RibbonGroupRIKCAD.Items.Add(this.RibbonButtonSamplePln);
            this.RibbonGroupRIKCAD.Items.Add(this.ribbonButtonLibLoad);
            this.RibbonGroupRIKCAD.Items.Add(this.ribbonButton_TemplateUpdate);
            this.RibbonGroupRIKCAD.Text = "RIKCAD";
            // 
            // RibbonButtonRIKCADNew
            // 
            this.RibbonButtonRIKCADNew.Text = "RIKCAD新規作成";
            this.RibbonButtonRIKCADNew.Click += new System.EventHandler(this.RibbonButtonRIKCADNew_Click);
            // 
            // RibbonButtonRIKCADOpen
            // 
            this.RibbonButtonRIKCADOpen.Text = "RIKCADを開く";
            // 
            // RibbonButtonNormelorFileIN
            // 
            this.RibbonButtonNormelorFileIN.Text = "rikファイル取り込み";
            this.RibbonButtonNormelorFileIN.Click += new System.EventHandler(this.RibbonButtonNormelorFileIN_Click);
            // 
            // RibbonButtonNormelorFileStart
            // 
            this.RibbonButtonNormelorFileStart.Text = "rikファイルで起動";
            this.RibbonButtonNormelorFileStart.Click += new System.EventHandler(this.RibbonButtonNormelorFileStart_Click);
            // 
            // RibbonButtonSamplePln
            // 
            this.RibbonButtonSamplePln.Text = "サンプルプラン";
            // 
            // ribbonButtonLibLoad
            // 
            this.ribbonButtonLibLoad.Text = "GDLデータ選択";
            this.ribbonButtonLibLoad.Click += new System.EventHandler(this.ribbonButtonLibLoad_Click);
            // 
            // ribbonButton_TemplateUpdate
            // 
            this.ribbonButton_TemplateUpdate.Text = "テンプレート更新";
            this.ribbonButton_TemplateUpdate.Click += new System.EventHandler(this.ribbonButton_TemplateUpdate_Click);
            // 
            // RibbonGroupPRESEN
            // 
            this.RibbonGroupPRESEN.Items.Add(this.RibbonButtonPresenbord);
            this.RibbonGroupPRESEN.Items.Add(this.RibbonButtonRETOUCH);
            this.RibbonGroupPRESEN.Text = "プレゼン";
            // 
            // RibbonButtonPresenbord
            // 
            this.RibbonButtonPresenbord.Text = "プレゼンボード";
            this.RibbonButtonPresenbord.Click += new System.EventHandler(this.RibbonButtonPresenbord_Click);
            // 
            // RibbonButtonRETOUCH
            // 
            this.RibbonButtonRETOUCH.Text = "レタッチ";
            this.RibbonButtonRETOUCH.Click += new System.EventHandler(this.RibbonButtonRETOUCH_Click);
            // 
            // RibbonGroupOther
            // 
            this.RibbonGroupOther.Items.Add(this.RibbonButtonNORMELORConcier);
            this.RibbonGroupOther.Items.Add(this.RibbonButtonAutoUpSys);
            this.RibbonGroupOther.Items.Add(this.RibbonButtonRIKBOX);
            this.RibbonGroupOther.Items.Add(this.RibbonButtonConfig);
            this.RibbonGroupOther.Text = "その他";
            // 
            // RibbonButtonNORMELORConcier
            // 
            this.RibbonButtonNORMELORConcier.Text = "RIKコンシェル";
            this.RibbonButtonNORMELORConcier.Click += new System.EventHandler(this.RibbonButtonNORMELORConcier_Click);
            // 
            // RibbonButtonAutoUpSys
            // 
            this.RibbonButtonAutoUpSys.Text = "自動アップデート";
            // 
            // RibbonButtonRIKBOX
            // 
            this.RibbonButtonRIKBOX.Text = "RIKBOX";
            // 
            // RibbonButtonConfig
            // 
            this.RibbonButtonConfig.Text = "環境設定";
            this.RibbonButtonConfig.Click += new System.EventHandler(this.RibbonButtonConfig_Click);
            // 
            // RibbonTabView
            // 
            this.RibbonTabView.Groups.Add(this.RibbonGroupListView);
            this.RibbonTabView.Groups.Add(this.RibbonGroupViewOnOff);
            this.RibbonTabView.Groups.Add(this.RibbonGroupSampleDir);
            this.RibbonTabView.Groups.Add(this.RibbonGroupWebSite);
            this.RibbonTabView.Groups.Add(this.RibbonGroupHelp);
            this.RibbonTabView.Text = "表示";
            // 
            // RibbonGroupListView
            // 
            this.RibbonGroupListView.Items.Add(this.RibbonToggleButtonDetails);
            this.RibbonGroupListView.Items.Add(this.RibbonToggleButtonLargeIcons);
            this.RibbonGroupListView.Items.Add(this.RibbonToggleButtonSmallIcons);
            this.RibbonGroupListView.Items.Add(this.RibbonToggleButtonTile);
            this.RibbonGroupListView.Items.Add(this.RibbonButtonViewSort);
            this.RibbonGroupListView.Text = "レイアウト";
            // 
            // RibbonToggleButtonDetails
            // 
            this.RibbonToggleButtonDetails.Text = "詳細";
            this.RibbonToggleButtonDetails.ToggleGroupName = "ListView";
            this.RibbonToggleButtonDetails.PressedButtonChanged += new System.EventHandler(this.RibbonToggleButtonDetails_PressedButtonChanged);
            this.RibbonToggleButtonDetails.Click += new System.EventHandler(this.RibbonToggleButtonDetails_Click);
            // 
            // RibbonToggleButtonLargeIcons
            // 
            this.RibbonToggleButtonLargeIcons.Text = "大アイコン";
            this.RibbonToggleButtonLargeIcons.ToggleGroupName = "ListView";
            this.RibbonToggleButtonLargeIcons.PressedButtonChanged += new System.EventHandler(this.RibbonToggleButtonLargeIcons_PressedButtonChanged);
            this.RibbonToggleButtonLargeIcons.Click += new System.EventHandler(this.RibbonToggleButtonLargeIcons_Click);
            // 
            // RibbonToggleButtonSmallIcons
            // 
            this.RibbonToggleButtonSmallIcons.Text = "小アイコン";
            // 
            // RibbonToggleButtonTile
            // 
            this.RibbonToggleButtonTile.Text = "並べて表示";
            // 
            // RibbonButtonViewSort
            // 
            this.RibbonButtonViewSort.Text = "並べ替え設定";
            this.RibbonButtonViewSort.Click += new System.EventHandler(this.RibbonButtonViewSort_Click);
            // 
            // RibbonGroupViewOnOff
            // 
            this.RibbonGroupViewOnOff.Items.Add(this.RibbonCheckBoxTreeNode);
            this.RibbonGroupViewOnOff.Items.Add(this.RibbonCheckBoxThumbNail);
            this.RibbonGroupViewOnOff.Items.Add(this.RibbonCheckBoxRikhp);
            this.RibbonGroupViewOnOff.Text = "表示/非表示";
            // 
            // RibbonCheckBoxTreeNode
            // 
            this.RibbonCheckBoxTreeNode.Checked = true;
            this.RibbonCheckBoxTreeNode.Text = "ツリー表示";
            this.RibbonCheckBoxTreeNode.CheckedChanged += new System.EventHandler(this.RibbonCheckBoxTreeNode_CheckedChanged);
            // 
            // RibbonCheckBoxThumbNail
            // 
            this.RibbonCheckBoxThumbNail.Checked = true;
            this.RibbonCheckBoxThumbNail.Text = "プレビュー";
            this.RibbonCheckBoxThumbNail.CheckedChanged += new System.EventHandler(this.RibbonCheckBoxThumbNail_CheckedChanged);
            this.RibbonCheckBoxThumbNail.Click += new System.EventHandler(this.RibbonCheckBoxThumbNail_Click);
            // 
            // RibbonCheckBoxRikhp
            // 
            this.RibbonCheckBoxRikhp.Text = "RIKホームページ";
            // 
            // RibbonGroupSampleDir
            // 
            this.RibbonGroupSampleDir.Items.Add(this.RibbonButtonSampleDirOpen);
            this.RibbonGroupSampleDir.Text = "サンプル";
            // 
            // RibbonButtonSampleDirOpen
            // 
            this.RibbonButtonSampleDirOpen.Text = "サンプルフォルダを開く";
            this.RibbonButtonSampleDirOpen.Click += new System.EventHandler(this.RibbonButtonSampleDirOpen_Click);
            // 
            // RibbonGroupWebSite
            // 
            this.RibbonGroupWebSite.Items.Add(this.RibbonButtonExplat);
            this.RibbonGroupWebSite.Items.Add(this.RibbonButtonItemplat);
            this.RibbonGroupWebSite.Text = "Webサイト";
            // 
            // RibbonButtonExplat
            // 
            this.RibbonButtonExplat.Text = "エクスプラット";
            this.RibbonButtonExplat.Click += new System.EventHandler(this.RibbonButtonExplat_Click);
            // 
            // RibbonButtonItemplat
            // 
            this.RibbonButtonItemplat.Text = "アイテムプラット";
            this.RibbonButtonItemplat.Click += new System.EventHandler(this.RibbonButtonItemplat_Click);
            // 
            // RibbonGroupHelp
            // 
            this.RibbonGroupHelp.Items.Add(this.RibbonButtonHelp);
            this.RibbonGroupHelp.Text = "ヘルプ";
            // 
            // RibbonButtonHelp
            // 
            this.RibbonButtonHelp.Text = "操作マニュアル";
            this.RibbonButtonHelp.Click += new System.EventHandler(this.RibbonButtonHelp_Click);
            // 
            // splitContainer1
            // 
            this.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.splitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1;
            this.splitContainer1.Location = new System.Drawing.Point(0, 130);
            this.splitContainer1.Name = "splitContainer1";
            // 
            // splitContainer1.Panel1
            // 
            this.splitContainer1.Panel1.Controls.Add(this.TreeViewDataDir);
            // 
            // splitContainer1.Panel2
            // 
            this.splitContainer1.Panel2.Controls.Add(this.c1DockingTab);
            this.splitContainer1.Size = new System.Drawing.Size(1000, 546);
            this.splitContainer1.SplitterDistance = 250;
            this.splitContainer1.TabIndex = 1;
            this.splitContainer1.TabStop = false;
            // 
            // TreeViewDataDir
            // 
            this.TreeViewDataDir.Dock = System.Windows.Forms.DockStyle.Fill;
            this.TreeViewDataDir.ImageIndex = 0;
            this.TreeViewDataDir.ImageList = this.imageListDir;
            this.TreeViewDataDir.Location = new System.Drawing.Point(0, 0);
            this.TreeViewDataDir.Name = "TreeViewDataDir";
            this.TreeViewDataDir.SelectedImageIndex = 0;
            this.TreeViewDataDir.Size = new System.Drawing.Size(250, 546);
            this.TreeViewDataDir.TabIndex = 0;
            this.TreeViewDataDir.BeforeExpand += new System.Windows.Forms.TreeViewCancelEventHandler(this.TreeViewDataDir_BeforeExpand);
            this.TreeViewDataDir.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.TreeViewDataDir_AfterSelect);
            // 
            // imageListDir
            // 
            this.imageListDir.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit;
            this.imageListDir.ImageSize = new System.Drawing.Size(16, 16);
            this.imageListDir.Images.Add(global::PelnoTec.Properties.Resources.Folder_Closed_32xLG2);
            // 
            // c1DockingTab
            // 
            this.c1DockingTab.Controls.Add(this.c1DockingTabPage1);
            this.c1DockingTab.Controls.Add(this.c1DockingTabPage2);
            this.c1DockingTab.Dock = System.Windows.Forms.DockStyle.Fill;
            this.c1DockingTab.Location = new System.Drawing.Point(0, 0);
            this.c1DockingTab.Name = "c1DockingTab";
            this.c1DockingTab.SelectedIndex = 0;
            this.c1DockingTab.Size = new System.Drawing.Size(746, 546);
            this.c1DockingTab.TabIndex = 0;
            this.c1DockingTab.SelectedIndexChanged += new System.EventHandler(this.c1DockingTab_SelectedIndexChanged);
            // 
            // c1DockingTabPage1
            // 
            this.c1DockingTabPage1.Controls.Add(this.splitContainer2);
            this.c1DockingTabPage1.Location = new System.Drawing.Point(4, 22);
            this.c1DockingTabPage1.Name = "c1DockingTabPage1";
            this.c1DockingTabPage1.Size = new System.Drawing.Size(738, 520);
            this.c1DockingTabPage1.TabIndex = 0;
            this.c1DockingTabPage1.Text = "ファイル一覧";
            // 
            // splitContainer2
            // 
            this.splitContainer2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.splitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2;
            this.splitContainer2.Location = new System.Drawing.Point(0, 0);
            this.splitContainer2.Name = "splitContainer2";
            this.splitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal;
            // 
            // splitContainer2.Panel1
            // 
            this.splitContainer2.Panel1.Controls.Add(this.listView);
            // 
            // splitContainer2.Panel2
            // 
            this.splitContainer2.Panel2.Controls.Add(this.listThumbnailView);
            this.splitContainer2.Size = new System.Drawing.Size(738, 520);
            this.splitContainer2.SplitterDistance = 310;
            this.splitContainer2.TabIndex = 0;
            // 
            // listView
            // 
            this.listView.AllowDrop = true;
            this.listView.ContextMenuStrip = this.ContextMenuListView;
            this.listView.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listView.FullRowSelect = true;
            this.listView.LabelEdit = true;
            this.listView.LargeImageList = this.ImageListListViewLarge;
            this.listView.Location = new System.Drawing.Point(0, 0);
            this.listView.Name = "listView";
            this.listView.Size = new System.Drawing.Size(738, 310);
            this.listView.SmallImageList = this.ImageListListViewSmall;
            this.listView.TabIndex = 0;
            this.listView.UseCompatibleStateImageBehavior = false;
            this.listView.AfterLabelEdit += new System.Windows.Forms.LabelEditEventHandler(this.listView_AfterLabelEdit);
            this.listView.BeforeLabelEdit += new System.Windows.Forms.LabelEditEventHandler(this.listView_BeforeLabelEdit);
            this.listView.ItemDrag += new System.Windows.Forms.ItemDragEventHandler(this.listView_ItemDrag);
            this.listView.DragDrop += new System.Windows.Forms.DragEventHandler(this.listView_DragDrop);
            this.listView.DragOver += new System.Windows.Forms.DragEventHandler(this.listView_DragOver);
            this.listView.DoubleClick += new System.EventHandler(this.listView_DoubleClick);
            this.listView.KeyDown += new System.Windows.Forms.KeyEventHandler(this.listView_KeyDown);
            this.listView.KeyUp += new System.Windows.Forms.KeyEventHandler(this.listView_KeyUp);
            this.listView.MouseDown += new System.Windows.Forms.MouseEventHandler(this.listView_MouseDown);
            this.listView.MouseUp += new System.Windows.Forms.MouseEventHandler(this.listView_MouseUp);
            // 
            // ContextMenuListView
            // 
            this.ContextMenuListView.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ToolStripMenuItemFolderCreate,
            this.ToolStripMenuItemWinExp,
            this.ToolStripMenuItemUp,
            this.ToolStripMenuItemReflesh,
            this.ToolStripMenuItemOpen,
            this.ToolStripSeparator1,
            this.ToolStripMenuItemCopy,
            this.ToolStripMenuItemCut,
            this.ToolStripMenuItemPaste,
            this.ToolStripSeparator2,
            this.ToolStripMenuItemRIKCAD,
            this.ToolStripSeparator3,
            this.ToolStripMenuItemDelete,
            this.ToolStripMenuItemName,
            this.ToolStripMenuItemAllSelect});
            this.ContextMenuListView.Name = "ContextMenuListView";
            this.ContextMenuListView.Size = new System.Drawing.Size(200, 286);
            // 
            // ToolStripMenuItemFolderCreate
            // 
            this.ToolStripMenuItemFolderCreate.Name = "ToolStripMenuItemFolderCreate";
            this.ToolStripMenuItemFolderCreate.Size = new System.Drawing.Size(199, 22);
            this.ToolStripMenuItemFolderCreate.Text = "新しいフォルダ";
            this.ToolStripMenuItemFolderCreate.Click += new System.EventHandler(this.RibbonButtonFolderNew_Click);
            // 
            // ToolStripMenuItemWinExp
            // 
            this.ToolStripMenuItemWinExp.Name = "ToolStripMenuItemWinExp";
            this.ToolStripMenuItemWinExp.Size = new System.Drawing.Size(199, 22);
            this.ToolStripMenuItemWinExp.Text = "エクスプローラーで開く";
            this.ToolStripMenuItemWinExp.Click += new System.EventHandler(this.RibbonButtonWinExp_Click);
            // 
            // ToolStripMenuItemUp
            // 
            this.ToolStripMenuItemUp.Name = "ToolStripMenuItemUp";
            this.ToolStripMenuItemUp.Size = new System.Drawing.Size(199, 22);
            this.ToolStripMenuItemUp.Text = "上へ";
            this.ToolStripMenuItemUp.Click += new System.EventHandler(this.RibbonButtonUp_Click);
            // 
            // ToolStripMenuItemReflesh
            // 
            this.ToolStripMenuItemReflesh.Name = "ToolStripMenuItemReflesh";
            this.ToolStripMenuItemReflesh.Size = new System.Drawing.Size(199, 22);
            this.ToolStripMenuItemReflesh.Text = "最新の情報に更新";
            this.ToolStripMenuItemReflesh.Click += new System.EventHandler(this.RibbonButtonRefresh_Click);
            // 
            // ToolStripMenuItemOpen
            // 
            this.ToolStripMenuItemOpen.Name = "ToolStripMenuItemOpen";
            this.ToolStripMenuItemOpen.Size = new System.Drawing.Size(199, 22);
            this.ToolStripMenuItemOpen.Text = "開く";
            this.ToolStripMenuItemOpen.Click += new System.EventHandler(this.listView_DoubleClick);
            // 
            // ToolStripSeparator1
            // 
            this.ToolStripSeparator1.Name = "ToolStripSeparator1";
            this.ToolStripSeparator1.Size = new System.Drawing.Size(196, 6);
            // 
            // ToolStripMenuItemCopy
            // 
            this.ToolStripMenuItemCopy.Name = "ToolStripMenuItemCopy";
            this.ToolStripMenuItemCopy.Size = new System.Drawing.Size(199, 22);
            this.ToolStripMenuItemCopy.Text = "コピー";
            this.ToolStripMenuItemCopy.Click += new System.EventHandler(this.RibbonButtonCopy_Click);
            // 
            // ToolStripMenuItemCut
            // 
            this.ToolStripMenuItemCut.Name = "ToolStripMenuItemCut";
            this.ToolStripMenuItemCut.Size = new System.Drawing.Size(199, 22);
            this.ToolStripMenuItemCut.Text = "切り取り";
            this.ToolStripMenuItemCut.Click += new System.EventHandler(this.RibbonButtonCut_Click);
            // 
            // ToolStripMenuItemPaste
            // 
            this.ToolStripMenuItemPaste.Name = "ToolStripMenuItemPaste";
            this.ToolStripMenuItemPaste.Size = new System.Drawing.Size(199, 22);
            this.ToolStripMenuItemPaste.Text = "貼り付け";
            this.ToolStripMenuItemPaste.Click += new System.EventHandler(this.RibbonButtonPaste_Click);
            // 
            // ToolStripSeparator2
            // 
            this.ToolStripSeparator2.Name = "ToolStripSeparator2";
            this.ToolStripSeparator2.Size = new System.Drawing.Size(196, 6);
            // 
            // ToolStripMenuItemRIKCAD
            // 
            this.ToolStripMenuItemRIKCAD.Name = "ToolStripMenuItemRIKCAD";
            this.ToolStripMenuItemRIKCAD.Size = new System.Drawing.Size(199, 22);
            this.ToolStripMenuItemRIKCAD.Text = "RIKCAD新規作成";
            this.ToolStripMenuItemRIKCAD.Click += new System.EventHandler(this.RibbonButtonRIKCADNew_Click);
            // 
            // ToolStripSeparator3
            // 
            this.ToolStripSeparator3.Name = "ToolStripSeparator3";
            this.ToolStripSeparator3.Size = new System.Drawing.Size(196, 6);
            // 
            // ToolStripMenuItemDelete
            // 
            this.ToolStripMenuItemDelete.Name = "ToolStripMenuItemDelete";
            this.ToolStripMenuItemDelete.Size = new System.Drawing.Size(199, 22);
            this.ToolStripMenuItemDelete.Text = "削除";
            this.ToolStripMenuItemDelete.Click += new System.EventHandler(this.RibbonButtonDelete_Click);
            // 
            // ToolStripMenuItemName
            // 
            this.ToolStripMenuItemName.Name = "ToolStripMenuItemName";
            this.ToolStripMenuItemName.Size = new System.Drawing.Size(199, 22);
            this.ToolStripMenuItemName.Text = "名前の変更";
            this.ToolStripMenuItemName.Click += new System.EventHandler(this.RibbonButtonRename_Click);
            // 
            // ToolStripMenuItemAllSelect
            // 
            this.ToolStripMenuItemAllSelect.Name = "ToolStripMenuItemAllSelect";
            this.ToolStripMenuItemAllSelect.Size = new System.Drawing.Size(199, 22);
            this.ToolStripMenuItemAllSelect.Text = "すべて選択";
            this.ToolStripMenuItemAllSelect.Click += new System.EventHandler(this.ToolStripMenuItemAllSelect_Click);
            // 
            // ImageListListViewLarge
            // 
            this.ImageListListViewLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit;
            this.ImageListListViewLarge.ImageSize = new System.Drawing.Size(32, 32);
            // 
            // ImageListListViewSmall
            // 
            this.ImageListListViewSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit;
            this.ImageListListViewSmall.ImageSize = new System.Drawing.Size(16, 16);
            // 
            // listThumbnailView
            // 
            this.listThumbnailView.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listThumbnailView.LargeImageList = this.ImageListListViewThumbnail;
            this.listThumbnailView.Location = new System.Drawing.Point(0, 0);
            this.listThumbnailView.MultiSelect = false;
            this.listThumbnailView.Name = "listThumbnailView";
            this.listThumbnailView.Size = new System.Drawing.Size(738, 206);
            this.listThumbnailView.TabIndex = 0;
            this.listThumbnailView.UseCompatibleStateImageBehavior = false;
            this.listThumbnailView.DoubleClick += new System.EventHandler(this.listThumbnailView_DoubleClick);
            // 
            // ImageListListViewThumbnail
            // 
            this.ImageListListViewThumbnail.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit;
            this.ImageListListViewThumbnail.ImageSize = new System.Drawing.Size(220, 165);
            // 
            // c1DockingTabPage2
            // 
            this.c1DockingTabPage2.Controls.Add(this.panelinfo);
            this.c1DockingTabPage2.Location = new System.Drawing.Point(4, 22);
            this.c1DockingTabPage2.Name = "c1DockingTabPage2";
            this.c1DockingTabPage2.Size = new System.Drawing.Size(738, 520);
            this.c1DockingTabPage2.TabIndex = 1;
            this.c1DockingTabPage2.Text = "情報編集";
            // 
            // panelinfo
            // 
            this.panelinfo.AutoScroll = true;
            this.panelinfo.Controls.Add(this.Label1);
            this.panelinfo.Controls.Add(this.LabelFolderName);
            this.panelinfo.Controls.Add(this.Label2);
            this.panelinfo.Controls.Add(this.LabelFolderCreateTime);
            this.panelinfo.Controls.Add(this.Label3);
            this.panelinfo.Controls.Add(this.LabelinfoUpdateTime);
            this.panelinfo.Controls.Add(this.btnOK);
            this.panelinfo.Controls.Add(this.btnCancel);
            this.panelinfo.Controls.Add(this.label4);
            this.panelinfo.Controls.Add(this.lblBukkenName);
            this.panelinfo.Controls.Add(this.txtBukkenName);
            this.panelinfo.Controls.Add(this.lblKenZipcode);
            this.panelinfo.Controls.Add(this.txtKenZipcode01);
            this.panelinfo.Controls.Add(this.label5);
            this.panelinfo.Controls.Add(this.txtKenZipcode02);
            this.panelinfo.Controls.Add(this.btnKenZipToAddress);
            this.panelinfo.Controls.Add(this.lblKenTodouFuken);
            this.panelinfo.Controls.Add(this.cmbBoxKenTodouFuken);
            this.panelinfo.Controls.Add(this.lblKenAddress01);
            this.panelinfo.Controls.Add(this.txtKenAddress01);
            this.panelinfo.Controls.Add(this.lblKenAddress02);
            this.panelinfo.Controls.Add(this.txtKenAddress02);
            this.panelinfo.Controls.Add(this.label6);
            this.panelinfo.Controls.Add(this.btnBukkenAddress);
            this.panelinfo.Controls.Add(this.lblCsName);
            this.panelinfo.Controls.Add(this.txtCsName);
            this.panelinfo.Controls.Add(this.lblCsZipcode);
            this.panelinfo.Controls.Add(this.txtCsZipcode01);
            this.panelinfo.Controls.Add(this.label7);
            this.panelinfo.Controls.Add(this.txtCsZipcode02);
            this.panelinfo.Controls.Add(this.btnCsZipToAddress);
            this.panelinfo.Controls.Add(this.lblCsTodouFuken);
            this.panelinfo.Controls.Add(this.cmbBoxCsTodouFuken);
            this.panelinfo.Controls.Add(this.lblCsAddress01);
            this.panelinfo.Controls.Add(this.txtCsAddress01);
            this.panelinfo.Controls.Add(this.lblCsAddress02);
            this.panelinfo.Controls.Add(this.txtCsAddress02);
            this.panelinfo.Controls.Add(this.lblCsTel);
            this.panelinfo.Controls.Add(this.txtCsTel01);
            this.panelinfo.Controls.Add(this.Label11);
            this.panelinfo.Controls.Add(this.txtCsTel02);
            this.panelinfo.Controls.Add(this.Label13);
            this.panelinfo.Controls.Add(this.txtCsTel03);
            this.panelinfo.Controls.Add(this.lblFax);
            this.panelinfo.Controls.Add(this.txtCsFax01);
            this.panelinfo.Controls.Add(this.Label15);
            this.panelinfo.Controls.Add(this.txtCsFax02);
            this.panelinfo.Controls.Add(this.Label14);
            this.panelinfo.Controls.Add(this.txtCsFax03);
            this.panelinfo.Controls.Add(this.lblKeitai);
            this.panelinfo.Controls.Add(this.txtKeitai01);
            this.panelinfo.Controls.Add(this.Label18);
            this.panelinfo.Controls.Add(this.txtKeitai02);
            this.panelinfo.Controls.Add(this.Label17);
            this.panelinfo.Controls.Add(this.txtKeitai03);
            this.panelinfo.Controls.Add(this.lblMail);
            this.panelinfo.Controls.Add(this.txtMail);
            this.panelinfo.Controls.Add(this.label8);
            this.panelinfo.Controls.Add(this.groupBox1);
            this.panelinfo.Controls.Add(this.lblBikou);
            this.panelinfo.Controls.Add(this.txtBikou);
            this.panelinfo.Controls.Add(this.label_tmpdirpath);
            this.panelinfo.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelinfo.Location = new System.Drawing.Point(0, 0);
            this.panelinfo.Name = "panelinfo";
            this.panelinfo.Size = new System.Drawing.Size(700, 600);
            this.panelinfo.TabIndex = 0;
            this.panelinfo.MouseClick += new System.Windows.Forms.MouseEventHandler(this.panelinfo_MouseClick);
            // 
            // Label1
            // 
            this.Label1.AutoSize = true;
            this.Label1.Location = new System.Drawing.Point(20, 14);
            this.Label1.Name = "Label1";
            this.Label1.TabIndex = 1;
            this.Label1.Text = "フォルダ名";
            // 
            // LabelFolderName
            // 
            this.LabelFolderName.AutoSize = true;
            this.LabelFolderName.Location = new System.Drawing.Point(130, 14);
            this.LabelFolderName.Name = "LabelFolderName";
            this.LabelFolderName.TabIndex = 2;
            this.LabelFolderName.Text = "";
            // 
            // Label2
            // 
            this.Label2.AutoSize = true;
            this.Label2.Location = new System.Drawing.Point(20, 36);
            this.Label2.Name = "Label2";
            this.Label2.TabIndex = 3;
            this.Label2.Text = "作成日時";
            // 
            // LabelFolderCreateTime
            // 
            this.LabelFolderCreateTime.AutoSize = true;
            this.LabelFolderCreateTime.Location = new System.Drawing.Point(130, 36);
            this.LabelFolderCreateTime.Name = "LabelFolderCreateTime";
            this.LabelFolderCreateTime.TabIndex = 4;
            this.LabelFolderCreateTime.Text = "";
            // 
            // Label3
            // 
            this.Label3.AutoSize = true;
            this.Label3.Location = new System.Drawing.Point(20, 58);
            this.Label3.Name = "Label3";
            this.Label3.TabIndex = 5;
            this.Label3.Text = "情報更新日時";
            // 
            // LabelinfoUpdateTime
            // 
            this.LabelinfoUpdateTime.AutoSize = true;
            this.LabelinfoUpdateTime.Location = new System.Drawing.Point(130, 58);
            this.LabelinfoUpdateTime.Name = "LabelinfoUpdateTime";
            this.LabelinfoUpdateTime.TabIndex = 6;
            this.LabelinfoUpdateTime.Text = "";
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(450, 12);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(90, 28);
            this.btnOK.TabIndex = 7;
            this.btnOK.Text = "OK";
            this.btnOK.UseVisualStyleBackColor = true;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.Location = new System.Drawing.Point(450, 46);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(90, 28);
            this.btnCancel.TabIndex = 8;
            this.btnCancel.Text = "キャンセル";
            this.btnCancel.UseVisualStyleBackColor = true;
            this.btnCancel.Visible = false;
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(12, 88);
            this.label4.Name = "label4";
            this.label4.TabIndex = 9;
            this.label4.Text = "■建築地情報";
            // 
            // lblBukkenName
            // 
            this.lblBukkenName.AutoSize = true;
            this.lblBukkenName.Location = new System.Drawing.Point(20, 115);
            this.lblBukkenName.Name = "lblBukkenName";
            this.lblBukkenName.TabIndex = 10;
            this.lblBukkenName.Text = "物件名";
            // 
            // txtBukkenName
            // 
            this.txtBukkenName.Location = new System.Drawing.Point(130, 112);
            this.txtBukkenName.Name = "txtBukkenName";
            this.txtBukkenName.Size = new System.Drawing.Size(400, 19);
            this.txtBukkenName.TabIndex = 11;
            // 
            // lblKenZipcode
            // 
            this.lblKenZipcode.AutoSize = true;
            this.lblKenZipcode.Location = new System.Drawing.Point(20, 143);
            this.lblKenZipcode.Name = "lblKenZipcode";
            this.lblKenZipcode.TabIndex = 12;
            this.lblKenZipcode.Text = "郵便番号";
            // 
            // txtKenZipcode01
            // 
            this.txtKenZipcode01.Location = new System.Drawing.Point(130, 140);
            this.txtKenZipcode01.Name = "txtKenZipcode01";
            this.txtKenZipcode01.Size = new System.Drawing.Size(40, 19);
            this.txtKenZipcode01.TabIndex = 13;
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(173, 143);
            this.label5.Name = "label5";
            this.label5.TabIndex = 14;
            this.label5.Text = "-";
            // 
            // txtKenZipcode02
            // 
            this.txtKenZipcode02.Location = new System.Drawing.Point(186, 140);
            this.txtKenZipcode02.Name = "txtKenZipcode02";
            this.txtKenZipcode02.Size = new System.Drawing.Size(50, 19);
            this.txtKenZipcode02.TabIndex = 15;
            // 
            // btnKenZipToAddress
            // 
            this.btnKenZipToAddress.Location = new System.Drawing.Point(246, 138);
            this.btnKenZipToAddress.Name = "btnKenZipToAddress";
            this.btnKenZipToAddress.Size = new System.Drawing.Size(100, 24);
            this.btnKenZipToAddress.TabIndex = 16;
            this.btnKenZipToAddress.Text = "住所検索";
            this.btnKenZipToAddress.UseVisualStyleBackColor = true;
            this.btnKenZipToAddress.Visible = false;
            // 
            // lblKenTodouFuken
            // 
            this.lblKenTodouFuken.AutoSize = true;
            this.lblKenTodouFuken.Location = new System.Drawing.Point(20, 171);
            this.lblKenTodouFuken.Name = "lblKenTodouFuken";
            this.lblKenTodouFuken.TabIndex = 17;
            this.lblKenTodouFuken.Text = "都道府県";
            // 
            // cmbBoxKenTodouFuken
            // 
            this.cmbBoxKenTodouFuken.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbBoxKenTodouFuken.FormattingEnabled = true;
            this.cmbBoxKenTodouFuken.Items.AddRange(new object[] {
            "",
            "北海道",
            "青森県",
            "岩手県",
            "宮城県",
            "秋田県",
            "山形県",
            "福島県",
            "茨城県",
            "栃木県",
            "群馬県",
            "埼玉県",
            "千葉県",
            "東京都",
            "神奈川県",
            "新潟県",
            "富山県",
            "石川県",
            "福井県",
            "山梨県",
            "長野県",
            "岐阜県",
            "静岡県",
            "愛知県",
            "三重県",
            "滋賀県",
            "京都府",
            "大阪府",
            "兵庫県",
            "奈良県",
            "和歌山県",
            "鳥取県",
            "島根県",
            "岡山県",
            "広島県",
            "山口県",
            "徳島県",
            "香川県",
            "愛媛県",
            "高知県",
            "福岡県",
            "佐賀県",
            "長崎県",
            "熊本県",
            "大分県",
            "宮崎県",
            "鹿児島県",
            "沖縄県"});
            this.cmbBoxKenTodouFuken.Location = new System.Drawing.Point(130, 168);
            this.cmbBoxKenTodouFuken.Name = "cmbBoxKenTodouFuken";
            this.cmbBoxKenTodouFuken.Size = new System.Drawing.Size(120, 20);
            this.cmbBoxKenTodouFuken.TabIndex = 18;
            // 
            // lblKenAddress01
            // 
            this.lblKenAddress01.AutoSize = true;
            this.lblKenAddress01.Location = new System.Drawing.Point(20, 199);
            this.lblKenAddress01.Name = "lblKenAddress01";
            this.lblKenAddress01.TabIndex = 19;
            this.lblKenAddress01.Text = "市区町村";
            // 
            // txtKenAddress01
            // 
            this.txtKenAddress01.Location = new System.Drawing.Point(130, 196);
            this.txtKenAddress01.Name = "txtKenAddress01";
            this.txtKenAddress01.Size = new System.Drawing.Size(400, 19);
            this.txtKenAddress01.TabIndex = 20;
            // 
            // lblKenAddress02
            // 
            this.lblKenAddress02.AutoSize = true;
            this.lblKenAddress02.Location = new System.Drawing.Point(20, 227);
            this.lblKenAddress02.Name = "lblKenAddress02";
            this.lblKenAddress02.TabIndex = 21;
            this.lblKenAddress02.Text = "番地・建物名";
            // 
            // txtKenAddress02
            // 
            this.txtKenAddress02.Location = new System.Drawing.Point(130, 224);
            this.txtKenAddress02.Name = "txtKenAddress02";
            this.txtKenAddress02.Size = new System.Drawing.Size(400, 19);
            this.txtKenAddress02.TabIndex = 22;
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(12, 258);
            this.label6.Name = "label6";
            this.label6.TabIndex = 23;
            this.label6.Text = "■顧客情報";
            // 
            // btnBukkenAddress
            // 
            this.btnBukkenAddress.Location = new System.Drawing.Point(246, 254);
            this.btnBukkenAddress.Name = "btnBukkenAddress";
            this.btnBukkenAddress.Size = new System.Drawing.Size(150, 24);
            this.btnBukkenAddress.TabIndex = 24;
            this.btnBukkenAddress.Text = "建築地と同じ住所";
            this.btnBukkenAddress.UseVisualStyleBackColor = true;
            this.btnBukkenAddress.Visible = false;
            // 
            // lblCsName
            // 
            this.lblCsName.AutoSize = true;
            this.lblCsName.Location = new System.Drawing.Point(20, 285);
            this.lblCsName.Name = "lblCsName";
            this.lblCsName.TabIndex = 25;
            this.lblCsName.Text = "顧客名";
            // 
            // txtCsName
            // 
            this.txtCsName.Location = new System.Drawing.Point(130, 282);
            this.txtCsName.Name = "txtCsName";
            this.txtCsName.Size = new System.Drawing.Size(400, 19);
            this.txtCsName.TabIndex = 26;
            // 
            // lblCsZipcode
            // 
            this.lblCsZipcode.AutoSize = true;
            this.lblCsZipcode.Location = new System.Drawing.Point(20, 313);
            this.lblCsZipcode.Name = "lblCsZipcode";
            this.lblCsZipcode.TabIndex = 27;
            this.lblCsZipcode.Text = "郵便番号";
            // 
            // txtCsZipcode01
            // 
            this.txtCsZipcode01.Location = new System.Drawing.Point(130, 310);
            this.txtCsZipcode01.Name = "txtCsZipcode01";
            this.txtCsZipcode01.Size = new System.Drawing.Size(40, 19);
            this.txtCsZipcode01.TabIndex = 28;
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(173, 313);
            this.label7.Name = "label7";
            this.label7.TabIndex = 29;
            this.label7.Text = "-";
            // 
            // txtCsZipcode02
            // 
            this.txtCsZipcode02.Location = new System.Drawing.Point(186, 310);
            this.txtCsZipcode02.Name = "txtCsZipcode02";
            this.txtCsZipcode02.Size = new System.Drawing.Size(50, 19);
            this.txtCsZipcode02.TabIndex = 30;
            // 
            // btnCsZipToAddress
            // 
            this.btnCsZipToAddress.Location = new System.Drawing.Point(246, 308);
            this.btnCsZipToAddress.Name = "btnCsZipToAddress";
            this.btnCsZipToAddress.Size = new System.Drawing.Size(100, 24);
            this.btnCsZipToAddress.TabIndex = 31;
            this.btnCsZipToAddress.Text = "住所検索";
            this.btnCsZipToAddress.UseVisualStyleBackColor = true;
            this.btnCsZipToAddress.Visible = false;
            // 
            // lblCsTodouFuken
            // 
            this.lblCsTodouFuken.AutoSize = true;
            this.lblCsTodouFuken.Location = new System.Drawing.Point(20, 341);
            this.lblCsTodouFuken.Name = "lblCsTodouFuken";
            this.lblCsTodouFuken.TabIndex = 32;
            this.lblCsTodouFuken.Text = "都道府県";
            // 
            // cmbBoxCsTodouFuken
            // 
            this.cmbBoxCsTodouFuken.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbBoxCsTodouFuken.FormattingEnabled = true;
            this.cmbBoxCsTodouFuken.Items.AddRange(new object[] {
            "",
            "北海道",
            "青森県",
            "岩手県",
            "宮城県",
            "秋田県",
            "山形県",
            "福島県",
            "茨城県",
            "栃木県",
            "群馬県",
            "埼玉県",
            "千葉県",
            "東京都",
            "神奈川県",
            "新潟県",
            "富山県",
            "石川県",
            "福井県",
            "山梨県",
            "長野県",
            "岐阜県",
            "静岡県",
            "愛知県",
            "三重県",
            "滋賀県",
            "京都府",
            "大阪府",
            "兵庫県",
            "奈良県",
            "和歌山県",
            "鳥取県",
            "島根県",
            "岡山県",
            "広島県",
            "山口県",
            "徳島県",
            "香川県",
            "愛媛県",
            "高知県",
            "福岡県",
            "佐賀県",
            "長崎県",
            "熊本県",
            "大分県",
            "宮崎県",
            "鹿児島県",
            "沖縄県"});
            this.cmbBoxCsTodouFuken.Location = new System.Drawing.Point(130, 338);
            this.cmbBoxCsTodouFuken.Name = "cmbBoxCsTodouFuken";
            this.cmbBoxCsTodouFuken.Size = new System.Drawing.Size(120, 20);
            this.cmbBoxCsTodouFuken.TabIndex = 33;
            // 
            // lblCsAddress01
            // 
            this.lblCsAddress01.AutoSize = true;
            this.lblCsAddress01.Location = new System.Drawing.Point(20, 369);
            this.lblCsAddress01.Name = "lblCsAddress01";
            this.lblCsAddress01.TabIndex = 34;
            this.lblCsAddress01.Text = "市区町村";
            // 
            // txtCsAddress01
            // 
            this.txtCsAddress01.Location = new System.Drawing.Point(130, 366);
            this.txtCsAddress01.Name = "txtCsAddress01";
            this.txtCsAddress01.Size = new System.Drawing.Size(400, 19);
            this.txtCsAddress01.TabIndex = 35;
            // 
            // lblCsAddress02
            // 
            this.lblCsAddress02.AutoSize = true;
            this.lblCsAddress02.Location = new System.Drawing.Point(20, 397);
            this.lblCsAddress02.Name = "lblCsAddress02";
            this.lblCsAddress02.TabIndex = 36;
            this.lblCsAddress02.Text = "番地・建物名";
            // 
            // txtCsAddress02
            // 
            this.txtCsAddress02.Location = new System.Drawing.Point(130, 394);
            this.txtCsAddress02.Name = "txtCsAddress02";
            this.txtCsAddress02.Size = new System.Drawing.Size(400, 19);
            this.txtCsAddress02.TabIndex = 37;
            // 
            // lblCsTel
            // 
            this.lblCsTel.AutoSize = true;
            this.lblCsTel.Location = new System.Drawing.Point(20, 425);
            this.lblCsTel.Name = "lblCsTel";
            this.lblCsTel.TabIndex = 38;
            this.lblCsTel.Text = "電話番号";
            // 
            // txtCsTel01
            // 
            this.txtCsTel01.Location = new System.Drawing.Point(130, 422);
            this.txtCsTel01.Name = "txtCsTel01";
            this.txtCsTel01.Size = new System.Drawing.Size(50, 19);
            this.txtCsTel01.TabIndex = 39;
            // 
            // Label11
            // 
            this.Label11.AutoSize = true;
            this.Label11.Location = new System.Drawing.Point(183, 425);
            this.Label11.Name = "Label11";
            this.Label11.TabIndex = 40;
            this.Label11.Text = "-";
            // 
            // txtCsTel02
            // 
            this.txtCsTel02.Location = new System.Drawing.Point(196, 422);
            this.txtCsTel02.Name = "txtCsTel02";
            this.txtCsTel02.Size = new System.Drawing.Size(50, 19);
            this.txtCsTel02.TabIndex = 41;
            // 
            // Label13
            // 
            this.Label13.AutoSize = true;
            this.Label13.Location = new System.Drawing.Point(249, 425);
            this.Label13.Name = "Label13";
            this.Label13.TabIndex = 42;
            this.Label13.Text = "-";
            // 
            // txtCsTel03
            // 
            this.txtCsTel03.Location = new System.Drawing.Point(262, 422);
            this.txtCsTel03.Name = "txtCsTel03";
            this.txtCsTel03.Size = new System.Drawing.Size(50, 19);
            this.txtCsTel03.TabIndex = 43;
            // 
            // lblFax
            // 
            this.lblFax.AutoSize = true;
            this.lblFax.Location = new System.Drawing.Point(20, 453);
            this.lblFax.Name = "lblFax";
            this.lblFax.TabIndex = 44;
            this.lblFax.Text = "FAX番号";
            // 
            // txtCsFax01
            // 
            this.txtCsFax01.Location = new System.Drawing.Point(130, 450);
            this.txtCsFax01.Name = "txtCsFax01";
            this.txtCsFax01.Size = new System.Drawing.Size(50, 19);
            this.txtCsFax01.TabIndex = 45;
            // 
            // Label15
            // 
            this.Label15.AutoSize = true;
            this.Label15.Location = new System.Drawing.Point(183, 453);
            this.Label15.Name = "Label15";
            this.Label15.TabIndex = 46;
            this.Label15.Text = "-";
            // 
            // txtCsFax02
            // 
            this.txtCsFax02.Location = new System.Drawing.Point(196, 450);
            this.txtCsFax02.Name = "txtCsFax02";
            this.txtCsFax02.Size = new System.Drawing.Size(50, 19);
            this.txtCsFax02.TabIndex = 47;
            // 
            // Label14
            // 
            this.Label14.AutoSize = true;
            this.Label14.Location = new System.Drawing.Point(249, 453);
            this.Label14.Name = "Label14";
            this.Label14.TabIndex = 48;
            this.Label14.Text = "-";
            // 
            // txtCsFax03
            // 
            this.txtCsFax03.Location = new System.Drawing.Point(262, 450);
            this.txtCsFax03.Name = "txtCsFax03";
            this.txtCsFax03.Size = new System.Drawing.Size(50, 19);
            this.txtCsFax03.TabIndex = 49;
            // 
            // lblKeitai
            // 
            this.lblKeitai.AutoSize = true;
            this.lblKeitai.Location = new System.Drawing.Point(20, 481);
            this.lblKeitai.Name = "lblKeitai";
            this.lblKeitai.TabIndex = 50;
            this.lblKeitai.Text = "携帯番号";
            // 
            // txtKeitai01
            // 
            this.txtKeitai01.Location = new System.Drawing.Point(130, 478);
            this.txtKeitai01.Name = "txtKeitai01";
            this.txtKeitai01.Size = new System.Drawing.Size(50, 19);
            this.txtKeitai01.TabIndex = 51;
            // 
            // Label18
            // 
            this.Label18.AutoSize = true;
            this.Label18.Location = new System.Drawing.Point(183, 481);
            this.Label18.Name = "Label18";
            this.Label18.TabIndex = 52;
            this.Label18.Text = "-";
            // 
            // txtKeitai02
            // 
            this.txtKeitai02.Location = new System.Drawing.Point(196, 478);
            this.txtKeitai02.Name = "txtKeitai02";
            this.txtKeitai02.Size = new System.Drawing.Size(50, 19);
            this.txtKeitai02.TabIndex = 53;
            // 
            // Label17
            // 
            this.Label17.AutoSize = true;
            this.Label17.Location = new System.Drawing.Point(249, 481);
            this.Label17.Name = "Label17";
            this.Label17.TabIndex = 54;
            this.Label17.Text = "-";
            // 
            // txtKeitai03
            // 
            this.txtKeitai03.Location = new System.Drawing.Point(262, 478);
            this.txtKeitai03.Name = "txtKeitai03";
            this.txtKeitai03.Size = new System.Drawing.Size(50, 19);
            this.txtKeitai03.TabIndex = 55;
            // 
            // lblMail
            // 
            this.lblMail.AutoSize = true;
            this.lblMail.Location = new System.Drawing.Point(20, 509);
            this.lblMail.Name = "lblMail";
            this.lblMail.TabIndex = 56;
            this.lblMail.Text = "Mail";
            // 
            // txtMail
            // 
            this.txtMail.Location = new System.Drawing.Point(130, 506);
            this.txtMail.Name = "txtMail";
            this.txtMail.Size = new System.Drawing.Size(400, 19);
            this.txtMail.TabIndex = 57;
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(12, 540);
            this.label8.Name = "label8";
            this.label8.TabIndex = 58;
            this.label8.Text = "■ユーザー設定項目";
            // 
            // lblBikou
            // 
            this.lblBikou.AutoSize = true;
            this.lblBikou.Location = new System.Drawing.Point(20, 687);
            this.lblBikou.Name = "lblBikou";
            this.lblBikou.TabIndex = 59;
            this.lblBikou.Text = "備考";
            // 
            // txtBikou
            // 
            this.txtBikou.Location = new System.Drawing.Point(130, 684);
            this.txtBikou.Name = "txtBikou";
            this.txtBikou.Size = new System.Drawing.Size(400, 80);
            this.txtBikou.TabIndex = 60;
            this.txtBikou.Multiline = true;
            this.txtBikou.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            // 
            // label_tmpdirpath
            // 
            this.label_tmpdirpath.AutoSize = true;
            this.label_tmpdirpath.Location = new System.Drawing.Point(20, 774);
            this.label_tmpdirpath.Name = "label_tmpdirpath";
            this.label_tmpdirpath.TabIndex = 61;
            this.label_tmpdirpath.Text = "";
            this.label_tmpdirpath.Visible = false;
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.chkBox01);
            this.groupBox1.Controls.Add(this.chkBox02);
            this.groupBox1.Controls.Add(this.chkBox03);
            this.groupBox1.Controls.Add(this.chkBox04);
            this.groupBox1.Controls.Add(this.chkBox05);
            this.groupBox1.Controls.Add(this.chkBox06);
            this.groupBox1.Controls.Add(this.chkBox07);
            this.groupBox1.Controls.Add(this.chkBox08);
            this.groupBox1.Controls.Add(this.chkBox09);
            this.groupBox1.Controls.Add(this.chkBox10);
            this.groupBox1.Location = new System.Drawing.Point(20, 560);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(510, 116);
            this.groupBox1.TabIndex = 62;
            this.groupBox1.TabStop = false;
            // 
            // chkBox01
            // 
            this.chkBox01.Location = new System.Drawing.Point(12, 14);
            this.chkBox01.Name = "chkBox01";
            this.chkBox01.Size = new System.Drawing.Size(240, 18);
            this.chkBox01.TabIndex = 0;
            this.chkBox01.UseVisualStyleBackColor = true;
            // 
            // chkBox02
            // 
            this.chkBox02.Location = new System.Drawing.Point(12, 34);
            this.chkBox02.Name = "chkBox02";
            this.chkBox02.Size = new System.Drawing.Size(240, 18);
            this.chkBox02.TabIndex = 1;
            this.chkBox02.UseVisualStyleBackColor = true;
            // 
            // chkBox03
            // 
            this.chkBox03.Location = new System.Drawing.Point(12, 54);
            this.chkBox03.Name = "chkBox03";
            this.chkBox03.Size = new System.Drawing.Size(240, 18);
            this.chkBox03.TabIndex = 2;
            this.chkBox03.UseVisualStyleBackColor = true;
            // 
            // chkBox04
            // 
            this.chkBox04.Location = new System.Drawing.Point(12, 74);
            this.chkBox04.Name = "chkBox04";
            this.chkBox04.Size = new System.Drawing.Size(240, 18);
            this.chkBox04.TabIndex = 3;
            this.chkBox04.UseVisualStyleBackColor = true;
            // 
            // chkBox05
            // 
            this.chkBox05.Location = new System.Drawing.Point(12, 94);
            this.chkBox05.Name = "chkBox05";
            this.chkBox05.Size = new System.Drawing.Size(240, 18);
            this.chkBox05.TabIndex = 4;
            this.chkBox05.UseVisualStyleBackColor = true;
            // 
            // chkBox06
            // 
            this.chkBox06.Location = new System.Drawing.Point(262, 14);
            this.chkBox06.Name = "chkBox06";
            this.chkBox06.Size = new System.Drawing.Size(240, 18);
            this.chkBox06.TabIndex = 5;
            this.chkBox06.UseVisualStyleBackColor = true;
            // 
            // chkBox07
            // 
            this.chkBox07.Location = new System.Drawing.Point(262, 34);
            this.chkBox07.Name = "chkBox07";
            this.chkBox07.Size = new System.Drawing.Size(240, 18);
            this.chkBox07.TabIndex = 6;
            this.chkBox07.UseVisualStyleBackColor = true;
            // 
            // chkBox08
            // 
            this.chkBox08.Location = new System.Drawing.Point(262, 54);
            this.chkBox08.Name = "chkBox08";
            this.chkBox08.Size = new System.Drawing.Size(240, 18);
            this.chkBox08.TabIndex = 7;
            this.chkBox08.UseVisualStyleBackColor = true;
            // 
            // chkBox09
            // 
            this.chkBox09.Location = new System.Drawing.Point(262, 74);
            this.chkBox09.Name = "chkBox09";
            this.chkBox09.Size = new System.Drawing.Size(240, 18);
            this.chkBox09.TabIndex = 8;
            this.chkBox09.UseVisualStyleBackColor = true;
            // 
            // chkBox10
            // 
            this.chkBox10.Location = new System.Drawing.Point(262, 94);
            this.chkBox10.Name = "chkBox10";
            this.chkBox10.Size = new System.Drawing.Size(240, 18);
            this.chkBox10.TabIndex = 9;
            this.chkBox10.UseVisualStyleBackColor = true;
            // 
            // c1StatusBar1
            // 
            this.c1StatusBar1.LeftPaneItems.Add(this.ribbonLabel);
            this.c1StatusBar1.Location = new System.Drawing.Point(0, 676);
            this.c1StatusBar1.Name = "c1StatusBar1";
            this.c1StatusBar1.Size = new System.Drawing.Size(1000, 24);
            // 
            // MainRibbonForm
            // 
            this.ClientSize = global::PelnoTec.Properties.Settings.Default.MyClientSize;
            this.Controls.Add(this.splitContainer1);
            this.Controls.Add(this.c1StatusBar1);
            this.Controls.Add(this.c1Ribbon1);
            this.ActiveControl = this.TreeViewDataDir;
            this.DataBindings.Add(new System.Windows.Forms.Binding("Location", global::PelnoTec.Properties.Settings.Default, "MyLocation", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
            this.DataBindings.Add(new System.Windows.Forms.Binding("ClientSize", global::PelnoTec.Properties.Settings.Default, "MyClientSize", true, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged));
            this.Location = global::PelnoTec.Properties.Settings.Default.MyLocation;
            this.Name = "MainRibbonForm";
            this.StartPosition = System.Windows.Forms.FormStartPosition.Manual;
            this.Text = "物件管理システム";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.MainRibbonForm_FormClosing);
            this.Load += new System.EventHandler(this.MainRibbonForm_Load);
            this.splitContainer1.Panel1.ResumeLayout(false);
            this.splitContainer1.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer1)).EndInit();
            this.splitContainer1.ResumeLayout(false);
            this.c1DockingTab.ResumeLayout(false);
            this.c1DockingTabPage1.ResumeLayout(false);
            this.splitContainer2.Panel1.ResumeLayout(false);
            this.splitContainer2.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.splitContainer2)).EndInit();
            this.splitContainer2.ResumeLayout(false);
            this.ContextMenuListView.ResumeLayout(false);
            this.c1DockingTabPage2.ResumeLayout(false);
            this.panelinfo.ResumeLayout(false);
            this.panelinfo.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion
    }
}

namespace PelnoTec
{
    partial class ConfigForm
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.btnCancel = new System.Windows.Forms.Button();
            this.btnOK = new System.Windows.Forms.Button();
            this.TabControlConfig = new System.Windows.Forms.TabControl();
            this.TabPageDataDir = new System.Windows.Forms.TabPage();
            this.PictureBox1 = new System.Windows.Forms.PictureBox();
            this.Label2 = new System.Windows.Forms.Label();
            this.lblDescriptionData = new System.Windows.Forms.Label();
            this.Label1 = new System.Windows.Forms.Label();
            this.btnBrows = new System.Windows.Forms.Button();
            this.txtboxDataPath = new System.Windows.Forms.TextBox();
            this.TabPageRIKCAD = new System.Windows.Forms.TabPage();
            this.lblDescriptionRIKCAD = new System.Windows.Forms.Label();
            this.Label3 = new System.Windows.Forms.Label();
            this.CheckBoxRIKCAD_Auto = new System.Windows.Forms.CheckBox();
            this.btnBrowsRIKCAD = new System.Windows.Forms.Button();
            this.TextBoxRIKCAD = new System.Windows.Forms.TextBox();
            this.TabPagePRESEN = new System.Windows.Forms.TabPage();
            this.btnBrowsRETOUCH = new System.Windows.Forms.Button();
            this.lblDescriptionRETOUCH = new System.Windows.Forms.Label();
            this.btnBrowsPRESEN = new System.Windows.Forms.Button();
            this.lblDescriptionPRESEN = new System.Windows.Forms.Label();
            this.CheckBoxPR_Auto = new System.Windows.Forms.CheckBox();
            this.lblRETOUCH = new System.Windows.Forms.Label();
            this.TextBoxPRESEN = new System.Windows.Forms.TextBox();
            this.lblPRESEN = new System.Windows.Forms.Label();
            this.TextBoxRETOUCH = new System.Windows.Forms.TextBox();
            this.TabPageNORMELORConcier = new System.Windows.Forms.TabPage();
            this.lblDescriptionNORMELORConcier = new System.Windows.Forms.Label();
            this.Label22 = new System.Windows.Forms.Label();
            this.CheckBoxNORMELORConcier_Auto = new System.Windows.Forms.CheckBox();
            this.btnBrowsNORMELORConcier = new System.Windows.Forms.Button();
            this.TextBoxNORMELORConcier = new System.Windows.Forms.TextBox();
            this.TabPage3ds = new System.Windows.Forms.TabPage();
            this.Label6 = new System.Windows.Forms.Label();
            this.Label5 = new System.Windows.Forms.Label();
            this.Label4 = new System.Windows.Forms.Label();
            this.RadioButton3Dds02 = new System.Windows.Forms.RadioButton();
            this.RadioButton3Dds01 = new System.Windows.Forms.RadioButton();
            this.TabPageCheckbox = new System.Windows.Forms.TabPage();
            this.Label16 = new System.Windows.Forms.Label();
            this.TextBoxChk10 = new System.Windows.Forms.TextBox();
            this.Label17 = new System.Windows.Forms.Label();
            this.TextBoxChk09 = new System.Windows.Forms.TextBox();
            this.Label12 = new System.Windows.Forms.Label();
            this.TextBoxChk08 = new System.Windows.Forms.TextBox();
            this.Label13 = new System.Windows.Forms.Label();
            this.TextBoxChk07 = new System.Windows.Forms.TextBox();
            this.Label14 = new System.Windows.Forms.Label();
            this.TextBoxChk06 = new System.Windows.Forms.TextBox();
            this.Label15 = new System.Windows.Forms.Label();
            this.TextBoxChk05 = new System.Windows.Forms.TextBox();
            this.Label10 = new System.Windows.Forms.Label();
            this.TextBoxChk04 = new System.Windows.Forms.TextBox();
            this.Label11 = new System.Windows.Forms.Label();
            this.TextBoxChk03 = new System.Windows.Forms.TextBox();
            this.Label9 = new System.Windows.Forms.Label();
            this.Label8 = new System.Windows.Forms.Label();
            this.TextBoxChk02 = new System.Windows.Forms.TextBox();
            this.Label7 = new System.Windows.Forms.Label();
            this.TextBoxChk01 = new System.Windows.Forms.TextBox();
            this.TabPageBackUp = new System.Windows.Forms.TabPage();
            this.btnBackUp = new System.Windows.Forms.Button();
            this.Label18 = new System.Windows.Forms.Label();
            this.TabPageRIPFile = new System.Windows.Forms.TabPage();
            this.LabelripDataroot = new System.Windows.Forms.Label();
            this.btnInRIP = new System.Windows.Forms.Button();
            this.Label19 = new System.Windows.Forms.Label();
            this.TabControlConfig.SuspendLayout();
            this.TabPageDataDir.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.PictureBox1)).BeginInit();
            this.TabPageRIKCAD.SuspendLayout();
            this.TabPagePRESEN.SuspendLayout();
            this.TabPageNORMELORConcier.SuspendLayout();
            this.TabPage3ds.SuspendLayout();
            this.TabPageCheckbox.SuspendLayout();
            this.TabPageBackUp.SuspendLayout();
            this.TabPageRIPFile.SuspendLayout();
            this.SuspendLayout();
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(561, 364);
            this.btnCancel.Margin = new System.Windows.Forms.Padding(4);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(135, 29);
            this.btnCancel.TabIndex = 8;
            this.btnCancel.Text = "キャンセル";
            this.btnCancel.UseVisualStyleBackColor = true;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(382, 364);
            this.btnOK.Margin = new System.Windows.Forms.Padding(4);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(135, 29);
            this.btnOK.TabIndex = 7;
            this.btnOK.Text = "OK";
            this.btnOK.UseVisualStyleBackColor = true;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // TabControlConfig
            // 
            this.TabControlConfig.Controls.Add(this.TabPageDataDir);
            this.TabControlConfig.Controls.Add(this.TabPageRIKCAD);
            this.TabControlConfig.Controls.Add(this.TabPagePRESEN);
            this.TabControlConfig.Controls.Add(this.TabPageNORMELORConcier);
            this.TabControlConfig.Controls.Add(this.TabPage3ds);
            this.TabControlConfig.Controls.Add(this.TabPageCheckbox);
            this.TabControlConfig.Controls.Add(this.TabPageBackUp);
            this.TabControlConfig.Controls.Add(this.TabPageRIPFile);
            this.TabControlConfig.Location = new System.Drawing.Point(13, 13);
            this.TabControlConfig.Margin = new System.Windows.Forms.Padding(4);
            this.TabControlConfig.Multiline = true;
            this.TabControlConfig.Name = "TabControlConfig";
            this.TabControlConfig.Padding = new System.Drawing.Point(20, 4);
            this.TabControlConfig.SelectedIndex = 0;
            this.TabControlConfig.Size = new System.Drawing.Size(687, 343);
            this.TabControlConfig.TabIndex = 6;
            // 
            // TabPageDataDir
            // 
            this.TabPageDataDir.Controls.Add(this.PictureBox1);
            this.TabPageDataDir.Controls.Add(this.Label2);
            this.TabPageDataDir.Controls.Add(this.lblDescriptionData);
            this.TabPageDataDir.Controls.Add(this.Label1);
            this.TabPageDataDir.Controls.Add(this.btnBrows);
            this.TabPageDataDir.Controls.Add(this.txtboxDataPath);
            this.TabPageDataDir.Location = new System.Drawing.Point(4, 64);
            this.TabPageDataDir.Margin = new System.Windows.Forms.Padding(4);
            this.TabPageDataDir.Name = "TabPageDataDir";
            this.TabPageDataDir.Padding = new System.Windows.Forms.Padding(4);
            this.TabPageDataDir.Size = new System.Drawing.Size(679, 275);
            this.TabPageDataDir.TabIndex = 0;
            this.TabPageDataDir.Text = "データフォルダー";
            this.TabPageDataDir.UseVisualStyleBackColor = true;
            // 
            // PictureBox1
            // 
            this.PictureBox1.ErrorImage = null;
            this.PictureBox1.Image = global::PelnoTec.Properties.Resources.Folder_Closed_32xLG2;
            this.PictureBox1.InitialImage = null;
            this.PictureBox1.Location = new System.Drawing.Point(23, 36);
            this.PictureBox1.Margin = new System.Windows.Forms.Padding(4);
            this.PictureBox1.Name = "PictureBox1";
            this.PictureBox1.Size = new System.Drawing.Size(32, 32);
            this.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.PictureBox1.TabIndex = 6;
            this.PictureBox1.TabStop = false;
            // 
            // Label2
            // 
            this.Label2.AutoSize = true;
            this.Label2.Location = new System.Drawing.Point(63, 45);
            this.Label2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(310, 23);
            this.Label2.TabIndex = 5;
            this.Label2.Text = "物件管理に表示するフォルダを指定します。";
            // 
            // lblDescriptionData
            // 
            this.lblDescriptionData.AutoSize = true;
            this.lblDescriptionData.ForeColor = System.Drawing.Color.Red;
            this.lblDescriptionData.Location = new System.Drawing.Point(19, 141);
            this.lblDescriptionData.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblDescriptionData.Name = "lblDescriptionData";
            this.lblDescriptionData.Size = new System.Drawing.Size(40, 23);
            this.lblDescriptionData.TabIndex = 4;
            this.lblDescriptionData.Text = "説明";
            // 
            // Label1
            // 
            this.Label1.AutoSize = true;
            this.Label1.Location = new System.Drawing.Point(19, 77);
            this.Label1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(130, 23);
            this.Label1.TabIndex = 3;
            this.Label1.Text = "データフォルダー";
            // 
            // btnBrows
            // 
            this.btnBrows.Location = new System.Drawing.Point(535, 104);
            this.btnBrows.Margin = new System.Windows.Forms.Padding(4);
            this.btnBrows.Name = "btnBrows";
            this.btnBrows.Size = new System.Drawing.Size(109, 29);
            this.btnBrows.TabIndex = 2;
            this.btnBrows.Text = "参照";
            this.btnBrows.UseVisualStyleBackColor = true;
            this.btnBrows.Click += new System.EventHandler(this.btnBrows_Click);
            // 
            // txtboxDataPath
            // 
            this.txtboxDataPath.BackColor = System.Drawing.SystemColors.Window;
            this.txtboxDataPath.Location = new System.Drawing.Point(21, 103);
            this.txtboxDataPath.Margin = new System.Windows.Forms.Padding(4);
            this.txtboxDataPath.Name = "txtboxDataPath";
            this.txtboxDataPath.Size = new System.Drawing.Size(504, 30);
            this.txtboxDataPath.TabIndex = 0;
            // 
            // TabPageRIKCAD
            // 
            this.TabPageRIKCAD.Controls.Add(this.lblDescriptionRIKCAD);
            this.TabPageRIKCAD.Controls.Add(this.Label3);
            this.TabPageRIKCAD.Controls.Add(this.CheckBoxRIKCAD_Auto);
            this.TabPageRIKCAD.Controls.Add(this.btnBrowsRIKCAD);
            this.TabPageRIKCAD.Controls.Add(this.TextBoxRIKCAD);
            this.TabPageRIKCAD.Location = new System.Drawing.Point(4, 64);
            this.TabPageRIKCAD.Margin = new System.Windows.Forms.Padding(4);
            this.TabPageRIKCAD.Name = "TabPageRIKCAD";
            this.TabPageRIKCAD.Padding = new System.Windows.Forms.Padding(4);
            this.TabPageRIKCAD.Size = new System.Drawing.Size(679, 275);
            this.TabPageRIKCAD.TabIndex = 1;
            this.TabPageRIKCAD.Text = "RIKCAD";
            this.TabPageRIKCAD.UseVisualStyleBackColor = true;
            // 
            // lblDescriptionRIKCAD
            // 
            this.lblDescriptionRIKCAD.AutoSize = true;
            this.lblDescriptionRIKCAD.ForeColor = System.Drawing.Color.Red;
            this.lblDescriptionRIKCAD.Location = new System.Drawing.Point(38, 125);
            this.lblDescriptionRIKCAD.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblDescriptionRIKCAD.Name = "lblDescriptionRIKCAD";
            this.lblDescriptionRIKCAD.Size = new System.Drawing.Size(40, 23);
            this.lblDescriptionRIKCAD.TabIndex = 7;
            this.lblDescriptionRIKCAD.Text = "説明";
            // 
            // Label3
            // 
            this.Label3.AutoSize = true;
            this.Label3.Location = new System.Drawing.Point(38, 63);
            this.Label3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(334, 23);
            this.Label3.TabIndex = 6;
            this.Label3.Text = "インストール先を選択  (自動取得がオフの場合)";
            // 
            // CheckBoxRIKCAD_Auto
            // 
            this.CheckBoxRIKCAD_Auto.AutoSize = true;
            this.CheckBoxRIKCAD_Auto.Location = new System.Drawing.Point(35, 30);
            this.CheckBoxRIKCAD_Auto.Margin = new System.Windows.Forms.Padding(4);
            this.CheckBoxRIKCAD_Auto.Name = "CheckBoxRIKCAD_Auto";
            this.CheckBoxRIKCAD_Auto.Size = new System.Drawing.Size(286, 27);
            this.CheckBoxRIKCAD_Auto.TabIndex = 1;
            this.CheckBoxRIKCAD_Auto.Text = "インストール先を自動取得する(推奨)";
            this.CheckBoxRIKCAD_Auto.UseVisualStyleBackColor = true;
            this.CheckBoxRIKCAD_Auto.CheckedChanged += new System.EventHandler(this.CheckBoxRIKCAD_Auto_CheckedChanged);
            // 
            // btnBrowsRIKCAD
            // 
            this.btnBrowsRIKCAD.Location = new System.Drawing.Point(518, 91);
            this.btnBrowsRIKCAD.Margin = new System.Windows.Forms.Padding(4);
            this.btnBrowsRIKCAD.Name = "btnBrowsRIKCAD";
            this.btnBrowsRIKCAD.Size = new System.Drawing.Size(109, 29);
            this.btnBrowsRIKCAD.TabIndex = 5;
            this.btnBrowsRIKCAD.Text = "参照";
            this.btnBrowsRIKCAD.UseVisualStyleBackColor = true;
            this.btnBrowsRIKCAD.Click += new System.EventHandler(this.btnBrowsRIKCAD_Click);
            // 
            // TextBoxRIKCAD
            // 
            this.TextBoxRIKCAD.BackColor = System.Drawing.SystemColors.Window;
            this.TextBoxRIKCAD.Enabled = false;
            this.TextBoxRIKCAD.Location = new System.Drawing.Point(35, 91);
            this.TextBoxRIKCAD.Margin = new System.Windows.Forms.Padding(4);
            this.TextBoxRIKCAD.Name = "TextBoxRIKCAD";
            this.TextBoxRIKCAD.Size = new System.Drawing.Size(456, 30);
            this.TextBoxRIKCAD.TabIndex = 4;
            // 
            // TabPagePRESEN
            // 
            this.TabPagePRESEN.Controls.Add(this.btnBrowsRETOUCH);
            this.TabPagePRESEN.Controls.Add(this.lblDescriptionRETOUCH);
            this.TabPagePRESEN.Controls.Add(this.btnBrowsPRESEN);
            this.TabPagePRESEN.Controls.Add(this.lblDescriptionPRESEN);
            this.TabPagePRESEN.Controls.Add(this.CheckBoxPR_Auto);
            this.TabPagePRESEN.Controls.Add(this.lblRETOUCH);
            this.TabPagePRESEN.Controls.Add(this.TextBoxPRESEN);
            this.TabPagePRESEN.Controls.Add(this.lblPRESEN);
            this.TabPagePRESEN.Controls.Add(this.TextBoxRETOUCH);
            this.TabPagePRESEN.Location = new System.Drawing.Point(4, 64);
            this.TabPagePRESEN.Margin = new System.Windows.Forms.Padding(4);
            this.TabPagePRESEN.Name = "TabPagePRESEN";
            this.TabPagePRESEN.Size = new System.Drawing.Size(679, 275);
            this.TabPagePRESEN.TabIndex = 3;
            this.TabPagePRESEN.Text = "プレゼン/レタッチ";
            this.TabPagePRESEN.UseVisualStyleBackColor = true;
            // 
            // btnBrowsRETOUCH
            // 
            this.btnBrowsRETOUCH.Location = new System.Drawing.Point(518, 190);
            this.btnBrowsRETOUCH.Margin = new System.Windows.Forms.Padding(4);
            this.btnBrowsRETOUCH.Name = "btnBrowsRETOUCH";
            this.btnBrowsRETOUCH.Size = new System.Drawing.Size(109, 29);
            this.btnBrowsRETOUCH.TabIndex = 8;
            this.btnBrowsRETOUCH.Text = "参照";
            this.btnBrowsRETOUCH.UseVisualStyleBackColor = true;
            this.btnBrowsRETOUCH.Click += new System.EventHandler(this.btnBrowsRETOUCH_Click);
            // 
            // lblDescriptionRETOUCH
            // 
            this.lblDescriptionRETOUCH.AutoSize = true;
            this.lblDescriptionRETOUCH.ForeColor = System.Drawing.Color.Red;
            this.lblDescriptionRETOUCH.Location = new System.Drawing.Point(41, 224);
            this.lblDescriptionRETOUCH.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblDescriptionRETOUCH.Name = "lblDescriptionRETOUCH";
            this.lblDescriptionRETOUCH.Size = new System.Drawing.Size(40, 23);
            this.lblDescriptionRETOUCH.TabIndex = 11;
            this.lblDescriptionRETOUCH.Text = "説明";
            // 
            // btnBrowsPRESEN
            // 
            this.btnBrowsPRESEN.Location = new System.Drawing.Point(518, 91);
            this.btnBrowsPRESEN.Margin = new System.Windows.Forms.Padding(4);
            this.btnBrowsPRESEN.Name = "btnBrowsPRESEN";
            this.btnBrowsPRESEN.Size = new System.Drawing.Size(109, 29);
            this.btnBrowsPRESEN.TabIndex = 5;
            this.btnBrowsPRESEN.Text = "参照";
            this.btnBrowsPRESEN.UseVisualStyleBackColor = true;
            this.btnBrowsPRESEN.Click += new System.EventHandler(this.btnBrowsPRESEN_Click);
            // 
            // lblDescriptionPRESEN
            // 
            this.lblDescriptionPRESEN.AutoSize = true;
            this.lblDescriptionPRESEN.ForeColor = System.Drawing.Color.Red;
            this.lblDescriptionPRESEN.Location = new System.Drawing.Point(41, 125);
            this.lblDescriptionPRESEN.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblDescriptionPRESEN.Name = "lblDescriptionPRESEN";
            this.lblDescriptionPRESEN.Size = new System.Drawing.Size(40, 23);
            this.lblDescriptionPRESEN.TabIndex = 10;
            this.lblDescriptionPRESEN.Text = "説明";
            // 
            // CheckBoxPR_Auto
            // 
            this.CheckBoxPR_Auto.AutoSize = true;
            this.CheckBoxPR_Auto.Location = new System.Drawing.Point(35, 30);
            this.CheckBoxPR_Auto.Margin = new System.Windows.Forms.Padding(4);
            this.CheckBoxPR_Auto.Name = "CheckBoxPR_Auto";
            this.CheckBoxPR_Auto.Size = new System.Drawing.Size(286, 27);
            this.CheckBoxPR_Auto.TabIndex = 1;
            this.CheckBoxPR_Auto.Text = "インストール先を自動取得する(推奨)";
            this.CheckBoxPR_Auto.UseVisualStyleBackColor = true;
            this.CheckBoxPR_Auto.CheckedChanged += new System.EventHandler(this.CheckBoxPR_Auto_CheckedChanged);
            // 
            // lblRETOUCH
            // 
            this.lblRETOUCH.AutoSize = true;
            this.lblRETOUCH.Location = new System.Drawing.Point(37, 163);
            this.lblRETOUCH.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblRETOUCH.Name = "lblRETOUCH";
            this.lblRETOUCH.Size = new System.Drawing.Size(399, 23);
            this.lblRETOUCH.TabIndex = 9;
            this.lblRETOUCH.Text = "レタッチ インストール先を選択  (自動取得がオフの場合)";
            // 
            // TextBoxPRESEN
            // 
            this.TextBoxPRESEN.BackColor = System.Drawing.SystemColors.Window;
            this.TextBoxPRESEN.Enabled = false;
            this.TextBoxPRESEN.Location = new System.Drawing.Point(35, 91);
            this.TextBoxPRESEN.Margin = new System.Windows.Forms.Padding(4);
            this.TextBoxPRESEN.Name = "TextBoxPRESEN";
            this.TextBoxPRESEN.Size = new System.Drawing.Size(456, 30);
            this.TextBoxPRESEN.TabIndex = 4;
            // 
            // lblPRESEN
            // 
            this.lblPRESEN.AutoSize = true;
            this.lblPRESEN.Location = new System.Drawing.Point(38, 63);
            this.lblPRESEN.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblPRESEN.Name = "lblPRESEN";
            this.lblPRESEN.Size = new System.Drawing.Size(399, 23);
            this.lblPRESEN.TabIndex = 6;
            this.lblPRESEN.Text = "プレゼン インストール先を選択  (自動取得がオフの場合)";
            // 
            // TextBoxRETOUCH
            // 
            this.TextBoxRETOUCH.BackColor = System.Drawing.SystemColors.Window;
            this.TextBoxRETOUCH.Enabled = false;
            this.TextBoxRETOUCH.Location = new System.Drawing.Point(34, 190);
            this.TextBoxRETOUCH.Margin = new System.Windows.Forms.Padding(4);
            this.TextBoxRETOUCH.Name = "TextBoxRETOUCH";
            this.TextBoxRETOUCH.Size = new System.Drawing.Size(456, 30);
            this.TextBoxRETOUCH.TabIndex = 7;
            // 
            // TabPageNORMELORConcier
            // 
            this.TabPageNORMELORConcier.Controls.Add(this.lblDescriptionNORMELORConcier);
            this.TabPageNORMELORConcier.Controls.Add(this.Label22);
            this.TabPageNORMELORConcier.Controls.Add(this.CheckBoxNORMELORConcier_Auto);
            this.TabPageNORMELORConcier.Controls.Add(this.btnBrowsNORMELORConcier);
            this.TabPageNORMELORConcier.Controls.Add(this.TextBoxNORMELORConcier);
            this.TabPageNORMELORConcier.Location = new System.Drawing.Point(4, 64);
            this.TabPageNORMELORConcier.Margin = new System.Windows.Forms.Padding(4);
            this.TabPageNORMELORConcier.Name = "TabPageNORMELORConcier";
            this.TabPageNORMELORConcier.Size = new System.Drawing.Size(679, 275);
            this.TabPageNORMELORConcier.TabIndex = 8;
            this.TabPageNORMELORConcier.Text = "RIKコンシェル";
            this.TabPageNORMELORConcier.UseVisualStyleBackColor = true;
            // 
            // lblDescriptionNORMELORConcier
            // 
            this.lblDescriptionNORMELORConcier.AutoSize = true;
            this.lblDescriptionNORMELORConcier.ForeColor = System.Drawing.Color.Red;
            this.lblDescriptionNORMELORConcier.Location = new System.Drawing.Point(38, 125);
            this.lblDescriptionNORMELORConcier.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblDescriptionNORMELORConcier.Name = "lblDescriptionNORMELORConcier";
            this.lblDescriptionNORMELORConcier.Size = new System.Drawing.Size(40, 23);
            this.lblDescriptionNORMELORConcier.TabIndex = 7;
            this.lblDescriptionNORMELORConcier.Text = "説明";
            // 
            // Label22
            // 
            this.Label22.AutoSize = true;
            this.Label22.Location = new System.Drawing.Point(38, 63);
            this.Label22.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label22.Name = "Label22";
            this.Label22.Size = new System.Drawing.Size(334, 23);
            this.Label22.TabIndex = 6;
            this.Label22.Text = "インストール先を選択  (自動取得がオフの場合)";
            // 
            // CheckBoxNORMELORConcier_Auto
            // 
            this.CheckBoxNORMELORConcier_Auto.AutoSize = true;
            this.CheckBoxNORMELORConcier_Auto.Location = new System.Drawing.Point(35, 30);
            this.CheckBoxNORMELORConcier_Auto.Margin = new System.Windows.Forms.Padding(4);
            this.CheckBoxNORMELORConcier_Auto.Name = "CheckBoxNORMELORConcier_Auto";
            this.CheckBoxNORMELORConcier_Auto.Size = new System.Drawing.Size(286, 27);
            this.CheckBoxNORMELORConcier_Auto.TabIndex = 1;
            this.CheckBoxNORMELORConcier_Auto.Text = "インストール先を自動取得する(推奨)";
            this.CheckBoxNORMELORConcier_Auto.UseVisualStyleBackColor = true;
            this.CheckBoxNORMELORConcier_Auto.CheckedChanged += new System.EventHandler(this.CheckBoxNORMELORConcier_Auto_CheckedChanged);
            // 
            // btnBrowsNORMELORConcier
            // 
            this.btnBrowsNORMELORConcier.Location = new System.Drawing.Point(518, 91);
            this.btnBrowsNORMELORConcier.Margin = new System.Windows.Forms.Padding(4);
            this.btnBrowsNORMELORConcier.Name = "btnBrowsNORMELORConcier";
            this.btnBrowsNORMELORConcier.Size = new System.Drawing.Size(109, 29);
            this.btnBrowsNORMELORConcier.TabIndex = 5;
            this.btnBrowsNORMELORConcier.Text = "参照";
            this.btnBrowsNORMELORConcier.UseVisualStyleBackColor = true;
            this.btnBrowsNORMELORConcier.Click += new System.EventHandler(this.btnBrowsNORMELORConcier_Click);
            // 
            // TextBoxNORMELORConcier
            // 
            this.TextBoxNORMELORConcier.BackColor = System.Drawing.SystemColors.Window;
            this.TextBoxNORMELORConcier.Enabled = false;
            this.TextBoxNORMELORConcier.Location = new System.Drawing.Point(35, 91);
            this.TextBoxNORMELORConcier.Margin = new System.Windows.Forms.Padding(4);
            this.TextBoxNORMELORConcier.Name = "TextBoxNORMELORConcier";
            this.TextBoxNORMELORConcier.Size = new System.Drawing.Size(456, 30);
            this.TextBoxNORMELORConcier.TabIndex = 4;
            // 
            // TabPage3ds
            // 
            this.TabPage3ds.Controls.Add(this.Label6);
            this.TabPage3ds.Controls.Add(this.Label5);
            this.TabPage3ds.Controls.Add(this.Label4);
            this.TabPage3ds.Controls.Add(this.RadioButton3Dds02);
            this.TabPage3ds.Controls.Add(this.RadioButton3Dds01);
            this.TabPage3ds.Location = new System.Drawing.Point(4, 64);
            this.TabPage3ds.Margin = new System.Windows.Forms.Padding(4);
            this.TabPage3ds.Name = "TabPage3ds";
            this.TabPage3ds.Size = new System.Drawing.Size(679, 275);
            this.TabPage3ds.TabIndex = 2;
            this.TabPage3ds.Text = "3dsファイル座標";
            this.TabPage3ds.UseVisualStyleBackColor = true;
            // 
            // Label6
            // 
            this.Label6.AutoSize = true;
            this.Label6.Location = new System.Drawing.Point(25, 32);
            this.Label6.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label6.Name = "Label6";
            this.Label6.Size = new System.Drawing.Size(365, 23);
            this.Label6.TabIndex = 6;
            this.Label6.Text = "3dsファイルを取り込む際の座標軸設定を行います。";
            // 
            // Label5
            // 
            this.Label5.AutoSize = true;
            this.Label5.Location = new System.Drawing.Point(148, 132);
            this.Label5.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label5.Name = "Label5";
            this.Label5.Size = new System.Drawing.Size(154, 23);
            this.Label5.TabIndex = 3;
            this.Label5.Text = "X=X\u3000\u3000Y=Y   Z =Z";
            // 
            // Label4
            // 
            this.Label4.AutoSize = true;
            this.Label4.Location = new System.Drawing.Point(148, 84);
            this.Label4.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(161, 23);
            this.Label4.TabIndex = 2;
            this.Label4.Text = "X=X\u3000\u3000Y=-Z   Z =Y";
            // 
            // RadioButton3Dds02
            // 
            this.RadioButton3Dds02.AutoSize = true;
            this.RadioButton3Dds02.Location = new System.Drawing.Point(28, 128);
            this.RadioButton3Dds02.Margin = new System.Windows.Forms.Padding(4);
            this.RadioButton3Dds02.Name = "RadioButton3Dds02";
            this.RadioButton3Dds02.Size = new System.Drawing.Size(91, 27);
            this.RadioButton3Dds02.TabIndex = 1;
            this.RadioButton3Dds02.TabStop = true;
            this.RadioButton3Dds02.Text = "視点座標";
            this.RadioButton3Dds02.UseVisualStyleBackColor = true;
            // 
            // RadioButton3Dds01
            // 
            this.RadioButton3Dds01.AutoSize = true;
            this.RadioButton3Dds01.Location = new System.Drawing.Point(28, 81);
            this.RadioButton3Dds01.Margin = new System.Windows.Forms.Padding(4);
            this.RadioButton3Dds01.Name = "RadioButton3Dds01";
            this.RadioButton3Dds01.Size = new System.Drawing.Size(121, 27);
            this.RadioButton3Dds01.TabIndex = 0;
            this.RadioButton3Dds01.TabStop = true;
            this.RadioButton3Dds01.Text = "ワールド座標";
            this.RadioButton3Dds01.UseVisualStyleBackColor = true;
            // 
            // TabPageCheckbox
            // 
            this.TabPageCheckbox.Controls.Add(this.Label16);
            this.TabPageCheckbox.Controls.Add(this.TextBoxChk10);
            this.TabPageCheckbox.Controls.Add(this.Label17);
            this.TabPageCheckbox.Controls.Add(this.TextBoxChk09);
            this.TabPageCheckbox.Controls.Add(this.Label12);
            this.TabPageCheckbox.Controls.Add(this.TextBoxChk08);
            this.TabPageCheckbox.Controls.Add(this.Label13);
            this.TabPageCheckbox.Controls.Add(this.TextBoxChk07);
            this.TabPageCheckbox.Controls.Add(this.Label14);
            this.TabPageCheckbox.Controls.Add(this.TextBoxChk06);
            this.TabPageCheckbox.Controls.Add(this.Label15);
            this.TabPageCheckbox.Controls.Add(this.TextBoxChk05);
            this.TabPageCheckbox.Controls.Add(this.Label10);
            this.TabPageCheckbox.Controls.Add(this.TextBoxChk04);
            this.TabPageCheckbox.Controls.Add(this.Label11);
            this.TabPageCheckbox.Controls.Add(this.TextBoxChk03);
            this.TabPageCheckbox.Controls.Add(this.Label9);
            this.TabPageCheckbox.Controls.Add(this.Label8);
            this.TabPageCheckbox.Controls.Add(this.TextBoxChk02);
            this.TabPageCheckbox.Controls.Add(this.Label7);
            this.TabPageCheckbox.Controls.Add(this.TextBoxChk01);
            this.TabPageCheckbox.Location = new System.Drawing.Point(4, 64);
            this.TabPageCheckbox.Margin = new System.Windows.Forms.Padding(4);
            this.TabPageCheckbox.Name = "TabPageCheckbox";
            this.TabPageCheckbox.Size = new System.Drawing.Size(679, 275);
            this.TabPageCheckbox.TabIndex = 4;
            this.TabPageCheckbox.Text = "フォルダ情報チェック項目";
            this.TabPageCheckbox.UseVisualStyleBackColor = true;
            // 
            // Label16
            // 
            this.Label16.AutoSize = true;
            this.Label16.Location = new System.Drawing.Point(341, 215);
            this.Label16.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label16.Name = "Label16";
            this.Label16.Size = new System.Drawing.Size(103, 23);
            this.Label16.TabIndex = 23;
            this.Label16.Text = "フリー項目10";
            // 
            // TextBoxChk10
            // 
            this.TextBoxChk10.Location = new System.Drawing.Point(454, 211);
            this.TextBoxChk10.Margin = new System.Windows.Forms.Padding(4);
            this.TextBoxChk10.Name = "TextBoxChk10";
            this.TextBoxChk10.Size = new System.Drawing.Size(192, 30);
            this.TextBoxChk10.TabIndex = 22;
            // 
            // Label17
            // 
            this.Label17.AutoSize = true;
            this.Label17.Location = new System.Drawing.Point(12, 215);
            this.Label17.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label17.Name = "Label17";
            this.Label17.Size = new System.Drawing.Size(103, 23);
            this.Label17.TabIndex = 21;
            this.Label17.Text = "フリー項目09";
            // 
            // TextBoxChk09
            // 
            this.TextBoxChk09.Location = new System.Drawing.Point(117, 211);
            this.TextBoxChk09.Margin = new System.Windows.Forms.Padding(4);
            this.TextBoxChk09.Name = "TextBoxChk09";
            this.TextBoxChk09.Size = new System.Drawing.Size(192, 30);
            this.TextBoxChk09.TabIndex = 20;
            // 
            // Label12
            // 
            this.Label12.AutoSize = true;
            this.Label12.Location = new System.Drawing.Point(341, 178);
            this.Label12.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label12.Name = "Label12";
            this.Label12.Size = new System.Drawing.Size(103, 23);
            this.Label12.TabIndex = 19;
            this.Label12.Text = "フリー項目08";
            // 
            // TextBoxChk08
            // 
            this.TextBoxChk08.Location = new System.Drawing.Point(454, 174);
            this.TextBoxChk08.Margin = new System.Windows.Forms.Padding(4);
            this.TextBoxChk08.Name = "TextBoxChk08";
            this.TextBoxChk08.Size = new System.Drawing.Size(192, 30);
            this.TextBoxChk08.TabIndex = 18;
            // 
            // Label13
            // 
            this.Label13.AutoSize = true;
            this.Label13.Location = new System.Drawing.Point(12, 178);
            this.Label13.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label13.Name = "Label13";
            this.Label13.Size = new System.Drawing.Size(103, 23);
            this.Label13.TabIndex = 17;
            this.Label13.Text = "フリー項目07";
            // 
            // TextBoxChk07
            // 
            this.TextBoxChk07.Location = new System.Drawing.Point(117, 174);
            this.TextBoxChk07.Margin = new System.Windows.Forms.Padding(4);
            this.TextBoxChk07.Name = "TextBoxChk07";
            this.TextBoxChk07.Size = new System.Drawing.Size(192, 30);
            this.TextBoxChk07.TabIndex = 16;
            // 
            // Label14
            // 
            this.Label14.AutoSize = true;
            this.Label14.Location = new System.Drawing.Point(341, 141);
            this.Label14.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label14.Name = "Label14";
            this.Label14.Size = new System.Drawing.Size(103, 23);
            this.Label14.TabIndex = 15;
            this.Label14.Text = "フリー項目06";
            // 
            // TextBoxChk06
            // 
            this.TextBoxChk06.Location = new System.Drawing.Point(454, 137);
            this.TextBoxChk06.Margin = new System.Windows.Forms.Padding(4);
            this.TextBoxChk06.Name = "TextBoxChk06";
            this.TextBoxChk06.Size = new System.Drawing.Size(192, 30);
            this.TextBoxChk06.TabIndex = 14;
            // 
            // Label15
            // 
            this.Label15.AutoSize = true;
            this.Label15.Location = new System.Drawing.Point(12, 141);
            this.Label15.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label15.Name = "Label15";
            this.Label15.Size = new System.Drawing.Size(103, 23);
            this.Label15.TabIndex = 13;
            this.Label15.Text = "フリー項目05";
            // 
            // TextBoxChk05
            // 
            this.TextBoxChk05.Location = new System.Drawing.Point(117, 137);
            this.TextBoxChk05.Margin = new System.Windows.Forms.Padding(4);
            this.TextBoxChk05.Name = "TextBoxChk05";
            this.TextBoxChk05.Size = new System.Drawing.Size(192, 30);
            this.TextBoxChk05.TabIndex = 12;
            // 
            // Label10
            // 
            this.Label10.AutoSize = true;
            this.Label10.Location = new System.Drawing.Point(341, 104);
            this.Label10.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label10.Name = "Label10";
            this.Label10.Size = new System.Drawing.Size(103, 23);
            this.Label10.TabIndex = 11;
            this.Label10.Text = "フリー項目04";
            // 
            // TextBoxChk04
            // 
            this.TextBoxChk04.Location = new System.Drawing.Point(454, 100);
            this.TextBoxChk04.Margin = new System.Windows.Forms.Padding(4);
            this.TextBoxChk04.Name = "TextBoxChk04";
            this.TextBoxChk04.Size = new System.Drawing.Size(192, 30);
            this.TextBoxChk04.TabIndex = 10;
            // 
            // Label11
            // 
            this.Label11.AutoSize = true;
            this.Label11.Location = new System.Drawing.Point(12, 104);
            this.Label11.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label11.Name = "Label11";
            this.Label11.Size = new System.Drawing.Size(103, 23);
            this.Label11.TabIndex = 9;
            this.Label11.Text = "フリー項目03";
            // 
            // TextBoxChk03
            // 
            this.TextBoxChk03.Location = new System.Drawing.Point(117, 100);
            this.TextBoxChk03.Margin = new System.Windows.Forms.Padding(4);
            this.TextBoxChk03.Name = "TextBoxChk03";
            this.TextBoxChk03.Size = new System.Drawing.Size(192, 30);
            this.TextBoxChk03.TabIndex = 8;
            // 
            // Label9
            // 
            this.Label9.AutoSize = true;
            this.Label9.Location = new System.Drawing.Point(12, 29);
            this.Label9.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label9.Name = "Label9";
            this.Label9.Size = new System.Drawing.Size(355, 23);
            this.Label9.TabIndex = 7;
            this.Label9.Text = "フォルダ情報のフリー項目の名称設定を行います。";
            // 
            // Label8
            // 
            this.Label8.AutoSize = true;
            this.Label8.Location = new System.Drawing.Point(341, 67);
            this.Label8.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label8.Name = "Label8";
            this.Label8.Size = new System.Drawing.Size(103, 23);
            this.Label8.TabIndex = 3;
            this.Label8.Text = "フリー項目02";
            // 
            // TextBoxChk02
            // 
            this.TextBoxChk02.Location = new System.Drawing.Point(454, 63);
            this.TextBoxChk02.Margin = new System.Windows.Forms.Padding(4);
            this.TextBoxChk02.Name = "TextBoxChk02";
            this.TextBoxChk02.Size = new System.Drawing.Size(192, 30);
            this.TextBoxChk02.TabIndex = 2;
            // 
            // Label7
            // 
            this.Label7.AutoSize = true;
            this.Label7.Location = new System.Drawing.Point(12, 67);
            this.Label7.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label7.Name = "Label7";
            this.Label7.Size = new System.Drawing.Size(103, 23);
            this.Label7.TabIndex = 1;
            this.Label7.Text = "フリー項目01";
            // 
            // TextBoxChk01
            // 
            this.TextBoxChk01.Location = new System.Drawing.Point(117, 63);
            this.TextBoxChk01.Margin = new System.Windows.Forms.Padding(4);
            this.TextBoxChk01.Name = "TextBoxChk01";
            this.TextBoxChk01.Size = new System.Drawing.Size(192, 30);
            this.TextBoxChk01.TabIndex = 0;
            // 
            // TabPageBackUp
            // 
            this.TabPageBackUp.Controls.Add(this.btnBackUp);
            this.TabPageBackUp.Controls.Add(this.Label18);
            this.TabPageBackUp.Location = new System.Drawing.Point(4, 64);
            this.TabPageBackUp.Margin = new System.Windows.Forms.Padding(4);
            this.TabPageBackUp.Name = "TabPageBackUp";
            this.TabPageBackUp.Size = new System.Drawing.Size(679, 275);
            this.TabPageBackUp.TabIndex = 5;
            this.TabPageBackUp.Text = "バックアップ";
            this.TabPageBackUp.UseVisualStyleBackColor = true;
            // 
            // btnBackUp
            // 
            this.btnBackUp.Location = new System.Drawing.Point(437, 52);
            this.btnBackUp.Margin = new System.Windows.Forms.Padding(4);
            this.btnBackUp.Name = "btnBackUp";
            this.btnBackUp.Size = new System.Drawing.Size(155, 29);
            this.btnBackUp.TabIndex = 7;
            this.btnBackUp.Text = "実行";
            this.btnBackUp.UseVisualStyleBackColor = true;
            this.btnBackUp.Click += new System.EventHandler(this.btnBackUp_Click);
            // 
            // Label18
            // 
            this.Label18.AutoSize = true;
            this.Label18.Location = new System.Drawing.Point(26, 55);
            this.Label18.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label18.Name = "Label18";
            this.Label18.Size = new System.Drawing.Size(385, 23);
            this.Label18.TabIndex = 6;
            this.Label18.Text = "現在のデータフォルダーをバックアップコピーします。";
            // 
            // TabPageRIPFile
            // 
            this.TabPageRIPFile.Controls.Add(this.LabelripDataroot);
            this.TabPageRIPFile.Controls.Add(this.btnInRIP);
            this.TabPageRIPFile.Controls.Add(this.Label19);
            this.TabPageRIPFile.Location = new System.Drawing.Point(4, 64);
            this.TabPageRIPFile.Margin = new System.Windows.Forms.Padding(4);
            this.TabPageRIPFile.Name = "TabPageRIPFile";
            this.TabPageRIPFile.Size = new System.Drawing.Size(679, 275);
            this.TabPageRIPFile.TabIndex = 6;
            this.TabPageRIPFile.Text = "ripファイル取込";
            this.TabPageRIPFile.UseVisualStyleBackColor = true;
            // 
            // LabelripDataroot
            // 
            this.LabelripDataroot.AutoSize = true;
            this.LabelripDataroot.Location = new System.Drawing.Point(21, 89);
            this.LabelripDataroot.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.LabelripDataroot.Name = "LabelripDataroot";
            this.LabelripDataroot.Size = new System.Drawing.Size(469, 23);
            this.LabelripDataroot.TabIndex = 11;
            this.LabelripDataroot.Text = "指定してファイルは、データルート直下******に取り込まれます。";
            // 
            // btnInRIP
            // 
            this.btnInRIP.Location = new System.Drawing.Point(508, 123);
            this.btnInRIP.Margin = new System.Windows.Forms.Padding(4);
            this.btnInRIP.Name = "btnInRIP";
            this.btnInRIP.Size = new System.Drawing.Size(155, 29);
            this.btnInRIP.TabIndex = 10;
            this.btnInRIP.Text = "実行";
            this.btnInRIP.UseVisualStyleBackColor = true;
            this.btnInRIP.Click += new System.EventHandler(this.btnInRIP_Click);
            // 
            // Label19
            // 
            this.Label19.AutoSize = true;
            this.Label19.Location = new System.Drawing.Point(21, 59);
            this.Label19.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label19.Name = "Label19";
            this.Label19.Size = new System.Drawing.Size(494, 23);
            this.Label19.TabIndex = 9;
            this.Label19.Text = "旧物件管理システムで出力されたrip形式ファイルをインポートします。";
            // 
            // ConfigForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(9F, 23F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(710, 405);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.TabControlConfig);
            this.Font = new System.Drawing.Font("メイリオ", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "ConfigForm";
            this.ShowIcon = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "環境設定";
            this.Load += new System.EventHandler(this.ConfigForm_Load);
            this.TabControlConfig.ResumeLayout(false);
            this.TabPageDataDir.ResumeLayout(false);
            this.TabPageDataDir.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.PictureBox1)).EndInit();
            this.TabPageRIKCAD.ResumeLayout(false);
            this.TabPageRIKCAD.PerformLayout();
            this.TabPagePRESEN.ResumeLayout(false);
            this.TabPagePRESEN.PerformLayout();
            this.TabPageNORMELORConcier.ResumeLayout(false);
            this.TabPageNORMELORConcier.PerformLayout();
            this.TabPage3ds.ResumeLayout(false);
            this.TabPage3ds.PerformLayout();
            this.TabPageCheckbox.ResumeLayout(false);
            this.TabPageCheckbox.PerformLayout();
            this.TabPageBackUp.ResumeLayout(false);
            this.TabPageBackUp.PerformLayout();
            this.TabPageRIPFile.ResumeLayout(false);
            this.TabPageRIPFile.PerformLayout();
            this.ResumeLayout(false);

        }

        internal System.Windows.Forms.Button btnCancel;
        internal System.Windows.Forms.Button btnOK;
        internal System.Windows.Forms.TabControl TabControlConfig;
        internal System.Windows.Forms.TabPage TabPageDataDir;
        internal System.Windows.Forms.PictureBox PictureBox1;
        internal System.Windows.Forms.Label Label2;
        internal System.Windows.Forms.Label lblDescriptionData;
        internal System.Windows.Forms.Label Label1;
        internal System.Windows.Forms.Button btnBrows;
        internal System.Windows.Forms.TextBox txtboxDataPath;
        internal System.Windows.Forms.TabPage TabPageRIKCAD;
        internal System.Windows.Forms.Label lblDescriptionRIKCAD;
        internal System.Windows.Forms.Label Label3;
        internal System.Windows.Forms.Button btnBrowsRIKCAD;
        internal System.Windows.Forms.TextBox TextBoxRIKCAD;
        internal System.Windows.Forms.CheckBox CheckBoxRIKCAD_Auto;
        internal System.Windows.Forms.TabPage TabPagePRESEN;
        internal System.Windows.Forms.Label lblDescriptionRETOUCH;
        internal System.Windows.Forms.Label lblDescriptionPRESEN;
        internal System.Windows.Forms.Label lblRETOUCH;
        internal System.Windows.Forms.Button btnBrowsRETOUCH;
        internal System.Windows.Forms.TextBox TextBoxRETOUCH;
        internal System.Windows.Forms.Label lblPRESEN;
        internal System.Windows.Forms.Button btnBrowsPRESEN;
        internal System.Windows.Forms.TextBox TextBoxPRESEN;
        internal System.Windows.Forms.CheckBox CheckBoxPR_Auto;
        internal System.Windows.Forms.TabPage TabPageNORMELORConcier;
        internal System.Windows.Forms.Label lblDescriptionNORMELORConcier;
        internal System.Windows.Forms.Label Label22;
        internal System.Windows.Forms.Button btnBrowsNORMELORConcier;
        internal System.Windows.Forms.TextBox TextBoxNORMELORConcier;
        internal System.Windows.Forms.CheckBox CheckBoxNORMELORConcier_Auto;
        internal System.Windows.Forms.TabPage TabPage3ds;
        internal System.Windows.Forms.Label Label6;
        internal System.Windows.Forms.Label Label5;
        internal System.Windows.Forms.Label Label4;
        internal System.Windows.Forms.RadioButton RadioButton3Dds02;
        internal System.Windows.Forms.RadioButton RadioButton3Dds01;
        internal System.Windows.Forms.TabPage TabPageCheckbox;
        internal System.Windows.Forms.Label Label16;
        internal System.Windows.Forms.TextBox TextBoxChk10;
        internal System.Windows.Forms.Label Label17;
        internal System.Windows.Forms.TextBox TextBoxChk09;
        internal System.Windows.Forms.Label Label12;
        internal System.Windows.Forms.TextBox TextBoxChk08;
        internal System.Windows.Forms.Label Label13;
        internal System.Windows.Forms.TextBox TextBoxChk07;
        internal System.Windows.Forms.Label Label14;
        internal System.Windows.Forms.TextBox TextBoxChk06;
        internal System.Windows.Forms.Label Label15;
        internal System.Windows.Forms.TextBox TextBoxChk05;
        internal System.Windows.Forms.Label Label10;
        internal System.Windows.Forms.TextBox TextBoxChk04;
        internal System.Windows.Forms.Label Label11;
        internal System.Windows.Forms.TextBox TextBoxChk03;
        internal System.Windows.Forms.Label Label9;
        internal System.Windows.Forms.Label Label8;
        internal System.Windows.Forms.TextBox TextBoxChk02;
        internal System.Windows.Forms.Label Label7;
        internal System.Windows.Forms.TextBox TextBoxChk01;
        internal System.Windows.Forms.TabPage TabPageBackUp;
        internal System.Windows.Forms.Button btnBackUp;
        internal System.Windows.Forms.Label Label18;
        internal System.Windows.Forms.TabPage TabPageRIPFile;
        internal System.Windows.Forms.Label LabelripDataroot;
        internal System.Windows.Forms.Button btnInRIP;
        internal System.Windows.Forms.Label Label19;
    }
}

namespace PelnoTec
{
    partial class FormSearchInfoInput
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
            this.GroupBoxBukken = new System.Windows.Forms.GroupBox();
            this.Label1 = new System.Windows.Forms.Label();
            this.txtBukkenName = new System.Windows.Forms.TextBox();
            this.Label2 = new System.Windows.Forms.Label();
            this.txtKenZipcode01 = new System.Windows.Forms.TextBox();
            this.Label3 = new System.Windows.Forms.Label();
            this.txtKenZipcode02 = new System.Windows.Forms.TextBox();
            this.Label4 = new System.Windows.Forms.Label();
            this.cmbBoxKenTodouFuken = new System.Windows.Forms.ComboBox();
            this.Label5 = new System.Windows.Forms.Label();
            this.txtKenAddress01 = new System.Windows.Forms.TextBox();
            this.Label6 = new System.Windows.Forms.Label();
            this.txtKenAddress02 = new System.Windows.Forms.TextBox();
            this.GroupBoxCs = new System.Windows.Forms.GroupBox();
            this.Label7 = new System.Windows.Forms.Label();
            this.txtCsName = new System.Windows.Forms.TextBox();
            this.Label8 = new System.Windows.Forms.Label();
            this.txtCsZipcode01 = new System.Windows.Forms.TextBox();
            this.Label9 = new System.Windows.Forms.Label();
            this.txtCsZipcode02 = new System.Windows.Forms.TextBox();
            this.Label10 = new System.Windows.Forms.Label();
            this.cmbBoxCsTodouFuken = new System.Windows.Forms.ComboBox();
            this.Label11 = new System.Windows.Forms.Label();
            this.txtCsAddress01 = new System.Windows.Forms.TextBox();
            this.Label12 = new System.Windows.Forms.Label();
            this.txtCsAddress02 = new System.Windows.Forms.TextBox();
            this.Label13 = new System.Windows.Forms.Label();
            this.txtCsTel01 = new System.Windows.Forms.TextBox();
            this.Label14 = new System.Windows.Forms.Label();
            this.txtCsTel02 = new System.Windows.Forms.TextBox();
            this.Label15 = new System.Windows.Forms.Label();
            this.txtCsTel03 = new System.Windows.Forms.TextBox();
            this.Label16 = new System.Windows.Forms.Label();
            this.txtCsFax01 = new System.Windows.Forms.TextBox();
            this.Label17 = new System.Windows.Forms.Label();
            this.txtCsFax02 = new System.Windows.Forms.TextBox();
            this.Label18 = new System.Windows.Forms.Label();
            this.txtCsFax03 = new System.Windows.Forms.TextBox();
            this.Label19 = new System.Windows.Forms.Label();
            this.txtKeitai01 = new System.Windows.Forms.TextBox();
            this.Label20 = new System.Windows.Forms.Label();
            this.txtKeitai02 = new System.Windows.Forms.TextBox();
            this.Label21 = new System.Windows.Forms.Label();
            this.txtKeitai03 = new System.Windows.Forms.TextBox();
            this.Label22 = new System.Windows.Forms.Label();
            this.txtCsMail = new System.Windows.Forms.TextBox();
            this.Label23 = new System.Windows.Forms.Label();
            this.txtBikou = new System.Windows.Forms.TextBox();
            this.GroupBoxChk = new System.Windows.Forms.GroupBox();
            this.lblChk01 = new System.Windows.Forms.Label();
            this.cmbChk01 = new System.Windows.Forms.ComboBox();
            this.lblChk02 = new System.Windows.Forms.Label();
            this.cmbChk02 = new System.Windows.Forms.ComboBox();
            this.lblChk03 = new System.Windows.Forms.Label();
            this.cmbChk03 = new System.Windows.Forms.ComboBox();
            this.lblChk04 = new System.Windows.Forms.Label();
            this.cmbChk04 = new System.Windows.Forms.ComboBox();
            this.lblChk05 = new System.Windows.Forms.Label();
            this.cmbChk05 = new System.Windows.Forms.ComboBox();
            this.lblChk06 = new System.Windows.Forms.Label();
            this.cmbChk06 = new System.Windows.Forms.ComboBox();
            this.lblChk07 = new System.Windows.Forms.Label();
            this.cmbChk07 = new System.Windows.Forms.ComboBox();
            this.lblChk08 = new System.Windows.Forms.Label();
            this.cmbChk08 = new System.Windows.Forms.ComboBox();
            this.lblChk09 = new System.Windows.Forms.Label();
            this.cmbChk09 = new System.Windows.Forms.ComboBox();
            this.lblChk10 = new System.Windows.Forms.Label();
            this.cmbChk10 = new System.Windows.Forms.ComboBox();
            this.btnOK = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.GroupBoxBukken.SuspendLayout();
            this.GroupBoxCs.SuspendLayout();
            this.GroupBoxChk.SuspendLayout();
            this.SuspendLayout();
            // 
            // GroupBoxBukken
            // 
            this.GroupBoxBukken.Controls.Add(this.Label1);
            this.GroupBoxBukken.Controls.Add(this.txtBukkenName);
            this.GroupBoxBukken.Controls.Add(this.Label2);
            this.GroupBoxBukken.Controls.Add(this.txtKenZipcode01);
            this.GroupBoxBukken.Controls.Add(this.Label3);
            this.GroupBoxBukken.Controls.Add(this.txtKenZipcode02);
            this.GroupBoxBukken.Controls.Add(this.Label4);
            this.GroupBoxBukken.Controls.Add(this.cmbBoxKenTodouFuken);
            this.GroupBoxBukken.Controls.Add(this.Label5);
            this.GroupBoxBukken.Controls.Add(this.txtKenAddress01);
            this.GroupBoxBukken.Controls.Add(this.Label6);
            this.GroupBoxBukken.Controls.Add(this.txtKenAddress02);
            this.GroupBoxBukken.Location = new System.Drawing.Point(16, 14);
            this.GroupBoxBukken.Margin = new System.Windows.Forms.Padding(4);
            this.GroupBoxBukken.Name = "GroupBoxBukken";
            this.GroupBoxBukken.Padding = new System.Windows.Forms.Padding(4);
            this.GroupBoxBukken.Size = new System.Drawing.Size(470, 196);
            this.GroupBoxBukken.TabIndex = 0;
            this.GroupBoxBukken.TabStop = false;
            this.GroupBoxBukken.Text = "建築地";
            // 
            // Label1
            // 
            this.Label1.AutoSize = true;
            this.Label1.Location = new System.Drawing.Point(16, 32);
            this.Label1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(80, 18);
            this.Label1.TabIndex = 0;
            this.Label1.Text = "物件名";
            // 
            // txtBukkenName
            // 
            this.txtBukkenName.Location = new System.Drawing.Point(110, 28);
            this.txtBukkenName.Margin = new System.Windows.Forms.Padding(4);
            this.txtBukkenName.Name = "txtBukkenName";
            this.txtBukkenName.Size = new System.Drawing.Size(340, 25);
            this.txtBukkenName.TabIndex = 1;
            // 
            // Label2
            // 
            this.Label2.AutoSize = true;
            this.Label2.Location = new System.Drawing.Point(16, 64);
            this.Label2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(80, 18);
            this.Label2.TabIndex = 2;
            this.Label2.Text = "郵便番号";
            // 
            // txtKenZipcode01
            // 
            this.txtKenZipcode01.Location = new System.Drawing.Point(110, 60);
            this.txtKenZipcode01.Margin = new System.Windows.Forms.Padding(4);
            this.txtKenZipcode01.Name = "txtKenZipcode01";
            this.txtKenZipcode01.Size = new System.Drawing.Size(50, 25);
            this.txtKenZipcode01.TabIndex = 3;
            // 
            // Label3
            // 
            this.Label3.AutoSize = true;
            this.Label3.Location = new System.Drawing.Point(164, 64);
            this.Label3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(12, 18);
            this.Label3.TabIndex = 4;
            this.Label3.Text = "-";
            // 
            // txtKenZipcode02
            // 
            this.txtKenZipcode02.Location = new System.Drawing.Point(180, 60);
            this.txtKenZipcode02.Margin = new System.Windows.Forms.Padding(4);
            this.txtKenZipcode02.Name = "txtKenZipcode02";
            this.txtKenZipcode02.Size = new System.Drawing.Size(60, 25);
            this.txtKenZipcode02.TabIndex = 5;
            // 
            // Label4
            // 
            this.Label4.AutoSize = true;
            this.Label4.Location = new System.Drawing.Point(16, 96);
            this.Label4.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(80, 18);
            this.Label4.TabIndex = 6;
            this.Label4.Text = "都道府県";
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
            this.cmbBoxKenTodouFuken.Location = new System.Drawing.Point(110, 92);
            this.cmbBoxKenTodouFuken.Margin = new System.Windows.Forms.Padding(4);
            this.cmbBoxKenTodouFuken.Name = "cmbBoxKenTodouFuken";
            this.cmbBoxKenTodouFuken.Size = new System.Drawing.Size(130, 26);
            this.cmbBoxKenTodouFuken.TabIndex = 7;
            // 
            // Label5
            // 
            this.Label5.AutoSize = true;
            this.Label5.Location = new System.Drawing.Point(16, 128);
            this.Label5.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label5.Name = "Label5";
            this.Label5.Size = new System.Drawing.Size(80, 18);
            this.Label5.TabIndex = 8;
            this.Label5.Text = "住所1";
            // 
            // txtKenAddress01
            // 
            this.txtKenAddress01.Location = new System.Drawing.Point(110, 124);
            this.txtKenAddress01.Margin = new System.Windows.Forms.Padding(4);
            this.txtKenAddress01.Name = "txtKenAddress01";
            this.txtKenAddress01.Size = new System.Drawing.Size(340, 25);
            this.txtKenAddress01.TabIndex = 9;
            // 
            // Label6
            // 
            this.Label6.AutoSize = true;
            this.Label6.Location = new System.Drawing.Point(16, 160);
            this.Label6.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label6.Name = "Label6";
            this.Label6.Size = new System.Drawing.Size(80, 18);
            this.Label6.TabIndex = 10;
            this.Label6.Text = "住所2";
            // 
            // txtKenAddress02
            // 
            this.txtKenAddress02.Location = new System.Drawing.Point(110, 156);
            this.txtKenAddress02.Margin = new System.Windows.Forms.Padding(4);
            this.txtKenAddress02.Name = "txtKenAddress02";
            this.txtKenAddress02.Size = new System.Drawing.Size(340, 25);
            this.txtKenAddress02.TabIndex = 11;
            // 
            // GroupBoxCs
            // 
            this.GroupBoxCs.Controls.Add(this.Label7);
            this.GroupBoxCs.Controls.Add(this.txtCsName);
            this.GroupBoxCs.Controls.Add(this.Label8);
            this.GroupBoxCs.Controls.Add(this.txtCsZipcode01);
            this.GroupBoxCs.Controls.Add(this.Label9);
            this.GroupBoxCs.Controls.Add(this.txtCsZipcode02);
            this.GroupBoxCs.Controls.Add(this.Label10);
            this.GroupBoxCs.Controls.Add(this.cmbBoxCsTodouFuken);
            this.GroupBoxCs.Controls.Add(this.Label11);
            this.GroupBoxCs.Controls.Add(this.txtCsAddress01);
            this.GroupBoxCs.Controls.Add(this.Label12);
            this.GroupBoxCs.Controls.Add(this.txtCsAddress02);
            this.GroupBoxCs.Controls.Add(this.Label13);
            this.GroupBoxCs.Controls.Add(this.txtCsTel01);
            this.GroupBoxCs.Controls.Add(this.Label14);
            this.GroupBoxCs.Controls.Add(this.txtCsTel02);
            this.GroupBoxCs.Controls.Add(this.Label15);
            this.GroupBoxCs.Controls.Add(this.txtCsTel03);
            this.GroupBoxCs.Controls.Add(this.Label16);
            this.GroupBoxCs.Controls.Add(this.txtCsFax01);
            this.GroupBoxCs.Controls.Add(this.Label17);
            this.GroupBoxCs.Controls.Add(this.txtCsFax02);
            this.GroupBoxCs.Controls.Add(this.Label18);
            this.GroupBoxCs.Controls.Add(this.txtCsFax03);
            this.GroupBoxCs.Controls.Add(this.Label19);
            this.GroupBoxCs.Controls.Add(this.txtKeitai01);
            this.GroupBoxCs.Controls.Add(this.Label20);
            this.GroupBoxCs.Controls.Add(this.txtKeitai02);
            this.GroupBoxCs.Controls.Add(this.Label21);
            this.GroupBoxCs.Controls.Add(this.txtKeitai03);
            this.GroupBoxCs.Controls.Add(this.Label22);
            this.GroupBoxCs.Controls.Add(this.txtCsMail);
            this.GroupBoxCs.Controls.Add(this.Label23);
            this.GroupBoxCs.Controls.Add(this.txtBikou);
            this.GroupBoxCs.Location = new System.Drawing.Point(16, 220);
            this.GroupBoxCs.Margin = new System.Windows.Forms.Padding(4);
            this.GroupBoxCs.Name = "GroupBoxCs";
            this.GroupBoxCs.Padding = new System.Windows.Forms.Padding(4);
            this.GroupBoxCs.Size = new System.Drawing.Size(470, 356);
            this.GroupBoxCs.TabIndex = 1;
            this.GroupBoxCs.TabStop = false;
            this.GroupBoxCs.Text = "顧客情報";
            // 
            // Label7
            // 
            this.Label7.AutoSize = true;
            this.Label7.Location = new System.Drawing.Point(16, 32);
            this.Label7.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label7.Name = "Label7";
            this.Label7.Size = new System.Drawing.Size(80, 18);
            this.Label7.TabIndex = 12;
            this.Label7.Text = "顧客名";
            // 
            // txtCsName
            // 
            this.txtCsName.Location = new System.Drawing.Point(110, 28);
            this.txtCsName.Margin = new System.Windows.Forms.Padding(4);
            this.txtCsName.Name = "txtCsName";
            this.txtCsName.Size = new System.Drawing.Size(340, 25);
            this.txtCsName.TabIndex = 13;
            // 
            // Label8
            // 
            this.Label8.AutoSize = true;
            this.Label8.Location = new System.Drawing.Point(16, 64);
            this.Label8.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label8.Name = "Label8";
            this.Label8.Size = new System.Drawing.Size(80, 18);
            this.Label8.TabIndex = 14;
            this.Label8.Text = "郵便番号";
            // 
            // txtCsZipcode01
            // 
            this.txtCsZipcode01.Location = new System.Drawing.Point(110, 60);
            this.txtCsZipcode01.Margin = new System.Windows.Forms.Padding(4);
            this.txtCsZipcode01.Name = "txtCsZipcode01";
            this.txtCsZipcode01.Size = new System.Drawing.Size(50, 25);
            this.txtCsZipcode01.TabIndex = 15;
            // 
            // Label9
            // 
            this.Label9.AutoSize = true;
            this.Label9.Location = new System.Drawing.Point(164, 64);
            this.Label9.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label9.Name = "Label9";
            this.Label9.Size = new System.Drawing.Size(12, 18);
            this.Label9.TabIndex = 16;
            this.Label9.Text = "-";
            // 
            // txtCsZipcode02
            // 
            this.txtCsZipcode02.Location = new System.Drawing.Point(180, 60);
            this.txtCsZipcode02.Margin = new System.Windows.Forms.Padding(4);
            this.txtCsZipcode02.Name = "txtCsZipcode02";
            this.txtCsZipcode02.Size = new System.Drawing.Size(60, 25);
            this.txtCsZipcode02.TabIndex = 17;
            // 
            // Label10
            // 
            this.Label10.AutoSize = true;
            this.Label10.Location = new System.Drawing.Point(16, 96);
            this.Label10.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label10.Name = "Label10";
            this.Label10.Size = new System.Drawing.Size(80, 18);
            this.Label10.TabIndex = 18;
            this.Label10.Text = "都道府県";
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
            this.cmbBoxCsTodouFuken.Location = new System.Drawing.Point(110, 92);
            this.cmbBoxCsTodouFuken.Margin = new System.Windows.Forms.Padding(4);
            this.cmbBoxCsTodouFuken.Name = "cmbBoxCsTodouFuken";
            this.cmbBoxCsTodouFuken.Size = new System.Drawing.Size(130, 26);
            this.cmbBoxCsTodouFuken.TabIndex = 19;
            // 
            // Label11
            // 
            this.Label11.AutoSize = true;
            this.Label11.Location = new System.Drawing.Point(16, 128);
            this.Label11.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label11.Name = "Label11";
            this.Label11.Size = new System.Drawing.Size(80, 18);
            this.Label11.TabIndex = 20;
            this.Label11.Text = "住所1";
            // 
            // txtCsAddress01
            // 
            this.txtCsAddress01.Location = new System.Drawing.Point(110, 124);
            this.txtCsAddress01.Margin = new System.Windows.Forms.Padding(4);
            this.txtCsAddress01.Name = "txtCsAddress01";
            this.txtCsAddress01.Size = new System.Drawing.Size(340, 25);
            this.txtCsAddress01.TabIndex = 21;
            // 
            // Label12
            // 
            this.Label12.AutoSize = true;
            this.Label12.Location = new System.Drawing.Point(16, 160);
            this.Label12.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label12.Name = "Label12";
            this.Label12.Size = new System.Drawing.Size(80, 18);
            this.Label12.TabIndex = 22;
            this.Label12.Text = "住所2";
            // 
            // txtCsAddress02
            // 
            this.txtCsAddress02.Location = new System.Drawing.Point(110, 156);
            this.txtCsAddress02.Margin = new System.Windows.Forms.Padding(4);
            this.txtCsAddress02.Name = "txtCsAddress02";
            this.txtCsAddress02.Size = new System.Drawing.Size(340, 25);
            this.txtCsAddress02.TabIndex = 23;
            // 
            // Label13
            // 
            this.Label13.AutoSize = true;
            this.Label13.Location = new System.Drawing.Point(16, 192);
            this.Label13.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label13.Name = "Label13";
            this.Label13.Size = new System.Drawing.Size(80, 18);
            this.Label13.TabIndex = 24;
            this.Label13.Text = "電話番号";
            // 
            // txtCsTel01
            // 
            this.txtCsTel01.Location = new System.Drawing.Point(110, 188);
            this.txtCsTel01.Margin = new System.Windows.Forms.Padding(4);
            this.txtCsTel01.Name = "txtCsTel01";
            this.txtCsTel01.Size = new System.Drawing.Size(60, 25);
            this.txtCsTel01.TabIndex = 25;
            // 
            // Label14
            // 
            this.Label14.AutoSize = true;
            this.Label14.Location = new System.Drawing.Point(174, 192);
            this.Label14.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label14.Name = "Label14";
            this.Label14.Size = new System.Drawing.Size(12, 18);
            this.Label14.TabIndex = 26;
            this.Label14.Text = "-";
            // 
            // txtCsTel02
            // 
            this.txtCsTel02.Location = new System.Drawing.Point(190, 188);
            this.txtCsTel02.Margin = new System.Windows.Forms.Padding(4);
            this.txtCsTel02.Name = "txtCsTel02";
            this.txtCsTel02.Size = new System.Drawing.Size(60, 25);
            this.txtCsTel02.TabIndex = 27;
            // 
            // Label15
            // 
            this.Label15.AutoSize = true;
            this.Label15.Location = new System.Drawing.Point(254, 192);
            this.Label15.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label15.Name = "Label15";
            this.Label15.Size = new System.Drawing.Size(12, 18);
            this.Label15.TabIndex = 28;
            this.Label15.Text = "-";
            // 
            // txtCsTel03
            // 
            this.txtCsTel03.Location = new System.Drawing.Point(270, 188);
            this.txtCsTel03.Margin = new System.Windows.Forms.Padding(4);
            this.txtCsTel03.Name = "txtCsTel03";
            this.txtCsTel03.Size = new System.Drawing.Size(60, 25);
            this.txtCsTel03.TabIndex = 29;
            // 
            // Label16
            // 
            this.Label16.AutoSize = true;
            this.Label16.Location = new System.Drawing.Point(16, 224);
            this.Label16.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label16.Name = "Label16";
            this.Label16.Size = new System.Drawing.Size(80, 18);
            this.Label16.TabIndex = 30;
            this.Label16.Text = "FAX番号";
            // 
            // txtCsFax01
            // 
            this.txtCsFax01.Location = new System.Drawing.Point(110, 220);
            this.txtCsFax01.Margin = new System.Windows.Forms.Padding(4);
            this.txtCsFax01.Name = "txtCsFax01";
            this.txtCsFax01.Size = new System.Drawing.Size(60, 25);
            this.txtCsFax01.TabIndex = 31;
            // 
            // Label17
            // 
            this.Label17.AutoSize = true;
            this.Label17.Location = new System.Drawing.Point(174, 224);
            this.Label17.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label17.Name = "Label17";
            this.Label17.Size = new System.Drawing.Size(12, 18);
            this.Label17.TabIndex = 32;
            this.Label17.Text = "-";
            // 
            // txtCsFax02
            // 
            this.txtCsFax02.Location = new System.Drawing.Point(190, 220);
            this.txtCsFax02.Margin = new System.Windows.Forms.Padding(4);
            this.txtCsFax02.Name = "txtCsFax02";
            this.txtCsFax02.Size = new System.Drawing.Size(60, 25);
            this.txtCsFax02.TabIndex = 33;
            // 
            // Label18
            // 
            this.Label18.AutoSize = true;
            this.Label18.Location = new System.Drawing.Point(254, 224);
            this.Label18.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label18.Name = "Label18";
            this.Label18.Size = new System.Drawing.Size(12, 18);
            this.Label18.TabIndex = 34;
            this.Label18.Text = "-";
            // 
            // txtCsFax03
            // 
            this.txtCsFax03.Location = new System.Drawing.Point(270, 220);
            this.txtCsFax03.Margin = new System.Windows.Forms.Padding(4);
            this.txtCsFax03.Name = "txtCsFax03";
            this.txtCsFax03.Size = new System.Drawing.Size(60, 25);
            this.txtCsFax03.TabIndex = 35;
            // 
            // Label19
            // 
            this.Label19.AutoSize = true;
            this.Label19.Location = new System.Drawing.Point(16, 256);
            this.Label19.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label19.Name = "Label19";
            this.Label19.Size = new System.Drawing.Size(80, 18);
            this.Label19.TabIndex = 36;
            this.Label19.Text = "携帯番号";
            // 
            // txtKeitai01
            // 
            this.txtKeitai01.Location = new System.Drawing.Point(110, 252);
            this.txtKeitai01.Margin = new System.Windows.Forms.Padding(4);
            this.txtKeitai01.Name = "txtKeitai01";
            this.txtKeitai01.Size = new System.Drawing.Size(60, 25);
            this.txtKeitai01.TabIndex = 37;
            // 
            // Label20
            // 
            this.Label20.AutoSize = true;
            this.Label20.Location = new System.Drawing.Point(174, 256);
            this.Label20.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label20.Name = "Label20";
            this.Label20.Size = new System.Drawing.Size(12, 18);
            this.Label20.TabIndex = 38;
            this.Label20.Text = "-";
            // 
            // txtKeitai02
            // 
            this.txtKeitai02.Location = new System.Drawing.Point(190, 252);
            this.txtKeitai02.Margin = new System.Windows.Forms.Padding(4);
            this.txtKeitai02.Name = "txtKeitai02";
            this.txtKeitai02.Size = new System.Drawing.Size(60, 25);
            this.txtKeitai02.TabIndex = 39;
            // 
            // Label21
            // 
            this.Label21.AutoSize = true;
            this.Label21.Location = new System.Drawing.Point(254, 256);
            this.Label21.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label21.Name = "Label21";
            this.Label21.Size = new System.Drawing.Size(12, 18);
            this.Label21.TabIndex = 40;
            this.Label21.Text = "-";
            // 
            // txtKeitai03
            // 
            this.txtKeitai03.Location = new System.Drawing.Point(270, 252);
            this.txtKeitai03.Margin = new System.Windows.Forms.Padding(4);
            this.txtKeitai03.Name = "txtKeitai03";
            this.txtKeitai03.Size = new System.Drawing.Size(60, 25);
            this.txtKeitai03.TabIndex = 41;
            // 
            // Label22
            // 
            this.Label22.AutoSize = true;
            this.Label22.Location = new System.Drawing.Point(16, 288);
            this.Label22.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label22.Name = "Label22";
            this.Label22.Size = new System.Drawing.Size(80, 18);
            this.Label22.TabIndex = 42;
            this.Label22.Text = "Mail";
            // 
            // txtCsMail
            // 
            this.txtCsMail.Location = new System.Drawing.Point(110, 284);
            this.txtCsMail.Margin = new System.Windows.Forms.Padding(4);
            this.txtCsMail.Name = "txtCsMail";
            this.txtCsMail.Size = new System.Drawing.Size(340, 25);
            this.txtCsMail.TabIndex = 43;
            // 
            // Label23
            // 
            this.Label23.AutoSize = true;
            this.Label23.Location = new System.Drawing.Point(16, 320);
            this.Label23.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label23.Name = "Label23";
            this.Label23.Size = new System.Drawing.Size(80, 18);
            this.Label23.TabIndex = 44;
            this.Label23.Text = "備考";
            // 
            // txtBikou
            // 
            this.txtBikou.Location = new System.Drawing.Point(110, 316);
            this.txtBikou.Margin = new System.Windows.Forms.Padding(4);
            this.txtBikou.Name = "txtBikou";
            this.txtBikou.Size = new System.Drawing.Size(340, 25);
            this.txtBikou.TabIndex = 45;
            // 
            // GroupBoxChk
            // 
            this.GroupBoxChk.Controls.Add(this.lblChk01);
            this.GroupBoxChk.Controls.Add(this.cmbChk01);
            this.GroupBoxChk.Controls.Add(this.lblChk02);
            this.GroupBoxChk.Controls.Add(this.cmbChk02);
            this.GroupBoxChk.Controls.Add(this.lblChk03);
            this.GroupBoxChk.Controls.Add(this.cmbChk03);
            this.GroupBoxChk.Controls.Add(this.lblChk04);
            this.GroupBoxChk.Controls.Add(this.cmbChk04);
            this.GroupBoxChk.Controls.Add(this.lblChk05);
            this.GroupBoxChk.Controls.Add(this.cmbChk05);
            this.GroupBoxChk.Controls.Add(this.lblChk06);
            this.GroupBoxChk.Controls.Add(this.cmbChk06);
            this.GroupBoxChk.Controls.Add(this.lblChk07);
            this.GroupBoxChk.Controls.Add(this.cmbChk07);
            this.GroupBoxChk.Controls.Add(this.lblChk08);
            this.GroupBoxChk.Controls.Add(this.cmbChk08);
            this.GroupBoxChk.Controls.Add(this.lblChk09);
            this.GroupBoxChk.Controls.Add(this.cmbChk09);
            this.GroupBoxChk.Controls.Add(this.lblChk10);
            this.GroupBoxChk.Controls.Add(this.cmbChk10);
            this.GroupBoxChk.Location = new System.Drawing.Point(500, 14);
            this.GroupBoxChk.Margin = new System.Windows.Forms.Padding(4);
            this.GroupBoxChk.Name = "GroupBoxChk";
            this.GroupBoxChk.Padding = new System.Windows.Forms.Padding(4);
            this.GroupBoxChk.Size = new System.Drawing.Size(330, 382);
            this.GroupBoxChk.TabIndex = 2;
            this.GroupBoxChk.TabStop = false;
            this.GroupBoxChk.Text = "チェック項目";
            // 
            // lblChk01
            // 
            this.lblChk01.AutoEllipsis = true;
            this.lblChk01.Location = new System.Drawing.Point(16, 32);
            this.lblChk01.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblChk01.Name = "lblChk01";
            this.lblChk01.Size = new System.Drawing.Size(150, 18);
            this.lblChk01.TabIndex = 46;
            this.lblChk01.Text = "フリー項目01";
            // 
            // cmbChk01
            // 
            this.cmbChk01.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbChk01.FormattingEnabled = true;
            this.cmbChk01.Items.AddRange(new object[] {
            "指定なし",
            "チェックあり",
            "チェックなし"});
            this.cmbChk01.Location = new System.Drawing.Point(172, 28);
            this.cmbChk01.Margin = new System.Windows.Forms.Padding(4);
            this.cmbChk01.Name = "cmbChk01";
            this.cmbChk01.Size = new System.Drawing.Size(140, 26);
            this.cmbChk01.TabIndex = 47;
            // 
            // lblChk02
            // 
            this.lblChk02.AutoEllipsis = true;
            this.lblChk02.Location = new System.Drawing.Point(16, 66);
            this.lblChk02.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblChk02.Name = "lblChk02";
            this.lblChk02.Size = new System.Drawing.Size(150, 18);
            this.lblChk02.TabIndex = 48;
            this.lblChk02.Text = "フリー項目02";
            // 
            // cmbChk02
            // 
            this.cmbChk02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbChk02.FormattingEnabled = true;
            this.cmbChk02.Items.AddRange(new object[] {
            "指定なし",
            "チェックあり",
            "チェックなし"});
            this.cmbChk02.Location = new System.Drawing.Point(172, 62);
            this.cmbChk02.Margin = new System.Windows.Forms.Padding(4);
            this.cmbChk02.Name = "cmbChk02";
            this.cmbChk02.Size = new System.Drawing.Size(140, 26);
            this.cmbChk02.TabIndex = 49;
            // 
            // lblChk03
            // 
            this.lblChk03.AutoEllipsis = true;
            this.lblChk03.Location = new System.Drawing.Point(16, 100);
            this.lblChk03.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblChk03.Name = "lblChk03";
            this.lblChk03.Size = new System.Drawing.Size(150, 18);
            this.lblChk03.TabIndex = 50;
            this.lblChk03.Text = "フリー項目03";
            // 
            // cmbChk03
            // 
            this.cmbChk03.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbChk03.FormattingEnabled = true;
            this.cmbChk03.Items.AddRange(new object[] {
            "指定なし",
            "チェックあり",
            "チェックなし"});
            this.cmbChk03.Location = new System.Drawing.Point(172, 96);
            this.cmbChk03.Margin = new System.Windows.Forms.Padding(4);
            this.cmbChk03.Name = "cmbChk03";
            this.cmbChk03.Size = new System.Drawing.Size(140, 26);
            this.cmbChk03.TabIndex = 51;
            // 
            // lblChk04
            // 
            this.lblChk04.AutoEllipsis = true;
            this.lblChk04.Location = new System.Drawing.Point(16, 134);
            this.lblChk04.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblChk04.Name = "lblChk04";
            this.lblChk04.Size = new System.Drawing.Size(150, 18);
            this.lblChk04.TabIndex = 52;
            this.lblChk04.Text = "フリー項目04";
            // 
            // cmbChk04
            // 
            this.cmbChk04.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbChk04.FormattingEnabled = true;
            this.cmbChk04.Items.AddRange(new object[] {
            "指定なし",
            "チェックあり",
            "チェックなし"});
            this.cmbChk04.Location = new System.Drawing.Point(172, 130);
            this.cmbChk04.Margin = new System.Windows.Forms.Padding(4);
            this.cmbChk04.Name = "cmbChk04";
            this.cmbChk04.Size = new System.Drawing.Size(140, 26);
            this.cmbChk04.TabIndex = 53;
            // 
            // lblChk05
            // 
            this.lblChk05.AutoEllipsis = true;
            this.lblChk05.Location = new System.Drawing.Point(16, 168);
            this.lblChk05.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblChk05.Name = "lblChk05";
            this.lblChk05.Size = new System.Drawing.Size(150, 18);
            this.lblChk05.TabIndex = 54;
            this.lblChk05.Text = "フリー項目05";
            // 
            // cmbChk05
            // 
            this.cmbChk05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbChk05.FormattingEnabled = true;
            this.cmbChk05.Items.AddRange(new object[] {
            "指定なし",
            "チェックあり",
            "チェックなし"});
            this.cmbChk05.Location = new System.Drawing.Point(172, 164);
            this.cmbChk05.Margin = new System.Windows.Forms.Padding(4);
            this.cmbChk05.Name = "cmbChk05";
            this.cmbChk05.Size = new System.Drawing.Size(140, 26);
            this.cmbChk05.TabIndex = 55;
            // 
            // lblChk06
            // 
            this.lblChk06.AutoEllipsis = true;
            this.lblChk06.Location = new System.Drawing.Point(16, 202);
            this.lblChk06.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblChk06.Name = "lblChk06";
            this.lblChk06.Size = new System.Drawing.Size(150, 18);
            this.lblChk06.TabIndex = 56;
            this.lblChk06.Text = "フリー項目06";
            // 
            // cmbChk06
            // 
            this.cmbChk06.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbChk06.FormattingEnabled = true;
            this.cmbChk06.Items.AddRange(new object[] {
            "指定なし",
            "チェックあり",
            "チェックなし"});
            this.cmbChk06.Location = new System.Drawing.Point(172, 198);
            this.cmbChk06.Margin = new System.Windows.Forms.Padding(4);
            this.cmbChk06.Name = "cmbChk06";
            this.cmbChk06.Size = new System.Drawing.Size(140, 26);
            this.cmbChk06.TabIndex = 57;
            // 
            // lblChk07
            // 
            this.lblChk07.AutoEllipsis = true;
            this.lblChk07.Location = new System.Drawing.Point(16, 236);
            this.lblChk07.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblChk07.Name = "lblChk07";
            this.lblChk07.Size = new System.Drawing.Size(150, 18);
            this.lblChk07.TabIndex = 58;
            this.lblChk07.Text = "フリー項目07";
            // 
            // cmbChk07
            // 
            this.cmbChk07.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbChk07.FormattingEnabled = true;
            this.cmbChk07.Items.AddRange(new object[] {
            "指定なし",
            "チェックあり",
            "チェックなし"});
            this.cmbChk07.Location = new System.Drawing.Point(172, 232);
            this.cmbChk07.Margin = new System.Windows.Forms.Padding(4);
            this.cmbChk07.Name = "cmbChk07";
            this.cmbChk07.Size = new System.Drawing.Size(140, 26);
            this.cmbChk07.TabIndex = 59;
            // 
            // lblChk08
            // 
            this.lblChk08.AutoEllipsis = true;
            this.lblChk08.Location = new System.Drawing.Point(16, 270);
            this.lblChk08.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblChk08.Name = "lblChk08";
            this.lblChk08.Size = new System.Drawing.Size(150, 18);
            this.lblChk08.TabIndex = 60;
            this.lblChk08.Text = "フリー項目08";
            // 
            // cmbChk08
            // 
            this.cmbChk08.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbChk08.FormattingEnabled = true;
            this.cmbChk08.Items.AddRange(new object[] {
            "指定なし",
            "チェックあり",
            "チェックなし"});
            this.cmbChk08.Location = new System.Drawing.Point(172, 266);
            this.cmbChk08.Margin = new System.Windows.Forms.Padding(4);
            this.cmbChk08.Name = "cmbChk08";
            this.cmbChk08.Size = new System.Drawing.Size(140, 26);
            this.cmbChk08.TabIndex = 61;
            // 
            // lblChk09
            // 
            this.lblChk09.AutoEllipsis = true;
            this.lblChk09.Location = new System.Drawing.Point(16, 304);
            this.lblChk09.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblChk09.Name = "lblChk09";
            this.lblChk09.Size = new System.Drawing.Size(150, 18);
            this.lblChk09.TabIndex = 62;
            this.lblChk09.Text = "フリー項目09";
            // 
            // cmbChk09
            // 
            this.cmbChk09.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbChk09.FormattingEnabled = true;
            this.cmbChk09.Items.AddRange(new object[] {
            "指定なし",
            "チェックあり",
            "チェックなし"});
            this.cmbChk09.Location = new System.Drawing.Point(172, 300);
            this.cmbChk09.Margin = new System.Windows.Forms.Padding(4);
            this.cmbChk09.Name = "cmbChk09";
            this.cmbChk09.Size = new System.Drawing.Size(140, 26);
            this.cmbChk09.TabIndex = 63;
            // 
            // lblChk10
            // 
            this.lblChk10.AutoEllipsis = true;
            this.lblChk10.Location = new System.Drawing.Point(16, 338);
            this.lblChk10.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblChk10.Name = "lblChk10";
            this.lblChk10.Size = new System.Drawing.Size(150, 18);
            this.lblChk10.TabIndex = 64;
            this.lblChk10.Text = "フリー項目10";
            // 
            // cmbChk10
            // 
            this.cmbChk10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbChk10.FormattingEnabled = true;
            this.cmbChk10.Items.AddRange(new object[] {
            "指定なし",
            "チェックあり",
            "チェックなし"});
            this.cmbChk10.Location = new System.Drawing.Point(172, 334);
            this.cmbChk10.Margin = new System.Windows.Forms.Padding(4);
            this.cmbChk10.Name = "cmbChk10";
            this.cmbChk10.Size = new System.Drawing.Size(140, 26);
            this.cmbChk10.TabIndex = 65;
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(566, 547);
            this.btnOK.Margin = new System.Windows.Forms.Padding(4);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(124, 29);
            this.btnOK.TabIndex = 3;
            this.btnOK.Text = "OK";
            this.btnOK.UseVisualStyleBackColor = true;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(706, 547);
            this.btnCancel.Margin = new System.Windows.Forms.Padding(4);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(124, 29);
            this.btnCancel.TabIndex = 4;
            this.btnCancel.Text = "キャンセル";
            this.btnCancel.UseVisualStyleBackColor = true;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // FormSearchInfoInput
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(7F, 18F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(846, 592);
            this.Controls.Add(this.GroupBoxBukken);
            this.Controls.Add(this.GroupBoxCs);
            this.Controls.Add(this.GroupBoxChk);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.btnCancel);
            this.Font = new System.Drawing.Font("メイリオ", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FormSearchInfoInput";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "物件情報を指定";
            this.Load += new System.EventHandler(this.FormSearchInfoInput_Load);
            this.GroupBoxBukken.ResumeLayout(false);
            this.GroupBoxBukken.PerformLayout();
            this.GroupBoxCs.ResumeLayout(false);
            this.GroupBoxCs.PerformLayout();
            this.GroupBoxChk.ResumeLayout(false);
            this.GroupBoxChk.PerformLayout();
            this.ResumeLayout(false);

        }

        internal System.Windows.Forms.GroupBox GroupBoxBukken;
        internal System.Windows.Forms.Label Label1;
        internal System.Windows.Forms.TextBox txtBukkenName;
        internal System.Windows.Forms.Label Label2;
        internal System.Windows.Forms.TextBox txtKenZipcode01;
        internal System.Windows.Forms.Label Label3;
        internal System.Windows.Forms.TextBox txtKenZipcode02;
        internal System.Windows.Forms.Label Label4;
        internal System.Windows.Forms.ComboBox cmbBoxKenTodouFuken;
        internal System.Windows.Forms.Label Label5;
        internal System.Windows.Forms.TextBox txtKenAddress01;
        internal System.Windows.Forms.Label Label6;
        internal System.Windows.Forms.TextBox txtKenAddress02;
        internal System.Windows.Forms.GroupBox GroupBoxCs;
        internal System.Windows.Forms.Label Label7;
        internal System.Windows.Forms.TextBox txtCsName;
        internal System.Windows.Forms.Label Label8;
        internal System.Windows.Forms.TextBox txtCsZipcode01;
        internal System.Windows.Forms.Label Label9;
        internal System.Windows.Forms.TextBox txtCsZipcode02;
        internal System.Windows.Forms.Label Label10;
        internal System.Windows.Forms.ComboBox cmbBoxCsTodouFuken;
        internal System.Windows.Forms.Label Label11;
        internal System.Windows.Forms.TextBox txtCsAddress01;
        internal System.Windows.Forms.Label Label12;
        internal System.Windows.Forms.TextBox txtCsAddress02;
        internal System.Windows.Forms.Label Label13;
        internal System.Windows.Forms.TextBox txtCsTel01;
        internal System.Windows.Forms.Label Label14;
        internal System.Windows.Forms.TextBox txtCsTel02;
        internal System.Windows.Forms.Label Label15;
        internal System.Windows.Forms.TextBox txtCsTel03;
        internal System.Windows.Forms.Label Label16;
        internal System.Windows.Forms.TextBox txtCsFax01;
        internal System.Windows.Forms.Label Label17;
        internal System.Windows.Forms.TextBox txtCsFax02;
        internal System.Windows.Forms.Label Label18;
        internal System.Windows.Forms.TextBox txtCsFax03;
        internal System.Windows.Forms.Label Label19;
        internal System.Windows.Forms.TextBox txtKeitai01;
        internal System.Windows.Forms.Label Label20;
        internal System.Windows.Forms.TextBox txtKeitai02;
        internal System.Windows.Forms.Label Label21;
        internal System.Windows.Forms.TextBox txtKeitai03;
        internal System.Windows.Forms.Label Label22;
        internal System.Windows.Forms.TextBox txtCsMail;
        internal System.Windows.Forms.Label Label23;
        internal System.Windows.Forms.TextBox txtBikou;
        internal System.Windows.Forms.GroupBox GroupBoxChk;
        internal System.Windows.Forms.Label lblChk01;
        internal System.Windows.Forms.ComboBox cmbChk01;
        internal System.Windows.Forms.Label lblChk02;
        internal System.Windows.Forms.ComboBox cmbChk02;
        internal System.Windows.Forms.Label lblChk03;
        internal System.Windows.Forms.ComboBox cmbChk03;
        internal System.Windows.Forms.Label lblChk04;
        internal System.Windows.Forms.ComboBox cmbChk04;
        internal System.Windows.Forms.Label lblChk05;
        internal System.Windows.Forms.ComboBox cmbChk05;
        internal System.Windows.Forms.Label lblChk06;
        internal System.Windows.Forms.ComboBox cmbChk06;
        internal System.Windows.Forms.Label lblChk07;
        internal System.Windows.Forms.ComboBox cmbChk07;
        internal System.Windows.Forms.Label lblChk08;
        internal System.Windows.Forms.ComboBox cmbChk08;
        internal System.Windows.Forms.Label lblChk09;
        internal System.Windows.Forms.ComboBox cmbChk09;
        internal System.Windows.Forms.Label lblChk10;
        internal System.Windows.Forms.ComboBox cmbChk10;
        internal System.Windows.Forms.Button btnOK;
        internal System.Windows.Forms.Button btnCancel;
    }
}

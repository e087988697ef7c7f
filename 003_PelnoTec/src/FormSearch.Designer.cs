namespace PelnoTec
{
    partial class FormSearch
    {
        /// <summary>
        /// 必要なデザイナー変数です。
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// 使用中のリソースをすべてクリーンアップします。
        /// </summary>
        /// <param name="disposing">マネージド リソースが破棄される場合 true、破棄されない場合は false です。</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows フォーム デザイナーで生成されたコード

        /// <summary>
        /// デザイナー サポートに必要なメソッドです。このメソッドの内容を
        /// コード エディターで変更しないでください。
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.ComboBoxSearchPath = new System.Windows.Forms.ComboBox();
            this.Label4 = new System.Windows.Forms.Label();
            this.TextBoxSearchPath = new System.Windows.Forms.TextBox();
            this.ButtonSearch = new System.Windows.Forms.Button();
            this.ListViewSearchResult = new System.Windows.Forms.ListView();
            this.imageList = new System.Windows.Forms.ImageList(this.components);
            this.RadioButton_F = new System.Windows.Forms.RadioButton();
            this.RadioButton_D = new System.Windows.Forms.RadioButton();
            this.RadioButton_DorF = new System.Windows.Forms.RadioButton();
            this.TextBoxName = new System.Windows.Forms.TextBox();
            this.CheckBoxDate = new System.Windows.Forms.CheckBox();
            this.DateTimePicker02 = new System.Windows.Forms.DateTimePicker();
            this.DateTimePicker01 = new System.Windows.Forms.DateTimePicker();
            this.Label3 = new System.Windows.Forms.Label();
            this.statusStrip = new System.Windows.Forms.StatusStrip();
            this.toolStripStatusLabel = new System.Windows.Forms.ToolStripStatusLabel();
            this.toolStripProgressBar = new System.Windows.Forms.ToolStripProgressBar();
            this.ButtonClose = new System.Windows.Forms.Button();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.backgroundWorker = new System.ComponentModel.BackgroundWorker();
            this.button_info = new System.Windows.Forms.Button();
            this.RadioButton_i = new System.Windows.Forms.RadioButton();
            this.statusStrip.SuspendLayout();
            this.SuspendLayout();
            // 
            // ComboBoxSearchPath
            // 
            this.ComboBoxSearchPath.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.ComboBoxSearchPath.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxSearchPath.FormattingEnabled = true;
            this.ComboBoxSearchPath.Location = new System.Drawing.Point(13, 48);
            this.ComboBoxSearchPath.Margin = new System.Windows.Forms.Padding(4);
            this.ComboBoxSearchPath.Name = "ComboBoxSearchPath";
            this.ComboBoxSearchPath.Size = new System.Drawing.Size(776, 26);
            this.ComboBoxSearchPath.TabIndex = 32;
            // 
            // Label4
            // 
            this.Label4.AutoSize = true;
            this.Label4.Location = new System.Drawing.Point(13, 21);
            this.Label4.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(128, 18);
            this.Label4.TabIndex = 31;
            this.Label4.Text = "次のフォルダから検索";
            // 
            // TextBoxSearchPath
            // 
            this.TextBoxSearchPath.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.TextBoxSearchPath.Location = new System.Drawing.Point(379, 14);
            this.TextBoxSearchPath.Margin = new System.Windows.Forms.Padding(4);
            this.TextBoxSearchPath.Name = "TextBoxSearchPath";
            this.TextBoxSearchPath.ReadOnly = true;
            this.TextBoxSearchPath.Size = new System.Drawing.Size(410, 25);
            this.TextBoxSearchPath.TabIndex = 33;
            this.TextBoxSearchPath.TabStop = false;
            this.TextBoxSearchPath.Visible = false;
            // 
            // ButtonSearch
            // 
            this.ButtonSearch.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.ButtonSearch.Location = new System.Drawing.Point(264, 216);
            this.ButtonSearch.Name = "ButtonSearch";
            this.ButtonSearch.Size = new System.Drawing.Size(284, 34);
            this.ButtonSearch.TabIndex = 34;
            this.ButtonSearch.Text = "この条件で検索";
            this.ButtonSearch.UseVisualStyleBackColor = true;
            this.ButtonSearch.Click += new System.EventHandler(this.ButtonSearch_Click);
            // 
            // ListViewSearchResult
            // 
            this.ListViewSearchResult.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.ListViewSearchResult.Font = new System.Drawing.Font("メイリオ", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.ListViewSearchResult.FullRowSelect = true;
            this.ListViewSearchResult.GridLines = true;
            this.ListViewSearchResult.Location = new System.Drawing.Point(17, 269);
            this.ListViewSearchResult.Margin = new System.Windows.Forms.Padding(4);
            this.ListViewSearchResult.MultiSelect = false;
            this.ListViewSearchResult.Name = "ListViewSearchResult";
            this.ListViewSearchResult.Size = new System.Drawing.Size(783, 371);
            this.ListViewSearchResult.TabIndex = 35;
            this.ListViewSearchResult.UseCompatibleStateImageBehavior = false;
            this.ListViewSearchResult.View = System.Windows.Forms.View.Details;
            this.ListViewSearchResult.DoubleClick += new System.EventHandler(this.ListViewSearchResult_DoubleClick);
            // 
            // imageList
            // 
            this.imageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit;
            this.imageList.ImageSize = new System.Drawing.Size(16, 16);
            this.imageList.TransparentColor = System.Drawing.Color.Transparent;
            // 
            // RadioButton_F
            // 
            this.RadioButton_F.AutoSize = true;
            this.RadioButton_F.Location = new System.Drawing.Point(196, 91);
            this.RadioButton_F.Margin = new System.Windows.Forms.Padding(4);
            this.RadioButton_F.Name = "RadioButton_F";
            this.RadioButton_F.Size = new System.Drawing.Size(98, 22);
            this.RadioButton_F.TabIndex = 38;
            this.RadioButton_F.Text = "ファイルのみ";
            this.RadioButton_F.UseVisualStyleBackColor = true;
            // 
            // RadioButton_D
            // 
            this.RadioButton_D.AutoSize = true;
            this.RadioButton_D.Location = new System.Drawing.Point(340, 91);
            this.RadioButton_D.Margin = new System.Windows.Forms.Padding(4);
            this.RadioButton_D.Name = "RadioButton_D";
            this.RadioButton_D.Size = new System.Drawing.Size(98, 22);
            this.RadioButton_D.TabIndex = 37;
            this.RadioButton_D.Text = "フォルダのみ";
            this.RadioButton_D.UseVisualStyleBackColor = true;
            // 
            // RadioButton_DorF
            // 
            this.RadioButton_DorF.AutoSize = true;
            this.RadioButton_DorF.Checked = true;
            this.RadioButton_DorF.Location = new System.Drawing.Point(17, 91);
            this.RadioButton_DorF.Margin = new System.Windows.Forms.Padding(4);
            this.RadioButton_DorF.Name = "RadioButton_DorF";
            this.RadioButton_DorF.Size = new System.Drawing.Size(134, 22);
            this.RadioButton_DorF.TabIndex = 36;
            this.RadioButton_DorF.TabStop = true;
            this.RadioButton_DorF.Text = "ファイルとフォルダ";
            this.RadioButton_DorF.UseVisualStyleBackColor = true;
            // 
            // TextBoxName
            // 
            this.TextBoxName.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.TextBoxName.Location = new System.Drawing.Point(13, 133);
            this.TextBoxName.Margin = new System.Windows.Forms.Padding(4);
            this.TextBoxName.Name = "TextBoxName";
            this.TextBoxName.Size = new System.Drawing.Size(519, 25);
            this.TextBoxName.TabIndex = 39;
            this.TextBoxName.Enter += new System.EventHandler(this.TextBoxName_Enter);
            this.TextBoxName.Leave += new System.EventHandler(this.TextBoxName_Leave);
            // 
            // CheckBoxDate
            // 
            this.CheckBoxDate.AutoSize = true;
            this.CheckBoxDate.Location = new System.Drawing.Point(17, 177);
            this.CheckBoxDate.Margin = new System.Windows.Forms.Padding(4);
            this.CheckBoxDate.Name = "CheckBoxDate";
            this.CheckBoxDate.Size = new System.Drawing.Size(75, 22);
            this.CheckBoxDate.TabIndex = 42;
            this.CheckBoxDate.Text = "日付指定";
            this.CheckBoxDate.UseVisualStyleBackColor = true;
            this.CheckBoxDate.CheckedChanged += new System.EventHandler(this.CheckBoxDate_CheckedChanged);
            // 
            // DateTimePicker02
            // 
            this.DateTimePicker02.Location = new System.Drawing.Point(353, 175);
            this.DateTimePicker02.Margin = new System.Windows.Forms.Padding(4);
            this.DateTimePicker02.Name = "DateTimePicker02";
            this.DateTimePicker02.Size = new System.Drawing.Size(179, 25);
            this.DateTimePicker02.TabIndex = 41;
            // 
            // DateTimePicker01
            // 
            this.DateTimePicker01.Location = new System.Drawing.Point(128, 175);
            this.DateTimePicker01.Margin = new System.Windows.Forms.Padding(4);
            this.DateTimePicker01.Name = "DateTimePicker01";
            this.DateTimePicker01.Size = new System.Drawing.Size(179, 25);
            this.DateTimePicker01.TabIndex = 40;
            // 
            // Label3
            // 
            this.Label3.AutoSize = true;
            this.Label3.Location = new System.Drawing.Point(317, 178);
            this.Label3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(20, 18);
            this.Label3.TabIndex = 43;
            this.Label3.Text = "～";
            // 
            // statusStrip
            // 
            this.statusStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripStatusLabel,
            this.toolStripProgressBar});
            this.statusStrip.Location = new System.Drawing.Point(0, 646);
            this.statusStrip.Name = "statusStrip";
            this.statusStrip.Size = new System.Drawing.Size(813, 22);
            this.statusStrip.TabIndex = 44;
            this.statusStrip.Text = "statusStrip";
            // 
            // toolStripStatusLabel
            // 
            this.toolStripStatusLabel.Name = "toolStripStatusLabel";
            this.toolStripStatusLabel.Size = new System.Drawing.Size(64, 17);
            this.toolStripStatusLabel.Text = "検索を実行";
            // 
            // toolStripProgressBar
            // 
            this.toolStripProgressBar.Font = new System.Drawing.Font("メイリオ", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.toolStripProgressBar.Name = "toolStripProgressBar";
            this.toolStripProgressBar.Size = new System.Drawing.Size(300, 18);
            this.toolStripProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee;
            this.toolStripProgressBar.Visible = false;
            // 
            // ButtonClose
            // 
            this.ButtonClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.ButtonClose.Location = new System.Drawing.Point(615, 215);
            this.ButtonClose.Margin = new System.Windows.Forms.Padding(4);
            this.ButtonClose.Name = "ButtonClose";
            this.ButtonClose.Size = new System.Drawing.Size(185, 34);
            this.ButtonClose.TabIndex = 45;
            this.ButtonClose.Text = "閉じる";
            this.ButtonClose.UseVisualStyleBackColor = true;
            this.ButtonClose.Click += new System.EventHandler(this.ButtonClose_Click);
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.Location = new System.Drawing.Point(615, 134);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(186, 34);
            this.buttonCancel.TabIndex = 46;
            this.buttonCancel.Text = "キャンセル";
            this.buttonCancel.UseVisualStyleBackColor = true;
            this.buttonCancel.Visible = false;
            this.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
            // 
            // backgroundWorker
            // 
            this.backgroundWorker.DoWork += new System.ComponentModel.DoWorkEventHandler(this.backgroundWorker_DoWork);
            this.backgroundWorker.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.backgroundWorker_RunWorkerCompleted);
            // 
            // button_info
            // 
            this.button_info.Location = new System.Drawing.Point(667, 85);
            this.button_info.Margin = new System.Windows.Forms.Padding(4);
            this.button_info.Name = "button_info";
            this.button_info.Size = new System.Drawing.Size(122, 34);
            this.button_info.TabIndex = 47;
            this.button_info.Text = "物件情報を指定";
            this.button_info.UseVisualStyleBackColor = true;
            this.button_info.Click += new System.EventHandler(this.button_info_Click);
            // 
            // RadioButton_i
            // 
            this.RadioButton_i.AutoSize = true;
            this.RadioButton_i.Location = new System.Drawing.Point(479, 91);
            this.RadioButton_i.Margin = new System.Windows.Forms.Padding(4);
            this.RadioButton_i.Name = "RadioButton_i";
            this.RadioButton_i.Size = new System.Drawing.Size(180, 22);
            this.RadioButton_i.TabIndex = 50;
            this.RadioButton_i.Text = "フォルダ(物件情報から検索)";
            this.RadioButton_i.UseVisualStyleBackColor = true;
            this.RadioButton_i.CheckedChanged += new System.EventHandler(this.RadioButton_i_CheckedChanged);
            // 
            // FormSearch
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(7F, 18F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(813, 668);
            this.Controls.Add(this.RadioButton_i);
            this.Controls.Add(this.button_info);
            this.Controls.Add(this.buttonCancel);
            this.Controls.Add(this.ButtonClose);
            this.Controls.Add(this.statusStrip);
            this.Controls.Add(this.Label3);
            this.Controls.Add(this.CheckBoxDate);
            this.Controls.Add(this.DateTimePicker02);
            this.Controls.Add(this.DateTimePicker01);
            this.Controls.Add(this.TextBoxName);
            this.Controls.Add(this.RadioButton_F);
            this.Controls.Add(this.RadioButton_D);
            this.Controls.Add(this.RadioButton_DorF);
            this.Controls.Add(this.ListViewSearchResult);
            this.Controls.Add(this.ButtonSearch);
            this.Controls.Add(this.TextBoxSearchPath);
            this.Controls.Add(this.ComboBoxSearchPath);
            this.Controls.Add(this.Label4);
            this.Font = new System.Drawing.Font("メイリオ", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FormSearch";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "検索";
            this.Load += new System.EventHandler(this.FormSearch_Load);
            this.statusStrip.ResumeLayout(false);
            this.statusStrip.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        internal System.Windows.Forms.ComboBox ComboBoxSearchPath;
        internal System.Windows.Forms.Label Label4;
        internal System.Windows.Forms.TextBox TextBoxSearchPath;
        private System.Windows.Forms.Button ButtonSearch;
        internal System.Windows.Forms.ListView ListViewSearchResult;
        private System.Windows.Forms.ImageList imageList;
        internal System.Windows.Forms.RadioButton RadioButton_F;
        internal System.Windows.Forms.RadioButton RadioButton_D;
        internal System.Windows.Forms.RadioButton RadioButton_DorF;
        internal System.Windows.Forms.TextBox TextBoxName;
        internal System.Windows.Forms.CheckBox CheckBoxDate;
        internal System.Windows.Forms.DateTimePicker DateTimePicker02;
        internal System.Windows.Forms.DateTimePicker DateTimePicker01;
        internal System.Windows.Forms.Label Label3;
        private System.Windows.Forms.StatusStrip statusStrip;
        private System.Windows.Forms.ToolStripStatusLabel toolStripStatusLabel;
        private System.Windows.Forms.ToolStripProgressBar toolStripProgressBar;
        internal System.Windows.Forms.Button ButtonClose;
        private System.Windows.Forms.Button buttonCancel;
        private System.ComponentModel.BackgroundWorker backgroundWorker;
        internal System.Windows.Forms.Button button_info;
        internal System.Windows.Forms.RadioButton RadioButton_i;
    }
}

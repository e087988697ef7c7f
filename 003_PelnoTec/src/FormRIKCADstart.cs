/*
 * Creates a new RIKCAD project file (.pln) in a target folder and lets the user choose which
 * libraries are enabled before RIKCAD starts on it. The caller sets tgdir and then shows the form.
 * On load, the form proposes a free file name built from the folder's own name and fills the
 * library list the same way as the library load dialog, using the running-process check to leave
 * out enabled libraries. OK validates the name and the RIKCAD installation, copies the template to
 * the new .pln and renames library files to match the check boxes. It then writes settings for the
 * folder through RikcadConfig and finally starts RIKCAD on the new file.
 */
using System;
using System.Linq;

namespace PelnoTec
{
    public class FormRIKCADstart : System.Windows.Forms.Form
    {
        /// <summary>
        /// Target folder for the new project. It must be set through tgdir before the form loads,
        /// because both the Load handler and OK read it.
        /// </summary>
        private string _tgdir;
        /// <summary>
        /// Built once at construction from Config.RikcadPath. Library scans and renames work only
        /// on the top level of this folder.
        /// </summary>
        private string _l_path = Config.RikcadPath + @"\RIKCAD21ﾗｲﾌﾞﾗﾘ";

        #region  Windows フォーム デザイナで生成されたコード 

        public FormRIKCADstart()
        {
            InitializeComponent();
        }

        public string tgdir
        {
            get
            {
                return _tgdir;
            }
            set
            {
                _tgdir = value;
            }
        }

        //Form は、コンポーネント一覧に後処理を実行するために dispose をオーバーライドします。
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if ((components != null))
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        //Windows フォーム デザイナで必要です。
        private System.ComponentModel.IContainer components;
        internal System.Windows.Forms.Button btlAllOn;
        internal System.Windows.Forms.Button btnAllClear;
        internal System.Windows.Forms.Label LabelLoadNo;
        internal System.Windows.Forms.Label LabelRIKCAD;
        internal System.Windows.Forms.Label Label4;
        internal System.Windows.Forms.CheckedListBox CheckedListBox;
        internal System.Windows.Forms.Label Label3;
        internal System.Windows.Forms.Label Label2;
        internal System.Windows.Forms.Button btnCancel;
        internal System.Windows.Forms.Button btnOK;
        internal System.Windows.Forms.TextBox txtboxFileName;
        internal System.Windows.Forms.Label Label1;
        //メモ : 以下のプロシージャは Windows フォーム デザイナで必要です。
        //Windows フォーム デザイナを使用して変更できます。  
        //コード エディタは使用しないでください。
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            btlAllOn = new System.Windows.Forms.Button();
            btnAllClear = new System.Windows.Forms.Button();
            LabelLoadNo = new System.Windows.Forms.Label();
            LabelRIKCAD = new System.Windows.Forms.Label();
            Label4 = new System.Windows.Forms.Label();
            CheckedListBox = new System.Windows.Forms.CheckedListBox();
            Label3 = new System.Windows.Forms.Label();
            Label2 = new System.Windows.Forms.Label();
            btnCancel = new System.Windows.Forms.Button();
            btnOK = new System.Windows.Forms.Button();
            txtboxFileName = new System.Windows.Forms.TextBox();
            Label1 = new System.Windows.Forms.Label();
            SuspendLayout();
            // 
            // btlAllOn
            // 
            btlAllOn.Location = new System.Drawing.Point(456, 181);
            btlAllOn.Margin = new System.Windows.Forms.Padding(4);
            btlAllOn.Name = "btlAllOn";
            btlAllOn.Size = new System.Drawing.Size(125, 29);
            btlAllOn.TabIndex = 35;
            btlAllOn.Text = "全てチェック";
            btlAllOn.UseVisualStyleBackColor = true;
            btlAllOn.Click += new System.EventHandler(btlAllOn_Click);
            // 
            // btnAllClear
            // 
            btnAllClear.Location = new System.Drawing.Point(456, 218);
            btnAllClear.Margin = new System.Windows.Forms.Padding(4);
            btnAllClear.Name = "btnAllClear";
            btnAllClear.Size = new System.Drawing.Size(125, 29);
            btnAllClear.TabIndex = 34;
            btnAllClear.Text = "全てクリア";
            btnAllClear.UseVisualStyleBackColor = true;
            btnAllClear.Click += new System.EventHandler(btnAllClear_Click);
            // 
            // LabelLoadNo
            // 
            LabelLoadNo.AutoSize = true;
            LabelLoadNo.Location = new System.Drawing.Point(16, 469);
            LabelLoadNo.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            LabelLoadNo.Name = "LabelLoadNo";
            LabelLoadNo.Size = new System.Drawing.Size(248, 18);
            LabelLoadNo.TabIndex = 33;
            LabelLoadNo.Text = "ロード選択できるライブラリはありません。";
            // 
            // LabelRIKCAD
            // 
            LabelRIKCAD.AutoSize = true;
            LabelRIKCAD.Location = new System.Drawing.Point(16, 446);
            LabelRIKCAD.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            LabelRIKCAD.Name = "LabelRIKCAD";
            LabelRIKCAD.Size = new System.Drawing.Size(438, 18);
            LabelRIKCAD.TabIndex = 32;
            LabelRIKCAD.Text = "現在RIKCADが起動中です。ロード中のライブラリはリストに表示されません。";
            // 
            // Label4
            // 
            Label4.AutoSize = true;
            Label4.Location = new System.Drawing.Point(14, 154);
            Label4.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            Label4.Name = "Label4";
            Label4.Size = new System.Drawing.Size(332, 18);
            Label4.TabIndex = 31;
            Label4.Text = "この物件ファイルにロードするライブラリを選択できます。";
            // 
            // CheckedListBox
            // 
            CheckedListBox.CheckOnClick = true;
            CheckedListBox.Font = new System.Drawing.Font("メイリオ", 10.2f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            CheckedListBox.FormattingEnabled = true;
            CheckedListBox.HorizontalScrollbar = true;
            CheckedListBox.Location = new System.Drawing.Point(16, 181);
            CheckedListBox.Margin = new System.Windows.Forms.Padding(4);
            CheckedListBox.Name = "CheckedListBox";
            CheckedListBox.Size = new System.Drawing.Size(432, 234);
            CheckedListBox.TabIndex = 24;
            // 
            // Label3
            // 
            Label3.AutoSize = true;
            Label3.Location = new System.Drawing.Point(536, 58);
            Label3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            Label3.Name = "Label3";
            Label3.Size = new System.Drawing.Size(35, 18);
            Label3.TabIndex = 29;
            Label3.Text = ".PLN";
            // 
            // Label2
            // 
            Label2.AutoSize = true;
            Label2.Location = new System.Drawing.Point(12, 49);
            Label2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            Label2.Name = "Label2";
            Label2.Size = new System.Drawing.Size(68, 18);
            Label2.TabIndex = 28;
            Label2.Text = "ファイル名";
            // 
            // btnCancel
            // 
            btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            btnCancel.Location = new System.Drawing.Point(454, 98);
            btnCancel.Margin = new System.Windows.Forms.Padding(4);
            btnCancel.Name = "btnCancel";
            btnCancel.Size = new System.Drawing.Size(124, 29);
            btnCancel.TabIndex = 26;
            btnCancel.Text = "キャンセル";
            btnCancel.UseVisualStyleBackColor = true;
            btnCancel.Click += new System.EventHandler(btnCancel_Click);
            // 
            // btnOK
            // 
            btnOK.Location = new System.Drawing.Point(312, 98);
            btnOK.Margin = new System.Windows.Forms.Padding(4);
            btnOK.Name = "btnOK";
            btnOK.Size = new System.Drawing.Size(124, 29);
            btnOK.TabIndex = 25;
            btnOK.Text = "OK";
            btnOK.UseVisualStyleBackColor = true;
            btnOK.Click += new System.EventHandler(btnOK_Click);
            // 
            // txtboxFileName
            // 
            txtboxFileName.BackColor = System.Drawing.SystemColors.Window;
            txtboxFileName.Location = new System.Drawing.Point(105, 49);
            txtboxFileName.Margin = new System.Windows.Forms.Padding(4);
            txtboxFileName.MaxLength = 250;
            txtboxFileName.Name = "txtboxFileName";
            txtboxFileName.Size = new System.Drawing.Size(421, 25);
            txtboxFileName.TabIndex = 23;
            // 
            // Label1
            // 
            Label1.AutoSize = true;
            Label1.Location = new System.Drawing.Point(14, 20);
            Label1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            Label1.Name = "Label1";
            Label1.Size = new System.Drawing.Size(236, 18);
            Label1.TabIndex = 27;
            Label1.Text = "物件ファイルの名称を入力してください。";
            // 
            // FormRIKCADstart
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(7F, 18F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(591, 501);
            Controls.Add(btlAllOn);
            Controls.Add(btnAllClear);
            Controls.Add(LabelLoadNo);
            Controls.Add(LabelRIKCAD);
            Controls.Add(Label4);
            Controls.Add(CheckedListBox);
            Controls.Add(Label3);
            Controls.Add(Label2);
            Controls.Add(btnCancel);
            Controls.Add(btnOK);
            Controls.Add(txtboxFileName);
            Controls.Add(Label1);
            Font = new System.Drawing.Font("メイリオ", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FormRIKCADstart";
            ShowIcon = false;
            ShowInTaskbar = false;
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            Text = "RIKCAD物件ファイルの新規作成";
            Load += new System.EventHandler(FormRIKCADstart_Load);
            ResumeLayout(false);
            PerformLayout();
        }
        #endregion

        private void FormRIKCADstart_Load(object sender, EventArgs e)
        {
            AcceptButton = btnOK;
            // Taking the parent of a child path inside _tgdir yields _tgdir itself, so di.Name is
            // its last segment. For example, C:\Work\Job gives Job as the default name.
            var di = System.IO.Directory.GetParent(_tgdir + @"\dumy");
            txtboxFileName.Text = di.Name;

            // The number of top-level files limits how many candidate names are tried. With an
            // empty folder the loop never runs and the plain folder name stays in the text box.
            var c = System.IO.Directory.EnumerateFiles(_tgdir, "*", System.IO.SearchOption.TopDirectoryOnly);
            int p = 0;
            int q = 0;
            foreach (string d in c)
            {
                string s;
                // Candidates run Job, Job - (1), Job - (2) and so on. q is increased once per
                // pass, so it equals p whenever a numbered candidate is built.
                if (p == 0)
                {
                    s = di.Name;
                }
                else
                {
                    s = di.Name + " - (" + q.ToString() + ")";
                }
                // The first candidate that passes this test is placed in the text box and the
                // search stops.
                if (!System.IO.File.Exists(_tgdir + @"\" + s + ".pln") | !System.IO.File.Exists(_tgdir + @"\" + s + ".PLN"))
                {
                    txtboxFileName.Text = s;
                    break;
                }
                q = q + 1;
                // When the last file is reached without a break, the name after the last candidate
                // is proposed. For example, with 3 files p is 2 here, Job - (2) was just tried,
                // and the text box gets Job - (3).
                if (p == c.Count() - 1)
                {
                    txtboxFileName.Text = di.Name + " - (" + (p + 1).ToString() + ")";
                }
                p = p + 1;
            }

            // checkListBoxにライブラリ名称 + 有効かどうか　を表示

            string s1 = "";
            // s2 is always the .lc_ pattern. s1 is .lcf only when RIKCAD is not running, so while
            // RIKCAD runs only disabled libraries are scanned.
            string s2 = "*.lc_";
            // RIKCAD本体が起動していないとき、RIKCADが起動中なら
            var processApp = new ProcessApp();
            // A result of 0 is taken to mean RIKCAD is not running. Any other value shows the
            // warning label.
            if (processApp.ProcessExists("RIKCAD") == 0)
            {
                s1 = "*.lcf";
                LabelRIKCAD.Visible = false;
            }
            else
            {
                s1 = "*.lc_";
                LabelRIKCAD.Visible = true;   // 現在RIKCAD起動中のラベルを表示する
            }

            // x counts the rows added so far. Sorting is switched on only after the scan, so each
            // new row sits at index x when its check state is set.
            int x = 0;
            // lfc_フォルダ内にある lcf_ファイルを抽出する
            if (System.IO.Directory.Exists(_l_path))
            {
                foreach (string file in Microsoft.VisualBasic.FileIO.FileSystem.GetFiles(_l_path, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, s1, s2))
                {
                    string extname = System.IO.Path.GetExtension(file);
                    string name = System.IO.Path.GetFileNameWithoutExtension(file);
                    string DirectoryName = System.IO.Path.GetDirectoryName(file);

                    var fileInfo = new System.IO.FileInfo(file);
                    // Cleared on every matched file, including the skipped names, before a later
                    // rename or delete.
                    fileInfo.IsReadOnly = false;
                    // "塀付属部品","･標準ﾗｲﾌﾞﾗﾘ", "APX_GDL","MACRO" は表示させない。以後、見つかるライブラリ数pを
                    if (name == "塀付属部品" | name == "･標準ﾗｲﾌﾞﾗﾘ" | name == "APX_GDL" | name == "MACRO")
                    { }
                    else if (extname == ".lcf")            // つまりデフォルトで有効であるライブラリ
                    {
                        CheckedListBox.Items.Add(name, true);
                        CheckedListBox.SetItemChecked(x, true);            // true
                        x++;                                 // ループを次に進めるタイミングごとに+ 1していく
                    }
                    else if (extname == ".lc_")    // つまりデフォルトで無効になっているライブラリに対しては
                    {   //  RIKCADにロードしない。但し、リネームされている同名.lcfファイルが同一フォルダに存在する物件は対応.lc_ファイルを削除する
                        // A .lc_ file with a same-named .lcf beside it is sent to the recycle bin
                        // rather than listed, leaving one file per library.
                        if (System.IO.File.Exists(DirectoryName + @"\" + name + ".lcf"))
                        {   // extnameの選択肢RIKCADが起動中なら".lcf",他には".lc_",".lcf"もあるが、改めて"*.lcf"と区別する必要はないので、".lc_"として識別はする。
                            Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(file, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs,
                                                     Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin);
                        }
                        else
                        {
                            // The row is added checked and then unchecked, so it ends up cleared
                            // to match the .lc_ state.
                            CheckedListBox.Items.Add(name, true);
                            CheckedListBox.SetItemChecked(x, false);            // false
                            x++;                                 // ループを次に進めるタイミングごとに+ 1していく
                        }

                    }
                }
            }

            // With no libraries listed, the message label is shown and the bulk buttons are
            // disabled. Otherwise the label is hidden.
            if (x == 0)
            {
                LabelLoadNo.Visible = true;
                btnAllClear.Enabled = false;
                btlAllOn.Enabled = false;
            }
            else
            {
                LabelLoadNo.Visible = false;
            }
            CheckedListBox.Sorted = true;
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void btlAllOn_Click(object sender, EventArgs e)
        {
            for (int i = 0; i <= CheckedListBox.Items.Count - 1; i++)
                CheckedListBox.SetItemChecked(i, true);
        }

        private void btnAllClear_Click(object sender, EventArgs e)
        {
            for (int i = 0; i <= CheckedListBox.Items.Count - 1; i++)
                CheckedListBox.SetItemChecked(i, false);
        }

        /// <summary>
        /// Every validation step returns before anything is written, so a failed check leaves the
        /// folder and the library files untouched. Only a missing target folder also closes the
        /// form.
        /// </summary>
        private void btnOK_Click(object sender, EventArgs e)
        {
            // 念のため、次の動作を行う前に、物件ファイルが存在しているか無いかを検査する
            if (!System.IO.Directory.Exists(_tgdir))
            {
                System.Windows.Forms.MessageBox.Show("この階層は存在しない為、新規作成ができません。更新ボタンにて再読み込みを行って下さい。", "RIKCAD新規作成",
                                           System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning);
                Close();
                return;
            }
            // ファイル名のチェック
            if (txtboxFileName.Text.Trim() == "")
            {
                System.Windows.Forms.MessageBox.Show("ファイル名が入力されていません。ファイル名を入力して下さい。", "RIKCAD新規作成",
                                           System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning);
                return;
            }
            char[] chars = System.IO.Path.GetInvalidFileNameChars();
            if (txtboxFileName.Text.Trim().IndexOfAny(chars) >= 0)
            {
                System.Windows.Forms.MessageBox.Show("ファイル名に次の文字などは使えません。\r\n\\ / : . ; * ? <> | ", "RIKCAD新規作成",
                                           System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                return;
            }
            // Both spellings of the extension are checked, because the copy below uses overwrite:
            // true and would otherwise replace an existing project.
            if (System.IO.File.Exists(_tgdir + @"\" + txtboxFileName.Text.Trim() + ".pln") |
                System.IO.File.Exists(_tgdir + @"\" + txtboxFileName.Text.Trim() + ".PLN"))
            {
                System.Windows.Forms.MessageBox.Show("入力されたファイル名は既に存在します。違うファイル名を入力して下さい。", "RIKCAD新規作成",
                                           System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning);

                return;
            }
            var newplnpath = _tgdir + @"\" + txtboxFileName.Text.Trim() + ".pln";
            // The limit covers the full path, including folder and extension. The text box
            // MaxLength of 250 limits only the name part.
            if (newplnpath.Length > 250)
            {
                System.Windows.Forms.MessageBox.Show("ファイル名の文字数が大きすぎます。\r\nWindowsの制限によりファイル名(フルパス含む)は250文字となっています。 ", "RIKCAD新規作成",
                                           System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                return;
            }

            // Both the executable and the template must exist under Config.RikcadPath before
            // anything is created.
            if (!System.IO.File.Exists(Config.RikcadPath + @"\" + Config.RikcadEXENAME))
            {
                System.Windows.Forms.MessageBox.Show("RIKCADの実行ファイルが存在しないため、RIKCADを起動できません。\r\nRIKCADシステムをインストールするかまたは、環境設定ボタンにてRIKCADのインストール先を再設定して下さい。", "RIKCAD新規作成form",
                                           System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning);
                return;
            }
            if (!System.IO.File.Exists(Config.RikcadPath + @"\" + Config.RikcadTPLPath))
            {
                System.Windows.Forms.MessageBox.Show(Config.RikcadPath + @"\" + Config.RikcadTPLPath + "が存在しないため、RIKCADを起動できません。\r\nRIKCADシステムをインストールするかまたは、環境設定ボタンにてRIKCADのインストール先を再設定して下さい。", "RIKCAD新規作成",
                                           System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning);
                return;
            }
            // plnファイルを新規作成する。

            try
            {
                // From here on the new .pln exists on disk, and later steps that return do not
                // delete it. A copy failure reports the error and closes the form.
                System.IO.File.Copy(Config.RikcadPath + @"\" + Config.RikcadTPLPath, newplnpath, overwrite: true);
            }
            catch (Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(Config.RikcadPath + @"\" + Config.RikcadTPLPath + "をコピーできませんでした。\r\n" + ex.Message + "", "RIKCAD新規作成",
                                           System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                Close();
                return;
            }

            int p = 0;
            // Library renames happen after the copy and before settings are written, so the chosen
            // set is in place before RIKCAD is started below. Each failed rename is reported and
            // the loop continues.
            for (p = 0; p <= CheckedListBox.Items.Count - 1; p++)
            {
                if (CheckedListBox.GetItemChecked(p))
                {          // ロード選択したい場合に チェックを入れた時は
                    if (System.IO.File.Exists(_l_path + @"\" + CheckedListBox.Items[p].ToString() + ".lc_"))
                    {
                        try
                        {
                            // RenameFile takes only the new name, so the file stays in the library
                            // folder.
                            Microsoft.VisualBasic.FileIO.FileSystem.RenameFile(_l_path + @"\" + CheckedListBox.Items[p].ToString() + ".lc_",
                                                                            CheckedListBox.Items[p].ToString() + ".lcf");
                        }
                        catch (Exception ex)
                        {
                            System.Windows.Forms.MessageBox.Show(CheckedListBox.Items[p].ToString() + "のロード設定を変更できませんでした。\r\n" + ex.Message, "RIKCAD新規作成",
                                                                 System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation);
                        }
                    }
                }
                else
                {                                        // ロード選択したくない、つまりチェックが外れた場合
                    if (System.IO.File.Exists(_l_path + @"\" + CheckedListBox.Items[p].ToString() + ".lcf"))
                    {
                        try
                        {
                            Microsoft.VisualBasic.FileIO.FileSystem.RenameFile(_l_path + @"\" + CheckedListBox.Items[p].ToString() + ".lcf",
                                                                            CheckedListBox.Items[p].ToString() + ".lc_");
                        }
                        catch (Exception ex)
                        {
                            System.Windows.Forms.MessageBox.Show(CheckedListBox.Items[p].ToString() + "のロード設定を変更できませんでした。\r\n" + ex.Message, "RIKCAD新規作成",
                                                                 System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation);
                        }
                    }
                }
            }


            // その後、rcfファイルを使用・上書きして新規作成する
            var rikcadConfig = new RikcadConfig();
            try
            {
                // Only ArgumentException is caught here and at the start call below. It is shown
                // and the form stays open, leaving the copied .pln and any renamed libraries in
                // place.
                rikcadConfig.SyscofSetting(_tgdir);
            }
            catch (ArgumentException ex)
            {
                System.Windows.Forms.MessageBox.Show(ex.Message, "RIKCAD設定書き込み", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning);
                return;
            }

            // RIKCADシステム を起動するメソッド処理を行う。
            try
            {
                // RIKCAD is started on the new file only after the settings were written. The form
                // closes once this call returns without an ArgumentException.
                rikcadConfig.SysStart(newplnpath);
            }
            catch (ArgumentException ex)
            {
                System.Windows.Forms.MessageBox.Show(ex.Message, "RIKCAD起動", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning);
                return;
            }

            Close();
        }
    }
}

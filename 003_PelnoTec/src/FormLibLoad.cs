/*
 * Lets the user choose which libraries in the RIKCAD library folder are enabled: an enabled
 * library ends in .lcf and a disabled one ends in .lc_. On load, the form scans that folder and
 * clears read-only flags. It also sends a .lc_ file to the recycle bin when a .lcf file of the
 * same name exists, then fills the checked list with each library's current state. OK renames each
 * file to match its check box, so the library's state lives only in its file extension. The
 * process check done on load decides whether libraries that are already enabled are offered at
 * all.
 */
using System;
using System.IO;

namespace PelnoTec
{
    public class FormLibLoad : System.Windows.Forms.Form
    {
        /// <summary>
        /// Built once at construction from Config.RikcadPath. Every scan and rename in this form
        /// works only on the top level of this folder.
        /// </summary>
        private string _l_path = Config.RikcadPath + @"\RIKCAD21ﾗｲﾌﾞﾗﾘ";

        #region  Windows フォーム デザイナで生成されたコード 

        public FormLibLoad() : base()
        {
            InitializeComponent();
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
        internal System.Windows.Forms.CheckedListBox CheckedListBox;
        internal System.Windows.Forms.Button btnCancel;
        internal System.Windows.Forms.Button btnOK;
        internal System.Windows.Forms.Label Label4;
        internal System.Windows.Forms.Label LabelRIKCAD;
        //メモ : 以下のプロシージャは Windows フォーム デザイナで必要です。
        //Windows フォーム デザイナを使用して変更できます。  
        //コード エディタは使用しないでください。
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            btlAllOn = new System.Windows.Forms.Button();
            btnAllClear = new System.Windows.Forms.Button();
            CheckedListBox = new System.Windows.Forms.CheckedListBox();
            btnCancel = new System.Windows.Forms.Button();
            btnOK = new System.Windows.Forms.Button();
            Label4 = new System.Windows.Forms.Label();
            LabelRIKCAD = new System.Windows.Forms.Label();
            SuspendLayout();
            // 
            // btlAllOn
            // 
            btlAllOn.Location = new System.Drawing.Point(453, 53);
            btlAllOn.Margin = new System.Windows.Forms.Padding(4);
            btlAllOn.Name = "btlAllOn";
            btlAllOn.Size = new System.Drawing.Size(125, 29);
            btlAllOn.TabIndex = 38;
            btlAllOn.Text = "全てチェック";
            btlAllOn.UseVisualStyleBackColor = true;
            btlAllOn.Click += new System.EventHandler(btlAllOn_Click);
            // 
            // btnAllClear
            // 
            btnAllClear.Location = new System.Drawing.Point(453, 90);
            btnAllClear.Margin = new System.Windows.Forms.Padding(4);
            btnAllClear.Name = "btnAllClear";
            btnAllClear.Size = new System.Drawing.Size(125, 29);
            btnAllClear.TabIndex = 37;
            btnAllClear.Text = "全てクリア";
            btnAllClear.UseVisualStyleBackColor = true;
            btnAllClear.Click += new System.EventHandler(btnAllClear_Click);
            // 
            // CheckedListBox
            // 
            CheckedListBox.CheckOnClick = true;
            CheckedListBox.Font = new System.Drawing.Font("メイリオ", 10.2f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            CheckedListBox.FormattingEnabled = true;
            CheckedListBox.HorizontalScrollbar = true;
            CheckedListBox.Location = new System.Drawing.Point(13, 53);
            CheckedListBox.Margin = new System.Windows.Forms.Padding(4);
            CheckedListBox.Name = "CheckedListBox";
            CheckedListBox.Size = new System.Drawing.Size(432, 234);
            CheckedListBox.TabIndex = 36;
            // 
            // btnCancel
            // 
            btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            btnCancel.Location = new System.Drawing.Point(454, 301);
            btnCancel.Margin = new System.Windows.Forms.Padding(4);
            btnCancel.Name = "btnCancel";
            btnCancel.Size = new System.Drawing.Size(124, 29);
            btnCancel.TabIndex = 40;
            btnCancel.Text = "キャンセル";
            btnCancel.UseVisualStyleBackColor = true;
            btnCancel.Click += new System.EventHandler(btnCancel_Click);
            // 
            // btnOK
            // 
            btnOK.Location = new System.Drawing.Point(312, 301);
            btnOK.Margin = new System.Windows.Forms.Padding(4);
            btnOK.Name = "btnOK";
            btnOK.Size = new System.Drawing.Size(124, 29);
            btnOK.TabIndex = 39;
            btnOK.Text = "OK";
            btnOK.UseVisualStyleBackColor = true;
            btnOK.Click += new System.EventHandler(btnOK_Click);
            // 
            // Label4
            // 
            Label4.AutoSize = true;
            Label4.Location = new System.Drawing.Point(13, 9);
            Label4.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            Label4.Name = "Label4";
            Label4.Size = new System.Drawing.Size(282, 18);
            Label4.TabIndex = 41;
            Label4.Text = "RIKCADにロードするライブラリを選択できます。";
            // 
            // LabelRIKCAD
            // 
            LabelRIKCAD.AutoSize = true;
            LabelRIKCAD.Location = new System.Drawing.Point(13, 31);
            LabelRIKCAD.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            LabelRIKCAD.Name = "LabelRIKCAD";
            LabelRIKCAD.Size = new System.Drawing.Size(438, 18);
            LabelRIKCAD.TabIndex = 42;
            LabelRIKCAD.Text = "現在RIKCADが起動中です。ロード中のライブラリはリストに表示されません。";
            // 
            // FormLibLoad
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(7F, 18F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(591, 339);
            Controls.Add(LabelRIKCAD);
            Controls.Add(Label4);
            Controls.Add(btnCancel);
            Controls.Add(btnOK);
            Controls.Add(btlAllOn);
            Controls.Add(btnAllClear);
            Controls.Add(CheckedListBox);
            Font = new System.Drawing.Font("メイリオ", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FormLibLoad";
            ShowIcon = false;
            ShowInTaskbar = false;
            StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            Text = "ライブラリロードの設定";
            Load += new System.EventHandler(FormLibLoad_Load);
            ResumeLayout(false);
            PerformLayout();
        }
        #endregion

        private void btlAllOn_Click(object sender, EventArgs e)
        {
            // Checks every row. With an empty list the loop body never runs.
            for (int i = 0; i <= CheckedListBox.Items.Count - 1; i++)
                CheckedListBox.SetItemChecked(i, true);
        }

        private void btnAllClear_Click(object sender, EventArgs e)
        {
            for (int i = 0; i <= CheckedListBox.Items.Count - 1; i++)
                CheckedListBox.SetItemChecked(i, false);
        }

        private void FormLibLoad_Load(object sender, EventArgs e)
        {
            AcceptButton = btnOK;

            // s2 is always the .lc_ pattern, and s1 adds the .lcf pattern only when RIKCAD is not
            // running. With RIKCAD running both patterns are *.lc_, so only disabled libraries are
            // listed.
            string s1 = "";
            string s2 = "*.lc_";
            // RIKCAD本体が起動していないとき、RIKCADが起動中なら
            var processApp = new ProcessApp();
            // A result of 0 is taken to mean RIKCAD is not running. Any other value shows the
            // warning label and leaves enabled libraries out of the scan.
            if ( processApp.ProcessExists("RIKCAD")==0 )
            {
                s1 = "*.lcf";
                LabelRIKCAD.Visible = false;
            }
            else
            {
                s1 = "*.lc_";
                LabelRIKCAD.Visible = true;   // 現在RIKCAD起動中のラベルを表示する
            }

            // p counts the rows added so far. Sorted is switched on only after the scan, so each
            // new row lands at index p and SetItemChecked(p, ...) targets the row just added.
            int p = 0;
            if (Directory.Exists(_l_path))
            {
                foreach (string file in Microsoft.VisualBasic.FileIO.FileSystem.GetFiles(_l_path, 
                        Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, s1, s2))
                {
                    string extname = Path.GetExtension(file);
                    string name = Path.GetFileNameWithoutExtension(file);
                    string DirectoryName = Path.GetDirectoryName(file);

                    var fileInfo = new FileInfo(file);
                    // The read-only flag is cleared on every matched file, including the skipped
                    // names, before any rename or delete can touch it.
                    fileInfo.IsReadOnly = false;
                    // "塀付属部品","･標準ﾗｲﾌﾞﾗﾘ", "APX_GDL","MACRO" は表示させない。以後、見つかるライブラリ数pを
                    if ( name == "塀付属部品" | name == "･標準ﾗｲﾌﾞﾗﾘ" | name == "APX_GDL" | name == "MACRO")
                    { }
                    else if (extname == ".lcf")            // つまりデフォルトで有効であるライブラリ
                    {
                        CheckedListBox.Items.Add(name, true);
                        CheckedListBox.SetItemChecked(p, true);
                        p++;
                    }
                    else if (extname == ".lc_")    // つまりデフォルトで無効になっているライブラリに対しては
                    {   //  RIKCADにロードしない。但し、リネームされている同名.lcfファイルが同一フォルダに存在する物件は対応.lc_ファイルを削除する
                        // A .lc_ file whose .lcf twin sits in the same folder goes to the recycle
                        // bin instead of being listed. For example, Foo.lc_ next to Foo.lcf leaves
                        // only Foo.lcf.
                        if (File.Exists(DirectoryName + @"\" + name + ".lcf"))
                        {   // extnameの選択肢RIKCADが起動中なら".lcf",他には".lc_",".lcf"もあるが、改めて"*.lcf"と区別する必要はないので、".lc_"として識別はする。
                            Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(file, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs,
                                    Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin);
                        }
                        else
                        {
                            // The row is added checked and then unchecked, so it ends up cleared,
                            // matching the disabled state of a .lc_ file.
                            CheckedListBox.Items.Add(name, true);
                            CheckedListBox.SetItemChecked(p, false);
                            p++;
                        }

                    }
                }
            }

            // With nothing listed, the user is told so and the bulk buttons are disabled. OK still
            // works and only closes the form.
            if (p==0 )
            {
                System.Windows.Forms.MessageBox.Show("ロード選択できるライブラリはありません。", "ライブラリロード設定", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information);
                btnAllClear.Enabled = false;
                btlAllOn.Enabled = false;
            }
            CheckedListBox.Sorted = true;

        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            int p = 0;
            // Each row is applied on its own. A checked row renames name.lc_ to name.lcf, an
            // unchecked row renames name.lcf to name.lc_, and a row whose source file is missing
            // is left alone.
            for (p = 0; p <= CheckedListBox.Items.Count - 1; p++)
            {
                if (CheckedListBox.GetItemChecked(p))
                {          // ロード選択したい場合に チェックを入れた時は
                    if (File.Exists(_l_path + @"\" + CheckedListBox.Items[p].ToString() + ".lc_"))
                    {
                        try {
                            // RenameFile takes the new name without a folder, so the file stays in
                            // the library folder. A failure is reported for that library and the
                            // loop moves on to the next row.
                            Microsoft.VisualBasic.FileIO.FileSystem.RenameFile(_l_path + @"\" + CheckedListBox.Items[p].ToString() + ".lc_",
                                                                             CheckedListBox.Items[p].ToString() + ".lcf");
                        }
                        catch (Exception ex)
                        {
                            System.Windows.Forms.MessageBox.Show(CheckedListBox.Items[p].ToString() + "のロード設定を変更できませんでした。\r\n" + ex.Message, "ライブラリロード設定",
                                                                 System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation);
                        }
                    }
                }
                else
                {
                    if (File.Exists(_l_path + @"\" + CheckedListBox.Items[p].ToString() + ".lcf"))
                    {
                        try {
                            Microsoft.VisualBasic.FileIO.FileSystem.RenameFile(_l_path + @"\" + CheckedListBox.Items[p].ToString() + ".lcf",
                                                                            CheckedListBox.Items[p].ToString() + ".lc_");
                        }
                        catch (Exception ex)
                        {
                            System.Windows.Forms.MessageBox.Show(CheckedListBox.Items[p].ToString() + "のロード設定を変更できませんでした。\r\n" + ex.Message, "ライブラリロード設定",
                                                                 System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation);
                        }
                    }
                }
            }

            // After the loop p equals Items.Count, so the completion message appears whenever the
            // list had at least one row, even if no file changed. For example, 3 rows leave p at
            // 3.
            if (p > 0)
            {
                System.Windows.Forms.MessageBox.Show("ライブラリロード設定を完了しました。設定した内容は、次回からのRIKCAD起動の際に反映されます。",
                                        "ライブラリロード設定", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information);
            }

            Close();
        }
    }
}

/*
 * Lets the user edit the application settings kept in the INI file at Config.INI_USERPATH and in
 * the static Config fields: the data folder, the install folders for RIKCAD, presentation/retouch
 * and RIKCONCIER with their auto-detect flags, the 3ds coordinate mode and ten free-item names. It
 * also offers two immediate actions, a timestamped backup of the data folder and extraction of a
 * .rip archive into it. ConfigForm_Load copies a default INI into place if the user copy is
 * missing, then fills the controls from that INI and from Config. The browse buttons and
 * auto-detect check boxes keep each path box's colour and red warning label in step with what it
 * holds. btnOK_Click validates every manual path, stopping at the first failure, and only then
 * writes the INI, updates Config and closes; btnCancel_Click closes without writing anything.
 */
using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using Microsoft.VisualBasic.FileIO;

namespace PelnoTec
{
    public partial class ConfigForm : Form
    {
        /// <summary>
        /// InitializeComponent creates every control and wires the Click, CheckedChanged and Load
        /// handlers, so it must run before any control is touched.
        /// </summary>
        public ConfigForm()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Nothing is written to the INI or to Config here, so every edit made in the form is
        /// discarded; the designer also gives this button the DialogResult Cancel.
        /// </summary>
        private void btnCancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// The existence and warning rules applied here are the same ones the CheckedChanged
        /// handlers and btnOK_Click apply later, so the form opens already showing which manual
        /// paths are invalid.
        /// </summary>
        private void ConfigForm_Load(object sender, EventArgs e)
        {
            //初期表示
            var strDir = System.IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location);

            //環境設定ファイル確認
            if (System.IO.File.Exists(Config.INI_USERPATH) == false )
            {
                //ユーザーフォルダ上に存在しなかった場合、フォルダからコピーし作成する。
                try
                {
                    // Runs only when the user INI is missing: the template comes from the Default
                    // subfolder beside the executing assembly, and overwrite is true, so a file
                    // that appears between the check and the copy is replaced.
                    System.IO.File.Copy(strDir + @"\Default\" + Config.INI_NAME, Config.INI_USERPATH,true);
                }
                catch (Exception exception)
                {
                    // Returning here skips the whole fill, so every control keeps its designer
                    // state: empty text boxes, unchecked auto boxes and no radio button selected.
                    // btnOK_Click tries the same copy again before writing.
                    MessageBox.Show("ユーザーフォルダーにSys_config.iniが見つからなかった為、コピー実行しましたが失敗しました。\r\n" + exception.Message,"環境設定ファイルエラー",MessageBoxButtons.OK,MessageBoxIcon.Error);
                    return;
                }
            }

            //INI_USERPATH(ユーザーフォルダ上にファイルがあるのでそちらを参照) 
            var inihand=new IniFileHandler(Config.INI_USERPATH);

            //データフォルダー設定
            txtboxDataPath.Text = Config.RootDir;    //データのルートフォルダ名を格納しておいたものから取り出す
            // The path shown comes from Config.RootDir held in memory, not from the INI read
            // above. The white background and hidden label are the defaults, overridden only when
            // that folder does not exist.
            txtboxDataPath.BackColor=Color.White;
            lblDescriptionData.Visible = false;
            if ( System.IO.Directory.Exists(Config.RootDir) == false )
            {
                txtboxDataPath.BackColor=Color.Red;
                lblDescriptionData.Visible=true;
                lblDescriptionData.ForeColor=Color.Red;lblDescriptionData.Text="現在設定されているデータフォルダーは存在しません。参照ボタンより選択して下さい。";
            }

            //RIKCAD
            //インストール先取得
            TextBoxRIKCAD.Text = inihand.getValueString("RIKCAD21","AppPath");
            // The warning label starts hidden and is shown only in manual mode when the folder is
            // missing; in auto mode the stored path is displayed but never checked.
            lblDescriptionRIKCAD.Visible = false;

            //「インストール先を自動取得する」にチェックがされているか確認
            if ( inihand.getValueString("RIKCAD21","AppStartFlg") == "1") 
            {
                // The designer leaves this box unchecked, so setting it to true raises
                // CheckedChanged, whose handler flips Enabled on the box and the button. The
                // explicit assignments that follow set the final state, so that Enabled is the
                // inverse of Checked again, which the toggling handler relies on next time.
                CheckBoxRIKCAD_Auto.Checked=true;
                TextBoxRIKCAD.Enabled=false;
                btnBrowsRIKCAD.Enabled=false;
                TextBoxRIKCAD.BackColor=Color.WhiteSmoke;
            }
            else
            {
                // Unchecked is already the designer state, so no CheckedChanged fires and the
                // manual-mode state is set directly.
                CheckBoxRIKCAD_Auto.Checked=false;
                TextBoxRIKCAD.Enabled=true;
                btnBrowsRIKCAD.Enabled=true;
                TextBoxRIKCAD.BackColor=Color.White;

                //フォルダ存在を確認
                if ( System.IO.Directory.Exists(TextBoxRIKCAD.Text.Trim() ) == false )
                {
                    TextBoxRIKCAD.BackColor=Color.Red;
                    lblDescriptionRIKCAD.Visible=true;
                    lblDescriptionRIKCAD.ForeColor=Color.Red;
                    lblDescriptionRIKCAD.Text="現在設定されているインストール先は存在しません。参照ボタンより選択して下さい。";
                }
            }

            //PRESEN
            //インストール先取得
            TextBoxPRESEN.Text=inihand.getValueString("PRESEN","AppPath"); //プレゼンインストール先
            TextBoxRETOUCH.Text=inihand.getValueString("RETOUCH","AppPath"); //レタッチインストール先
            lblDescriptionPRESEN.Visible = false;
            lblDescriptionRETOUCH.Visible = false;

            //「インストール先を自動取得する」にチェックがされているか確認
            if (inihand.getValueString("PRESEN_COMMON","AppStartFlg") == "1")
            {
                // One flag under PRESEN_COMMON governs both presentation and retouch, while their
                // paths come from separate PRESEN and RETOUCH sections, so the four controls are
                // switched together.
                CheckBoxPR_Auto.Checked=true;
                TextBoxPRESEN.Enabled=false;
                TextBoxPRESEN.BackColor=Color.WhiteSmoke;
                btnBrowsPRESEN.Enabled=false;
                TextBoxRETOUCH.Enabled=false;
                TextBoxRETOUCH.BackColor=Color.WhiteSmoke;
                btnBrowsRETOUCH.Enabled=false;
            }
            else
            {
                CheckBoxPR_Auto.Checked=false;
                TextBoxPRESEN.Enabled=true;
                TextBoxPRESEN.BackColor=Color.White;
                btnBrowsPRESEN.Enabled=true;
                TextBoxRETOUCH.Enabled=true;
                TextBoxRETOUCH.BackColor=Color.White;
                btnBrowsRETOUCH.Enabled=true;

                //フォルダ存在を確認
                if ( System.IO.Directory.Exists(TextBoxPRESEN.Text) == false )
                {
                    TextBoxPRESEN.BackColor=Color.Red;
                    lblDescriptionPRESEN.Visible=true;
                    lblDescriptionPRESEN.ForeColor=Color.Red;
                    lblDescriptionPRESEN.Text="現在設定されているインストール先は存在しません。参照ボタンより選択して下さい。";
                }

                // Checked independently of the presentation path, so both boxes can be red at the
                // same time.
                if ( System.IO.Directory.Exists(TextBoxRETOUCH.Text) == false )
                {
                    TextBoxRETOUCH.BackColor=Color.Red;
                    lblDescriptionRETOUCH.Visible=true;
                    lblDescriptionRETOUCH.ForeColor=Color.Red;
                    lblDescriptionRETOUCH.Text="現在設定されているインストール先は存在しません。参照ボタンより選択して下さい。";
                }
            }

            //NORMELORConcier
            //インストール先取得
            TextBoxNORMELORConcier.Text=inihand.getValueString("RIKCONCIER","AppPath");
            lblDescriptionNORMELORConcier.Visible=false;
            //「インストール先を自動取得する」にチェックがされているか確認
            if (inihand.getValueString("RIKCONCIER","AppStartFlg") == "1")
            {
                // Unlike the other two groups, the RIKCONCIER section holds both its path and its
                // flag.
                CheckBoxNORMELORConcier_Auto.Checked=true;
                TextBoxNORMELORConcier.Enabled=false;
                btnBrowsNORMELORConcier.Enabled=false;
                TextBoxNORMELORConcier.BackColor=Color.WhiteSmoke;
            }
            else
            {
                CheckBoxNORMELORConcier_Auto.Checked=false;
                TextBoxNORMELORConcier.Enabled=true;
                btnBrowsNORMELORConcier.Enabled=true;
                TextBoxNORMELORConcier.BackColor=Color.White;

                //フォルダ存在を確認
                if ( System.IO.Directory.Exists(TextBoxNORMELORConcier.Text) == false)
                {
                    TextBoxNORMELORConcier.BackColor=Color.Red;
                    lblDescriptionNORMELORConcier.Visible=true;
                    lblDescriptionNORMELORConcier.ForeColor=Color.Red;
                    lblDescriptionNORMELORConcier.Text="現在設定されているインストール先は存在しません。参照ボタンより選択して下さい。";
                }
            }

            //3dｓファイル座標設定
            if (inihand.getValueString("RIKCAD21","3DSCoodinate") == "1")
            {
                // Only the exact string "1" selects the view-coordinate button; any other value,
                // including an empty or missing key, falls to world coordinates. btnOK_Click
                // writes "0" and "1" back with the same meaning.
                RadioButton3Dds02.Checked=true;
            }
            else
            {
                RadioButton3Dds01.Checked=true;
            }

            //フォルダー情報チェック項目
            TextBoxChk01.Text = inihand.getValueString("Chk","Chk01");

            // Keys Chk01 to Chk10 of the Chk section map one-to-one to the ten text boxes;
            // btnOK_Click writes them back under the same keys.
            TextBoxChk02.Text = inihand.getValueString("Chk","Chk02");
            TextBoxChk03.Text = inihand.getValueString("Chk","Chk03");
            TextBoxChk04.Text = inihand.getValueString("Chk","Chk04");
            TextBoxChk05.Text = inihand.getValueString("Chk","Chk05");
            TextBoxChk06.Text = inihand.getValueString("Chk","Chk06");
            TextBoxChk07.Text = inihand.getValueString("Chk","Chk07");
            TextBoxChk08.Text = inihand.getValueString("Chk","Chk08");
            TextBoxChk09.Text = inihand.getValueString("Chk","Chk09");
            TextBoxChk10.Text = inihand.getValueString("Chk", "Chk10");

            // The destination shown is the saved Config.RootDir, the same folder btnInRIP_Click
            // extracts into, not the unsaved text in the data folder box.
            LabelripDataroot.Text = "指定したファイルは、データルート直下" + Config.RootDir + "に取り込まれます。";
        }

        /// <summary>
        /// データフォルダフォルダ参照ボタン クリック
        /// </summary>
        private void btnBrows_Click(object sender, EventArgs e)
        {
            // The dialog opens at the trimmed current text. On Cancel the text and any red warning
            // stay exactly as they were.
            FolderBrowserDialog fbd = new FolderBrowserDialog();
        

            fbd.Description = "フォルダを指定してください。";                //ヘッダー
            fbd.SelectedPath = txtboxDataPath.Text.Trim();

            // ダイアログを表示する
            if (fbd.ShowDialog() == DialogResult.OK)
            {
                //テキストボックスに表示する
                txtboxDataPath.Text = fbd.SelectedPath;

                // Choosing a folder clears the warning without testing it further; btnOK_Click
                // repeats the existence, system-folder and drive-root checks before saving.
                txtboxDataPath.BackColor=Color.White;
                lblDescriptionData.Visible=false;

            }

            fbd.Dispose();
        }

        /// <summary>
        /// RIKCADフォルダ参照ボタン クリック
        /// </summary>
        private void btnBrowsRIKCAD_Click(object sender, EventArgs e)
        {
            // Same pattern as the data folder browse: seeded from the trimmed text, and on OK the
            // path replaces the text and the red marking is cleared.
            FolderBrowserDialog fbd = new FolderBrowserDialog();

      

            fbd.Description = "フォルダを指定してください。";                //ヘッダー
            fbd.SelectedPath = TextBoxRIKCAD.Text.Trim();

            // ダイアログを表示する
            if (fbd.ShowDialog() == DialogResult.OK)
            {
                //テキストボックスに表示する
                TextBoxRIKCAD.Text = fbd.SelectedPath;

                TextBoxRIKCAD.BackColor=Color.White;
                lblDescriptionRIKCAD.Visible=false;

            }

            fbd.Dispose();
        }

        /// <summary>
        /// プレゼンフォルダ参照ボタン クリック
        /// </summary>
        private void btnBrowsPRESEN_Click(object sender, EventArgs e)
        {
       
            // Same browse pattern for the presentation path; the retouch box and its warning are
            // left alone.
            FolderBrowserDialog fbd = new FolderBrowserDialog();

            fbd.Description = "フォルダを指定してください。";                //ヘッダー
            fbd.SelectedPath = TextBoxPRESEN.Text.Trim();

            // ダイアログを表示する
            if (fbd.ShowDialog() == DialogResult.OK)
            {
                //テキストボックスに表示する
                TextBoxPRESEN.Text = fbd.SelectedPath;

                TextBoxPRESEN.BackColor=Color.White;
                lblDescriptionPRESEN.Visible=false;
            }

            fbd.Dispose();
     
        }

        /// <summary>
        /// レタッチフォルダ参照ボタン クリック
        /// </summary>
        private void btnBrowsRETOUCH_Click(object sender, EventArgs e)
        {
            // Same browse pattern for the retouch path, independent of the presentation box on the
            // same tab.
            FolderBrowserDialog fbd = new FolderBrowserDialog();

            fbd.Description = "フォルダを指定してください。";                //ヘッダー
            fbd.SelectedPath = TextBoxRETOUCH.Text.Trim();

            // ダイアログを表示する
            if (fbd.ShowDialog() == DialogResult.OK)
            {
                //テキストボックスに表示する
                TextBoxRETOUCH.Text = fbd.SelectedPath;

                TextBoxRETOUCH.BackColor=Color.White;
                lblDescriptionRETOUCH.Visible=false;
            }

            fbd.Dispose();
        }

        /// <summary>
        /// RIKコンシェルフォルダ参照ボタン クリック
        /// </summary>
        private void btnBrowsNORMELORConcier_Click(object sender, EventArgs e)
        {
  
            // Same browse pattern for the RIKCONCIER path.
            FolderBrowserDialog fbd = new FolderBrowserDialog();

            fbd.Description = "フォルダを指定してください。";                //ヘッダー
            fbd.SelectedPath = TextBoxNORMELORConcier.Text.Trim();

            // ダイアログを表示する
            if (fbd.ShowDialog() == DialogResult.OK)
            {
                //テキストボックスに表示する
                TextBoxNORMELORConcier.Text = fbd.SelectedPath;

                TextBoxNORMELORConcier.BackColor = Color.White;
                lblDescriptionNORMELORConcier.Visible = false;


            }

            fbd.Dispose();
            
        }

        /// <summary>
        /// RIKCAD「インストール先を自動取得する」チェックチェンジ
        /// </summary>
        private void CheckBoxRIKCAD_Auto_CheckedChanged(object sender, EventArgs e)
        {
            //テキストボックスの有効/無効切換
            TextBoxRIKCAD.Enabled = !TextBoxRIKCAD.Enabled;

            //フォルダ参照ボタン有効/無効切換
            btnBrowsRIKCAD.Enabled = !btnBrowsRIKCAD.Enabled;

            //インストール先を自動取得するチェックボックスがONなら背景グレー、OFFなら背景白
            //チェックが無い場合はフォルダ存在チェックを行う
            if (CheckBoxRIKCAD_Auto.Checked == true){
                // The Enabled flips above invert rather than follow Checked, so they stay correct
                // only while Enabled is the inverse of Checked before each change, as
                // ConfigForm_Load leaves it. In auto mode the warning is hidden because the manual
                // path is not used.
                TextBoxRIKCAD.BackColor=Color.WhiteSmoke;
                lblDescriptionRIKCAD.Visible=false;
            }
            else
            {
                    // Returning to manual mode resets the background to white and then re-tests
                    // the trimmed path, so a folder deleted while the form was open is flagged
                    // immediately.
                    TextBoxRIKCAD.BackColor=Color.White;
                    if ( System.IO.Directory.Exists(TextBoxRIKCAD.Text.Trim() ) == false )
                    {
                        TextBoxRIKCAD.BackColor=Color.Red;
                        lblDescriptionRIKCAD.Visible=true;
                        lblDescriptionRIKCAD.ForeColor=Color.Red;
                        lblDescriptionRIKCAD.Text="現在設定されているインストール先は存在しません。参照ボタンより選択して下さい。";
                    }
            }
        }

        /// <summary>
        /// Flips all four presentation and retouch controls together with the one check box,
        /// relying on them being in the inverse state of CheckBoxPR_Auto before the change.
        /// </summary>
        private void CheckBoxPR_Auto_CheckedChanged(object sender, EventArgs e)
        {

            TextBoxPRESEN.Enabled = !TextBoxPRESEN.Enabled;　//プレゼンインストール先 テキストボックスの有効/無効切換
            btnBrowsPRESEN.Enabled = !btnBrowsPRESEN.Enabled;　//プレゼンインストール先 フォルダ参照ボタン有効/無効切換
            TextBoxRETOUCH.Enabled = !TextBoxRETOUCH.Enabled;　//レタッチインストール先 テキストボックスの有効/無効切換
            btnBrowsRETOUCH.Enabled = !btnBrowsRETOUCH.Enabled;　//レタッチインストール先 フォルダ参照ボタン有効/無効切換

            //インストール先を自動取得するチェックボックスがONなら背景グレー、OFFなら背景白
            //チェックが無い場合はフォルダ存在チェックを行う
            if (CheckBoxPR_Auto.Checked == true)
            {
                TextBoxPRESEN.BackColor=Color.WhiteSmoke;
                TextBoxRETOUCH.BackColor=Color.WhiteSmoke;
                lblDescriptionPRESEN.Visible=false;
                lblDescriptionRETOUCH.Visible=false;
            }
            else
            {
                TextBoxPRESEN.BackColor=Color.White;
                TextBoxRETOUCH.BackColor=Color.White;

                //フォルダ存在を確認
                if ( System.IO.Directory.Exists(TextBoxPRESEN.Text.Trim()) == false )
                {
                    TextBoxPRESEN.BackColor=Color.Red;
                    lblDescriptionPRESEN.Visible=true;
                    lblDescriptionPRESEN.ForeColor=Color.Red;
                    lblDescriptionPRESEN.Text="現在設定されているインストール先は存在しません。参照ボタンより選択して下さい。";
                }

                // Tested even when the presentation path has already failed, so both warnings can
                // show at once.
                if ( System.IO.Directory.Exists(TextBoxRETOUCH.Text.Trim()) == false )
                {
                    TextBoxRETOUCH.BackColor=Color.Red;
                    lblDescriptionRETOUCH.Visible=true;
                    lblDescriptionRETOUCH.ForeColor=Color.Red;
                    lblDescriptionRETOUCH.Text="現在設定されているインストール先は存在しません。参照ボタンより選択して下さい。";
                }
            }
        }

        /// <summary>
        /// Same toggle-then-check handling as the RIKCAD box, for the RIKCONCIER path.
        /// </summary>
        private void CheckBoxNORMELORConcier_Auto_CheckedChanged(object sender, EventArgs e)
        {
            //テキストボックスの有効/無効切換
            TextBoxNORMELORConcier.Enabled = !TextBoxNORMELORConcier.Enabled;

            //フォルダ参照ボタン有効/無効切換
            btnBrowsNORMELORConcier.Enabled = !btnBrowsNORMELORConcier.Enabled;

            //インストール先を自動取得するチェックボックスがONなら背景グレー、OFFなら背景白
            //チェックが無い場合はフォルダ存在チェックを行う
            if (CheckBoxNORMELORConcier_Auto.Checked == true)
            {
                TextBoxNORMELORConcier.BackColor = Color.WhiteSmoke;
                lblDescriptionNORMELORConcier.Visible=false;
            }
            else
            {
                TextBoxNORMELORConcier.BackColor = Color.White;
                if (System.IO.Directory.Exists(TextBoxNORMELORConcier.Text.Trim()) == false)
                {
                    TextBoxNORMELORConcier.BackColor=Color.Red;
                    lblDescriptionNORMELORConcier.Visible=true;
                    lblDescriptionNORMELORConcier.ForeColor=Color.Red;
                    lblDescriptionNORMELORConcier.Text="現在設定されているインストール先は存在しません。参照ボタンより選択して下さい。";

                }
            }
        }

        /// <summary>
        /// バックアップ「実行」ボタンが押されたら処理
        /// </summary>
        private void btnBackUp_Click(object sender, EventArgs e)
        {

            // Button2, Cancel, is the default, so pressing Enter at this prompt abandons the
            // backup.
            if (MessageBox.Show("データフォルダのバックアップを行います。\r\n(データ容量によっては数分かかることがあります。)\r\nバックアップを行いますか？" , "バックアップ",
                 MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation,MessageBoxDefaultButton.Button2) == DialogResult.Cancel)
                {
                    return;
                }

            FolderBrowserDialog fbd = new FolderBrowserDialog();
            string strBackDirName="";

            fbd.Description = "バックアップ先を選択してください。";             //ヘッダー
            // With the new-folder button hidden, the destination has to be an existing folder; the
            // timestamped subfolder is created by the copy itself.
            fbd.ShowNewFolderButton = false;                     //新しいフォルダを作成するボタンの非表示
            fbd.SelectedPath = "";      //初期フォルダの指定

            //フォルダを表示する
            if (fbd.ShowDialog() == DialogResult.OK){
                strBackDirName = fbd.SelectedPath;
            }
            else{
                // Cancelling the folder dialog ends the action with nothing copied.
                return;
            }

            fbd.Dispose();

            //マウスポインタを砂時計に
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor;

            //サブディレクトリを含めたバックアップ処理

            //バックアップ先ディレクトリを作る場合
            DateTime dt = DateTime.Now;
            // The format yields fourteen digits, year through seconds, so two backups started
            // within the same second would target the same folder name.
            string dirname = dt.ToString("yyyyMMddHHmmss");
            // The last segment of the data root is prefixed to the stamp, so a root of D:\Bukken
            // gives Bukken followed by the fourteen digits. If the root ended with a separator,
            // GetFileName would return an empty string and the stamp alone would name the folder.
            string BakDirName = System.IO.Path.GetFileName(Config.RootDir) + dirname;

            try{
                // The destination name carries a timestamp, so each run copies into a new folder
                // beneath the chosen one. AllDialogs shows the Windows progress and conflict
                // dialogs. A user cancel throws, so a part copy is reported as a failure.
                FileSystem.CopyDirectory(Config.RootDir, strBackDirName + "\\" + BakDirName, UIOption.AllDialogs, UICancelOption.ThrowException);
            }
            catch (Exception exception){
                // Any failure, a user cancel in the Windows copy dialog included, lands here with
                // the exception text; part of the tree may already have been copied.
                MessageBox.Show("バックアップに失敗しました。\r\n" + exception.Message,"",MessageBoxButtons.OK,MessageBoxIcon.Exclamation);
                return;
            }

            // Reached only when CopyDirectory returns without throwing.
            MessageBox.Show("バックアップを完了しました","",MessageBoxButtons.OK,MessageBoxIcon.Information); //バックアップが完了しました。を表示
        }

        /// <summary>
        /// ripファイル取込「実行」ボタンが押されたら
        /// 選択したファイルをデータフォルダ直下のフォルダに展開する
        /// </summary>
        private void btnInRIP_Click(object sender, EventArgs e)
        {

            //データフォルダーが存在しない場合はエラー
            if (System.IO.Directory.Exists(Config.RootDir) == false){
                // The check uses the saved Config.RootDir, not the text box, so an unsaved new
                // path has no effect on the import until OK is pressed. The data folder tab is
                // brought forward so the user can fix it.
                lblDescriptionData.Text="現在設定されているデータフォルダーは存在しません。参照ボタンより選択して下さい。";
                MessageBox.Show("入力されているデータフォルダーは存在しませんので、設定できません。","データフォルダーエラー",MessageBoxButtons.OK,MessageBoxIcon.Warning);
                TabControlConfig.SelectedTab=TabPageDataDir;
                return;
            }

            //rip選択ダイアログ
            OpenFileDialog OFD = new OpenFileDialog() {
                InitialDirectory=Config.RootDir,//起動時に表示するフォルダ
                Filter=".ripファイル|*.rip",//ダイアログのファイル選択枠に表示される拡張子指定
                FileName="" ,//起動時に表示するファイル名
            };

            // Only files matching *.rip are listed, and the dialog opens in the data root.
            if (OFD.ShowDialog() == DialogResult.OK)
            {//OpenFileDialogで選択したファイルのパスを取得

                // The file name without its extension becomes the target folder: picking
                // Sample.rip with a root of D:\Bukken extracts into D:\Bukken\Sample.
                string strFileName = System.IO.Path.GetFileNameWithoutExtension(OFD.FileName);  // 拡張子をのぞいたファイル名（物件名として使用
                string FILE_PATH_FOR_SET = Config.RootDir + "\\" + strFileName;               // データフォルダーのルートディレクトリに解凍

                try {
                    // Any exception from the extraction is shown with its message and the method
                    // ends; there is no separate message on success.
                    UnCab.CabExtractArchive(OFD.FileName, FILE_PATH_FOR_SET);
                }
                catch (Exception exception)
                {
                    MessageBox.Show(exception.Message,"CabExtractArchiveエラー",MessageBoxButtons.OK,MessageBoxIcon.Error);

                }
            }
        }

        /// <summary>
        ///　OKボタン押下時
        /// </summary>
        private void btnOK_Click(object sender, EventArgs e)
        {
            //入力チェック
            //データフォルダーが存在しない場合はエラー
            if (System.IO.Directory.Exists(txtboxDataPath.Text.Trim()) == false)
            {
                // Validation runs in a fixed order and stops at the first failure. Each failure
                // marks the field red, shows a message, selects the relevant tab and returns, so
                // nothing reaches the INI or Config until every check has passed.
                txtboxDataPath.BackColor=Color.Red;
                lblDescriptionData.Visible=true;
                lblDescriptionData.ForeColor=Color.Red;
                lblDescriptionData.Text="現在設定されているデータフォルダーは存在しません。参照ボタンより選択して下さい。";
                MessageBox.Show("入力されているデータフォルダーは存在しませんので、設定できません。","データフォルダーエラー",MessageBoxButtons.OK,MessageBoxIcon.Error);
                TabControlConfig.SelectedTab=TabPageDataDir;
                return;
            }

            //Windowsフォルダーorシステムフォルダーが指定された場合、再度指定するようエラーメッセージを表示する
            Vaildation validation = new Vaildation();
            // A data path for which WinSysDir_check returns true is refused with the system-folder
            // message.
            if (validation.WinSysDir_check(txtboxDataPath.Text.Trim()))
            {
                txtboxDataPath.BackColor=Color.Red;
                lblDescriptionData.Visible=true;
                lblDescriptionData.ForeColor=Color.Red;
                lblDescriptionData.Text="現在設定されているフォルダーはWindowsのシステムフォルダの為、指定できません。\r\n再度参照ボタンより選択して下さい。";
                MessageBox.Show("現在設定されているフォルダーはWindowsのシステムフォルダの為、指定できません。","データフォルダーエラー",MessageBoxButtons.OK,MessageBoxIcon.Error);
                TabControlConfig.SelectedTab=TabPageDataDir;
                return;
            }

            //C:\直下の場合、再度指定するようエラーメッセージを表示する
            if (validation.RootC_Dir_check(txtboxDataPath.Text.Trim()))
            {
                // A path for which RootC_Dir_check returns true is refused with the C:\ drive-root
                // message, even though it exists.
                txtboxDataPath.BackColor=Color.Red;
                lblDescriptionData.Visible=true;
                lblDescriptionData.ForeColor=Color.Red;
                lblDescriptionData.Text="現在設定されているフォルダーはルートフォルダ(C:\\直下)の為、指定できません。\r\n再度参照ボタンより選択して下さい。";
                MessageBox.Show("現在設定されているフォルダーはルートフォルダ(C:\\直下)の為、指定できません。","データフォルダーエラー",MessageBoxButtons.OK,MessageBoxIcon.Error);
                TabControlConfig.SelectedTab=TabPageDataDir;
                return;
            }

            //RIKCADに指定されているフォルダが存在しない場合、参照ボタンより選択して指定するように促す
            if (CheckBoxRIKCAD_Auto.Checked == false)　//「インストール先を自動取得する」にチェックがされていなければチェック
            {
                // Install paths are validated only in manual mode; with auto-detect checked,
                // whatever stale text the box holds is neither checked nor saved.
                if ( System.IO.Directory.Exists(TextBoxRIKCAD.Text.Trim()) == false ) //フルダ存在確認 無い場合は警告。参照ボタンより選択して下さいを表示
                {
                    TextBoxRIKCAD.BackColor=Color.Red;
                    lblDescriptionRIKCAD.Visible=true;
                    lblDescriptionRIKCAD.ForeColor=Color.Red;
                    lblDescriptionRIKCAD.Text = "現在設定されているインストール先は存在しません。参照ボタンより選択して下さい。";
                    MessageBox.Show("入力されているRIKCADインストール先は存在しませんので、設定できません。","RIKCADインストール先エラー",MessageBoxButtons.OK,MessageBoxIcon.Error);
                    TabControlConfig.SelectedTab=TabPageRIKCAD;
                    return;
                }
            }

            //プレゼン・レタッチに指定されているフォルダが存在しない場合、参照ボタンより選択して指定するように促す
            if (CheckBoxPR_Auto.Checked == false)　//「インストール先を自動取得する」にチェックがされていなければチェック
            {
                if ( System.IO.Directory.Exists(TextBoxPRESEN.Text.Trim()) == false) //プレゼンフルダ存在確認 無い場合は警告。参照ボタンより選択して下さいを表示
                {
                    TextBoxPRESEN.BackColor=Color.Red;
                    lblDescriptionPRESEN.Visible=true;
                    lblDescriptionPRESEN.ForeColor=Color.Red;
                    lblDescriptionPRESEN.Text="現在設定されているインストール先は存在しません。参照ボタンより選択して下さい。";
                    MessageBox.Show("入力されているプレゼンインストール先は存在しませんので、設定できません。","プレゼンインストール先エラー",MessageBoxButtons.OK,MessageBoxIcon.Error);
                    TabControlConfig.SelectedTab=TabPagePRESEN;
                    return;
                }

                // Retouch is tested only once presentation has passed, and a failure selects the
                // same shared tab.
                if ( System.IO.Directory.Exists(TextBoxRETOUCH.Text.Trim()) == false ) //レタッチフルダ存在確認 無い場合は警告。参照ボタンより選択して下さいを表示
                {
                    TextBoxRETOUCH.BackColor=Color.Red;
                    lblDescriptionRETOUCH.Visible=true;
                    lblDescriptionRETOUCH.ForeColor=Color.Red;
                    lblDescriptionRETOUCH.Text="現在設定されているインストール先は存在しません。参照ボタンより選択して下さい。";
                    MessageBox.Show("入力されているレタッチインストール先は存在しませんので、設定できません。","レタッチインストール先エラー",MessageBoxButtons.OK,MessageBoxIcon.Error);
                    TabControlConfig.SelectedTab=TabPagePRESEN;
                    return;
                }
            }

            //RIKコンシェルに指定されているフォルダが存在しない場合、参照ボタンより選択して指定するように促す
            if (CheckBoxNORMELORConcier_Auto.Checked == false)　//「インストール先を自動取得する」にチェックがされていなければチェック
            {
                if ( System.IO.Directory.Exists(TextBoxNORMELORConcier.Text.Trim()) == false ) //フルダ存在確認 無い場合は警告。参照ボタンより選択して下さいを表示
                {
                    TextBoxNORMELORConcier.BackColor=Color.Red;
                    lblDescriptionNORMELORConcier.Visible=true;
                    lblDescriptionNORMELORConcier.ForeColor=Color.Red;
                    lblDescriptionNORMELORConcier.Text="現在設定されているインストール先は存在しません。参照ボタンより選択して下さい。";
                    MessageBox.Show("入力されているRIKコンシェルインストール先は存在しませんので、設定できません。","RIKコンシェルインストール先エラー",MessageBoxButtons.OK,MessageBoxIcon.Error);
                    TabControlConfig.SelectedTab=TabPageNORMELORConcier;
                    return;
                }
            }

            //環境設定ファイル初期設定
            var strDir = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location);

            // Repeats the copy from ConfigForm_Load so the writes below have a file to update,
            // covering a Load that returned early or a file removed since.
            if (System.IO.File.Exists(Config.INI_USERPATH) == false ) 
            {
                //ユーザーフォルダ上で環境設定ファイルコピー
                try
                {
                    System.IO.File.Copy(strDir +@"\Default\" + Config.INI_NAME, Config.INI_USERPATH,true);
                }
                catch (Exception exception)
                {
                    MessageBox.Show("ユーザーフォルダーにSys_config.iniが見つからなかった為、コピー実行しましたが失敗しました。\r\n" + exception.Message,"環境設定ファイルエラー",MessageBoxButtons.OK,MessageBoxIcon.Error);
                    return;
                }
            }

            //書き込みのために環境設定用Iniファイル読み込み
            var inihand=new IniFileHandler(Config.INI_USERPATH);

            //データフォルダー設定
            inihand.setValueString("Common","DataRoot", txtboxDataPath.Text.Trim());
            // Config.RootDir is updated in memory as well as in the INI, so the rest of the
            // program sees the new root without re-reading the file.
            Config.RootDir = txtboxDataPath.Text.Trim();

            //RIKCADインストール先の取得

            if (CheckBoxRIKCAD_Auto.Checked == true){
                // With auto-detect on, only the flag is written; the existing AppPath entry is
                // kept as it was.
                inihand.setValueString("RIKCAD21","AppStartFlg","1");
            }
            else
            {
                inihand.setValueString("RIKCAD21","AppStartFlg","0");
                inihand.setValueString("RIKCAD21","AppPath",TextBoxRIKCAD.Text.Trim());
            }

            //プレゼン・レタッチインストール先の取得
            if (CheckBoxPR_Auto.Checked == true)
            {
                inihand.setValueString("PRESEN_COMMON","AppStartFlg","1");
            }
            else
            {
                inihand.setValueString("PRESEN_COMMON","AppStartFlg","0");
                inihand.setValueString("PRESEN","AppPath",TextBoxPRESEN.Text.Trim());  //プレゼンインストール先
                inihand.setValueString("RETOUCH","AppPath",TextBoxRETOUCH.Text.Trim());//レタッチインストール先
            }

            //RIKコンシェルインストール先の取得
            if (CheckBoxNORMELORConcier_Auto.Checked == true)
            {
                inihand.setValueString("RIKCONCIER","AppStartFlg","1");
            }
            else
            {
                inihand.setValueString("RIKCONCIER","AppStartFlg","0");
                inihand.setValueString("RIKCONCIER","AppPath",TextBoxNORMELORConcier.Text.Trim());
            }

            //3ds座標設定に値を格納する
            if (RadioButton3Dds01.Checked == true)
            {
                // World coordinates store "0" and view coordinates "1", the inverse of the mapping
                // ConfigForm_Load reads back.
                inihand.setValueString("RIKCAD21","3DSCoodinate","0");
            }
            else
            {
                inihand.setValueString("RIKCAD21","3DSCoodinate","1");
            }

            //フリー項目名設定に値を格納する
            inihand.setValueString("Chk","Chk01",TextBoxChk01.Text.Trim());
            // Values are trimmed before saving, so text that is only spaces is stored as an empty
            // string.
            inihand.setValueString("Chk","Chk02",TextBoxChk02.Text.Trim());
            inihand.setValueString("Chk","Chk03",TextBoxChk03.Text.Trim());
            inihand.setValueString("Chk","Chk04",TextBoxChk04.Text.Trim());
            inihand.setValueString("Chk","Chk05",TextBoxChk05.Text.Trim());
            inihand.setValueString("Chk","Chk06",TextBoxChk06.Text.Trim());
            inihand.setValueString("Chk","Chk07",TextBoxChk07.Text.Trim());
            inihand.setValueString("Chk","Chk08",TextBoxChk08.Text.Trim());
            inihand.setValueString("Chk","Chk09",TextBoxChk09.Text.Trim());
            inihand.setValueString("Chk","Chk10", TextBoxChk10.Text.Trim());


            // Array index equals the item number minus one: Chk01 goes to Freechk[0] and Chk10 to
            // Freechk[9].
            Config.Freechk[0]=TextBoxChk01.Text.Trim();Config.Freechk[1]=TextBoxChk02.Text.Trim();
            Config.Freechk[2]=TextBoxChk03.Text.Trim();Config.Freechk[3]=TextBoxChk04.Text.Trim();
            Config.Freechk[4]=TextBoxChk05.Text.Trim();Config.Freechk[5]=TextBoxChk06.Text.Trim();
            Config.Freechk[6]=TextBoxChk07.Text.Trim();Config.Freechk[7]=TextBoxChk08.Text.Trim();
            Config.Freechk[8]=TextBoxChk09.Text.Trim();Config.Freechk[9]=TextBoxChk10.Text.Trim();


            try {
                // Recomputed after the INI has been written, so PathGet can see the new RIKCAD
                // flag and path. An exception is shown, but the settings are already saved and the
                // form still closes.
                Config.RikcadPath = new PathGet().GetRikcadPath();
            }
            catch (Exception exception)
            {
                MessageBox.Show(exception.Message,"エラー",MessageBoxButtons.OK,MessageBoxIcon.Error);
            }

            // Closes on both the success and the RikcadPath error paths.
            Close();

        }

    }
}

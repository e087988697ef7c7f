/*
 * Handles ribbon and tab events of the main form that act on the folder named in ribbonLabel:
 * importing a .normelor archive as a new subfolder, opening web pages and the help manual, and
 * showing the sort, search and library dialogs. The info tab loads the folder's dir_info.xml into
 * its text boxes, two combo boxes and ten check boxes through InfoViewSet, and btnOK_Click writes
 * them back to the same file under the same element names, so the reader and the writer must be
 * changed together. label_tmpdirpath holds the folder the tab last loaded, and the tab reloads
 * only when that differs from ribbonLabel. The search form calls SearchForm_ListItem_Click to walk
 * TreeViewDataDir down to a folder and select an item in listView.
 */
using System;
using System.Windows.Forms;
using System.Xml;
using C1.Win.C1Ribbon;
using System.IO;
using Microsoft.VisualBasic.FileIO;
using System.Xml.Linq;
using System.Reflection;

namespace PelnoTec
{
    public partial class MainRibbonForm : C1RibbonForm
    {
        /// <summary>
        /// rikファイルの取込
        /// </summary>
        private void RibbonButtonNormelorFileIN_Click(object sender, EventArgs e)
        {

            // ribbonLabel.Text holds the current folder path that every step below builds on. If
            // that folder has been removed, the view falls back to Config.RootDir instead of
            // importing into a path that no longer exists.
            if (!Directory.Exists(ribbonLabel.Text))
            {
                MessageBox.Show("この階層は存在しませんので最上位階層に移動します。", "rikファイル取り込み",MessageBoxButtons.OK,MessageBoxIcon.Warning);
                ribbonLabel.Text = Config.RootDir;
                RefreshList(ribbonLabel.Text);
                return;
            }

            // The import stops silently here when RikcadExistsChk reports false; any message to
            // the user is left to that method.
            if (RikcadExistsChk() == false)
            {
                return;
            }

            // The dialog opens in the current folder and lists only *.normelor files.
            OpenFileDialog ofd = new OpenFileDialog
            {
                InitialDirectory = ribbonLabel.Text,
                Filter = ".rikファイル|*.normelor",
                FileName = ""
            };
            // Cancel or close ends the import with nothing extracted and the list not refreshed.
            if (ofd.ShowDialog() != DialogResult.OK)
            {
                return;
            }
            ofd.Dispose();

            string base_nm = System.IO.Path.GetFileNameWithoutExtension(ofd.FileName);
            // The archive "sample.normelor" is extracted into a new folder "建物_sample" under the
            // current folder.
            string folder_nm = "建物_" + base_nm;
            try
            {
                // The destination is the current folder plus the new folder name, for example
                // C:\data\A\建物_sample. Any extraction error is shown with its own message and the
                // import ends without refreshing the list.
                UnCab.CabExtractArchive(ofd.FileName, ribbonLabel.Text + "\\" + folder_nm);
            }
            catch (Exception er)
            {
                MessageBox.Show(er.Message, "CabExtractArchiveエラー", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                return;
            }

            // Extraction can finish without creating the folder; the list is still refreshed so
            // the view matches the disk.
            if (!Directory.Exists(ribbonLabel.Text + "\\" + folder_nm))
            {
                RefreshList(ribbonLabel.Text);
                return;
            }
            
            //内部にギャラリー登録ファイル*.gsmがあるか
            var files = Directory.GetFiles(ribbonLabel.Text + "\\" + folder_nm, "*", System.IO.SearchOption.TopDirectoryOnly);
            foreach (string file in files)
            {
                string ext = System.IO.Path.GetExtension(file).ToString();
                // Only the exact spellings .gsm and .GSM match.
                if (ext == ".gsm" | ext == ".GSM")
                {
                    try
                    {
                        // RenameDirectory takes a bare name, so the folder stays in the same
                        // parent, for example 建物_sample becomes 建物GSM_sample. If a folder with
                        // that name already exists, the call throws and the message below is
                        // shown, leaving the folder as 建物_sample.
                        FileSystem.RenameDirectory(ribbonLabel.Text + "\\" + folder_nm, "建物GSM_" + base_nm);
                    }
                    catch(Exception er)
                    {
                        MessageBox.Show("フォルダ名称の変更に失敗しました。\r\n" + er.Message, "フォルダリネーム", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                        return;
                    }
                    // One gallery file is enough: the folder is renamed once.
                    break;
                }
            }
            // The list is refreshed on the current folder so the new or renamed subfolder appears.
            RefreshList(ribbonLabel.Text);
            return;

        }
        /// <summary>
        /// 「ソート設定」クリック
        /// </summary>
        private void RibbonButtonViewSort_Click(object sender, EventArgs e)
        {
            FormSortSetting fm = new FormSortSetting();
            // The dialog's result is not read: the columns below are rebuilt whether the user
            // confirmed or cancelled.
            fm.ShowDialog(this);
            fm.Dispose();

            // Runs after the modal dialog has closed, so it sees whatever settings the dialog
            // left.
            SetUpListViewColumns(false);
        }
        /// <summary>
        /// 「エクスプラットHP」クリック
        /// </summary>
        private void RibbonButtonExplat_Click(object sender, EventArgs e)
        {
            try
            {
                // Process.Start with a web address opens it in the default browser; a failure,
                // such as no associated browser, is shown instead of being thrown.
                System.Diagnostics.Process.Start("http://www.portal-one.example/");
            }
            catch (Exception er)
            {
                MessageBox.Show(er.Message, "エクスプラット", MessageBoxButtons.OK, MessageBoxIcon.Stop);
            }
        }
        /// <summary>
        /// 「アイテムプラットHP」クリック
        /// </summary>
        private void RibbonButtonItemplat_Click(object sender, EventArgs e)
        {
            try
            {
                // Opens a second site the same way as the handler above, with the same error
                // handling.
                System.Diagnostics.Process.Start("http://www.portal-two.example/");
            }
            catch (Exception er)
            {
                MessageBox.Show(er.Message, "エクスプラット", MessageBoxButtons.OK, MessageBoxIcon.Stop);
            }
        }
        /// <summary>
        /// 「ヘルプ」クリック
        /// </summary>
        private void RibbonButtonHelp_Click(object sender, EventArgs e)
        {
            // The manual is looked up in the folder of the running assembly, not in the working
            // directory.
            string pathstr = System.IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location);
            // Checking first gives the user a clear message when the PDF is missing, rather than
            // the shell's error.
            if (File.Exists(pathstr + "\\RIK物件管理システム操作マニュアル.pdf") == false)
            {
                MessageBox.Show("システム操作マニュアルが存在しない為、アクセスができません。", "ヘルプ開く", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }
            try
            {
                // Opens the PDF with whatever program the system associates with .pdf files.
                System.Diagnostics.Process.Start(pathstr + "\\RIK物件管理システム操作マニュアル.pdf");
            }
            catch (System.Exception er)
            {
                MessageBox.Show(er.Message, "サンプルフォルダ開く", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }
        private void panelinfo_MouseClick(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            // Clicking the empty panel moves focus onto it, taking it away from the field being
            // edited.
            panelinfo.Focus();
        }
     
        private void c1DockingTab_SelectedIndexChanged(object sender, EventArgs e)
        {
            //情報を編集するTABが開かれたとき
            if (c1DockingTab.SelectedIndex == 1 & label_tmpdirpath.Text != ribbonLabel.Text)
            {
                InfoViewSet();
            }
        }

        /// <summary>
        /// 情報を編集するTABが開かれたとき更新する
        /// </summary>
        private void InfoViewSet()
        {
            //現在のフォルダ情報
            System.IO.DirectoryInfo SelectDirParent = System.IO.Directory.GetParent(ribbonLabel.Text + "\\dummy.tmp");

            LabelFolderName.Text = SelectDirParent.Name;
            LabelFolderCreateTime.Text = SelectDirParent.CreationTime.ToString();
            // The folder is recorded before the file is read, so a failed read still counts as
            // loaded and the tab does not retry until the folder changes.
            label_tmpdirpath.Text = ribbonLabel.Text;
            // Both InfoViewSet and btnOK_Click use this same file name in the current folder.
            string xmlfilepath = ribbonLabel.Text + "\\dir_info.xml";
            //現在のフォルダにXMLファイルが存在するとき
            if (System.IO.File.Exists(xmlfilepath))
            {
                // The update time shown is the file's last write time, so it also changes when the
                // file is edited outside the program.
                LabelinfoUpdateTime.Text =  System.IO.File.GetLastWriteTime(xmlfilepath).ToString();
                try
                {
                    //XMLファイルを読む
                    XmlDocument xdoc = new XmlDocument();
                    // With no resolver, no external DTD or entity referenced by the file is
                    // fetched while loading.
                    xdoc.XmlResolver = null;
                    xdoc.Load(xmlfilepath);
                    //ターゲットのノードを取得
                    XmlElement targeElement = xdoc.DocumentElement;
                    //ターゲットの子ノードを取得
                    foreach (XmlElement targetNode in targeElement)
                    {
                        string getname = targetNode.Name;
                        string getvalue = targetNode.InnerText;
                        if (getname == "BukkenName")
                            txtBukkenName.Text = getvalue;//ノードの値
                        if (getname == "BukkenZipcode01")
                            txtKenZipcode01.Text = getvalue;
                        if (getname == "BukkenZipcode02")
                            txtKenZipcode02.Text = getvalue;
                        if (getname == "BukkenTodoufuken")
                            cmbBoxKenTodouFuken.SelectedIndex = cmbBoxKenTodouFuken.FindString(getvalue);
                        if (getname == "BukkenAddress01")
                            txtKenAddress01.Text = getvalue;
                        if (getname == "BukkenAddress02")
                            txtKenAddress02.Text = getvalue;
                        if (getname == "CsName")
                            txtCsName.Text = getvalue;
                        if (getname == "CsZipcode01")
                            txtCsZipcode01.Text = getvalue;
                        if (getname == "CsZipcode02")
                            txtCsZipcode02.Text = getvalue;
                        if (getname == "CsTodoufuken")
                            cmbBoxCsTodouFuken.SelectedIndex = cmbBoxCsTodouFuken.FindString(getvalue);
                        if (getname == "CsAddress01")
                            txtCsAddress01.Text = getvalue;
                        if (getname == "CsAddress02")
                            txtCsAddress02.Text = getvalue;
                        if (getname == "CsTel01")
                            txtCsTel01.Text = getvalue;
                        if (getname == "CsTel02")
                            txtCsTel02.Text = getvalue;
                        if (getname == "CsTel03")
                            txtCsTel03.Text = getvalue;
                        if (getname == "CsFax01")
                            txtCsFax01.Text = getvalue;
                        if (getname == "CsFax02")
                            txtCsFax02.Text = getvalue;
                        if (getname == "CsFax03")
                            txtCsFax03.Text = getvalue;
                        if (getname == "CsKeitai01")
                            txtKeitai01.Text = getvalue;
                        if (getname == "CsKeitai02")
                            txtKeitai02.Text = getvalue;
                        if (getname == "CsKeitai03")
                            txtKeitai03.Text = getvalue;
                        if (getname == "txtMail")
                            txtMail.Text = getvalue;
                        if (getname == "Bikou")
                            txtBikou.Text = getvalue;
                        if (getname == "chkBox01")
                        {
                            // Only "true" in any letter case ticks the box; any other text, empty
                            // included, clears it. btnOK_Click saves "True" or "False", and both
                            // are read back correctly.
                            if (getvalue.ToLower() == "true")
                                chkBox01.Checked = true;
                            else
                                chkBox01.Checked = false;
                        }
                        if (getname == "chkBox02")
                        {
                            if (getvalue.ToLower() == "true")
                                chkBox02.Checked = true;
                            else
                                chkBox02.Checked = false;
                        }
                        if (getname == "chkBox03")
                        {
                            if (getvalue.ToLower() == "true")
                                chkBox03.Checked = true;
                            else
                                chkBox03.Checked = false;
                        }
                        if (getname == "chkBox04")
                        {
                            if (getvalue.ToLower() == "true")
                                chkBox04.Checked = true;
                            else
                                chkBox04.Checked = false;
                        }
                        if (getname == "chkBox05")
                        {
                            if (getvalue.ToLower() == "true")
                                chkBox05.Checked = true;
                            else
                                chkBox05.Checked = false;
                        }
                        if (getname == "chkBox06")
                        {
                            if (getvalue.ToLower() == "true")
                                chkBox06.Checked = true;
                            else
                                chkBox06.Checked = false;
                        }
                        if (getname == "chkBox07")
                        {
                            if (getvalue.ToLower() == "true")
                                chkBox07.Checked = true;
                            else
                                chkBox07.Checked = false;
                        }
                        if (getname == "chkBox08")
                        {
                            if (getvalue.ToLower() == "true")
                                chkBox08.Checked = true;
                            else
                                chkBox08.Checked = false;
                        }
                        if (getname == "chkBox09")
                        {
                            if (getvalue.ToLower() == "true")
                                chkBox09.Checked = true;
                            else
                                chkBox09.Checked = false;
                        }
                        if (getname == "chkBox10")
                        {
                            if (getvalue.ToLower() == "true")
                                chkBox10.Checked = true;
                            else
                                chkBox10.Checked = false;
                        }
                    }
                }
                catch (Exception er)
                {
                    // On any read or parse failure, fields already filled from the file are reset,
                    // so partial data is not shown. The user is told, as OK would save the blank
                    // fields over the file.
                    MessageBox.Show("XMLファイルの読み込みに失敗しました。\r\n" + er.Message, "情報の表示", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    // Clearing sets all text fields to empty, both combo boxes to no selection and
                    // all check boxes off.
                    infoViewClear();
                }
            }
            //現在のフォルダにXMLファイルが存在しないとき
            else
            {
                // A folder with no dir_info.xml shows no update time and empty fields.
                LabelinfoUpdateTime.Text = "";
                infoViewClear();
            }
        }
        /// <summary>
        /// 情報を編集するTABの内容をクリア
        /// </summary>
        private void infoViewClear()
        {
            txtBukkenName.Text = "";
            txtKenZipcode01.Text = "";
            txtKenZipcode02.Text = "";
            // -1 leaves the combo box with nothing selected, which btnOK_Click saves as an empty
            // element.
            cmbBoxKenTodouFuken.SelectedIndex = -1;
            txtKenAddress01.Text = "";
            txtKenAddress02.Text = "";
            txtCsName.Text = "";
            txtCsZipcode01.Text = "";
            txtCsZipcode02.Text = "";
            cmbBoxCsTodouFuken.SelectedIndex = -1;
            txtCsAddress01.Text = "";
            txtCsAddress02.Text = "";
            txtCsTel01.Text = "";
            txtCsTel02.Text = "";
            txtCsTel03.Text = "";
            txtCsFax01.Text = "";
            txtCsFax02.Text = "";
            txtCsFax03.Text = "";
            txtKeitai01.Text = "";
            txtKeitai02.Text = "";
            txtKeitai03.Text = "";
            txtMail.Text = "";
            txtBikou.Text = "";

            // Unchecked is the same state that a missing or non-"true" value produces when the
            // file is read.
            chkBox01.Checked = false;
            chkBox02.Checked = false;
            chkBox03.Checked = false;
            chkBox04.Checked = false;
            chkBox05.Checked = false;
            chkBox06.Checked = false;
            chkBox07.Checked = false;
            chkBox08.Checked = false;
            chkBox09.Checked = false;
            chkBox10.Checked = false;
        }

        /// <summary>
        /// 「情報編集」の「OK」ボタンが押された時
        /// </summary>
        private void btnOK_Click(object sender, System.EventArgs e)
        {
            //値チェック
            //郵便番号
            Vaildation check = new Vaildation();
            String errmsg = "";
            // Every check runs and the messages are gathered, so the user sees all problems at
            // once; the file is written only when none are found.
            if (check.Numeric_check(txtKenZipcode01.Text) == false || check.Numeric_check(txtKenZipcode02.Text) == false)
            {
                errmsg += "建築地 郵便番号には数字以外の文字は入力できません。\r\n";
            }
            if (check.Numeric_check(txtCsZipcode01.Text) == false || check.Numeric_check(txtCsZipcode02.Text) == false)
            {
                errmsg += "顧客情報 郵便番号には数字以外の文字は入力できません。\r\n";
            }
            //電話番号
            if (check.Numeric_check(txtCsTel01.Text) == false || check.Numeric_check(txtCsTel02.Text) == false || check.Numeric_check(txtCsTel03.Text) == false)
            {
                errmsg += "電話番号には数字以外の文字は入力できません。\r\n";
            }
            //FAX番号
            if (check.Numeric_check(txtCsFax01.Text) == false || check.Numeric_check(txtCsFax02.Text) == false || check.Numeric_check(txtCsFax03.Text) == false)
            {
                errmsg += "FAX番号には数字以外の文字は入力できません。\r\n";
            }
            //携帯電話番号
            if (check.Numeric_check(txtKeitai01.Text) == false || check.Numeric_check(txtKeitai02.Text) == false || check.Numeric_check(txtKeitai03.Text) == false)
            {
                errmsg += "携帯番号には数字以外の文字は入力できません。\r\n";
            }
            //メール
            if (txtMail.Text.Length > 0)
            {
                if (check.Email_check(txtMail.Text) == false)
                {
                    errmsg += "Mailアドレスの書式が間違えています。\r\n";
                }
            }
            // Any collected error stops the save, so the file on disk stays as it was.
            if (errmsg != "")
            {
                MessageBox.Show(errmsg, "情報の保存", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                return;
            }

            // A combo box with nothing selected is saved as an empty string, and reading that back
            // selects nothing.
            String KenTodouFuken = "";
            if (cmbBoxKenTodouFuken.SelectedItem != null)
            {
                KenTodouFuken = cmbBoxKenTodouFuken.SelectedItem.ToString();
            }
                
            String CsTodouFuken = "";
            if (cmbBoxCsTodouFuken.SelectedItem != null)
            {
                CsTodouFuken = cmbBoxCsTodouFuken.SelectedItem.ToString();
            }
                

            // The file is written to the folder now in ribbonLabel; it is the same path
            // InfoViewSet reads.
            string xmlfilepath = ribbonLabel.Text + "\\dir_info.xml";

            try
            {
                // The whole file is rebuilt from the form on every save. Each element name must
                // match a name checked in InfoViewSet, or that value is not shown on the next
                // load.
                XDocument datadir = new XDocument(new XDeclaration("1.0", "utf-8", "true"),
                new XElement("Dir_data", new XElement("BukkenName", txtBukkenName.Text),
                                         new XElement("BukkenZipcode01", txtKenZipcode01.Text),
                                         new XElement("BukkenZipcode02", txtKenZipcode02.Text),
                                         new XElement("BukkenTodoufuken", KenTodouFuken),
                                         new XElement("BukkenAddress01", txtKenAddress01.Text),
                                         new XElement("BukkenAddress02", txtKenAddress02.Text),
                                         new XElement("CsName", txtCsName.Text),
                                         new XElement("CsZipcode01", txtCsZipcode01.Text),
                                         new XElement("CsZipcode02", txtCsZipcode02.Text),
                                         new XElement("CsTodoufuken", CsTodouFuken),
                                         new XElement("CsAddress01", txtCsAddress01.Text),
                                         new XElement("CsAddress02", txtCsAddress02.Text),
                                         new XElement("CsTel01", txtCsTel01.Text),
                                         new XElement("CsTel02", txtCsTel02.Text),
                                         new XElement("CsTel03", txtCsTel03.Text),
                                         new XElement("CsFax01", txtCsFax01.Text),
                                         new XElement("CsFax02", txtCsFax02.Text),
                                         new XElement("CsFax03", txtCsFax03.Text),
                                         new XElement("CsKeitai01", txtKeitai01.Text),
                                         new XElement("CsKeitai02", txtKeitai02.Text),
                                         new XElement("CsKeitai03", txtKeitai03.Text),
                                         new XElement("txtMail", txtMail.Text),
                                         new XElement("Bikou", txtBikou.Text),
                                         new XElement("chkBox01", chkBox01.Checked.ToString()),
                                         new XElement("chkBox02", chkBox02.Checked.ToString()),
                                         new XElement("chkBox03", chkBox03.Checked.ToString()),
                                         new XElement("chkBox04", chkBox04.Checked.ToString()),
                                         new XElement("chkBox05", chkBox05.Checked.ToString()),
                                         new XElement("chkBox06", chkBox06.Checked.ToString()),
                                         new XElement("chkBox07", chkBox07.Checked.ToString()),
                                         new XElement("chkBox08", chkBox08.Checked.ToString()),
                                         new XElement("chkBox09", chkBox09.Checked.ToString()),
                                         new XElement("chkBox10", chkBox10.Checked.ToString()))
                                );
                // Save replaces any existing dir_info.xml; a write error is reported below and the
                // update time is left unchanged.
                datadir.Save(xmlfilepath);
            }
            catch (System.Exception er)
            {
                MessageBox.Show("XMLファイルの作成に失敗しました。\r\n" + er.Message, "情報の保存", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }
            MessageBox.Show("保存しました。", "情報の保存", MessageBoxButtons.OK, MessageBoxIcon.Information);
            // The time is read back from the file just written, so it matches what InfoViewSet
            // shows later.
            LabelinfoUpdateTime.Text = System.IO.File.GetLastWriteTime(xmlfilepath).ToString();
            // Update repaints the label at once, rather than when the message loop next runs.
            LabelinfoUpdateTime.Update();
        }

        private void RibbonButtonSearch_Click(object sender, EventArgs e)
        {
            // The search window is modeless and receives this form; SearchForm_ListItem_Click is
            // public so that it can be called back from there.
            FormSearch ofm = new FormSearch(this);
            // As an owned form, the search window stays above this form and is minimized and
            // closed with it.
            this.AddOwnedForm(ofm);
            ofm.Show();
        }
              
        /// <summary>
        /// 検索OPGからのリンククリック処理
        /// </summary>
        public void SearchForm_ListItem_Click(string currentDirPath, string myname)
        {
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor;
            // Clearing first means that, if the name is not found below, nothing is left selected.
            listView.SelectedItems.Clear();

            //フォルダ展開
            //分解
            // Under Mono the search hands over the folder with '/' below the data root, while the
            // tree names it root\A\B, and the root holds no '\'. The path is rebuilt as the tree
            // names it, and the root is split as two parts, as "C:\data" is.
            currentDirPath = Config.RootDir + currentDirPath.Substring(Config.RootDir.Length).Replace('/', '\\');
            // For a root of C:\data and a path of C:\data\A\B, the remainder \A\B becomes \\A\B
            // and splits into "", "", "A", "B": four parts. The root alone leaves an empty
            // remainder, so "\\" splits into two empty parts. The path must begin with
            // Config.RootDir, or Substring throws.
            string[] currentDirPathary = ("\\" + currentDirPath.Substring(Config.RootDir.Length)).Split('\\');
            System.Console.WriteLine(currentDirPathary.Length);
            // listviewLoad_flg is true only once the final folder in the path is reached in the
            // tree; a path whose last segment is not found leaves it false.
            this.listviewLoad_flg = false;
            // The root alone splits into two parts and needs no tree walk, so the flag is set at
            // once.
            if (currentDirPathary.Length == 2)
            {
                this.listviewLoad_flg = true;
            }



            //ツリー階層を開く
            TreeViewDataDir.SelectedNode = TreeViewDataDir.Nodes[0];
            // The path is walked from its third segment on, under the root node, which stands for
            // the first two segments. For "C:\data\A\B", cnt 3 matches "A" under the root node and
            // cnt 4 matches "B" under "A".
            if (currentDirPathary.Length > 2)
            {
                int cnt = 1;
                foreach (string aitem in currentDirPathary)
                {
                    if (cnt > 2)
                    {
                        // If a segment is not found, the selection stays on the last match and
                        // later segments are looked up among that node's children.
                        foreach (TreeNode node in TreeViewDataDir.SelectedNode.Nodes)
                        {
                            if (node.Text == aitem)
                            {
                                // The flag is set before SelectedNode moves to the last folder, so
                                // it is already true when that selection changes.
                                if (cnt == currentDirPathary.Length)
                                {
                                    this.listviewLoad_flg = true;
                                }
                                TreeViewDataDir.SelectedNode = node;
                                node.EnsureVisible();
                                break;
                            }
                        }
                    }
                    cnt += 1;

                }
            }
            // The current folder label is set to the rebuilt path, in backslash form.
            ribbonLabel.Text = currentDirPath;
            //該当ファイルを探す
            for (int cnt = 0; cnt <= listView.Items.Count - 1; cnt++)
            {
                if (listView.Items[cnt].Text == myname)
                {
                    listView.Items[cnt].Selected = true;
                    // The list gets focus so the selection is shown highlighted, and EnsureVisible
                    // scrolls the item into view.
                    listView.Select();
                    listView.EnsureVisible(cnt);
                    break;
                }
            }
        }

        /// <summary>
        /// GDLデータ選択
        /// </summary>
        private void ribbonButtonLibLoad_Click(object sender, EventArgs e)
        {
            //コンポーネン読み込み設定
            FormLibLoad ofl = new FormLibLoad();
            // The dialog is modal, so its disposal on the next line happens only after the user
            // closes it.
            ofl.ShowDialog(this);
            ofl.Dispose();
        }

        /// <summary>
        /// 使用中のリソースをすべてクリーンアップします。
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // components holds the designer-created components; they are disposed only on an
            // explicit Dispose, not when called from a finalizer, and the base form is disposed in
            // both cases.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

    }
}

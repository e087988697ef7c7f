/*
 * Searches a chosen folder tree for files and folders by name, last-write date and, for folders,
 * by property details stored in each folder's dir_info.xml, and lists the hits in a sortable
 * ListView. Load fills the scope choices, the columns and the placeholder text. The search button
 * then enumerates entries on the UI thread, filters each one and adds rows whose fourth column
 * holds the full path. The property criteria live in the underscore fields, are edited through a
 * FormSearchInfoInput dialog and are read by SearchDirInfoXML during a search. Double-clicking a
 * row hands its folder and name back to the main form.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using System.IO;
using System.Xml.Linq;
using System.ComponentModel;
using System.Drawing;

namespace PelnoTec
{
    public partial class FormSearch : Form
    {
        /// <summary>
        /// Owning main form. It supplies the current-folder path for scope index 0 and receives the
        /// double-clicked result.
        /// </summary>
        private MainRibbonForm Mainfm;

        /// <summary>
        /// Comparer installed on the result list by SetUpListViewColumns. listView_ColumnClick sets
        /// its column before each sort.
        /// </summary>
        private ListViewItemComparer listViewItemSorter;

        /// <summary>
        /// Text colour the name box had before Load greyed it. It is restored whenever real input
        /// is shown.
        /// </summary>
        private Color defaultColor;
        /// <summary>
        /// Placeholder shown in grey while the name box holds no input. ButtonSearch_Click treats
        /// it like an empty box and searches with "*".
        /// </summary>
        private string defaultText = "ファイルかフォルダ名の全てまたは一部を入力";
        private Color grayText = Color.Gray;

        /// <summary>
        /// Property search criteria, one for each child element of a Dir_data record in
        /// dir_info.xml. button_info_Click round-trips them through FormSearchInfoInput, and
        /// SearchDirInfoXML requires each one to appear, via Contains, in its matching element.
        /// </summary>
        private string _BukkenName = "";
        private string _BukkenZipcode01 = "";
        private string _BukkenZipcode02 = "";
        private string _BukkenTodoufuken = "";
        private string _BukkenAddress01 = "";
        private string _BukkenAddress02 = "";
        private string _CsName = "";
        private string _CsZipcode01 = "";
        private string _CsZipcode02 = "";
        private string _CsTodoufuken = "";
        private string _CsAddress01 = "";
        private string _CsAddress02 = "";
        private string _CsTel01 = "";
        private string _CsTel02 = "";
        private string _CsTel03 = "";
        private string _CsFax01 = "";
        private string _CsFax02 = "";
        private string _CsFax03 = "";
        private string _CsKeitai01 = "";
        private string _CsKeitai02 = "";
        private string _CsKeitai03 = "";
        private string _txtMail = "";
        private string _Bikou = "";
        /// <summary>
        /// The ten chkBox criteria are the only ones compared after ToUpper on both sides, so their
        /// match ignores letter case.
        /// </summary>
        private string _chkBox01 = "";
        private string _chkBox02 = "";
        private string _chkBox03 = "";
        private string _chkBox04 = "";
        private string _chkBox05 = "";
        private string _chkBox06 = "";
        private string _chkBox07 = "";
        private string _chkBox08 = "";
        private string _chkBox09 = "";
        private string _chkBox10 = "";




        /// <summary>
        /// Keeps the main form so the search scope and result navigation can reach it.
        /// </summary>
        public FormSearch(MainRibbonForm fm)
        {
            InitializeComponent();

            Mainfm = fm;
            
        }

        //検索ダイアログロード時の設定
        private void FormSearch_Load(object sender, EventArgs e)
        {
            // Disabled at first because the default radio button is files-and-folders.
            // RadioButton_i_CheckedChanged keeps it in step after that.
            button_info.Enabled = false;

            //検索パスにルートディレクトリを追加
            ComboBoxSearchPath.Items.Add("現在選択しているフォルダ");
            // Item order matters: ButtonSearch_Click maps index 0 to the main form's ribbon label
            // path and index 1 to Config.RootDir.
            ComboBoxSearchPath.Items.Add("ルートディレクトリ(最上位階層)");
            ComboBoxSearchPath.SelectedIndex = 1;

            //ListViewをセットアップ
            SetUpListViewColumns(true);

            //検索名のテキストボックス
            TextBoxName.Text = defaultText;
            // Captured before greying, so the Enter and Leave handlers can restore the normal
            // colour.
            defaultColor = TextBoxName.ForeColor;
            TextBoxName.ForeColor = grayText;

            //日付指定
            CheckBoxDate.Checked = false;
            // Both pickers start disabled to match the unchecked box.
            DateTimePicker01.Enabled = false;
            DateTimePicker02.Enabled = false;

            // Pressing Enter in the dialog runs the search.
            AcceptButton = ButtonSearch;

            //ステータスバー
            toolStripStatusLabel.Text = "";
            toolStripProgressBar.Visible = false;

            buttonCancel.Enabled = false;
            // Lets the worker accept the CancelAsync call from buttonCancel_Click.
            backgroundWorker.WorkerSupportsCancellation = true;
        }


        //=========================================================
        //検索ボタンクリック時の処理
        //=========================================================
        private void ButtonSearch_Click(object sender, EventArgs e)
        {
            // The root folder comes from the scope combo box. It is a drop-down list, so only the
            // two entries added in Load can be chosen.
            string searchStr = "";
            if (ComboBoxSearchPath.SelectedIndex == 0)
            {
                searchStr = Mainfm.ribbonLabel.Text;
            }
            else if (ComboBoxSearchPath.SelectedIndex == 1)
            {
                searchStr = Config.RootDir;
            }

            // Stops before anything is cleared when the chosen root is missing, so the list keeps
            // its previous results.
            if (!Directory.Exists(searchStr))
            {
                MessageBox.Show("検索対象のフォルダは存在しない為、検索できません。", "検索", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }


            //ステータスバーの値の初期化
            long searchNum = 0;
            toolStripProgressBar.Value = 0;
            toolStripStatusLabel.Text = "検索しています。．．．";
            // Repaints now because the search below runs on the UI thread, and the form gets no
            // chance to redraw until the handler returns.
            statusStrip.Refresh();

            //カーソルを砂時計に変更
            Cursor.Current = Cursors.WaitCursor;

            ListViewSearchResult.Items.Clear();
            // Suppresses repainting while rows are added. EndUpdate after the loop redraws the
            // list once.
            ListViewSearchResult.BeginUpdate();

            //フォルダとファイルのアイコンを用意する
            imageList.Images.Clear();
            // Index 0 is the folder icon and index 1 the file icon. imgKind in the loop relies on
            // this order.
            imageList.Images.Add(PelnoTec.Properties.Resources.Folder_Closed_32xLG2);
            imageList.Images.Add(PelnoTec.Properties.Resources.File_32);

            //リストビューに小アイコンと大アイコンのイメージリストを設定
            ListViewSearchResult.LargeImageList = imageList;
            ListViewSearchResult.SmallImageList = imageList;

            //指定フォルダ以下を検索し、リストビューに表示
            ListViewItem listViewItem;
            string SearchKeyword = "";
            // An empty or placeholder box means every name. Otherwise the untrimmed text is
            // wrapped in wildcards, so "abc" becomes "*abc*" and matches any name containing abc.
            if (TextBoxName.Text.Trim() == "" | TextBoxName.Text.Trim() == defaultText)
            {
                SearchKeyword = "*";
            }
            else
            {
                SearchKeyword = "*" + TextBoxName.Text + "*";
            }

            IEnumerable<string> files;
            // The radio button picks which kind of entry is enumerated, and every branch walks all
            // subfolders. The final branch also serves RadioButton_i, which lists folders only
            // because it filters each one by its dir_info.xml.
            if (RadioButton_DorF.Checked)
            {
                files = Directory.EnumerateFileSystemEntries(searchStr + @"\", SearchKeyword, SearchOption.AllDirectories);
            }
            else if (RadioButton_F.Checked)
            {
                files = Directory.EnumerateFiles(searchStr + @"\", SearchKeyword, SearchOption.AllDirectories);
            }
            else if (RadioButton_D.Checked)
            {
                files = Directory.EnumerateDirectories(searchStr + @"\", SearchKeyword, SearchOption.AllDirectories);
            }
            else
            {
                files = Directory.EnumerateDirectories(searchStr + @"\", SearchKeyword, SearchOption.AllDirectories);
            }

            // The enumeration reads each folder only when the loop reaches it, so a folder that
            // cannot be read throws here, outside the entry's own try. The search ends there and
            // keeps what it found.
            try
            {
                foreach (string file in files)
                {
                    // Starts as the folder icon; the file branch switches it to 1.
                    int imgKind = 0;

                    //ファイル名に指定文字が含まれているかを調べる

                    try
                    {
                        // EnumerateFileSystemEntries mixes folders and files, so the kind of each
                        // entry is decided here.
                        if (Directory.Exists(file))
                        {
                            //指定文字がファイル名に含まれている場合

                            DirectoryInfo fileInfo = new DirectoryInfo(file + @"\");

                            // The date range covers whole days, from midnight of the first
                            // picker's day up to just before midnight after the second picker's
                            // day. Picking day 1 and day 3 keeps a write at 23:59 on day 3 but not
                            // one at 00:00 on day 4.
                            if (!CheckBoxDate.Checked | (CheckBoxDate.Checked && fileInfo.LastWriteTime >= DateTimePicker01.Value.Date && fileInfo.LastWriteTime < DateTimePicker02.Value.Date.AddDays(1)))
                            {
                                //日付指定なし または 日付範囲内の場合

                                if (RadioButton_i.Checked)
                                {
                                    // In property mode, a folder is listed only when its
                                    // dir_info.xml holds a record matching the criteria.
                                    if (SearchDirInfoXML(file))
                                    {
                                        //物件情報で該当するフォルダ

                                        //リストビューに表示するアイテムを作成
                                        listViewItem = new ListViewItem(Path.GetFileName(file), imgKind);
                                        listViewItem.SubItems.Add(fileInfo.LastWriteTime.ToString());
                                        listViewItem.SubItems.Add(""); // サイズは空文字
                                        // Column 3 holds the full path.
                                        // ListViewSearchResult_DoubleClick reads it by that index,
                                        // so the subitem order must match the columns set in
                                        // SetUpListViewColumns.
                                        listViewItem.SubItems.Add(file); //探すとき用に格納したファイル名が入っている列
                                        listViewItem.Tag = "フォルダ";
                                        //アイテムをリストビューに追加
                                        ListViewSearchResult.Items.Add(listViewItem);

                                        searchNum++;
                                    }
                                }
                                else
                                {
                                    //リストビューに表示するアイテムを作成
                                    listViewItem = new ListViewItem(Path.GetFileName(file), imgKind);
                                    listViewItem.SubItems.Add(fileInfo.LastWriteTime.ToString());
                                    listViewItem.SubItems.Add(""); // サイズは空文字
                                    listViewItem.SubItems.Add(file); //探すとき用に格納したファイル名が入っている列
                                    listViewItem.Tag = "フォルダ";
                                    //アイテムをリストビューに追加
                                    ListViewSearchResult.Items.Add(listViewItem);

                                    searchNum++;
                                }
                            }
                        }
                        else
                        {
                            //指定文字がファイル名に含まれている場合

                            imgKind = 1;    // ファイルのアイコン

                            // The metadata file itself is never listed as a file result, even when
                            // its name matches the keyword.
                            if (Path.GetFileName(file) != "dir_info.xml")
                            {
                                FileInfo fileInfo = new FileInfo(file);

                                if (!CheckBoxDate.Checked | (CheckBoxDate.Checked && fileInfo.LastWriteTime >= DateTimePicker01.Value.Date && fileInfo.LastWriteTime < DateTimePicker02.Value.Date.AddDays(1)))
                                {
                                    //日付指定なし または 日付範囲内の場合

                                    //リストビューに表示するアイテムを作成
                                    listViewItem = new ListViewItem(Path.GetFileName(file), imgKind);
                                    listViewItem.SubItems.Add(fileInfo.LastWriteTime.ToString());
                                    // サイズは1バイト以上だったら小数点以下を切り捨てて１を足す
                                    if (fileInfo.Length != 0)
                                    {
                                        // Non-empty sizes are rounded up by truncating to whole KB
                                        // and adding one. For example, 1 byte gives 1 KB, 1500
                                        // bytes gives 2 KB, and exactly 1024 bytes also gives 2
                                        // KB. The "#,0" format adds group separators, so 2,000,000
                                        // bytes shows as "1,954 KB".
                                        listViewItem.SubItems.Add((((fileInfo.Length) / 1024) + 1).ToString("#,0") + " KB");
                                    }
                                    else
                                    {
                                        // ファイルサイズが0バイトの場合は0 KBと表示する
                                        listViewItem.SubItems.Add("0 KB");
                                    }
                                    listViewItem.SubItems.Add(file); //探すとき用に格納したファイル名が入っている列
                                    listViewItem.Tag = "ファイル";

                                    //アイテムをリストビューに追加
                                    ListViewSearchResult.Items.Add(listViewItem);

                                    searchNum++;
                                }
                            }
                        }
                    }
                    catch (UnauthorizedAccessException ex)
                    {
                        // Only access errors on a single entry land here. The entry is skipped
                        // after the warning and the loop moves on, while other exception types
                        // propagate out of this handler.
                        MessageBox.Show("アクセス権限が無いファイルフォルダがありました。スキップします。\r\n" + ex.Message, "検索", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    }
                }
            }
            catch (UnauthorizedAccessException ex)
            {
                MessageBox.Show("アクセス権限が無いフォルダがあった為、検索を中止しました。\r\n" + ex.Message, "検索", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }

            


            //リストビューの表示を更新
            ListViewSearchResult.EndUpdate();

            //ステータスバーの進捗は非表示
            toolStripProgressBar.Visible = false;
            toolStripProgressBar.Value = 0;

            //ステータスバーを更新
            toolStripStatusLabel.Text = string.Format("{0}個", searchNum);
            // Shows how many rows were added, for example "12個" after twelve hits.
            statusStrip.Refresh();
        }

        //=========================================================
        //リストビューの列の表示のセットアップ
        //=========================================================
        private void SetUpListViewColumns(bool adclm)
        {
            // 列ヘッダークリック時のイベント
            ListViewSearchResult.ColumnClick += new ColumnClickEventHandler(listView_ColumnClick);

            // The flag only controls whether the four columns are added; the click handler and the
            // sorter are set either way. Load calls this once with true. The columns are name,
            // date, size and full path, and ColumnModes below gives one comparison mode for each
            // column in that same order.
            if (adclm == true)
            {

                //詳細表示に設定
                ListViewSearchResult.View = View.Details;
                //列ヘッダーを追加
                ListViewSearchResult.Columns.Add("名前", 270);
                ListViewSearchResult.Columns.Add("更新日時", 200);
                ListViewSearchResult.Columns.Add("サイズ", 120);
                ListViewSearchResult.Columns.Add("場所", 300);
            }

            // リストビューのアイテムをソートする
            listViewItemSorter = new ListViewItemComparer();
            // ソート対象文字列
            listViewItemSorter.ColumnModes = new ListViewItemComparer.ComparerMode[] {
               ListViewItemComparer.ComparerMode.String,  // ファイル名 
               ListViewItemComparer.ComparerMode.DateTime,  // 更新日時
               ListViewItemComparer.ComparerMode.IntegerSize,  // サイズ
               ListViewItemComparer.ComparerMode.String    // 場所
           };
            // ソートオブジェクトをリストビューに渡す
            ListViewSearchResult.ListViewItemSorter = listViewItemSorter;
        }
        /// <summary>
        /// Sorts by the clicked column. e.Column counts from 0 at the left, matching the
        /// ColumnModes entries.
        /// </summary>
        private void listView_ColumnClick(object sender, ColumnClickEventArgs e)
        {
            // クリックされた列（クリックされた場所から左から何番目かの列）
            listViewItemSorter.Column = e.Column;

            // 指定した列をソートをする
            ListViewSearchResult.Sort();
        }


        /// <summary>
        /// On leaving, an empty box or one still holding the placeholder gets the grey placeholder
        /// back; real text keeps the normal colour.
        /// </summary>
        private void TextBoxName_Leave(object sender, EventArgs e)
        {
            //TextBoxからフォーカスが去る

            if (TextBoxName.Text.Length <= 0 ||
                TextBoxName.Text == defaultText)
            {
                TextBoxName.Text = defaultText;
                TextBoxName.ForeColor = grayText;
            }
            else
            {
                TextBoxName.ForeColor = defaultColor;
            }

        }

        /// <summary>
        /// Clears the placeholder on entry so typing starts from an empty box. Text the user
        /// entered is left alone.
        /// </summary>
        private void TextBoxName_Enter(object sender, EventArgs e)
        {
            //TextBoxにフォーカスが移った

            if (TextBoxName.Text == defaultText)
            {
                TextBoxName.Text = string.Empty;
                TextBoxName.ForeColor = defaultColor;
            }
        }

        /// <summary>
        /// Flips the pickers' state instead of copying the checkbox value. This keeps them in step
        /// only because Load leaves them disabled with the box unchecked.
        /// </summary>
        private void CheckBoxDate_CheckedChanged(object sender, EventArgs e)
        {
            DateTimePicker01.Enabled = !DateTimePicker01.Enabled;
            DateTimePicker02.Enabled = !DateTimePicker02.Enabled;
        }

        private void ButtonClose_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        /// <summary>
        /// MultiSelect is off, so the first selected item is the clicked row. The main form gets
        /// the parent folder of the stored full path plus the row's name, then is brought to the
        /// front. For a stored path C:\r\A\b.txt it receives C:\r\A and b.txt.
        /// </summary>
        private void ListViewSearchResult_DoubleClick(object sender, EventArgs e)
        {
            string _searchItem = ListViewSearchResult.SelectedItems[0].Text;
            string _targetURL = Path.GetDirectoryName(ListViewSearchResult.SelectedItems[0].SubItems[3].Text);
            Mainfm.SearchForm_ListItem_Click(_targetURL, _searchItem);
            Mainfm.Activate();
        }

        /// <summary>
        /// Re-enables searching and asks the worker to stop. CancelAsync only sets the worker's
        /// cancellation flag.
        /// </summary>
        private void buttonCancel_Click(object sender, EventArgs e)
        {
            buttonCancel.Enabled = false;
            ButtonSearch.Enabled = true;

            //キャンセル開始
            backgroundWorker.CancelAsync();
        }

        /// <summary>
        /// Has no body; the search itself runs directly in ButtonSearch_Click.
        /// </summary>
        private void backgroundWorker_DoWork(object sender, DoWorkEventArgs e)
        {
        }

        /// <summary>
        /// Restores the buttons when the worker finishes, whether or not it was cancelled.
        /// </summary>
        private void backgroundWorker_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            buttonCancel.Enabled = false;
            ButtonSearch.Enabled = true;
        }

        /// <summary>
        /// The property criteria button is usable only while folder-by-property search is selected.
        /// </summary>
        private void RadioButton_i_CheckedChanged(object sender, EventArgs e)
        {
            if (RadioButton_i.Checked)
            {
                button_info.Enabled = true;
            }
            else
            {
                button_info.Enabled = false;
            }


        }

        /// <summary>
        /// Returns true when dirpath holds a dir_info.xml with at least one Dir_data element in
        /// which all 33 listed children contain their criterion. A missing file gives false. Any
        /// failure while loading or querying is caught and also gives false, for example a
        /// malformed file, or a missing child element making Value throw.
        /// </summary>
        private Boolean SearchDirInfoXML(string dirpath)
        {
            // Writes the current _BukkenName criterion to the console for each folder checked.
            Console.WriteLine("B : " + _BukkenName);

            if (File.Exists(dirpath + @"\dir_info.xml"))
            {
                try
                {
                    XDocument xmlDocuments = XDocument.Load(dirpath + @"\dir_info.xml");
                    var result =
                    from t in xmlDocuments.Descendants("Dir_data")
                    where t.Element("BukkenName").Value.Contains(_BukkenName) &&
                            t.Element("BukkenZipcode01").Value.Contains(_BukkenZipcode01) &&
                            t.Element("BukkenZipcode02").Value.Contains(_BukkenZipcode02) &&
                            t.Element("BukkenTodoufuken").Value.Contains(_BukkenTodoufuken) &&
                            t.Element("BukkenAddress01").Value.Contains(_BukkenAddress01) &&
                            t.Element("BukkenAddress02").Value.Contains(_BukkenAddress02) &&
                            t.Element("CsName").Value.Contains(_CsName) &&
                            t.Element("CsZipcode01").Value.Contains(_CsZipcode01) &&
                            t.Element("CsZipcode02").Value.Contains(_CsZipcode02) &&
                            t.Element("CsTodoufuken").Value.Contains(_CsTodoufuken) &&
                            t.Element("CsAddress01").Value.Contains(_CsAddress01) &&
                            t.Element("CsAddress02").Value.Contains(_CsAddress02) &&
                            t.Element("CsTel01").Value.Contains(_CsTel01) &&
                            t.Element("CsTel02").Value.Contains(_CsTel02) &&
                            t.Element("CsTel03").Value.Contains(_CsTel03) &&
                            t.Element("CsFax01").Value.Contains(_CsFax01) &&
                            t.Element("CsFax02").Value.Contains(_CsFax02) &&
                            t.Element("CsFax03").Value.Contains(_CsFax03) &&
                            t.Element("CsKeitai01").Value.Contains(_CsKeitai01) &&
                            t.Element("CsKeitai02").Value.Contains(_CsKeitai02) &&
                            t.Element("CsKeitai03").Value.Contains(_CsKeitai03) &&
                            t.Element("txtMail").Value.Contains(_txtMail) &&
                            t.Element("Bikou").Value.Contains(_Bikou) &&
                            t.Element("chkBox01").Value.ToUpper().Contains(_chkBox01.ToUpper()) &&
                            t.Element("chkBox02").Value.ToUpper().Contains(_chkBox02.ToUpper()) &&
                            t.Element("chkBox03").Value.ToUpper().Contains(_chkBox03.ToUpper()) &&
                            t.Element("chkBox04").Value.ToUpper().Contains(_chkBox04.ToUpper()) &&
                            t.Element("chkBox05").Value.ToUpper().Contains(_chkBox05.ToUpper()) &&
                            t.Element("chkBox06").Value.ToUpper().Contains(_chkBox06.ToUpper()) &&
                            t.Element("chkBox07").Value.ToUpper().Contains(_chkBox07.ToUpper()) &&
                            t.Element("chkBox08").Value.ToUpper().Contains(_chkBox08.ToUpper()) &&
                            t.Element("chkBox09").Value.ToUpper().Contains(_chkBox09.ToUpper()) &&
                            t.Element("chkBox10").Value.ToUpper().Contains(_chkBox10.ToUpper())
                    select t;

                    // The query is lazy, so each Count call runs it again over the loaded
                    // document.
                    Console.WriteLine(dirpath + "  : " + result.Count().ToString());
                    if (result.Count() > 0)
                    {
                        return (true);
                    }
                    else
                    {
                        return (false);
                    }
                }
                catch
                {
                    return (false);
                }
            }
            else
            {
                return (false);
            }
        }

        /// <summary>
        /// Copies the current criteria into the input dialog, shows it modally, then copies every
        /// value back. The ShowDialog result is not checked, so whatever the dialog holds when it
        /// closes becomes the new criteria for the next search.
        /// </summary>
        private void button_info_Click(object sender, EventArgs e)
        {
            FormSearchInfoInput f = new FormSearchInfoInput();

            f.BukkenName = _BukkenName;
            f.BukkenZipcode01 = _BukkenZipcode01;
            f.BukkenZipcode02 = _BukkenZipcode02;
            f.BukkenTodoufuken = _BukkenTodoufuken;
            f.BukkenAddress01 = _BukkenAddress01;
            f.BukkenAddress02 = _BukkenAddress02;
            f.CsName = _CsName;
            f.CsZipcode01 = _CsZipcode01;
            f.CsZipcode02 = _CsZipcode02;
            f.CsTodoufuken = _CsTodoufuken;
            f.CsAddress01 = _CsAddress01;
            f.CsAddress02 = _CsAddress02;
            f.CsTel01 = _CsTel01;
            f.CsTel02 = _CsTel02;
            f.CsTel03 = _CsTel03;
            f.CsFax01 = _CsFax01;
            f.CsFax02 = _CsFax02;
            f.CsFax03 = _CsFax03;
            f.CsKeitai01 = _CsKeitai01;
            f.CsKeitai02 = _CsKeitai02;
            f.CsKeitai03 = _CsKeitai03;
            f.txtMail = _txtMail;
            f.Bikou = _Bikou;
            f.chkBox01 = _chkBox01;
            f.chkBox02 = _chkBox02;
            f.chkBox03 = _chkBox03;
            f.chkBox04 = _chkBox04;
            f.chkBox05 = _chkBox05;
            f.chkBox06 = _chkBox06;
            f.chkBox07 = _chkBox07;
            f.chkBox08 = _chkBox08;
            f.chkBox09 = _chkBox09;
            f.chkBox10 = _chkBox10;

            f.ShowDialog(this);
            f.Dispose();

            _BukkenName = f.BukkenName;
            _BukkenZipcode01 = f.BukkenZipcode01;
            _BukkenZipcode02 = f.BukkenZipcode02;
            _BukkenTodoufuken = f.BukkenTodoufuken;
            _BukkenAddress01 = f.BukkenAddress01;
            _BukkenAddress02 = f.BukkenAddress02;
            _CsName = f.CsName;
            _CsZipcode01 = f.CsZipcode01;
            _CsZipcode02 = f.CsZipcode02;
            _CsTodoufuken = f.CsTodoufuken;
            _CsAddress01 = f.CsAddress01;
            _CsAddress02 = f.CsAddress02;
            _CsTel01 = f.CsTel01;
            _CsTel02 = f.CsTel02;
            _CsTel03 = f.CsTel03;
            _CsFax01 = f.CsFax01;
            _CsFax02 = f.CsFax02;
            _CsFax03 = f.CsFax03;
            _CsKeitai01 = f.CsKeitai01;
            _CsKeitai02 = f.CsKeitai02;
            _CsKeitai03 = f.CsKeitai03;
            _txtMail = f.txtMail;
            _Bikou = f.Bikou;
            _chkBox01 = f.chkBox01;
            _chkBox02 = f.chkBox02;
            _chkBox03 = f.chkBox03;
            _chkBox04 = f.chkBox04;
            _chkBox05 = f.chkBox05;
            _chkBox06 = f.chkBox06;
            _chkBox07 = f.chkBox07;
            _chkBox08 = f.chkBox08;
            _chkBox09 = f.chkBox09;
            _chkBox10 = f.chkBox10;

        }
    }
}

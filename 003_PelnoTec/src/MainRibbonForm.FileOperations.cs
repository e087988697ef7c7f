/*
 * Runs the file-browser actions of the main ribbon form on the folder whose path is held in
 * ribbonLabel.Text: renaming from the list, deleting, copying or cutting to the clipboard,
 * pasting, drag and drop, and starting outside programs. Each item path is built as
 * ribbonLabel.Text + "\" + the item text, and the item Tag "ファイル" or "フォルダ" picks the file or the
 * folder call. Copy, cut and a drop all take one route: a FileDrop DataObject goes on the
 * clipboard, PasteFiles reads it back, GetPreferredDropEffect picks move or copy, and
 * CopyFilesToDirectory does the work. Most actions end with RefreshList on the shown folder so the
 * list matches the disk. Between DragOver calls, the highlighted item is kept in
 * _pointedListViewItem.
 */
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using C1.Win.C1Ribbon;

namespace PelnoTec
{
    public partial class MainRibbonForm : C1RibbonForm
    {
        /// <summary>
        /// Checks the new name in a fixed order before renaming: abandoned edit, unchanged name,
        /// extension change, clash with a shown name, source still on disk, invalid characters, and
        /// then full path length. Each rejection sets CancelEdit, so the list keeps the old text.
        /// On success CancelEdit stays false and the ListView itself shows e.Label, so the list is
        /// not reloaded.
        /// </summary>
        private void listView_AfterLabelEdit(object sender, LabelEditEventArgs e)
        {
            // A second click on a selected name starts the edit; Mono's list then unselects that
            // item when the groups show it at another place than its index. The code below reads
            // the edited item from the selection.
            listView.Items[e.Item].Selected = true;
            // Label is null when the edit ends without a new text. Cancelling keeps the item as it
            // was.
            if (e.Label == null)
            {
                e.CancelEdit = true;
                return;
            }

            // The compare is case-sensitive. "a.txt" to "a.txt" stops here, but "a.txt" to "A.txt"
            // goes on to the rename.
            if (listView.SelectedItems[0].Text == e.Label.ToString())
            {
                e.CancelEdit = true;
                return;
            }

            // フォルダの排他制御は なし

            //元のフォルダまたはファイル
            var destPath = ribbonLabel.Text + @"\" + listView.SelectedItems[0].Text;
            //変更後のフォルダまたはファイル
            var newDestPath = ribbonLabel.Text + @"\" + e.Label.ToString();

            //拡張子を変更したか判定し、ファイルは変更上書きしますか？のチェック
            if (Path.GetExtension(destPath) != Path.GetExtension(newDestPath))
            {
                // Only a differing extension asks. "plan.txt" to "plan.doc" compares ".txt" with
                // ".doc" and prompts, while "plan.txt" to "memo.txt" does not. Folders are checked
                // the same way, because GetExtension reads only the text. Yes is the default
                // button.
                if (MessageBox.Show("拡張子を変更すると、ファイルが使えなくなる可能性があります。" + "\r\n\r\n" + "変更しますか？", "ファイル名の変更",
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) == DialogResult.No)
                {
                    e.CancelEdit = true;
                    return;
                }
            }

            //フォルダまたはファイルリストのチェック
            foreach (ListViewItem itm in listView.Items)
            {
                // A name clash is checked against the items shown in the list, skipping the item
                // being edited. A file on disk that the list does not show is not seen here; the
                // rename below then fails and is reported.
                if (itm.Index != e.Item && itm.Text == e.Label.ToString())
                {
                    MessageBox.Show("指定されたファイル名は既に存在します。別の名前を指定して下さい。", "ファイルまたはフォルダの名の変更エラー", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    e.CancelEdit = true;
                    return;
                }
            }

            //削除されたかチェック
            if (listView.SelectedItems[0].Tag.ToString() == "フォルダ")
            {
                //元のフォルダまたはファイルが削除されていた場合
                if (!System.IO.Directory.Exists(destPath))
                {
                    // The folder vanished after the list was loaded. The list is reloaded so the
                    // stale item goes away.
                    MessageBox.Show("選択されたフォルダは存在しませんので、名前を変更できません。", "フォルダの名の変更エラー", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    e.CancelEdit = true;
                    RefreshList(ribbonLabel.Text);
                    return;
                }
            }
            else //ファイルの場合
            {
                // Every Tag other than "フォルダ" is checked as a file here.
                if (!System.IO.File.Exists(destPath))
                {
                    MessageBox.Show("選択されたファイルは存在しませんので、名前を変更できません。", "ファイルの名の変更エラー", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    e.CancelEdit = true;
                    RefreshList(ribbonLabel.Text);
                    return;
                }
            }

            // \ / : * ? " < > | を禁止文字にしてある
            var invalidchr = Path.GetInvalidFileNameChars();
            // GetInvalidFileNameChars includes the path separators, so a new name cannot point
            // into another folder.
            if (e.Label.ToString().IndexOfAny(invalidchr) >= 0)
            {
                MessageBox.Show("フォルダまたはファイル名に次の文字などは使えません。" + "\r\n" + @"\ / : . ; * ? <> | ", @"フォルダ作成", MessageBoxButtons.OK, MessageBoxIcon.Error);
                e.CancelEdit = true;
                return;
            }

            // 絶対パスがWindowsの制限で250文字まで
            if (newDestPath.Length > 250)
            {
                // The limit is on the whole new path. A 200-character folder path, plus "\", plus
                // a 50-character name gives 251 and is refused.
                MessageBox.Show("フォルダまたはファイル名の文字数が大きすぎます。" + "\r\n" + "Windowsの制限により名称(フルパス含む)は250文字となっています。 ", "フォルダ作成", MessageBoxButtons.OK, MessageBoxIcon.Error);
                e.CancelEdit = true;
                return;
            }

            // RenameFile and RenameDirectory take the new bare name, not a path, and stay in the
            // same folder. A failure on disk, such as a file that the list does not show, throws.
            // It is shown below and cancels the edit.
            try
            {
                if (listView.SelectedItems[0].Tag.ToString() == "ファイル")
                {
                    Microsoft.VisualBasic.FileIO.FileSystem.RenameFile(destPath, e.Label);
                }
                else if (listView.SelectedItems[0].Tag.ToString() == "フォルダ")
                {
                    Microsoft.VisualBasic.FileIO.FileSystem.RenameDirectory(destPath, e.Label);
                }
            }
            catch (Exception er)
            {
                // The exception text is shown as it is. Cancelling keeps the old name in the list.
                MessageBox.Show(er.Message, "変更エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                e.CancelEdit = true;
            }
        }

        // ファイルまたはフォルダの存在チェック
        private bool SelectedItemExistsChk(ListView.SelectedListViewItemCollection itms)
        {
            // Every item whose Tag is ファイル or フォルダ is checked; the first one missing is
            // reported and ends the check.
            for (var i = 0; i < itms.Count; i++)
            {
                // The path is built the same way as in the other handlers, relative to the shown
                // folder.
                var destPath = ribbonLabel.Text + @"\" + itms[i].Text;

                if (itms[i].Tag.ToString() == "ファイル")
                {
                    if (!FileDirExistsChk(destPath)) return false;

                }
                if (itms[i].Tag.ToString() == "フォルダ")
                {
                    if (!FileDirExistsChk(destPath)) return false;
                }
            }
            // An empty selection has nothing to check and counts as all present.
            return true;
        }

        /// <summary>
        /// Accepts a file or a folder at the path, so the result does not depend on the item's Tag.
        /// The message is shown here, so callers only need to stop when it returns false.
        /// </summary>
        private bool FileDirExistsChk(string path)
        {
            if (File.Exists(path) || System.IO.Directory.Exists(path))
            {
                return true;
            }
            else
            {
                MessageBox.Show(@"指定したファイルまたはフォルダは存在しません。" + "\r\n" + path, @"", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return false;
            }
        }

        /// <summary>
        /// The whole selection is checked first, so one missing item stops the whole delete. Each
        /// item then goes to the Recycle Bin with the shell's dialogs, and a cancel in them does
        /// nothing. An exception on one item is caught, and the loop goes on with the next one.
        /// </summary>
        private void RibbonButtonDelete_Click(object sender, EventArgs e)
        {
            //削除されているかチェック
            if (!SelectedItemExistsChk(listView.SelectedItems))
            {
                return; // フォルダがなければメッセージが出て処理されない様に
            }

            //選択ファイルのフルパスを取得
            for (var i = 0; i < listView.SelectedItems.Count; i++)
            {
                try
                {
                    var destPath = ribbonLabel.Text + @"\" + listView.SelectedItems[i].Text;

                    if(listView.SelectedItems[i].Tag.ToString() == "ファイル")
                    {
                        Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(destPath,
                            Microsoft.VisualBasic.FileIO.UIOption.AllDialogs,
                            Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin,
                            Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing);
                    }

                    if (listView.SelectedItems[i].Tag.ToString() == "フォルダ")
                    {
                        Microsoft.VisualBasic.FileIO.FileSystem.DeleteDirectory(destPath,
                            Microsoft.VisualBasic.FileIO.UIOption.AllDialogs,
                            Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin,
                            Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing);
                    }
                }
                catch
                {
                }
            }
            // Reloaded once after all items, so the deleted ones leave the list.
            RefreshList(ribbonLabel.Text);
        }

        private void RibbonButtonCopy_Click(object sender, EventArgs e)
        {
            Cursor.Current = Cursors.WaitCursor;
            // True copies, false cuts. Both share the path check and the clipboard code in
            // ObjectCopyCut.
            ObjectCopyCut(true);    // クリップボードにコピーする処理で、falseがカット
        }

        private void RibbonButtonCut_Click(object sender, EventArgs e)
        {
            Cursor.Current = Cursors.WaitCursor;
            ObjectCopyCut(false);    // クリップボードにコピーする処理で、falseがカット
        }
        /// <summary>
        /// Builds the full path of each selected item. It stops with a message at the first missing
        /// one, before the clipboard is touched, so the clipboard keeps what it had. Copy puts only
        /// the FileDrop list on the clipboard. Cut also adds a "Preferred DropEffect" stream, which
        /// PasteFiles reads to choose a move. An empty selection puts an empty list on the
        /// clipboard.
        /// </summary>
        private void ObjectCopyCut(bool copyflg)
        {
            //選択ファイルのフルパスを取得
            var destPath = new string[listView.SelectedItems.Count];
            for (int i = 0; i < listView.SelectedItems.Count; i++)
            {
                // The array index matches SelectedItems, so destPath ends with one path per
                // selected item in selection order.
                destPath[i] = ribbonLabel.Text + @"\" + listView.SelectedItems[i].Text;

                if (listView.SelectedItems[i].Tag.ToString() == "ファイル" && !File.Exists(destPath[i]))
                {
                    MessageBox.Show(@"指定したファイルは存在しません。" + "\r\n" + destPath[i], @"削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    return;
                }

                if (listView.SelectedItems[i].Tag.ToString() == "フォルダ" && !System.IO.Directory.Exists(destPath[i]))
                {
                    MessageBox.Show(@"指定したフォルダは存在しません。" + "\r\n" + destPath[i], @"削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    return;
                }
            }

            try
            {
                if(copyflg == true)
                {
                    //クリップボードに追加
                    Clipboard.SetDataObject(new DataObject(DataFormats.FileDrop, destPath));
                }
                else
                {
                    //クリップボードに追加（カットの場合は Preferred DropEffect に移動を設定する）
                    IDataObject data1 = new DataObject(DataFormats.FileDrop, destPath);
                    // GetPreferredDropEffect later reads only the first byte of this stream and
                    // compares it with DragDropEffects.Move.
                    var buf = new byte[] { 0x02, 0, 0, 0 };
                    var stream = new MemoryStream(buf);
                    data1.SetData("Preferred DropEffect", stream);
                    Clipboard.SetDataObject(data1);
                }

            }
            catch (ArgumentException ex)
            {
                // Only ArgumentException is caught here. Other exception types from the clipboard
                // calls are not handled in this method.
                MessageBox.Show(ex.Message, "クリップボードエラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
            }
        }

        private void RibbonButtonPaste_Click(object sender, EventArgs e)
        {
            // The target is always the shown folder. Drops on a folder item go through
            // listView_DragDrop instead.
            PasteFiles(ribbonLabel.Text);
            RefreshList(ribbonLabel.Text);
        }

        // Pasting Files From the Clipboard
        private void PasteFiles(string dirpath)
        {
            // Does nothing when the clipboard holds no file list. The effect decides only move or
            // copy. Copy|Link and any other value, including None when the stream is absent, copy.
            // Only an exact Move value moves. So a plain copy from ObjectCopyCut, which adds no
            // stream, copies.
            Cursor.Current = Cursors.WaitCursor;

            IDataObject data = Clipboard.GetDataObject();
            if (data != null && data.GetDataPresent(DataFormats.FileDrop))
            {
                // get filenames
                var filenames = (string[]) data.GetData(DataFormats.FileDrop);

                // check move or copy flag
                var effect = GetPreferredDropEffect(data);

                // A missing stream gives None, which fails both tests and reaches the last branch
                // as a copy. This branch and the last one act the same.
                if (effect == (DragDropEffects.Copy | DragDropEffects.Link))
                {
                    CopyFilesToDirectory(filenames, dirpath, false);
                }
                else if (effect == DragDropEffects.Move)
                {
                    CopyFilesToDirectory(filenames, dirpath, true);
                }
                else
                {
                    CopyFilesToDirectory(filenames, dirpath, false);
                }
            }
        }

        /// <summary>
        /// Returns None when the data is null or carries no "Preferred DropEffect" stream.
        /// Otherwise the single byte read is cast straight to DragDropEffects, so only the low byte
        /// of the effect value is seen.
        /// </summary>
        private DragDropEffects GetPreferredDropEffect(IDataObject data)
        {
            var effect = DragDropEffects.None;
            if (data != null)
            {
                var ms = (MemoryStream) data.GetData("Preferred DropEffect");
                if (ms != null)
                {
                    effect = (DragDropEffects) ms.ReadByte();
                }
            }
            return effect;
        }

        /// <summary>
        /// For each source, the target is destDir plus the source's own name. A source already in
        /// destDir is renamed as a copy or refused as a move. After that a file or a folder is
        /// copied or moved with the shell's dialogs. A missing source, a refused move, or an
        /// ArgumentException ends the loop, so later sources are not handled. After a successful
        /// move the clipboard is cleared, so the same cut cannot be pasted twice.
        /// </summary>
        private void CopyFilesToDirectory(string[] sourceFiles, string destDir, bool move)
        {
            foreach (var sourcePath in sourceFiles)
            {
                var fileName = Path.GetFileName(sourcePath);
                var targetPath = Path.Combine(destDir, fileName);

                var ext = Path.GetExtension(sourcePath);
                var name1 = Path.GetFileNameWithoutExtension(sourcePath);

                // The source already sits in the target folder. A copy gets a new " - コピー" name,
                // but a move would overwrite the file with itself, so it is refused. The source is
                // joined with '\' and the target by Path.Combine, so both are compared with '/'.
                if (sourcePath.Replace('\\', '/') == targetPath.Replace('\\', '/'))
                {
                    //ファイルビューでの同じファイルコピーの場合
                    if (move == false)
                    {
                        // The number starts at 2. For "plan.txt" pasted into its own folder, name1
                        // is "plan" and ext is ".txt". Try i=0 is "plan - コピー.txt". If that
                        // exists, i=1 is "plan - コピー(2).txt", then "(3)", and so on. The number of
                        // tries is bounded by the count of items in the list.
                        fileName = name1 + " - " + "コピー";
                        var name = fileName;
                        //既存の名前と重ならない連番を探す
                        for (var i = 0; i < listView.Items.Count; i++)
                        {
                            if (i == 0)
                            {
                                fileName = name;
                            }
                            else
                            {
                                fileName = name + "(" + (i + 1) + ")";
                            }

                            // Whether the source is a file picks the file or the folder test. A
                            // folder name also gets its "extension" back. Folder "v1.2" gives
                            // name1 "v1" and ext ".2", so its copy is "v1 - コピー.2".
                            if (File.Exists(sourcePath)) //ファイルが存在する場合
                            {
                                if (!File.Exists(destDir + @"\" + fileName + ext)) break; // 存在しない場合はその名前を使う
                            }
                            else //ディレクトリの存在チェック
                            {
                                if (!System.IO.Directory.Exists(destDir + @"\" + fileName + ext)) break; // 存在しない場合はその名前を使う
                            }

                                //最終行の場合は数字をかっここに入れる
                            if (i == listView.Items.Count - 1)
                            {
                                fileName = name1 + " - " + "コピー" + "(" + (i + 1) + ")";
                            }
                        }
                        fileName = fileName + ext;
                        // targetPath is rebuilt from the chosen free name, so the copy below
                        // writes beside the source and not over it.
                        targetPath = System.IO.Path.Combine(destDir, fileName);
                    }
                    else //カットの場合
                    {
                        // A cut into the same folder would move each item onto itself. The
                        // clipboard is emptied and Paste is disabled, so the cut cannot be tried
                        // again. The return skips the remaining sources.
                        MessageBox.Show(fileName + "を移動できません。\r\n送り側と受け側のフォルダが同じです。", "エラー", MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation);

                        Clipboard.Clear(); //クリップボードクリア

                        //貼付けを解除する
                        RibbonButtonPaste.Enabled = false;
                        return;
                    }
                }

                // A file check comes first. A source that is neither a file nor a folder means it
                // vanished after it was put on the clipboard.
                try
                {
                    if (File.Exists(sourcePath)) //ファイルが存在する場合
                    {
                        // The file copy uses the same UIOption/UICancelOption pair as the folder
                        // copy below, so the shell shows its progress and conflict dialogs, and a
                        // cancel in them does nothing.
                        if (move == false)
                        {
                            // ファイルのコピー
                            Microsoft.VisualBasic.FileIO.FileSystem.CopyFile(sourcePath, targetPath,Microsoft.VisualBasic.FileIO.UIOption.AllDialogs,Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing);

                        }
                        else //移動の場合
                        {
                            // ファイルの移動
                            Microsoft.VisualBasic.FileIO.FileSystem.MoveFile(sourcePath, targetPath, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing);

                            // The clipboard is cleared after the first moved file. The loop keeps
                            // going over the sourceFiles array it already has, so the other files
                            // still move.
                            Clipboard.Clear(); //クリップボードクリア

                        }
                    }
                    else //ディレクトリの存在チェック
                    {
                        if (System.IO.Directory.Exists(sourcePath)) 
                        {
                            if (move == false)
                            {
                                // フォルダのコピー
                                //引数に「UIOption.AllDialogs」を指定してダイアログを表示する場合、操作をキャンセルすると例外が発生する
                                //UICancelOption.DoNothing とすることでキャンセル時に例外が発生しない様にしている
                                Microsoft.VisualBasic.FileIO.FileSystem.CopyDirectory(sourcePath, targetPath, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing);
                            }
                            else //移動の場合
                            {
                                // This stops a folder from being moved into itself. Dropping the
                                // item "A" of folder C:\data onto that same item gives sourcePath
                                // and destDir both "C:\data\A", so the loop ends here.
                                if (sourcePath != destDir)
                                {
                                    //フォルダのカット
                                    Microsoft.VisualBasic.FileIO.FileSystem.MoveDirectory(sourcePath,
                                        targetPath, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing);

                                    Clipboard.Clear(); //クリップボードクリア
                                }
                                else
                                {
                                    break;
                                }
                            }
                        }
                        else
                        {
                            // The source was deleted or moved after it was copied to the
                            // clipboard. The clipboard is cleared and Paste is disabled, so the
                            // stale list is not offered again.
                            MessageBox.Show("ファイルまたはフォルダを移動コピーできません。送り側のファイルまたはフォルダが無くなっている為、読み取れません。", "貼付けエラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                            Clipboard.Clear(); //クリップボードクリア

                            //貼付けを解除する
                            RibbonButtonPaste.Enabled = false;
                            break;
                        }
                    }



                }
                catch (ArgumentException ex)
                {
                    // Only ArgumentException is caught. It clears the clipboard and ends the loop,
                    // and the other sources are left as they are.
                    MessageBox.Show(ex.Message, "貼付けエラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    Clipboard.Clear();//クリップボードクリア
                    break;
                }
            }

        }

        /// <summary>
        /// The check order matters. The shown folder must exist. Config.PresenPath is then reloaded
        /// through PathGet, so the exe and ini checks use the current install path. The settings
        /// are written with PresenConfigSet before the program starts. Each failed step shows its
        /// message and returns before anything starts.
        /// </summary>
        private void RibbonButtonPresenbord_Click(object sender, EventArgs e)
        {

            //表示中の階層の存在チェック
            if (!System.IO.Directory.Exists(ribbonLabel.Text + @""))
            {
                MessageBox.Show("現在表示されている階層は存在しない為、新規作成ができません。更新ボタンにて再読み込みを行って下さい。", "プレゼンボード",
                                                  MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }
            //日々の作業の場所から取得する
            PathGet pathget = new PathGet();
            // This overwrites the shared Config value, so any later use of Config.PresenPath sees
            // this path.
            Config.PresenPath = pathget.GetPresenPath();

            //実行ファイルが存在するか
            if (!File.Exists(Config.PresenPath + @"\" + Config.PresenEXENAME))
            {
                MessageBox.Show("プレゼンの実行ファイルが存在しないため、プレゼンを起動できません。"+"\r\n"+
                                "システムをインストールするかまたは、環境設定ボタンにてプレゼンのインストール先を再設定して下さい。", "プレゼンボード",
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }

            //iniファイルの存在をチェックしてから起動し、リッチテキストの情報を書き込む
            if (File.Exists(Config.PresenPath + @"\" + Config.PresenININAME))
            {
                PresenConfigSet(Config.PresenPath);
            }
            else
            {
                MessageBox.Show("PRESEN_R.iniファイルが存在しないため、プレゼンを起動できません。", "プレゼンボード", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }


            //プレゼンを起動する
            System.Diagnostics.Process.Start(Config.PresenPath + @"\" + Config.PresenEXENAME);
        }

        /// <summary>
        /// Follows the same steps as the Presen button, but has no ini file to check or write.
        /// Config.RetouchPath is reloaded through PathGet before the exe check.
        /// </summary>
        private void RibbonButtonRETOUCH_Click(object sender, EventArgs e)
        {
            //表示中の階層の存在チェック
            if (!System.IO.Directory.Exists(ribbonLabel.Text + @""))
            {
                MessageBox.Show("現在表示されている階層は存在しない為、新規作成ができません。更新ボタンにて再読み込みを行って下さい。", "レタッチ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }

            //日々の作業の場所から取得する
            PathGet pathget = new PathGet();
            Config.RetouchPath = pathget.GetRetuchPath();

            //実行ファイルが存在するか
            if (!File.Exists(Config.RetouchPath + @"\" + Config.RetouchEXENAME))
            {
                MessageBox.Show("レタッチの実行ファイルが存在しないため、レタッチを起動できません。\r\n" +
                                "システムをインストールするかまたは、環境設定ボタンにてレタッチのインストール先を再設定して下さい。", "レタッチ",
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }

            //レタッチを起動する
            System.Diagnostics.Process.Start(Config.RetouchPath + @"\" + Config.RetouchEXENAME);
        }

        /// <summary>
        /// Reads the "RIKCONCIER" section of the user ini file to find the program's folder. With
        /// AppStartFlg "1", the folder comes from the default value of a CurrentUser registry key.
        /// Otherwise it comes from AppPath. The exe must exist in that folder before the program
        /// starts.
        /// </summary>
        private void RibbonButtonNORMELORConcier_Click(object sender, EventArgs e)
        {

            //ユーザーのInitiファイル取得処理
            var regipath = "";
            IniFileHandler inid = new IniFileHandler(Config.INI_USERPATH);
            var exename = inid.getValueString("RIKCONCIER", "ExeFile");
            exename = "NORMELORConcier.exe";
            if (inid.getValueString("RIKCONCIER", "AppStartFlg") == "1")
            {
                var regstr = inid.getValueString("RIKCONCIER", "AppRegKey");
                regstr = @"SOFTWARE\NORMELOR\NORMELORConcier";

                // When the key is missing, OpenSubKey returns null and the GetValue call throws,
                // so every failure here lands in the catch.
                try
                {
                    //using文構文　「usingステートメント (C#)」を参照しました
                    //https://msdn.microsoft.com/ja-jp/library/yh598w02.aspx
                    //キーを開く
                    using (var regkey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(regstr, false))
                    {
                        //指定されたキーにある指定された値を取得する
                        regipath = (string)regkey.GetValue("");//フォルダのパスが返る(C:\NORMELORConcierEX.exeが返る)
                        regipath = Path.GetDirectoryName(regipath);//フォルダのパスのみ(C:\NORMELORConcier)返る
                    }
                }
                catch
                {
                    //エラーの場合(RIKCONCIERがアンインストールされている)
                    inid.setValueString("RIKCONCIER", "AppStartFlg", "0"); //レジストリではないので取得しないように
                    //レジストリ取得しないならパスを取得する
                    regipath = inid.getValueString("RIKCONCIER", "AppPath");
                    regipath = @"C:\NORMELORConcier";
                }
            }
            else
            {
                regipath = inid.getValueString("RIKCONCIER", "AppPath");
            }

            // A missing folder value gives a path that File.Exists reports as false, so the
            // message is shown and nothing starts.
            if (!File.Exists(regipath + @"\" + exename))
            {
                MessageBox.Show("RIKコンシェルがインストールされていないかまたは、RIKコンシェルの実行ファイルが存在しないため、起動できません。\r\n" +
                                "システムをインストールするかまたは、環境設定ボタンにてRIKコンシェルのインストール先を再設定して下さい。", "RIKコンシェル",
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }

            // The working directory is set to the program's own folder, so it starts there and not
            // in this form's folder.
            var p = new System.Diagnostics.Process
{
                StartInfo =
                {
                    FileName = regipath + @"\"+exename,
                    WorkingDirectory = regipath
                }
            };
            p.Start();

        }

        //フォルダまたはファイルのドラッグを開始した時の処理
        private void listView_ItemDrag(object sender, ItemDragEventArgs e)
        {
            //ドラッグした元のフォルダまたはファイル
            var li = (ListView)sender;
            // Each selected path is checked before the drag. One missing item shows the message,
            // reloads the list and starts no drag.
            var fullpath = new string[li.SelectedItems.Count];

            for (var j = 0; j < li.SelectedItems.Count; j++)
            {
                fullpath[j] = ribbonLabel.Text + @"\" + li.SelectedItems[j].Text;

                //削除されていないかチェック
                if (!FileDirExistsChk(fullpath[j]))
                {
                    RefreshList(ribbonLabel.Text);
                    return;
                }
            }

            //ファイルなどを格納
            var data1 = new DataObject(DataFormats.FileDrop, fullpath);
            var effects = DragDropEffects.Copy | DragDropEffects.Move;

            // DoDragDrop does not return until the drop ends. That includes a drop back on this
            // list, which listView_DragDrop handles. So the list is reloaded only after the drag
            // has ended.
            li.DoDragDrop(data1, effects);

            RefreshList(ribbonLabel.Text);
        }

        //指定したファイルまたはフォルダにドラッグした時
        private void listView_DragOver(object sender, DragEventArgs e)
        {
            ////フォルダーを表示する準備や、ドロップ先の指定
            _DragStartEnd_flg = true;
            // DragOver fires again and again while the pointer moves. Work is done only when the
            // item under the pointer differs from _pointedListViewItem, which keeps the last
            // highlighted item across calls.
            var li = (ListView)sender;

            //マウス位置のアイテムを調べる
            var pos = li.PointToClient(new Point(e.X, 0)); // スクリーン座標をクライアント座標に変換する

            // Each screen axis is converted on its own. Because PointToClient only shifts each
            // axis, this gives the same client X and Y as converting (e.X, e.Y) at once.
            var itemX = pos.X;
            pos = li.PointToClient(new Point(0, e.Y)); // スクリーン座標をクライアント座標に変換する
            var itemY = pos.Y;

            var item = li.GetItemAt(itemX, itemY);
            if (_pointedListViewItem != item) //ドラッグオーバーの処理が止まっていたら処理
            {
                //ドラッグされているデータがファイルかどうかを調べる
                if (e.Data.GetDataPresent(DataFormats.FileDrop))
                {
                    // The underline marks the item that is already highlighted, so an item with it
                    // is not styled again. A null item means the pointer is over empty space:
                    // nothing is highlighted, and only the old highlight is removed below.
                    if ((item != null) && (!item.Font.Underline))
                    {
                        // When the drag started in this list, hovering over one of the dragged
                        // items gives None. The return comes before _pointedListViewItem is
                        // updated, so the old highlight stays until the pointer reaches another
                        // item.
                        if (_MouseDown_flg)
                        {
                            var sel1 = 0;
                            for (sel1 = 0; sel1 < li.SelectedItems.Count; sel1++)
                            {
                                if (item.Text == li.SelectedItems[sel1].Text)
                                {
                                    e.Effect = DragDropEffects.None;
                                    return;
                                }
                            }
                        }
                        // Only folder items are highlighted, because only a folder item becomes
                        // the drop target in listView_DragDrop. With _MouseButton_flg false, Ctrl
                        // with Copy allowed gives Copy; otherwise Move if allowed, else None. With
                        // _MouseButton_flg true the effect is always Copy.
                        if (item.Tag.ToString() == "フォルダ")
                        {
                            //指されたフォルダを太字にする等視認性を上げる
                            var fnt1 = item.Font;
                            var style = fnt1.Style | FontStyle.Bold | FontStyle.Underline;
                            var fnt2 = new Font(fnt1.FontFamily, fnt1.Size, style);
                            item.Font = fnt2;
                            // A font made here on an earlier pass is no longer used; the list's own
                            // font stays.
                            if (fnt1 != li.Font)
                            {
                                // The font replaced here is one made by an earlier pass, and this
                                // code no longer uses it. The list's own font is shared by the
                                // other items, so it is not disposed.
                                fnt1.Dispose();
                            }
                            item.BackColor = SystemColors.Highlight;
                            item.ForeColor = Color.White;

                            if (_MouseButton_flg == false) //マウスの左右ボタンの確認
                            {
                                //Ctrlキーが押されているか調べ、ドラッグ＆ドロップの種類を決める
                                if (((e.KeyState & 8) == 8) &
                                     ((e.AllowedEffect & DragDropEffects.Copy) == DragDropEffects.Copy))
                                {
                                    e.Effect = DragDropEffects.Copy;
                                }
                                else if ((e.AllowedEffect & DragDropEffects.Move) == DragDropEffects.Move)
                                {
                                    e.Effect = DragDropEffects.Move;
                                }
                                else
                                {
                                    e.Effect = DragDropEffects.None;
                                }
                            }
                            else
                            {
                                e.Effect = DragDropEffects.Copy;
                            }


                        }
                        else
                        {
                            //Ctrlキーが押されているか調べ、ドラッグ＆ドロップの種類を決める
                            if (_MouseButton_flg == false) //マウスの左右ボタンの確認
                            {
                                // A drop on a file item goes into the shown folder (see
                                // listView_DragDrop). For items dragged from this list, that is
                                // their own folder, so a plain drag there gives None instead of
                                // Move. Ctrl with Copy allowed still gives Copy.
                                if (((e.KeyState & 8) == 8) &
                                     ((e.AllowedEffect & DragDropEffects.Copy) == DragDropEffects.Copy))
                                {
                                    e.Effect = DragDropEffects.Copy;
                                }
                                else if (_MouseDown_flg)
                                {
                                    e.Effect = DragDropEffects.None;
                                }
                                else if ((e.AllowedEffect & DragDropEffects.Move) == DragDropEffects.Move)
                                {
                                    e.Effect = DragDropEffects.Move;
                                }
                                else
                                {
                                    e.Effect = DragDropEffects.None;
                                }
                            }
                            else
                            {
                                e.Effect = DragDropEffects.Copy;
                            }
                        }
                    }

                    // XOR takes Bold and Underline out of the style that the folder branch added.
                    // The colours go back to White and WindowText, so the previous target looks
                    // plain again.
                    if ((_pointedListViewItem != null) && (_pointedListViewItem.Font.Underline))
                    {
                        var fnt1 = _pointedListViewItem.Font;
                        var style = fnt1.Style ^ (FontStyle.Bold | FontStyle.Underline);
                        var fnt2 = new Font(fnt1.FontFamily, fnt1.Size, style);
                        _pointedListViewItem.Font = fnt2;
                        // The underlined font was made above for the highlight and is no longer used.
                        fnt1.Dispose();
                        _pointedListViewItem.BackColor = Color.White;
                        _pointedListViewItem.ForeColor = SystemColors.WindowText;
                    }
                    // The item may be null. The next call compares against this value to decide
                    // whether anything changed.
                    _pointedListViewItem = item;
                }
                else
                {
                    // Data that is not a file list can't be dropped. _pointedListViewItem is left
                    // as it was.
                    e.Effect = DragDropEffects.None;
                }
            }
        }

        //指定したファイルまたはフォルダの上にドロップした際の処理
        private void listView_DragDrop(object sender, DragEventArgs e)
        {
            // The drop target is a folder item's folder, or the shown folder for a file item or
            // empty space. The dropped names are put on the clipboard as a FileDrop, with the move
            // stream when the effect is Move, and then go through PasteFiles. So a drop replaces
            // whatever the clipboard held. Afterwards the drag flags are reset and the list is
            // reloaded.
            var li = (ListView)sender;

            //マウス位置のアイテムを調べる
            var tp1 = li.PointToClient(new Point(e.X, 0)); // スクリーン座標をクライアント座標に変換する

            var itemX = tp1.X;
            tp1 = li.PointToClient(new Point(0, e.Y)); // スクリーン座標をクライアント座標に変換する

            var itemY = tp1.Y;

            var item = li.GetItemAt(itemX, itemY);

            string itemFullPath;

            if(item != null)
            {
                if (item.Tag.ToString() == "フォルダ")
                {
                    itemFullPath = ribbonLabel.Text + @"\" + item.Text;
                }
                else
                {
                    itemFullPath = ribbonLabel.Text;
                }
            }
            else
            {
                itemFullPath = ribbonLabel.Text;
            }
            

            // For a drag from this list, the names come from the current selection and not from
            // e.Data. Each one is checked again, since an item may have vanished during the drag.
            if (_MouseDown_flg == true) //左をドラッグした時(移動・コピー)
            {

                var pasteData = new string[li.SelectedItems.Count];
                for (var j = 0; j < li.SelectedItems.Count; j++)
                {
                    pasteData[j] = ribbonLabel.Text + @"\" + li.SelectedItems[j].Text;
                    Console.WriteLine(pasteData[j].ToString());
                                                      
                    //削除されていないかチェック
                    if (!FileDirExistsChk(pasteData[j]))
                    {
                        RefreshList(ribbonLabel.Text);
                        return;
                    }
                }

                var data1 = new DataObject(DataFormats.FileDrop, pasteData);

                // e.Effect holds the last effect set in listView_DragOver. Without the stream,
                // PasteFiles treats the drop as a copy.
                if (e.Effect == DragDropEffects.Move) //カットの場合の処理
                {
                    var buf = new byte[] { 0x02, 0, 0, 0 };
                    var stream = new MemoryStream(buf);
                    data1.SetData("Preferred DropEffect", stream);
                }
                Clipboard.SetDataObject(data1);

                PasteFiles(itemFullPath);

            }
            else //外部からのドラッグ
            {
                // For an outside drag, the dropped paths are used as they came. They are not
                // checked here; CopyFilesToDirectory reports a vanished source.
                var filesName = (string[])e.Data.GetData(DataFormats.FileDrop);

                var data1 = new DataObject(DataFormats.FileDrop, filesName);
                if (e.Effect == DragDropEffects.Move) //カットの場合の処理
                {
                    var buf = new byte[] { 0x02, 0, 0, 0 };
                    var stream = new MemoryStream(buf);
                    data1.SetData("Preferred DropEffect", stream);
                }
                Clipboard.SetDataObject(data1);

                PasteFiles(itemFullPath);
            }
            // Both flags are cleared so that the next DragOver starts as a new drag.
            _MouseDown_flg = false;
            _DragStartEnd_flg = false;
            RefreshList(ribbonLabel.Text);
        }

        /// <summary>
        /// Both the exe and the template file are expected under Config.RikcadPath, and the
        /// template path is joined to it as a relative path. The first missing one shows its error
        /// and returns false, so callers just stop.
        /// </summary>
        private bool RikcadExistsChk()
        {
      
            if (!File.Exists(Config.RikcadPath + @"\" + Config.RikcadEXENAME))
            {
                MessageBox.Show("RIKCADの実行ファイルが見つかりませんでした。\r\n環境設定にてRIKCADインストール先を確認して下さい。"
                                 , "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }

            if (!File.Exists(Config.RikcadPath + @"\" + Config.RikcadTPLPath))
            {
                MessageBox.Show("RIKCADのテンプレートファイルが見つかりませんでした。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }

            return true;
        }

        private void RibbonButtonRIKCADNew_Click(object sender, EventArgs e)
        {
            // When the shown folder is gone, the label is set to Config.RootDir and no dialog
            // opens.
            if (!System.IO.Directory.Exists(ribbonLabel.Text))
            {
                MessageBox.Show("この階層は存在しませんので最上位階層に移動します。", "データフォルダー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                ribbonLabel.Text = Config.RootDir;
                return;
            }

            // The dialog gets the shown folder through tgdir and runs modally. The using block
            // disposes it before the list is reloaded.
            using (var dlg = new FormRIKCADstart())
            {
                dlg.tgdir = ribbonLabel.Text;
                dlg.ShowDialog(this);
            }

            // Reloaded after the dialog closes, so anything it created in the folder shows up.
            RefreshList(ribbonLabel.Text);
        }
        private void ribbonButton_TemplateUpdate_Click(object sender, EventArgs e)
        {
            if (!RikcadExistsChk()) return;

            // Material.pln must be in the same folder as the template file. If it is absent, there
            // is no update to apply and nothing starts.
            if (!System.IO.File.Exists(System.IO.Path.GetDirectoryName(Config.RikcadPath + @"\" + Config.RikcadTPLPath) + @"\Material.pln"))
            {
                MessageBox.Show("現在テンプレートは最新または未更新です。RIKコンシェルで最新データをご確認下さい。", "テンプレート更新", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }

            // Only the major part of the exe's product version is checked. A version 9.5 gives 9
            // and is refused, while 10.0 passes.
            if(System.Diagnostics.FileVersionInfo.GetVersionInfo(Config.RikcadPath + @"\" + Config.RikcadEXENAME).ProductMajorPart < 10)
            {
                MessageBox.Show("ご利用のRIKCADは対象バージョンではありません。\r\nテンプレート自動更新はRIKCAD10以上にてご利用頂けます。"
                                 , "テンプレート更新", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }

            // RIKCADを起動する
            try
            {
                System.Diagnostics.Process.Start(Config.RikcadPath + @"\" + Config.RikcadEXENAME);

            }
            catch (ArgumentException ex)
            {
                // Only ArgumentException is caught. The program gets no file argument; it is
                // started alone.
                MessageBox.Show(ex.Message, "RIKCAD起動", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
            }
        }

        private void RibbonButtonNormelorFileStart_Click(object sender, EventArgs e)
        {

            // Unlike the new-file button, this one also reloads the list after jumping to
            // Config.RootDir, so the list matches the label.
            if (!System.IO.Directory.Exists(ribbonLabel.Text))
            {
                MessageBox.Show("この階層は存在しませんので最上位階層に移動します。", "rik起動",
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                ribbonLabel.Text = Config.RootDir;
                RefreshList(ribbonLabel.Text);
                return;
            }

            if (!RikcadExistsChk()) return;

            // The dialog starts in the shown folder and lists only "*.normelor" files. An empty
            // FileName leaves the name box blank.
            var openFileDialog1 = new OpenFileDialog();

            openFileDialog1.InitialDirectory = ribbonLabel.Text;
            openFileDialog1.Filter = ".rikファイル|*.normelor";
            openFileDialog1.FileName = "";
            // On Cancel, only the dialog's disposal below runs.
            if (openFileDialog1.ShowDialog() == DialogResult.OK)
            {
                // The chosen file is copied into the shown folder, overwriting any file of the
                // same name, unless it is already there. RIKCAD is then opened on the copy in that
                // folder. The dialog's path and the label may differ in '\' and '/', so both are
                // compared with '/'.
                if(System.IO.Path.GetDirectoryName(openFileDialog1.FileName).Replace('\\', '/') != ribbonLabel.Text.Replace('\\', '/'))
                {
                    // File.Copy overwrites without asking. Picking D:\x\plan.normelor while
                    // C:\work is shown writes C:\work\plan.normelor, replacing any file of that
                    // name.
                    System.IO.File.Copy(openFileDialog1.FileName, ribbonLabel.Text + @"\" + System.IO.Path.GetFileName(openFileDialog1.FileName), true);
                }

                RikcadConfig rikcadcofSyscof = new RikcadConfig();
                try
                {
                    // The settings are written for the shown folder before the program starts. An
                    // ArgumentException from this call stops the launch.
                    rikcadcofSyscof.SyscofSetting(ribbonLabel.Text);
                }
                catch(ArgumentException ex)
                {
                    MessageBox.Show(ex.Message, "RIKCAD設定書き込み",MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    openFileDialog1.Dispose();
                    return;
                }
               // The file argument is wrapped in quotes so that a path with spaces reaches RIKCAD
               // as one argument. The exe path is passed as it is: the shell start takes spaces.
               System.Diagnostics.Process.Start(Config.RikcadPath + @"\" + Config.RikcadEXENAME, "\"" + ribbonLabel.Text + @"\" + System.IO.Path.GetFileName(openFileDialog1.FileName) + "\"");

            }
            // This disposal runs after both OK and Cancel. The failed-settings path disposes the
            // dialog itself before it returns.
            openFileDialog1.Dispose();
            

        }
    }
}

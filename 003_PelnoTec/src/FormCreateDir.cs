using System;
using System.Windows.Forms;

namespace PelnoTec
{
    /// <summary>
    /// Dialog that creates one new folder in tgdir. resultOK tells the caller whether a folder was
    /// made, so it can refresh the list.
    /// </summary>
    public partial class FormCreateDir : Form
    {
        private string _tgdir;

        /// <summary>
        /// A plain field, so the caller can still read it after Dispose.
        /// </summary>
        public bool resultOK = false;

        public FormCreateDir()
        {
            InitializeComponent();
        }

        /// <summary>
        /// The folder the new folder is created in. Must be set before OK is pressed.
        /// </summary>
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

        private void FormCreateDir_Load(object sender, EventArgs e)
        {
            AcceptButton = btnOK;
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            // フォルダ名のチェック
            if (txtboxDirName.Text.Trim() == "")
            {
                MessageBox.Show("フォルダ名が入力されていません。フォルダ名を入力して下さい。", "フォルダ作成", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }

            // \ / : * ? " < > | を禁止文字にしてある
            char[] chars = System.IO.Path.GetInvalidFileNameChars();
            if (txtboxDirName.Text.Trim().IndexOfAny(chars) >= 0)
            {
                MessageBox.Show("フォルダ名に次の文字などは使えません。" + "\r\n" + @"\ / : . ; * ? <> | ", "フォルダ作成", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            var newDirPath = _tgdir + @"\" + txtboxDirName.Text.Trim();

            // 同じ名前のフォルダまたはファイルがあれば作成しない
            if (System.IO.Directory.Exists(newDirPath) || System.IO.File.Exists(newDirPath))
            {
                MessageBox.Show("入力されたフォルダ名は既に存在します。違うフォルダ名を入力して下さい。", "フォルダ作成", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }

            // 絶対パスがWindowsの制限で250文字まで
            if (newDirPath.Length > 250)
            {
                MessageBox.Show("フォルダ名の文字数が大きすぎます。" + "\r\n" + "Windowsの制限により名称(フルパス含む)は250文字となっています。 ", "フォルダ作成", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            try
            {
                System.IO.Directory.CreateDirectory(newDirPath);
            }
            catch (Exception ex)
            {
                MessageBox.Show("フォルダの作成に失敗しました。" + "\r\n" + ex.Message, "フォルダ作成", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            resultOK = true;
            Close();
        }
    }
}

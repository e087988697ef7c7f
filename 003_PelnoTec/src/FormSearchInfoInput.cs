/*
 * Lets the user edit folder-info search criteria held as strings. Load copies the backing fields
 * into text boxes and combo boxes and labels ten check rows from Config.Freechk; OK copies the
 * controls back into the same fields, then closes. The public properties are plain get/set pairs
 * over those fields, so the fields are the only state the caller and the dialog share. Check
 * criteria pass through ChkIndex on the way in and ChkValue on the way out, which map strings to
 * and from combo indexes 0, 1 and 2. Cancel closes without that copy-back.
 */
using System;
using System.Windows.Forms;

namespace PelnoTec
{
    /// <summary>
    /// Dialog that edits the folder-info criteria of FormSearch. The caller sets every property
    /// before showing it and reads them all back after Dispose. OK takes the values from the
    /// controls; Cancel leaves the properties as they were set. An empty value matches anything in
    /// SearchDirInfoXML. A check criterion is "" (any), "True" or "False", the texts the info tab
    /// writes to dir_info.xml.
    /// </summary>
    public partial class FormSearchInfoInput : Form
    {
        /// <summary>
        /// Every field starts as "", so a property the caller never sets reaches the controls as an
        /// empty criterion.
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
        /// The ten check criteria are kept as text rather than bool, so the third state (empty,
        /// any) can sit beside "True" and "False".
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
        /// The controls are filled in Load, not here, so properties set after construction but
        /// before the dialog is shown still reach the screen.
        /// </summary>
        public FormSearchInfoInput()
        {
            InitializeComponent();
        }

        /// <summary>
        /// None of the properties validate or trim; whatever the caller stores is shown as-is, and
        /// OK overwrites every one of them.
        /// </summary>
        public string BukkenName
        {
            get { return _BukkenName; }
            set { _BukkenName = value; }
        }
        public string BukkenZipcode01
        {
            get { return _BukkenZipcode01; }
            set { _BukkenZipcode01 = value; }
        }
        public string BukkenZipcode02
        {
            get { return _BukkenZipcode02; }
            set { _BukkenZipcode02 = value; }
        }
        public string BukkenTodoufuken
        {
            get { return _BukkenTodoufuken; }
            set { _BukkenTodoufuken = value; }
        }
        public string BukkenAddress01
        {
            get { return _BukkenAddress01; }
            set { _BukkenAddress01 = value; }
        }
        public string BukkenAddress02
        {
            get { return _BukkenAddress02; }
            set { _BukkenAddress02 = value; }
        }
        public string CsName
        {
            get { return _CsName; }
            set { _CsName = value; }
        }
        public string CsZipcode01
        {
            get { return _CsZipcode01; }
            set { _CsZipcode01 = value; }
        }
        public string CsZipcode02
        {
            get { return _CsZipcode02; }
            set { _CsZipcode02 = value; }
        }
        public string CsTodoufuken
        {
            get { return _CsTodoufuken; }
            set { _CsTodoufuken = value; }
        }
        public string CsAddress01
        {
            get { return _CsAddress01; }
            set { _CsAddress01 = value; }
        }
        public string CsAddress02
        {
            get { return _CsAddress02; }
            set { _CsAddress02 = value; }
        }
        public string CsTel01
        {
            get { return _CsTel01; }
            set { _CsTel01 = value; }
        }
        public string CsTel02
        {
            get { return _CsTel02; }
            set { _CsTel02 = value; }
        }
        public string CsTel03
        {
            get { return _CsTel03; }
            set { _CsTel03 = value; }
        }
        public string CsFax01
        {
            get { return _CsFax01; }
            set { _CsFax01 = value; }
        }
        public string CsFax02
        {
            get { return _CsFax02; }
            set { _CsFax02 = value; }
        }
        public string CsFax03
        {
            get { return _CsFax03; }
            set { _CsFax03 = value; }
        }
        public string CsKeitai01
        {
            get { return _CsKeitai01; }
            set { _CsKeitai01 = value; }
        }
        public string CsKeitai02
        {
            get { return _CsKeitai02; }
            set { _CsKeitai02 = value; }
        }
        public string CsKeitai03
        {
            get { return _CsKeitai03; }
            set { _CsKeitai03 = value; }
        }
        public string txtMail
        {
            get { return _txtMail; }
            set { _txtMail = value; }
        }
        public string Bikou
        {
            get { return _Bikou; }
            set { _Bikou = value; }
        }
        public string chkBox01
        {
            get { return _chkBox01; }
            set { _chkBox01 = value; }
        }
        public string chkBox02
        {
            get { return _chkBox02; }
            set { _chkBox02 = value; }
        }
        public string chkBox03
        {
            get { return _chkBox03; }
            set { _chkBox03 = value; }
        }
        public string chkBox04
        {
            get { return _chkBox04; }
            set { _chkBox04 = value; }
        }
        public string chkBox05
        {
            get { return _chkBox05; }
            set { _chkBox05 = value; }
        }
        public string chkBox06
        {
            get { return _chkBox06; }
            set { _chkBox06 = value; }
        }
        public string chkBox07
        {
            get { return _chkBox07; }
            set { _chkBox07 = value; }
        }
        public string chkBox08
        {
            get { return _chkBox08; }
            set { _chkBox08 = value; }
        }
        public string chkBox09
        {
            get { return _chkBox09; }
            set { _chkBox09 = value; }
        }
        public string chkBox10
        {
            get { return _chkBox10; }
            set { _chkBox10 = value; }
        }

        private void FormSearchInfoInput_Load(object sender, EventArgs e)
        {
            // With btnOK as AcceptButton, pressing Enter in any text box runs btnOK_Click, which
            // stores the criteria just as a click does.
            AcceptButton = btnOK;

            //検索条件を表示
            txtBukkenName.Text = _BukkenName;
            txtKenZipcode01.Text = _BukkenZipcode01;
            txtKenZipcode02.Text = _BukkenZipcode02;
            // Item 0 is the empty entry, so an empty criterion selects it.
            cmbBoxKenTodouFuken.SelectedIndex = cmbBoxKenTodouFuken.Items.IndexOf(_BukkenTodoufuken);
            txtKenAddress01.Text = _BukkenAddress01;
            txtKenAddress02.Text = _BukkenAddress02;
            txtCsName.Text = _CsName;
            txtCsZipcode01.Text = _CsZipcode01;
            txtCsZipcode02.Text = _CsZipcode02;
            // IndexOf returns -1 for a value that is not an item, which leaves the combo with no
            // selection. For example, a stored prefecture missing from the list shows blank, and
            // OK then writes "" back, because SelectedItem is null.
            cmbBoxCsTodouFuken.SelectedIndex = cmbBoxCsTodouFuken.Items.IndexOf(_CsTodoufuken);
            txtCsAddress01.Text = _CsAddress01;
            txtCsAddress02.Text = _CsAddress02;
            txtCsTel01.Text = _CsTel01;
            txtCsTel02.Text = _CsTel02;
            txtCsTel03.Text = _CsTel03;
            txtCsFax01.Text = _CsFax01;
            txtCsFax02.Text = _CsFax02;
            txtCsFax03.Text = _CsFax03;
            txtKeitai01.Text = _CsKeitai01;
            txtKeitai02.Text = _CsKeitai02;
            txtKeitai03.Text = _CsKeitai03;
            txtCsMail.Text = _txtMail;
            txtBikou.Text = _Bikou;

            //チェック項目名は環境設定のフリー項目名
            lblChk01.Text = Config.Freechk[0];
            // The label order follows Config.Freechk index 0 to 9, so Freechk needs at least ten
            // entries or this indexing throws before the combos are set.
            lblChk02.Text = Config.Freechk[1];
            lblChk03.Text = Config.Freechk[2];
            lblChk04.Text = Config.Freechk[3];
            lblChk05.Text = Config.Freechk[4];
            lblChk06.Text = Config.Freechk[5];
            lblChk07.Text = Config.Freechk[6];
            lblChk08.Text = Config.Freechk[7];
            lblChk09.Text = Config.Freechk[8];
            lblChk10.Text = Config.Freechk[9];

            // Each check combo is placed from its stored string. For example, "True" gives index 1
            // and "" gives index 0.
            cmbChk01.SelectedIndex = ChkIndex(_chkBox01);
            cmbChk02.SelectedIndex = ChkIndex(_chkBox02);
            cmbChk03.SelectedIndex = ChkIndex(_chkBox03);
            cmbChk04.SelectedIndex = ChkIndex(_chkBox04);
            cmbChk05.SelectedIndex = ChkIndex(_chkBox05);
            cmbChk06.SelectedIndex = ChkIndex(_chkBox06);
            cmbChk07.SelectedIndex = ChkIndex(_chkBox07);
            cmbChk08.SelectedIndex = ChkIndex(_chkBox08);
            cmbChk09.SelectedIndex = ChkIndex(_chkBox09);
            cmbChk10.SelectedIndex = ChkIndex(_chkBox10);
        }

        /// <summary>
        /// 0 is any, 1 is checked and 2 is unchecked, the order of the combo box items.
        /// </summary>
        private int ChkIndex(string value)
        {
            // Comparing the upper-cased text makes the test case-insensitive: "true", "True" and
            // "TRUE" all give 1. Any other text, including "", falls through to 0.
            if (value.ToUpper() == "TRUE")
            {
                return 1;
            }
            if (value.ToUpper() == "FALSE")
            {
                return 2;
            }
            return 0;
        }

        /// <summary>
        /// Inverse of ChkIndex. Index 1 gives "True" and 2 gives "False". Index 0, or -1 when
        /// nothing is selected, gives "". So a stored "true" shown and accepted unchanged comes
        /// back as "True".
        /// </summary>
        private string ChkValue(ComboBox cmb)
        {
            if (cmb.SelectedIndex == 1)
            {
                return "True";
            }
            if (cmb.SelectedIndex == 2)
            {
                return "False";
            }
            return "";
        }

        /// <summary>
        /// No field is touched here, so the caller reads back exactly what it set before showing
        /// the dialog.
        /// </summary>
        private void btnCancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// The copy runs field by field straight from the controls. Text boxes are taken without
        /// trimming, so leading or trailing spaces stay part of a criterion.
        /// </summary>
        private void btnOK_Click(object sender, EventArgs e)
        {
            //入力された検索条件を格納
            _BukkenName = txtBukkenName.Text;
            _BukkenZipcode01 = txtKenZipcode01.Text;
            _BukkenZipcode02 = txtKenZipcode02.Text;
            // Reset first so that a combo with no selection yields "" instead of keeping the value
            // the dialog was opened with.
            _BukkenTodoufuken = "";
            if (cmbBoxKenTodouFuken.SelectedItem != null)
            {
                // The selected item's text becomes the criterion. The empty first item therefore
                // stores "", which matches any prefecture.
                _BukkenTodoufuken = cmbBoxKenTodouFuken.SelectedItem.ToString();
            }
            _BukkenAddress01 = txtKenAddress01.Text;
            _BukkenAddress02 = txtKenAddress02.Text;
            _CsName = txtCsName.Text;
            _CsZipcode01 = txtCsZipcode01.Text;
            _CsZipcode02 = txtCsZipcode02.Text;
            // Same reset-then-read pattern as the property prefecture above, with the same result
            // when nothing is selected.
            _CsTodoufuken = "";
            if (cmbBoxCsTodouFuken.SelectedItem != null)
            {
                _CsTodoufuken = cmbBoxCsTodouFuken.SelectedItem.ToString();
            }
            _CsAddress01 = txtCsAddress01.Text;
            _CsAddress02 = txtCsAddress02.Text;
            _CsTel01 = txtCsTel01.Text;
            _CsTel02 = txtCsTel02.Text;
            _CsTel03 = txtCsTel03.Text;
            _CsFax01 = txtCsFax01.Text;
            _CsFax02 = txtCsFax02.Text;
            _CsFax03 = txtCsFax03.Text;
            _CsKeitai01 = txtKeitai01.Text;
            _CsKeitai02 = txtKeitai02.Text;
            _CsKeitai03 = txtKeitai03.Text;
            _txtMail = txtCsMail.Text;
            _Bikou = txtBikou.Text;
            // Each check combo is turned back into "", "True" or "False" by its selected index, so
            // these fields only ever hold one of those three texts after OK.
            _chkBox01 = ChkValue(cmbChk01);
            _chkBox02 = ChkValue(cmbChk02);
            _chkBox03 = ChkValue(cmbChk03);
            _chkBox04 = ChkValue(cmbChk04);
            _chkBox05 = ChkValue(cmbChk05);
            _chkBox06 = ChkValue(cmbChk06);
            _chkBox07 = ChkValue(cmbChk07);
            _chkBox08 = ChkValue(cmbChk08);
            _chkBox09 = ChkValue(cmbChk09);
            _chkBox10 = ChkValue(cmbChk10);

            // Close comes only after every field is stored, so the values the caller reads
            // afterwards are complete.
            Close();
        }
    }
}

using System;
using System.Windows.Forms;

namespace PelnoTec
{
    /// <summary>
    /// Dialog that picks the sort column and order of the main list. OK stores both in Config and
    /// in the user INI under ListViewSort, the keys ListViewSortGet reads at start-up. The caller
    /// applies them afterwards through SetUpListViewColumns(false).
    /// </summary>
    public partial class FormSortSetting : Form
    {
        public FormSortSetting()
        {
            InitializeComponent();
        }

        private void FormSortSetting_Load(object sender, EventArgs e)
        {
            AcceptButton = btnOK;

            // Column 0 is the name, 1 the update time and 2 the size, as in SetUpListViewColumns.
            if (Config.ComparerColumn == 1)
            {
                RadioButtonDate.Checked = true;
            }
            else if (Config.ComparerColumn == 2)
            {
                RadioButtonSize.Checked = true;
            }
            else
            {
                RadioButtonName.Checked = true;
            }

            // Any non-zero order is descending, as in SetUpListViewColumns.
            if (Config.ComparerOrder != 0)
            {
                RadioButtonDescending.Checked = true;
            }
            else
            {
                RadioButtonAscending.Checked = true;
            }
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            int column = 0;
            if (RadioButtonDate.Checked)
            {
                column = 1;
            }
            else if (RadioButtonSize.Checked)
            {
                column = 2;
            }

            int order = 0;
            if (RadioButtonDescending.Checked)
            {
                order = 1;
            }

            Config.ComparerColumn = column;
            Config.ComparerOrder = order;

            //ソート設定をINIファイルに保存する
            IniFileHandler FileCtrl = new IniFileHandler(Config.INI_USERPATH);
            FileCtrl.setValueString("ListViewSort", "ComparerColumn", column.ToString());
            FileCtrl.setValueString("ListViewSort", "ComparerOrder", order.ToString());

            Close();
        }
    }
}

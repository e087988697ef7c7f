/*
 * Orders ListView rows by the text of one column, acting as an IComparer for the list's item
 * sorter. The column, sort direction and comparison mode are set through the constructor or
 * properties, and a per-column mode table can override the mode on each Compare call. Setting
 * Column to the one already in use flips between ascending and descending, so a header click
 * handler can assign the clicked column each time. In the size mode, Compare rewrites the cells'
 * text while it compares, turning it into digits and then back into a grouped KB form.
 */
using System;
using System.Collections;
using System.Windows.Forms;

namespace PelnoTec
{
    /// <summary>
    /// ListViewItemComparer の概要の説明です。
    /// </summary>
    class ListViewItemComparer : IComparer
    {
        /// <summary>
        /// ソート対象の列番号
        /// 0から始まる
        /// </summary>
        private int _column;
        public int Column
        {
            get { return _column; }
            // Example: with column 2 ascending, assigning 2 again makes it descending, and a third
            // time makes it ascending again. Assigning 3 keeps the current order. SortOrder.None
            // is never changed by this toggle.
            set
            {
                //前回と同じ列をソートしようとした場合は並び順を反転する
                if (_column == value)
                {
                    //昇順ならば降順に
                    if (_order == SortOrder.Ascending)
                        _order = SortOrder.Descending;
                    //降順ならば昇順に
                    else if (_order == SortOrder.Descending)
                        _order = SortOrder.Ascending;
                }
                _column = value;
            }
        }

        /// <summary>
        /// ソート方法
        /// </summary>
        private SortOrder _order;
        public SortOrder Order
        {
            get { return _order; }
            set { _order = value; }
        }

        //数値として比較するのならば、Integerを
        //文字列として比較するのならばStringを

        public enum ComparerMode
        {
            /// <summary>文字列として比較</summary>
            String,
            /// <summary>
            /// Members take the values 0 to 3 in declared order: String, IntegerSize, Integer,
            /// DateTime.
            /// </summary>
            IntegerSize,
            /// <summary>数値として比較</summary>
            Integer,
            DateTime
        }

        private ComparerMode _mode;
        public ComparerMode Mode
        {
            get { return _mode; }
            set { _mode = value; }
        }

        /// <summary>
        /// 列ごとのモード変更
        /// </summary>
        private ComparerMode[] _columnModes;
        public ComparerMode[] ColumnModes
        {
            set { _columnModes = value; }
        }

        /// <summary>
        /// ソートモードの指定有り
        /// </summary>
        /// <param name="col">ソートしたい列のインデックス</param>
        /// <param name="ord">ソート方法</param>
        /// <param name="cmod">比較方法</param>
        public ListViewItemComparer(int col, SortOrder ord, ComparerMode cmod)
        {
            _column = col;
            _order = ord;
            _mode = cmod;
        }

        /// <summary>
        /// ソートモードの指定無し
        /// </summary>
        public ListViewItemComparer()
        {
            _column = 0;
            _order = SortOrder.Ascending;
            _mode = ListViewItemComparer.ComparerMode.String;

        }


        //コンパレータ
        public int Compare(object x, object y)
        {
            // With no order every pair compares equal, so sorting does not group rows by this
            // column.
            if (_order == SortOrder.None)
            {
                return 0;
            }

            int compResult = 0;
            var itemx = (ListViewItem)x;
            var itemy = (ListViewItem)y;
            // A mode in the table for this column replaces _mode and stays there after the call. A
            // table too short for the column leaves the last mode in place.
            if (_columnModes != null && _columnModes.Length > _column)
            {
                _mode = _columnModes[_column];
            }

            switch (_mode)
            {
                case ComparerMode.String:

                    // String.Compare here uses the current culture's rules.
                    compResult = String.Compare(itemx.SubItems[_column].Text, itemy.SubItems[_column].Text);
                    break;
                case ComparerMode.Integer:
                    // int.Parse throws on text that is not a plain integer, such as an empty cell
                    // or one with a thousands separator.
                    compResult = int.Parse(itemx.SubItems[_column].Text).CompareTo(int.Parse(itemy.SubItems[_column].Text));
                    break;
                case ComparerMode.DateTime:
                    compResult = DateTime.Compare(DateTime.Parse(itemx.SubItems[_column].Text), DateTime.Parse(itemy.SubItems[_column].Text));
                    break;

                case ComparerMode.IntegerSize:

                    // Worked example: "1,234 KB" against "" becomes 1234 and 0, giving 1234. Then
                    // x is written back as "1,234 KB", and y as "" when its Tag reads フォルダ, else
                    // "0 KB". The result is a difference, not just -1, 0 or 1.
                    if (itemx.SubItems[_column].Text == "") itemx.SubItems[_column].Text = "0 KB";
                    
                    if (itemy.SubItems[_column].Text == "") itemy.SubItems[_column].Text = "0 KB";

                    if (itemx.SubItems[_column].Text.Contains(" KB"))
                    {
                        itemx.SubItems[_column].Text = itemx.SubItems[_column].Text.Replace(" KB", "");
                    }

                    if (itemy.SubItems[_column].Text.Contains(" KB"))
                    {
                        itemy.SubItems[_column].Text = itemy.SubItems[_column].Text.Replace(" KB", "");
                    }

                    //含まれるカンマを全て取り除く

                    itemx.SubItems[_column].Text = itemx.SubItems[_column].Text.Replace(",", "");
                    itemy.SubItems[_column].Text = itemy.SubItems[_column].Text.Replace(",", "");

                    compResult = int.Parse(itemx.SubItems[_column].Text) - int.Parse(itemy.SubItems[_column].Text);

                    //1000単位で数値へカンマをつける
                    if (itemx.SubItems[_column].Text == "0")
                    {
                        // Tag is read only for zero sizes, and it must then be non-null.
                        if (itemx.Tag.ToString() == "フォルダ") itemx.SubItems[_column].Text = "";
                        else itemx.SubItems[_column].Text = "0 KB";
                    }
                    else
                    {
                        itemx.SubItems[_column].Text = int.Parse(itemx.SubItems[_column].Text).ToString("#,0") + " KB";

                    }

                    if (itemy.SubItems[_column].Text == "0")
                    {
                        if (itemy.Tag.ToString() == "フォルダ") itemy.SubItems[_column].Text = "";
                        else itemy.SubItems[_column].Text = "0 KB";
                    }
                    else
                    {
                        itemy.SubItems[_column].Text = int.Parse(itemy.SubItems[_column].Text).ToString("#,0") + " KB";
                    }

                    break;
            }
            //現状の降順ならば、比較結果を反対にする
            if (_order == SortOrder.Descending)
                compResult = -compResult;

            return compResult;
        }

    }
}

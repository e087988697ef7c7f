/*
 * Checks the list sorter and the input checks of Vaildation. Rows are built the way the main
 * window builds them, and the sorter gets one compare mode per column. Column, Order and Mode are
 * changed through the Column setter alone, so the sort tests set Column and then read Order and
 * Mode back.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace PelnoTec.Tests
{
    /// <summary>The list sort comparer and the input checks of Vaildation.</summary>
    public class RuleTests
    {
        /// <summary>A list row as the main window builds it: name, modified time, size, and the kind in Tag.</summary>
        static ListViewItem Row(string name, DateTime modified, string size, string kind)
        {
            // The time is stored as its display text, so the DateTime mode has to read the text
            // back as a time rather than compare strings. Tag carries the kind text, which is all
            // that tells a folder row from a file row in the size column.
            ListViewItem item = new ListViewItem(new[] { name, modified.ToString(), size });
            item.Tag = kind;
            return item;
        }

        /// <summary>A comparer set up as the main window sets it: one mode per column.</summary>
        static ListViewItemComparer Sorter()
        {
            ListViewItemComparer sorter = new ListViewItemComparer(0, SortOrder.Ascending, ListViewItemComparer.ComparerMode.String);
            // The modes are indexed by column, so Column 1 uses DateTime and Column 2 uses
            // IntegerSize.
            sorter.ColumnModes = new[] { ListViewItemComparer.ComparerMode.String, ListViewItemComparer.ComparerMode.DateTime, ListViewItemComparer.ComparerMode.IntegerSize };
            return sorter;
        }

        [Fact]
        public void TheSameColumnAgainReversesTheOrderAndAnotherColumnKeepsIt()
        {
            ListViewItemComparer sorter = Sorter();
            // With ordinal order, "B.txt" would sort first because 'B' is 66 and 'a' is 97. The
            // first assert expects "a.txt" first, so the string mode does not compare plain
            // character codes.
            ListViewItem a = Row("a.txt", DateTime.Now, "", "ファイル"), b = Row("B.txt", DateTime.Now, "", "ファイル");
            Assert.True(sorter.Compare(a, b) < 0);

            // Setting the column that is already the sort column flips Ascending to Descending.
            sorter.Column = 0;
            Assert.Equal(SortOrder.Descending, sorter.Order);
            Assert.True(sorter.Compare(a, b) > 0);
            // Moving to another column keeps the current order, so it stays Descending. Setting
            // that same column again then flips it back.
            sorter.Column = 1;
            Assert.Equal(SortOrder.Descending, sorter.Order);
            sorter.Column = 1;
            Assert.Equal(SortOrder.Ascending, sorter.Order);

            // A sorter built with SortOrder.None never starts sorting on a column change, and its
            // Compare answers 0 for any pair.
            ListViewItemComparer unsorted = new ListViewItemComparer(0, SortOrder.None, ListViewItemComparer.ComparerMode.String);
            unsorted.Column = 0;
            Assert.Equal(SortOrder.None, unsorted.Order);
            Assert.Equal(0, unsorted.Compare(a, b));
        }

        [Fact]
        public void TheDateColumnComparesTimesNotText()
        {
            ListViewItemComparer sorter = Sorter();
            sorter.Column = 1;
            // By name the pair sorts "a" before "z". In a month-first culture the time text
            // "12/31/2019 ..." also sorts after "1/2/2020 ...". Only reading the cells as times
            // puts the older row first.
            ListViewItem older = Row("z", new DateTime(2019, 12, 31, 23, 0, 0), "", "ファイル");
            ListViewItem newer = Row("a", new DateTime(2020, 1, 2, 9, 0, 0), "", "ファイル");

            Assert.True(sorter.Compare(older, newer) < 0);
            // Mode follows ColumnModes at the new column index.
            Assert.Equal(ListViewItemComparer.ComparerMode.DateTime, sorter.Mode);
        }

        [Fact]
        public void TheSizeColumnComparesNumbersAndKeepsTheCellsAsShown()
        {
            ListViewItemComparer sorter = Sorter();
            sorter.Column = 2;
            // As text, "1,234 KB" sorts before "200 KB" because '1' comes before '2'. Read as
            // numbers, 1234 is greater than 200, which is what the assert expects.
            ListViewItem big = Row("a", DateTime.Now, "1,234 KB", "ファイル"), small = Row("b", DateTime.Now, "200 KB", "ファイル");
            ListViewItem folder = Row("c", DateTime.Now, "", "フォルダ"), empty = Row("d", DateTime.Now, "", "ファイル");

            Assert.True(sorter.Compare(big, small) > 0);
            // An empty size cell compares equal whether the row is a folder or a file.
            Assert.Equal(0, sorter.Compare(folder, empty));
            // After the comparisons, the cells read as the list shows them. The comma stays in
            // "1,234 KB", the folder's cell stays empty, and the file row that was built with an
            // empty size reads "0 KB".
            Assert.Equal(new[] { "1,234 KB", "200 KB", "", "0 KB" }, new[] { big, small, folder, empty }.Select(i => i.SubItems[2].Text));
        }

        [Fact]
        public void VaildationChecks()
        {
            Vaildation check = new Vaildation();

            // Only half-width digits pass, and an empty string passes too. A letter, a minus sign
            // and full-width digits are refused.
            Assert.Equal(new[] { true, true, false, false, false }, new[] { "0123", "", "12a", "-1", "１２" }.Select(check.Numeric_check));
            // A plus sign and upper case pass. A six-letter top-level domain, a domain without a
            // dot, and a space in the local part are refused.
            Assert.Equal(new[] { true, true, false, false, false },
                new[] { "taro.yamada@example.co.jp", "A+B@EXAMPLE.COM", "a@example.museum", "a@example", "a b@example.com" }.Select(check.Email_check));
            // Paths under the user's application-data folder and under the common application-data
            // folder count as system folders. A folder under the temporary path and the empty
            // string do not.
            Assert.Equal(new[] { true, true, false, false },
                new[] { Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "/x",
                        Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "/x",
                        Path.Combine(Path.GetTempPath(), "data"), "" }.Select(check.WinSysDir_check));
            // "C:\", "C:" and a bare "C" all count as the root of C. Lower case "c:\" is refused,
            // so the check is case-sensitive, and another drive or a folder below the root is
            // refused as well.
            Assert.Equal(new[] { true, true, true, false, false, false }, new[] { @"C:\", "C:", "C", @"c:\", @"D:\", @"C:\data" }.Select(check.RootC_Dir_check));
        }
    }
}

// Stand-in for the ComponentOne docking tab (namespace C1.Win.C1Command) that holds the pages of 003's
// main window: a tab control whose disabled pages cannot be selected.
using System.Windows.Forms;

namespace C1.Win.C1Command
{
    /// <summary>A tab control; selecting a disabled page, by click or by code, is refused.</summary>
    public class C1DockingTab : TabControl
    {
        protected override void OnSelecting(TabControlCancelEventArgs e)
        {
            if (e.TabPage != null && !e.TabPage.Enabled)
            {
                e.Cancel = true;
            }
            base.OnSelecting(e);
        }
    }

    /// <summary>A page of the docking tab.</summary>
    public class C1DockingTabPage : TabPage
    {
    }
}

// Stand-in for the ComponentOne ribbon (namespace C1.Win.C1Ribbon) that 003's main window is built on:
// the ribbon form, a ribbon that shows its tabs with their groups and items, the item kinds 003 declares
// and the status bar. Only the members 003 calls; the items are drawn as plain Windows Forms controls.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1Ribbon
{
    /// <summary>A form that hosts a ribbon.</summary>
    public class C1RibbonForm : Form
    {
    }

    /// <summary>
    /// The ribbon: a tab strip whose pages show the groups of each tab side by side. The ribbon docks at
    /// the top, grows by a row of groups when the window is too narrow for them, and takes no focus.
    /// </summary>
    public class C1Ribbon : Control
    {
        private readonly TabControl strip = new TabControl();

        public C1Ribbon()
        {
            Tabs = new RibbonCollection<RibbonTab>(
                (index, tab) => { tab.Ribbon = this; strip.TabPages.Insert(index, tab.Page); Arrange(); },
                tab => { tab.Ribbon = null; strip.TabPages.Remove(tab.Page); });
            SetStyle(ControlStyles.Selectable, false);
            TabStop = false;
            strip.TabStop = false;
            Dock = DockStyle.Top;
            Controls.Add(strip);
        }

        public RibbonCollection<RibbonTab> Tabs { get; private set; }

        // Holders of the application menu, the configuration toolbar and the quick access toolbar;
        // 003 puts no items in them, so nothing of them is shown.
        public RibbonApplicationMenu ApplicationMenuHolder { get; set; }
        public RibbonConfigToolBar ConfigToolBarHolder { get; set; }
        public RibbonQat QatHolder { get; set; }

        protected override void OnSizeChanged(EventArgs e)
        {
            base.OnSizeChanged(e);
            Arrange();
        }

        // The strip fills the ribbon; the ribbon's height follows the rows its widest tab needs.
        internal void Arrange()
        {
            strip.SetBounds(0, 0, ClientSize.Width, ClientSize.Height);
            Rectangle page = strip.DisplayRectangle;
            int rows = 1;
            foreach (RibbonTab tab in Tabs)
            {
                rows = Math.Max(rows, tab.RowsFor(page.Width));
            }
            int height = strip.Height - page.Height + rows * (GroupPanel.FullHeight + 6) + 4;
            if (Height != height)
            {
                Height = height;
            }
        }
    }

    /// <summary>A list that tells its owner of every item put in or taken out.</summary>
    public class RibbonCollection<T> : Collection<T>
    {
        private readonly Action<int, T> added;
        private readonly Action<T> removed;

        internal RibbonCollection(Action<int, T> added, Action<T> removed)
        {
            this.added = added;
            this.removed = removed;
        }

        protected override void InsertItem(int index, T item)
        {
            base.InsertItem(index, item);
            added(index, item);
        }

        protected override void RemoveItem(int index)
        {
            T item = this[index];
            base.RemoveItem(index);
            removed(item);
        }
    }

    /// <summary>A ribbon tab: one page of the strip, its groups flowing left to right.</summary>
    public class RibbonTab : Component
    {
        internal readonly TabPage Page = new TabPage();
        private readonly FlowLayoutPanel flow = new FlowLayoutPanel();
        internal C1Ribbon Ribbon;

        public RibbonTab()
        {
            flow.Dock = DockStyle.Fill;
            Page.Controls.Add(flow);
            Groups = new RibbonCollection<RibbonGroup>(
                (index, group) => { group.Tab = this; flow.Controls.Add(group.Panel); flow.Controls.SetChildIndex(group.Panel, index); Relayout(); },
                group => { group.Tab = null; flow.Controls.Remove(group.Panel); Relayout(); });
        }

        public string Text
        {
            get { return Page.Text; }
            set { Page.Text = value; }
        }

        public RibbonCollection<RibbonGroup> Groups { get; private set; }

        internal void Relayout()
        {
            if (Ribbon != null)
            {
                Ribbon.Arrange();
            }
        }

        /// <summary>How many rows the groups need when the page is the given width wide.</summary>
        internal int RowsFor(int width)
        {
            int rows = 1;
            int x = flow.Padding.Left;
            foreach (RibbonGroup group in Groups)
            {
                int w = group.Panel.Width + group.Panel.Margin.Horizontal;
                if (x > flow.Padding.Left && x + w > width - flow.Padding.Right)
                {
                    rows++;
                    x = flow.Padding.Left;
                }
                x += w;
            }
            return rows;
        }
    }

    /// <summary>A ribbon group: its items in columns of four, its caption below them.</summary>
    public class RibbonGroup : Component
    {
        internal readonly GroupPanel Panel;
        internal RibbonTab Tab;

        public RibbonGroup()
        {
            Panel = new GroupPanel(this);
            Items = new RibbonCollection<RibbonItem>(
                (index, item) => { item.Group = this; Panel.Controls.Add(item.View); Panel.Controls.SetChildIndex(item.View, index); },
                item => { item.Group = null; Panel.Controls.Remove(item.View); });
        }

        public string Text
        {
            get { return Panel.Text; }
            set { Panel.Text = value; }
        }

        public RibbonCollection<RibbonItem> Items { get; private set; }
    }

    internal class GroupPanel : Control
    {
        private const int Rows = 4;
        private const int RowHeight = 24;
        private const int CaptionHeight = 18;
        internal const int FullHeight = 4 + Rows * RowHeight + CaptionHeight;
        private readonly RibbonGroup group;

        public GroupPanel(RibbonGroup group)
        {
            this.group = group;
            Height = FullHeight;
            SetStyle(ControlStyles.ResizeRedraw, true);
        }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            int x = 4;
            var column = new List<Control>();
            foreach (Control c in Controls)
            {
                column.Add(c);
                if (column.Count == Rows)
                {
                    x = PlaceColumn(column, x);
                }
            }
            x = PlaceColumn(column, x);
            int width = Math.Max(x + 4, TextRenderer.MeasureText(Text, Font).Width + 12);
            if (Width != width)
            {
                Width = width;
                if (group.Tab != null)
                {
                    group.Tab.Relayout();
                }
            }
        }

        private static int PlaceColumn(List<Control> column, int x)
        {
            if (column.Count == 0)
            {
                return x;
            }
            int width = 0;
            foreach (Control c in column)
            {
                var box = c as CheckBox;
                int room = box != null && box.Appearance == Appearance.Normal ? 24 : 14;
                width = Math.Max(width, TextRenderer.MeasureText(c.Text, c.Font).Width + room);
            }
            for (int row = 0; row < column.Count; row++)
            {
                column[row].SetBounds(x, 4 + row * RowHeight, width, RowHeight - 2);
            }
            column.Clear();
            return x + width + 2;
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            PerformLayout();
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var caption = new Rectangle(0, Height - CaptionHeight, Width - 2, CaptionHeight);
            TextRenderer.DrawText(e.Graphics, Text, Font, caption, SystemColors.GrayText,
                TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
            e.Graphics.DrawLine(SystemPens.ControlDark, Width - 1, 4, Width - 1, Height - 4);
        }
    }

    /// <summary>What every ribbon item has: its text, whether it is enabled, and a Click event.</summary>
    public abstract class RibbonItem : Component
    {
        internal readonly Control View;
        internal RibbonGroup Group;

        internal RibbonItem(Control view)
        {
            View = view;
        }

        public string Text
        {
            get { return View.Text; }
            set
            {
                View.Text = value;
                if (View.Parent != null)
                {
                    View.Parent.PerformLayout();
                }
            }
        }

        public bool Enabled
        {
            get { return View.Enabled; }
            set { View.Enabled = value; }
        }

        public event EventHandler Click;

        internal void RaiseClick()
        {
            if (Click != null)
            {
                Click(this, EventArgs.Empty);
            }
        }
    }

    /// <summary>A push button; a click on an enabled one raises Click.</summary>
    public class RibbonButton : RibbonItem
    {
        public RibbonButton()
            : base(new ItemButton())
        {
            View.Click += delegate { RaiseClick(); };
        }
    }

    /// <summary>
    /// A button that stays pressed. Buttons of one group that share a ToggleGroupName form a toggle group:
    /// at most one of them is pressed, and a click on the pressed one leaves it pressed. A change of
    /// Pressed raises PressedButtonChanged on every button of the toggle group, on the changed one last.
    /// A click changes the state first and then raises Click.
    /// </summary>
    public class RibbonToggleButton : RibbonItem
    {
        private bool pressed;

        public RibbonToggleButton()
            : base(new ItemCheck(true))
        {
            ToggleGroupName = "";
            View.Click += delegate
            {
                if (!(pressed && ToggleGroupName.Length > 0))
                {
                    Pressed = !pressed;
                }
                RaiseClick();
            };
        }

        public string ToggleGroupName { get; set; }

        public bool Pressed
        {
            get { return pressed; }
            set
            {
                if (pressed == value)
                {
                    return;
                }
                List<RibbonToggleButton> members = ToggleGroup();
                foreach (RibbonToggleButton member in members)
                {
                    if (member == this)
                    {
                        member.Show(value);
                    }
                    else if (value)
                    {
                        member.Show(false);
                    }
                }
                foreach (RibbonToggleButton member in members)
                {
                    if (member != this)
                    {
                        member.RaisePressedButtonChanged();
                    }
                }
                RaisePressedButtonChanged();
            }
        }

        public event EventHandler PressedButtonChanged;

        private void Show(bool state)
        {
            pressed = state;
            ((CheckBox)View).Checked = state;
        }

        private void RaisePressedButtonChanged()
        {
            if (PressedButtonChanged != null)
            {
                PressedButtonChanged(this, EventArgs.Empty);
            }
        }

        private List<RibbonToggleButton> ToggleGroup()
        {
            var members = new List<RibbonToggleButton>();
            if (ToggleGroupName.Length > 0 && Group != null)
            {
                foreach (RibbonItem item in Group.Items)
                {
                    var toggle = item as RibbonToggleButton;
                    if (toggle != null && toggle.ToggleGroupName == ToggleGroupName)
                    {
                        members.Add(toggle);
                    }
                }
            }
            if (!members.Contains(this))
            {
                members.Add(this);
            }
            return members;
        }
    }

    /// <summary>A check box; a click flips Checked, which raises CheckedChanged, and then raises Click.</summary>
    public class RibbonCheckBox : RibbonItem
    {
        public RibbonCheckBox()
            : base(new ItemCheck(false))
        {
            View.Click += delegate
            {
                Checked = !Checked;
                RaiseClick();
            };
        }

        public bool Checked
        {
            get { return ((CheckBox)View).Checked; }
            set
            {
                if (Checked == value)
                {
                    return;
                }
                ((CheckBox)View).Checked = value;
                if (CheckedChanged != null)
                {
                    CheckedChanged(this, EventArgs.Empty);
                }
            }
        }

        public event EventHandler CheckedChanged;
    }

    /// <summary>A line of text.</summary>
    public class RibbonLabel : RibbonItem
    {
        public RibbonLabel()
            : base(new Label { AutoSize = true, TextAlign = ContentAlignment.MiddleLeft, Margin = new Padding(3, 5, 3, 0) })
        {
        }
    }

    /// <summary>The application menu holder; 003's ribbon has no items in it.</summary>
    public class RibbonApplicationMenu : Component
    {
    }

    /// <summary>The configuration toolbar holder; 003's ribbon has no items in it.</summary>
    public class RibbonConfigToolBar : Component
    {
    }

    /// <summary>The quick access toolbar holder; 003's ribbon has no items in it.</summary>
    public class RibbonQat : Component
    {
    }

    /// <summary>A status bar docked at the bottom, showing its left pane's items from the left.</summary>
    public class C1StatusBar : Control
    {
        private readonly FlowLayoutPanel left = new FlowLayoutPanel();

        public C1StatusBar()
        {
            SetStyle(ControlStyles.Selectable, false);
            TabStop = false;
            Dock = DockStyle.Bottom;
            Height = 24;
            left.Dock = DockStyle.Fill;
            left.WrapContents = false;
            Controls.Add(left);
            LeftPaneItems = new RibbonCollection<RibbonItem>(
                (index, item) => { left.Controls.Add(item.View); left.Controls.SetChildIndex(item.View, index); },
                item => left.Controls.Remove(item.View));
        }

        public RibbonCollection<RibbonItem> LeftPaneItems { get; private set; }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, 0, Width, 0);
        }
    }

    // Ribbon items look flat and never take the focus from the window's lists.
    internal sealed class ItemButton : Button
    {
        public ItemButton()
        {
            SetStyle(ControlStyles.Selectable, false);
            FlatStyle = FlatStyle.Flat;
            FlatAppearance.BorderSize = 0;
            TextAlign = ContentAlignment.MiddleLeft;
        }
    }

    internal sealed class ItemCheck : CheckBox
    {
        public ItemCheck(bool looksLikeButton)
        {
            SetStyle(ControlStyles.Selectable, false);
            AutoCheck = false;
            if (looksLikeButton)
            {
                Appearance = Appearance.Button;
                FlatStyle = FlatStyle.Flat;
                FlatAppearance.BorderSize = 0;
                TextAlign = ContentAlignment.MiddleLeft;
            }
        }

        // A pressed toggle button is shown with a light blue back.
        protected override void OnCheckedChanged(EventArgs e)
        {
            base.OnCheckedChanged(e);
            if (Appearance == Appearance.Button)
            {
                BackColor = Checked ? Color.LightSteelBlue : Color.Empty;
            }
        }
    }
}

// Stand-in for the DevComponents DotNetBar UI library (not served by any registry): the ribbon
// (tab strip, tab panels, bars of items) and the ribbon form, built on Windows Forms.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public class Office2007RibbonForm : Form { }

    public class StyleManager : System.ComponentModel.Component
    {
        public StyleManager() { }
        public StyleManager(System.ComponentModel.IContainer container) { container.Add(this); }
    }

    // A strip of tabs (one per visible RibbonTabItem) above the panel of the chosen tab.
    public class RibbonControl : Control, IItemOwner
    {
        private const int StripHeight = 28;
        private readonly FlowLayoutPanel strip = new FlowLayoutPanel();
        private readonly SubItemsCollection items, quickItems;
        private RibbonTabItem selected;
        private string titleText = "";

        public RibbonControl()
        {
            items = new SubItemsCollection(this);
            quickItems = new SubItemsCollection(this);
            strip.WrapContents = false;
            strip.Padding = new Padding(2, 2, 2, 0);
            strip.Location = Point.Empty;
            strip.Height = StripHeight;
            Controls.Add(strip);
            Padding = new Padding(0, StripHeight, 0, 0);
        }

        public SubItemsCollection Items { get { return items; } }
        public SubItemsCollection QuickToolbarItems { get { return quickItems; } }

        // Shown as the window's title.
        public string TitleText
        {
            get { return titleText; }
            set { titleText = value ?? ""; Form f = FindForm(); if (f != null) f.Text = titleText; }
        }

        protected override void OnLayout(LayoutEventArgs e)
        {
            strip.Width = Width;
            base.OnLayout(e);
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            ShowPanels();
        }

        void IItemOwner.OnItemClick(BaseItem item) { }

        void IItemOwner.ItemsChanged()
        {
            System.Collections.ArrayList all = new System.Collections.ArrayList(quickItems);
            all.AddRange(items);
            foreach (BaseItem i in items)
            {
                RibbonTabItem tab = i as RibbonTabItem;
                if (tab == null) continue;
                tab.Ribbon = this;
                if (tab.Checked && tab != selected) selected = tab;
            }
            Hosts.Arrange(strip, all);
            if (selected == null || !selected.Visible || !items.Contains(selected))
            {
                selected = null;
                foreach (BaseItem i in items)
                    if (i is RibbonTabItem && i.Visible) { Select((RibbonTabItem)i); return; }
            }
            ShowPanels();
        }

        // Makes the tab the chosen one: its panel shows, the other tabs are unchecked.
        internal void Select(RibbonTabItem tab)
        {
            selected = tab;
            foreach (BaseItem i in items)
                if (i is RibbonTabItem && i != tab) ((RibbonTabItem)i).Checked = false;
            tab.CheckQuietly();
            ShowPanels();
        }

        private void ShowPanels()
        {
            foreach (BaseItem i in items)
            {
                RibbonTabItem tab = i as RibbonTabItem;
                if (tab != null && tab.Panel != null && tab != selected) tab.Panel.Visible = false;
            }
            if (selected != null && selected.Panel != null)
            {
                selected.Panel.Visible = true;
                selected.Panel.BringToFront();
            }
        }
    }

    public class PanelControl : Panel { }

    public class RibbonPanel : PanelControl { }

    // A group of items in a row, its caption at the bottom and a small dialog-launcher button.
    public class RibbonBar : Control, IItemOwner
    {
        private const int CaptionHeight = 17;
        private readonly FlowLayoutPanel row = new FlowLayoutPanel();
        private readonly Button launcher = new Button();
        private readonly SubItemsCollection items;
        private bool inLayout;

        public event EventHandler ItemClick;
        public event MouseEventHandler DialogLauncherMouseDown;
        public event EventHandler DialogLauncherMouseLeave;
        public event OverflowButtonEventHandler OverflowButtonSetup, OverflowButtonSetupComplete;

        public RibbonBar()
        {
            items = new SubItemsCollection(this);
            row.AutoSize = true;
            row.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            row.WrapContents = false;
            row.Location = new Point(2, 2);
            row.Margin = Padding.Empty;
            row.Padding = Padding.Empty;
            launcher.FlatStyle = FlatStyle.Flat;
            launcher.FlatAppearance.BorderSize = 0;
            launcher.Size = new Size(14, 14);
            launcher.Text = "";
            launcher.Visible = false;
            launcher.Paint += (s, e) =>
            {
                e.Graphics.DrawLine(SystemPens.ControlDarkDark, 3, 3, 10, 10);
                e.Graphics.DrawLine(SystemPens.ControlDarkDark, 10, 5, 10, 10);
                e.Graphics.DrawLine(SystemPens.ControlDarkDark, 5, 10, 10, 10);
            };
            launcher.MouseDown += (s, e) => { if (DialogLauncherMouseDown != null) DialogLauncherMouseDown(this, e); };
            launcher.MouseLeave += (s, e) => { if (DialogLauncherMouseLeave != null) DialogLauncherMouseLeave(this, e); };
            Controls.Add(row);
            Controls.Add(launcher);
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer, true);
        }

        public SubItemsCollection Items { get { return items; } }
        public bool DialogLauncherVisible { get { return launcher.Visible; } set { launcher.Visible = value; PerformLayout(); } }

        public void RecalcLayout()
        {
            Hosts.Arrange(row, items);
            PerformLayout();
            Invalidate();
        }

        void IItemOwner.OnItemClick(BaseItem item) { if (ItemClick != null) ItemClick(item, EventArgs.Empty); }
        void IItemOwner.ItemsChanged() { Hosts.Arrange(row, items); PerformLayout(); }

        public override Size GetPreferredSize(Size proposedSize)
        {
            int caption = TextRenderer.MeasureText(Text ?? "", Font).Width + (launcher.Visible ? 18 : 0) + 8;
            return new Size(Math.Max(row.PreferredSize.Width + 6, caption), Height);
        }

        protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); PerformLayout(); Invalidate(); }

        protected override void OnLayout(LayoutEventArgs e)
        {
            base.OnLayout(e);
            if (inLayout) return;
            inLayout = true;
            if (AutoSize) Width = GetPreferredSize(Size.Empty).Width;
            launcher.Location = new Point(Width - 16, Height - 16);
            inLayout = false;
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Rectangle caption = new Rectangle(0, Height - CaptionHeight, Width - 1, CaptionHeight - 1);
            e.Graphics.FillRectangle(SystemBrushes.ControlLight, caption);
            TextRenderer.DrawText(e.Graphics, Text, Font, new Rectangle(0, caption.Y, Width - (launcher.Visible ? 16 : 0), CaptionHeight), SystemColors.ControlDarkDark,
                TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.NoPrefix);
            e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1);
        }
    }

    public delegate void OverflowButtonEventHandler(object sender, OverflowButtonEventArgs e);
    public class OverflowButtonEventArgs : EventArgs { }
}

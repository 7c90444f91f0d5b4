// Stand-in for the DevComponents DotNetBar UI library (not served by any registry): the document
// area (manager, dock site, a bar showing its pages as closable tabs), built on Windows Forms.
using System;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public class DotNetBarManager : System.ComponentModel.Component
    {
        private readonly BarCollection bars;

        public event EventHandler ItemClick;
        public event DockTabClosingEventHandler DockTabClosing;
        public event ActiveDockContainerChangedEventHandler ActiveDockContainerChanged;

        public DotNetBarManager() { bars = new BarCollection(this); }
        public DotNetBarManager(System.ComponentModel.IContainer container) : this() { container.Add(this); }

        /// <summary>
        /// Only stored in this stub: setting it does not attach the manager to the form or its dock
        /// sites, as the real manager does.
        /// </summary>
        public Form ParentForm { get; set; }
        public BarCollection Bars { get { return bars; } }

        internal void OnItemClick(BaseItem item) { if (ItemClick != null) ItemClick(item, EventArgs.Empty); }

        internal bool OnDockTabClosing(DockContainerItem item)
        {
            DockTabClosingEventArgs e = new DockTabClosingEventArgs(item);
            if (DockTabClosing != null) DockTabClosing(this, e);
            return !e.Cancel;
        }

        internal void OnActiveDockContainerChanged(DockContainerItem item, bool active)
        {
            if (ActiveDockContainerChanged != null) ActiveDockContainerChanged(this, new ActiveDockContainerChangedEventArgs(item, active));
        }
    }

    public class BarCollection : Collection<Bar>
    {
        private readonly DotNetBarManager manager;
        internal BarCollection(DotNetBarManager manager) { this.manager = manager; }
        protected override void InsertItem(int index, Bar item) { base.InsertItem(index, item); item.Manager = manager; }
    }

    public delegate void DockTabClosingEventHandler(object sender, DockTabClosingEventArgs e);
    public class DockTabClosingEventArgs : EventArgs
    {
        internal DockTabClosingEventArgs(DockContainerItem item) { DockContainerItem = item; }
        public DockContainerItem DockContainerItem { get; private set; }
        public bool Cancel { get; set; }
    }

    public delegate void ActiveDockContainerChangedEventHandler(object sender, ActiveDockContainerChangedEventArgs e);
    public class ActiveDockContainerChangedEventArgs : EventArgs
    {
        internal ActiveDockContainerChangedEventArgs(DockContainerItem item, bool active) { Item = item; IsActive = active; }
        public DockContainerItem Item { get; private set; }
        public bool IsActive { get; private set; }
    }

    /// <summary>
    /// An empty Panel: it does no docking layout of the bars put in it, unlike the real dock site,
    /// which arranges and docks them.
    /// </summary>
    public class DockSite : Panel { }

    public class PanelDockContainer : PanelControl
    {
        /// <summary>
        /// Stored only; this stub never draws a focus rectangle, whatever the value.
        /// </summary>
        public bool ShowFocusRectangle { get; set; }
    }

    // Shows one tab (with a close box) per visible DockContainerItem; the chosen item's Control
    // fills the rest.
    public class Bar : Control, IItemOwner
    {
        private const int StripHeight = 24;
        private readonly FlowLayoutPanel strip = new FlowLayoutPanel();
        private readonly SubItemsCollection items;
        private DockContainerItem selected;
        internal DotNetBarManager Manager;

        public event EventHandler ItemClick;

        public Bar()
        {
            items = new SubItemsCollection(this);
            strip.WrapContents = false;
            strip.Location = Point.Empty;
            strip.Height = StripHeight;
            strip.BackColor = SystemColors.ControlDark;
            Controls.Add(strip);
        }

        public SubItemsCollection Items { get { return items; } }

        public DockContainerItem SelectedDockContainerItem
        {
            get { return selected; }
            set { Select(value); }
        }

        public int SelectedDockTab
        {
            get { return selected == null ? -1 : items.IndexOf(selected); }
            set { Select(value >= 0 && value < items.Count ? items[value] as DockContainerItem : null); }
        }

        public void RecalcLayout() { ((IItemOwner)this).ItemsChanged(); }

        void IItemOwner.OnItemClick(BaseItem item)
        {
            if (ItemClick != null) ItemClick(item, EventArgs.Empty);
            if (Manager != null) Manager.OnItemClick(item);
        }

        // Puts the items' controls into the bar and makes a tab for each visible item; the selected
        // item's control, new or not, is the one in front.
        void IItemOwner.ItemsChanged()
        {
            strip.SuspendLayout();
            foreach (Control c in strip.Controls) c.Dispose();
            strip.Controls.Clear();
            foreach (BaseItem i in items)
            {
                DockContainerItem item = i as DockContainerItem;
                if (item == null) continue;
                item.Bar = this;
                if (item.Control != null && item.Control.Parent != this) Controls.Add(item.Control);
                if (item.Control != null) item.Control.Dock = DockStyle.Fill;
                if (item.Visible) strip.Controls.Add(MakeTab(item));
            }
            strip.ResumeLayout(true);
            // The control of an item taken out of the bar leaves with it and is disposed: under
            // Mono a removed control can come back as a window of its own.
            for (int n = Controls.Count - 1; n >= 0; n--)
            {
                bool held = Controls[n] == strip;
                foreach (BaseItem i in items)
                    if (i is DockContainerItem && ((DockContainerItem)i).Control == Controls[n]) held = true;
                if (!held) Controls[n].Dispose();
            }
            if (selected != null && (!items.Contains(selected) || !selected.Visible)) selected = null;
            if (selected == null)
                foreach (BaseItem i in items)
                    if (i is DockContainerItem && i.Visible) { Select((DockContainerItem)i); return; }
            MarkTabs();
            if (selected != null && selected.Control != null) selected.Control.BringToFront();
            PerformLayout();
        }

        private void MarkTabs()
        {
            foreach (Control tab in strip.Controls)
                tab.BackColor = tab.Tag == selected ? SystemColors.Window : SystemColors.Control;
        }

        private Control MakeTab(DockContainerItem item)
        {
            FlowLayoutPanel tab = new FlowLayoutPanel();
            tab.AutoSize = true;
            tab.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            tab.WrapContents = false;
            tab.Margin = new Padding(1, 2, 0, 0);
            tab.Tag = item;
            Label title = new Label();
            title.AutoSize = true;
            title.UseMnemonic = false;
            title.Text = item.Text;
            title.Margin = new Padding(4, 4, 2, 0);
            title.Click += (s, e) => { Select(item); ((IItemOwner)this).OnItemClick(item); };
            Label close = new Label();
            close.AutoSize = true;
            close.Margin = new Padding(2, 4, 3, 0);
            close.Text = "x";
            close.ForeColor = SystemColors.ControlDarkDark;
            close.Cursor = Cursors.Hand;
            close.Click += (s, e) => BeginInvoke((MethodInvoker)(() => Close(item)));
            tab.Controls.Add(title);
            tab.Controls.Add(close);
            return tab;
        }

        // Chooses the item: its tab is marked, its control is brought up, the manager tells of it.
        private void Select(DockContainerItem item)
        {
            if (item == selected) return;
            DockContainerItem old = selected;
            selected = item;
            MarkTabs();
            if (item != null && item.Control != null) item.Control.BringToFront();
            if (Manager != null)
            {
                if (old != null) Manager.OnActiveDockContainerChanged(old, false);
                if (item != null) Manager.OnActiveDockContainerChanged(item, true);
            }
        }

        // The close box: asks the manager's DockTabClosing, then takes the item away.
        private void Close(DockContainerItem item)
        {
            if (Manager != null && !Manager.OnDockTabClosing(item)) return;
            int index = items.IndexOf(item);
            if (item.Control != null) item.Control.Dispose();
            if (item == selected) selected = null;
            items.Remove(item);
            item.Bar = null;
            if (selected == null)
                for (int i = Math.Min(index, items.Count - 1); i >= 0; i--)
                    if (items[i] is DockContainerItem && items[i].Visible) { Select((DockContainerItem)items[i]); break; }
        }

        // The pages fill the room below the tab strip.
        public override Rectangle DisplayRectangle
        {
            get { return new Rectangle(0, StripHeight, Width, Math.Max(0, Height - StripHeight)); }
        }

        protected override void OnLayout(LayoutEventArgs e)
        {
            strip.Width = Width;
            base.OnLayout(e);
        }
    }
}

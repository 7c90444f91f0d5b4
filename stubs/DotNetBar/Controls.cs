// Stand-in for the DevComponents DotNetBar UI library (not served by any registry): panels,
// navigation pane, item panel, splitter, property grid, list view, editors, style settings and
// enumerations, built on Windows Forms.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    // A colour given directly or as a part of the colour scheme.
    public class ColorEx
    {
        public Color Color { get; set; }
        public eColorSchemePart ColorSchemePart { get; set; }
    }

    public class ItemStyle
    {
        private readonly ColorEx backColor1 = new ColorEx(), backColor2 = new ColorEx(), borderColor = new ColorEx(), foreColor = new ColorEx();
        public ColorEx BackColor1 { get { return backColor1; } }
        public ColorEx BackColor2 { get { return backColor2; } }
        public ColorEx BorderColor { get { return borderColor; } }
        public ColorEx ForeColor { get { return foreColor; } }
        public eBorderType Border { get; set; }
        public int GradientAngle { get; set; }
        public StringAlignment Alignment { get; set; }
    }

    public class ElementStyle
    {
        public string Class { get; set; }
        public eCornerType CornerType { get; set; }
    }

    public class PanelEx : Panel
    {
        private readonly ItemStyle style = new ItemStyle();
        public ItemStyle Style { get { return style; } }
        public Color CanvasColor { get; set; }
        public eDotNetBarStyle ColorSchemeStyle { get; set; }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (style.Border != eBorderType.None) e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1);
        }
    }

    // Buttons at the bottom, one per pane panel; a button shows the panel whose ParentItem it is.
    public class NavigationPane : UserControl, IItemOwner
    {
        private const int ButtonHeight = 28;
        private readonly SubItemsCollection items;
        private BaseItem selected;

        public NavigationPane() { items = new SubItemsCollection(this); }

        public SubItemsCollection Items { get { return items; } }

        public void RecalcLayout() { ((IItemOwner)this).ItemsChanged(); }

        void IItemOwner.OnItemClick(BaseItem item) { Show(item); }

        void IItemOwner.ItemsChanged()
        {
            foreach (BaseItem i in items)
            {
                Control c = i.Host;
                if (c == null) continue;
                if (c.Parent != this) { Controls.Add(c); i.Sync(); }
                if (c is Button) ((Button)c).TextAlign = ContentAlignment.MiddleLeft;
            }
            if (selected == null || !items.Contains(selected))
                foreach (BaseItem i in items) if (i.Visible) { Show(i); return; }
            PerformLayout();
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control is NavigationPanePanel) e.Control.Visible = ((NavigationPanePanel)e.Control).ParentItem == selected;
        }

        private void Show(BaseItem item)
        {
            selected = item;
            foreach (BaseItem i in items)
                if (i is ButtonItem) ((ButtonItem)i).Checked = i == item;
            foreach (Control c in Controls)
                if (c is NavigationPanePanel) c.Visible = ((NavigationPanePanel)c).ParentItem == item;
            PerformLayout();
        }

        protected override void OnLayout(LayoutEventArgs e)
        {
            int y = Height;
            for (int n = items.Count - 1; n >= 0; n--)
            {
                Control c = items[n].Host;
                if (c == null || !items[n].Visible) continue;
                y -= ButtonHeight;
                c.Bounds = new Rectangle(0, y, Width, ButtonHeight);
            }
            Padding = new Padding(0, 0, 0, Height - y);
            base.OnLayout(e);
        }
    }

    public class NavigationPanePanel : PanelControl
    {
        public BaseItem ParentItem { get; set; }
    }

    // Shows its items (image thumbnails with text) in rows, scrolling.
    public class ItemPanel : FlowLayoutPanel, IItemOwner
    {
        private readonly SubItemsCollection items;
        private readonly ElementStyle backgroundStyle = new ElementStyle();
        private eOrientation orientation = eOrientation.Horizontal;

        public event EventHandler ItemClick;

        public ItemPanel() { items = new SubItemsCollection(this); AutoScroll = true; }

        public SubItemsCollection Items { get { return items; } }
        public ElementStyle BackgroundStyle { get { return backgroundStyle; } }
        public string LicenseKey { get; set; }
        public bool ContainerControlProcessDialogKey { get; set; }

        public eOrientation LayoutOrientation
        {
            get { return orientation; }
            set { orientation = value; FlowDirection = value == eOrientation.Vertical ? FlowDirection.TopDown : FlowDirection.LeftToRight; }
        }

        public void RecalcLayout() { PerformLayout(); }

        void IItemOwner.OnItemClick(BaseItem item) { if (ItemClick != null) ItemClick(item, EventArgs.Empty); }
        void IItemOwner.ItemsChanged() { Hosts.Arrange(this, items); }
    }

    // A splitter that also collapses and expands its ExpandableControl when clicked.
    public class ExpandableSplitter : Splitter
    {
        private bool expanded = true;
        private Point down;

        public event ExpandChangeEventHandler ExpandedChanged;

        public Control ExpandableControl { get; set; }
        public eSplitterStyle Style { get; set; }
        public Color BackColor2 { get; set; }
        public eColorSchemePart BackColor2SchemePart { get; set; }
        public eColorSchemePart BackColorSchemePart { get; set; }
        public Color ExpandFillColor { get; set; }
        public eColorSchemePart ExpandFillColorSchemePart { get; set; }
        public Color ExpandLineColor { get; set; }
        public eColorSchemePart ExpandLineColorSchemePart { get; set; }
        public Color GripDarkColor { get; set; }
        public eColorSchemePart GripDarkColorSchemePart { get; set; }
        public Color GripLightColor { get; set; }
        public eColorSchemePart GripLightColorSchemePart { get; set; }
        public Color HotBackColor { get; set; }
        public Color HotBackColor2 { get; set; }
        public eColorSchemePart HotBackColor2SchemePart { get; set; }
        public eColorSchemePart HotBackColorSchemePart { get; set; }
        public Color HotExpandFillColor { get; set; }
        public eColorSchemePart HotExpandFillColorSchemePart { get; set; }
        public Color HotExpandLineColor { get; set; }
        public eColorSchemePart HotExpandLineColorSchemePart { get; set; }
        public Color HotGripDarkColor { get; set; }
        public eColorSchemePart HotGripDarkColorSchemePart { get; set; }
        public Color HotGripLightColor { get; set; }
        public eColorSchemePart HotGripLightColorSchemePart { get; set; }

        public bool Expanded
        {
            get { return expanded; }
            set
            {
                if (expanded == value) return;
                expanded = value;
                if (ExpandableControl != null) ExpandableControl.Visible = value;
                if (ExpandedChanged != null) ExpandedChanged(this, new ExpandedChangeEventArgs());
            }
        }

        protected override void OnMouseDown(MouseEventArgs e) { down = e.Location; base.OnMouseDown(e); }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (Math.Abs(e.X - down.X) < 3 && Math.Abs(e.Y - down.Y) < 3) Expanded = !Expanded;
        }
    }

    public delegate void ExpandChangeEventHandler(object sender, ExpandedChangeEventArgs e);
    public class ExpandedChangeEventArgs : EventArgs { }

    // A property grid over SelectedObject; both refresh calls re-read the object.
    public class AdvPropertyGrid : PropertyGrid
    {
        public void RefreshProperties() { Refresh(); }
        public void UpdatePropertyValue(string propertyName) { Refresh(); }
    }

    public enum eColorSchemePart { None, PanelBackground, PanelBackground2, PanelBorder, PanelText, BarBackground, BarBackground2, ItemText, ItemPressedBackground, ItemPressedBackground2, BarText, BarDockedBorder }
    public enum eBorderType { None, SingleLine }
    public enum eDotNetBarStyle { Office, StyleManagerControlled, Office2007 }
    public enum eCornerType { Square }
    public enum eButtonStyle { Default, ImageAndText }
    public enum eSplitterStyle { Office, Office2007 }
    public enum eOrientation { Horizontal, Vertical }
    public enum eImagePosition { Left, Top }
}

namespace DevComponents.DotNetBar.Controls
{
    public class ListViewEx : System.Windows.Forms.ListView
    {
        private readonly DevComponents.DotNetBar.ElementStyle border = new DevComponents.DotNetBar.ElementStyle();
        public DevComponents.DotNetBar.ElementStyle Border { get { return border; } }
    }
}

namespace DevComponents.Editors
{
    public class ComboItem : System.ComponentModel.Component
    {
        public string Text { get; set; }
        public override string ToString() { return Text ?? ""; }
    }

    public class DoubleInput : System.Windows.Forms.NumericUpDown
    {
        public DoubleInput() { DecimalPlaces = 2; Minimum = -1000000; Maximum = 1000000; }
        public new double Value { get { return (double)base.Value; } set { base.Value = (decimal)value; } }
    }
}

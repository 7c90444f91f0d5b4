// Stand-in for the DevComponents DotNetBar UI library (not served by any registry): the items
// (buttons, check boxes, combo boxes ... placed in ribbon bars, item panels and menus), built on
// Windows Forms. Each item owns the plain control that shows it, so its properties can be read
// and written before it is laid out.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    // Whoever shows items (ribbon bar, item panel, document bar ...) hears of their clicks and
    // of changes that need a new layout.
    internal interface IItemOwner
    {
        void OnItemClick(BaseItem item);
        void ItemsChanged();
    }

    // The items of a bar or of an item. For Each gives them as Object, so callers bind late.
    public class SubItemsCollection : System.Collections.CollectionBase
    {
        private readonly object owner;
        internal SubItemsCollection(object owner) { this.owner = owner; }

        public BaseItem this[int index] { get { return (BaseItem)List[index]; } }
        public int Add(BaseItem item) { return List.Add(item); }
        public void AddRange(BaseItem[] items) { foreach (BaseItem i in items) List.Add(i); }
        public void Insert(int index, BaseItem item) { List.Insert(index, item); }
        public void Remove(BaseItem item) { List.Remove(item); }
        public bool Contains(BaseItem item) { return List.Contains(item); }
        public int IndexOf(BaseItem item) { return List.IndexOf(item); }

        protected override void OnInsertComplete(int index, object value)
        {
            BaseItem item = (BaseItem)value;
            item.Parent = owner as BaseItem;
            if (owner is IItemOwner) item.Owner = (IItemOwner)owner;
            Changed();
        }

        protected override void OnRemoveComplete(int index, object value)
        {
            Detach((BaseItem)value);
            Changed();
        }

        protected override void OnClear() { foreach (BaseItem i in InnerList) Detach(i); }
        protected override void OnClearComplete() { Changed(); }

        private static void Detach(BaseItem item)
        {
            item.Parent = null;
            item.owner = null;
            if (item.Host != null && item.Host.Parent != null) item.Host.Parent.Controls.Remove(item.Host);
        }

        private void Changed()
        {
            if (owner is ButtonItem) ((ButtonItem)owner).Refresh(); // it may become a split button
            else if (owner is ItemContainer) ((ItemContainer)owner).ArrangeHosts();
            else if (owner is IItemOwner) ((IItemOwner)owner).ItemsChanged();
        }
    }

    public class BaseItem : System.ComponentModel.Component
    {
        internal static readonly ToolTip tips = new ToolTip();
        private string name = "", text = "", tooltip = "";
        private bool visible = true, enabled = true;
        private readonly SubItemsCollection subItems;
        internal BaseItem Parent;
        internal IItemOwner owner;

        public event EventHandler Click, TextChanged, MouseHover, MouseLeave, LostFocus;
        public event MouseEventHandler MouseDown, MouseMove;

        public BaseItem() { subItems = new SubItemsCollection(this); }

        // The control that shows the item in a bar; null for items shown only in menus.
        internal virtual Control Host { get { return null; } }

        internal IItemOwner Owner
        {
            get { return owner ?? (Parent != null ? Parent.Owner : null); }
            set { owner = value; }
        }

        public string Name { get { return name; } set { name = value ?? ""; } }
        public object Tag { get; set; }
        public SubItemsCollection SubItems { get { return subItems; } }

        public virtual string Text
        {
            get { return text; }
            set
            {
                if (text == (value ?? "")) return;
                text = value ?? "";
                Sync();
                OnTextChanged();
            }
        }

        public string Tooltip { get { return tooltip; } set { tooltip = value ?? ""; Sync(); } }

        public bool Visible
        {
            get { return visible; }
            set { if (visible == value) return; visible = value; Sync(); Relayout(); }
        }

        public bool Enabled { get { return enabled; } set { enabled = value; Sync(); } }

        // Brings the host control up to date with the item's properties.
        internal virtual void Sync()
        {
            Control c = Host;
            if (c == null) return;
            c.Visible = visible;
            c.Enabled = enabled;
            tips.SetToolTip(c, tooltip);
        }

        internal void Relayout()
        {
            Control c = Host;
            if (c != null && c.Parent != null) c.Parent.PerformLayout();
            if (Owner != null) Owner.ItemsChanged();
        }

        public void Refresh() { Sync(); Relayout(); }

        // Wires the host control's mouse events to the item's own events.
        internal void HookHost(Control c)
        {
            c.MouseHover += (s, e) => { if (MouseHover != null) MouseHover(this, e); };
            c.MouseLeave += (s, e) => { if (MouseLeave != null) MouseLeave(this, e); };
            c.MouseDown += (s, e) => { if (MouseDown != null) MouseDown(this, e); };
            c.MouseMove += (s, e) => { if (MouseMove != null) MouseMove(this, e); };
            c.LostFocus += (s, e) => { if (LostFocus != null) LostFocus(this, e); };
        }

        internal void OnTextChanged() { if (TextChanged != null) TextChanged(this, EventArgs.Empty); }

        // A user's click: the item's Click, then the ItemClick of whoever shows it.
        public virtual void RaiseClick()
        {
            if (Click != null) Click(this, EventArgs.Empty);
            if (Owner != null) Owner.OnItemClick(this);
        }
    }

    public class ButtonItem : BaseItem
    {
        private readonly Button button = new ItemButton();
        private Image image;
        private bool isChecked;
        private Size imageFixedSize;
        private eImagePosition imagePosition = eImagePosition.Left;
        private eButtonStyle buttonStyle = eButtonStyle.Default;
        private bool autoExpandOnClick;
        private int pressedX;
        private const int ArrowWidth = 14;

        public ButtonItem()
        {
            button.FlatStyle = FlatStyle.Flat;
            button.FlatAppearance.BorderSize = 0;
            button.Margin = new Padding(1);
            button.UseMnemonic = false;
            button.Click += (s, e) => OnUserClick();
            button.MouseDown += (s, e) => pressedX = e.X;
            button.Paint += (s, e) =>
            {
                if (!IsSplit) return;
                int x = button.Width - ArrowWidth / 2, y = button.Height / 2;
                e.Graphics.FillPolygon(SystemBrushes.ControlText, new[] { new Point(x - 4, y - 2), new Point(x + 4, y - 2), new Point(x, y + 2) });
            };
            HookHost(button);
            Sync();
        }

        internal override Control Host { get { return button; } }

        public Image Image { get { return image; } set { image = value; Sync(); } }
        public Size ImageFixedSize { get { return imageFixedSize; } set { imageFixedSize = value; Sync(); } }
        public eImagePosition ImagePosition { get { return imagePosition; } set { imagePosition = value; Sync(); } }
        public eButtonStyle ButtonStyle { get { return buttonStyle; } set { buttonStyle = value; Sync(); } }
        public bool AutoExpandOnClick { get { return autoExpandOnClick; } set { autoExpandOnClick = value; Sync(); } }

        // Sub items without AutoExpandOnClick make a split button: its arrow part opens them.
        private bool IsSplit { get { return SubItems.Count > 0 && !autoExpandOnClick; } }

        public virtual bool Checked
        {
            get { return isChecked; }
            set
            {
                if (isChecked == value) return;
                isChecked = value;
                Sync();
                // Checking a navigation pane button shows its panel.
                if (value && Owner is NavigationPane) ((NavigationPane)Owner).Show(this);
            }
        }

        internal override void Sync()
        {
            if (button == null) return;
            base.Sync();
            bool showImage = image != null;
            bool showText = !showImage || buttonStyle == eButtonStyle.ImageAndText || imagePosition == eImagePosition.Top;
            // Only the <expand/> mark is removed here; any other DotNetBar text markup in Text
            // shows on the button as literal characters instead of being rendered.
            string shown = Text.Replace("<expand/>", "").TrimEnd(); // the drop-down mark is markup, not text
            button.Text = showText ? shown : "";
            if (!showText && Tooltip.Length == 0) tips.SetToolTip(button, shown);
            Size img = Size.Empty;
            if (showImage)
            {
                img = imageFixedSize.IsEmpty ? image.Size : imageFixedSize;
                button.Image = image.Size == img ? image : new Bitmap(image, img);
            }
            else button.Image = null;
            button.TextImageRelation = imagePosition == eImagePosition.Top ? TextImageRelation.ImageAboveText : TextImageRelation.ImageBeforeText;
            button.ImageAlign = imagePosition == eImagePosition.Top ? ContentAlignment.TopCenter : ContentAlignment.MiddleLeft;
            button.TextAlign = imagePosition == eImagePosition.Top ? ContentAlignment.BottomCenter : ContentAlignment.MiddleLeft;
            Size t = showText && shown.Length > 0 ? TextRenderer.MeasureText(shown, button.Font) : Size.Empty;
            if (imagePosition == eImagePosition.Top && showImage)
                button.Size = new Size(Math.Max(img.Width, t.Width) + 10, img.Height + t.Height + 10);
            else
                button.Size = new Size(img.Width + t.Width + (showImage && t.Width > 0 ? 4 : 0) + 12, Math.Max(Math.Max(img.Height, t.Height) + 6, 22));
            if (IsSplit) button.Width += ArrowWidth;
            // Checked buttons get a fixed orange fill and border in this stub, whatever colour
            // scheme or style is chosen, instead of the scheme's colours used by the real item.
            button.BackColor = isChecked ? Color.FromArgb(255, 213, 141) : SystemColors.Control;
            button.FlatAppearance.BorderSize = isChecked ? 1 : 0;
            button.FlatAppearance.BorderColor = Color.FromArgb(194, 118, 43);
        }

        // A click on the button: the item's Click, and its sub items as a drop-down menu; on a split
        // button the main part raises Click and the arrow part opens the menu.
        internal virtual void OnUserClick()
        {
            bool onArrow = IsSplit && pressedX >= button.Width - ArrowWidth;
            if (!onArrow) RaiseClick();
            if (onArrow || (SubItems.Count > 0 && autoExpandOnClick)) ItemMenu.Show(this, button);
        }
    }

    // A ribbon item takes no focus when clicked: the tree or page object that had it keeps it.
    internal class ItemButton : Button
    {
        public ItemButton() { SetStyle(ControlStyles.Selectable, false); }
    }

    // Builds the drop-down menu of an item's SubItems; a menu entry raises its item's Click.
    internal static class ItemMenu
    {
        internal static void Show(BaseItem item, Control at)
        {
            ContextMenuStrip menu = new ContextMenuStrip();
            Fill(menu.Items, item.SubItems);
            menu.Closed += (s, e) => at.BeginInvoke((MethodInvoker)menu.Dispose);
            menu.Show(at, new Point(0, at.Height));
        }

        private static void Fill(ToolStripItemCollection entries, SubItemsCollection items)
        {
            foreach (BaseItem i in items)
            {
                if (!i.Visible) continue;
                if (i is ItemContainer)
                {
                    if (entries.Count > 0) entries.Add(new ToolStripSeparator());
                    Fill(entries, i.SubItems);
                    continue;
                }
                ToolStripMenuItem entry = new ToolStripMenuItem(i.Text);
                entry.Enabled = i.Enabled && !(i is LabelItem);
                entry.ToolTipText = i.Tooltip;
                if (i is ButtonItem)
                {
                    entry.Image = ((ButtonItem)i).Image;
                    entry.Checked = ((ButtonItem)i).Checked;
                }
                if (i is CheckBoxItem) entry.Checked = ((CheckBoxItem)i).Checked;
                if (i.SubItems.Count > 0) Fill(entry.DropDownItems, i.SubItems);
                else entry.Click += (s, e) =>
                {
                    if (i is CheckBoxItem) ((CheckBoxItem)i).Checked = !((CheckBoxItem)i).Checked;
                    i.RaiseClick();
                };
                entries.Add(entry);
            }
        }
    }

    /// <summary>
    /// Every click raises Click and then opens the standard Windows Forms colour dialog, in place
    /// of the real drop-down colour palette; SelectedColor changes, and SelectedColorChanged fires,
    /// only when the dialog returns OK with a different colour.
    /// </summary>
    public class ColorPickerDropDown : ButtonItem
    {
        private Color selectedColor = Color.Empty;
        public event EventHandler SelectedColorChanged;

        public Color SelectedColor
        {
            get { return selectedColor; }
            set
            {
                if (selectedColor == value) return;
                selectedColor = value;
                if (SelectedColorChanged != null) SelectedColorChanged(this, EventArgs.Empty);
            }
        }

        internal override void OnUserClick()
        {
            RaiseClick();
            using (ColorDialog dlg = new ColorDialog())
            {
                dlg.Color = selectedColor;
                if (dlg.ShowDialog(Host.FindForm()) == DialogResult.OK) SelectedColor = dlg.Color;
            }
        }
    }

    public class RibbonTabItem : ButtonItem
    {
        private RibbonPanel panel;
        internal RibbonControl Ribbon;

        public RibbonPanel Panel
        {
            get { return panel; }
            set { panel = value; if (Ribbon != null) Ribbon.ShowPanels(); }
        }

        // Checking the tab chooses it: its panel shows, the other tabs are unchecked and its
        // Click is raised.
        public override bool Checked
        {
            get { return base.Checked; }
            set
            {
                bool was = base.Checked;
                base.Checked = value;
                if (value && !was && Ribbon != null) { Ribbon.Select(this); base.RaiseClick(); }
            }
        }

        internal void CheckQuietly() { base.Checked = true; }

        // A click on the tab chooses it.
        public override void RaiseClick()
        {
            if (Checked) base.RaiseClick(); else Checked = true;
        }
    }

    /// <summary>
    /// Every click raises Click and then shows the SubItems as a plain context menu below the
    /// button, in place of the real start button's application menu.
    /// </summary>
    public class Office2007StartButton : ButtonItem
    {
        public Office2007StartButton() { AutoExpandOnClick = true; } // its whole face opens the menu

        internal override void OnUserClick()
        {
            RaiseClick();
            ItemMenu.Show(this, Host);
        }
    }

    /// <summary>
    /// Has no host control and no behaviour of its own in this stub: in a bar it shows nothing, and
    /// in a drop-down menu it becomes an entry with empty text, unlike the real item, which shows a
    /// customize button.
    /// </summary>
    public class QatCustomizeItem : BaseItem { }

    public class CheckBoxItem : BaseItem
    {
        private readonly CheckBox box = new CheckBox();
        public event CheckBoxChangeEventHandler CheckedChanged;
        public event EventHandler CheckStateChanged;

        public CheckBoxItem()
        {
            box.AutoSize = true;
            box.Margin = new Padding(2);
            box.UseMnemonic = false;
            box.CheckedChanged += (s, e) => { if (CheckedChanged != null) CheckedChanged(this, new CheckBoxChangeEventArgs()); };
            box.CheckStateChanged += (s, e) => { if (CheckStateChanged != null) CheckStateChanged(this, e); };
            box.Click += (s, e) => RaiseClick();
            HookHost(box);
            Sync();
        }

        internal override Control Host { get { return box; } }
        public bool Checked { get { return box.Checked; } set { box.Checked = value; } }

        internal override void Sync()
        {
            if (box == null) return;
            base.Sync();
            box.Text = Text;
        }
    }

    public delegate void CheckBoxChangeEventHandler(object sender, CheckBoxChangeEventArgs e);
    public class CheckBoxChangeEventArgs : EventArgs { }

    public class ComboBoxItem : BaseItem
    {
        private readonly ComboBox combo = new ComboBox();
        public event EventHandler SelectedIndexChanged;

        public ComboBoxItem()
        {
            combo.Margin = new Padding(2);
            combo.Width = 100;
            combo.SelectedIndexChanged += (s, e) => { if (SelectedIndexChanged != null) SelectedIndexChanged(this, e); };
            combo.TextChanged += (s, e) => OnTextChanged();
            HookHost(combo);
            Sync();
        }

        internal override Control Host { get { return combo; } }
        public ComboBox.ObjectCollection Items { get { return combo.Items; } }
        public int SelectedIndex { get { return combo.SelectedIndex; } set { combo.SelectedIndex = value; } }
        public object SelectedItem { get { return combo.SelectedItem; } set { combo.SelectedItem = value; } }
        public override string Text { get { return combo.Text; } set { combo.Text = value; } }
        public int ComboWidth { get { return combo.Width; } set { combo.Width = value; } }
        public ComboBoxStyle DropDownStyle { get { return combo.DropDownStyle; } set { combo.DropDownStyle = value; } }
    }

    public class TextBoxItem : BaseItem
    {
        private readonly TextBox box = new TextBox();

        public TextBoxItem()
        {
            box.Margin = new Padding(2);
            box.Width = 100;
            box.TextChanged += (s, e) => OnTextChanged();
            HookHost(box);
            Sync();
        }

        internal override Control Host { get { return box; } }
        public override string Text { get { return box.Text; } set { box.Text = value; } }
        public int TextBoxWidth { get { return box.Width; } set { box.Width = value; } }
        public void Focus() { box.Focus(); }
    }

    public class LabelItem : BaseItem
    {
        private readonly Label label = new Label();

        public LabelItem()
        {
            label.AutoSize = true;
            label.Margin = new Padding(2, 5, 2, 2);
            label.UseMnemonic = false;
            HookHost(label);
            Sync();
        }

        internal override Control Host { get { return label; } }

        internal override void Sync()
        {
            if (label == null) return;
            base.Sync();
            label.Text = Text;
        }
    }

    public class ControlContainerItem : BaseItem
    {
        private Control control;
        internal override Control Host { get { return control; } }

        public Control Control
        {
            get { return control; }
            set
            {
                Control old = control;
                control = value;
                if (old != null && old.Parent != null && value != null) old.Parent.Controls.Add(value);
                if (old != null && old.Parent != null) old.Parent.Controls.Remove(old);
                if (value != null) { value.Margin = new Padding(2); Sync(); }
                Relayout();
            }
        }
    }

    // A row (or column) of items inside a bar.
    public class ItemContainer : BaseItem
    {
        private readonly FlowLayoutPanel flow = new FlowLayoutPanel();
        private eOrientation orientation = eOrientation.Horizontal;

        public ItemContainer()
        {
            flow.AutoSize = true;
            flow.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            flow.WrapContents = false;
            flow.Margin = new Padding(0);
            flow.Padding = new Padding(0);
            HookHost(flow);
            Sync();
        }

        internal override Control Host { get { return flow; } }

        public eOrientation LayoutOrientation
        {
            get { return orientation; }
            set
            {
                orientation = value;
                flow.FlowDirection = value == eOrientation.Vertical ? FlowDirection.TopDown : FlowDirection.LeftToRight;
            }
        }

        // Puts the sub items' controls into the container, in order.
        internal void ArrangeHosts()
        {
            Hosts.Arrange(flow, SubItems);
            Relayout();
        }
    }

    internal static class Hosts
    {
        // Makes the controls of the items (those that have one) the children of the panel, in
        // the items' order.
        internal static void Arrange(Control panel, System.Collections.IEnumerable items)
        {
            panel.SuspendLayout();
            int index = 0;
            foreach (BaseItem i in items)
            {
                Control c = i.Host;
                if (c == null) continue;
                if (c.Parent != panel)
                {
                    panel.Controls.Add(c);
                    i.Sync();
                    if (i is ItemContainer) ((ItemContainer)i).ArrangeHosts();
                }
                if (panel.Controls[index] != c) panel.Controls.SetChildIndex(c, index);
                index++;
            }
            panel.ResumeLayout(true);
        }
    }

    /// <summary>
    /// Only a non-wrapping row or column like ItemContainer in this stub, with none of the
    /// scrolling or pop-up of the real gallery.
    /// </summary>
    public class GalleryContainer : ItemContainer { }

    /// <summary>
    /// A plain holder of a name and text here; nothing in the shown code groups gallery items by
    /// it, as the real gallery does.
    /// </summary>
    public class GalleryGroup : System.ComponentModel.Component
    {
        public string Name { get; set; }
        public string Text { get; set; }
    }

    // A document page shown as a tab of a Bar.
    public class DockContainerItem : BaseItem
    {
        private Control control;
        internal Bar Bar;

        public DockContainerItem() { }
        public DockContainerItem(string name, string text) { Name = name; Text = text; }

        public Control Control
        {
            get { return control; }
            set { control = value; if (Bar != null) ((IItemOwner)Bar).ItemsChanged(); }
        }

        internal override void Sync() { if (Bar != null) ((IItemOwner)Bar).ItemsChanged(); }
    }
}

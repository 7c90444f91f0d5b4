// Stand-in for the DevComponents DotNetBar UI library (not served by any registry):
// only the types and members that PadDesigner calls, built on Windows Forms.
using System;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public class BaseItem : System.ComponentModel.Component
    {
        public event EventHandler Click, TextChanged, MouseHover, MouseLeave, LostFocus;
        public event MouseEventHandler MouseDown, MouseMove;
    }
    public class ButtonItem : BaseItem { }
    public class ColorPickerDropDown : ButtonItem { public event EventHandler SelectedColorChanged; }
    public class RibbonTabItem : ButtonItem { }
    public class Office2007StartButton : ButtonItem { }
    public class QatCustomizeItem : BaseItem { }
    public class CheckBoxItem : BaseItem
    {
        public event CheckBoxChangeEventHandler CheckedChanged;
        public event EventHandler CheckStateChanged;
    }
    public delegate void CheckBoxChangeEventHandler(object sender, CheckBoxChangeEventArgs e);
    public class ComboBoxItem : BaseItem { public event EventHandler SelectedIndexChanged; }
    public class TextBoxItem : BaseItem { }
    public class LabelItem : BaseItem { }
    public class ControlContainerItem : BaseItem { }
    public class ItemContainer : BaseItem { }
    public class GalleryContainer : ItemContainer { }
    public class GalleryGroup : System.ComponentModel.Component { }
    public class DockContainerItem : BaseItem { }
    public class PanelEx : Panel { }
    public class PanelControl : Panel { }
    public class RibbonPanel : PanelControl { }
    public class PanelDockContainer : PanelControl { }
    public class NavigationPanePanel : PanelControl { }
    public class RibbonBar : Control
    {
        public event EventHandler ItemClick;
        public event MouseEventHandler DialogLauncherMouseDown;
        public event EventHandler DialogLauncherMouseLeave;
        public event OverflowButtonEventHandler OverflowButtonSetup, OverflowButtonSetupComplete;
    }
    public delegate void OverflowButtonEventHandler(object sender, OverflowButtonEventArgs e);
    public class ItemPanel : Control { public event EventHandler ItemClick; }
    public class RibbonControl : Control { }
    public class Office2007RibbonForm : Form { }
    public class StyleManager : System.ComponentModel.Component { }
    public class DockSite : Panel { }
    public class DotNetBarManager : System.ComponentModel.Component
    {
        public event EventHandler ItemClick;
        public event DockTabClosingEventHandler DockTabClosing;
        public event ActiveDockContainerChangedEventHandler ActiveDockContainerChanged;
    }
    public delegate void DockTabClosingEventHandler(object sender, DockTabClosingEventArgs e);
    public delegate void ActiveDockContainerChangedEventHandler(object sender, ActiveDockContainerChangedEventArgs e);
    public class Bar : Control { public event EventHandler ItemClick; }
    public class NavigationPane : UserControl { }
    public class ExpandableSplitter : Splitter { public event ExpandChangeEventHandler ExpandedChanged; }
    public delegate void ExpandChangeEventHandler(object sender, ExpandedChangeEventArgs e);
    public class AdvPropertyGrid : PropertyGrid { }
    public class CheckBoxChangeEventArgs : EventArgs { }
    public class OverflowButtonEventArgs : EventArgs { }
    public class ExpandedChangeEventArgs : EventArgs { }
    public class DockTabClosingEventArgs : EventArgs { }
    public class ActiveDockContainerChangedEventArgs : EventArgs { }
    public enum eColorSchemePart { PanelBackground, PanelBorder, PanelText, BarBackground, ItemText, ItemPressedBackground, BarText, BarDockedBorder }
    public enum eBorderType { None, SingleLine }
    public enum eDotNetBarStyle { Office, StyleManagerControlled }
    public enum eCornerType { Square }
    public enum eButtonStyle { Default, ImageAndText }
    public enum eSplitterStyle { Office }
    public enum eOrientation { Horizontal, Vertical }
    public enum eImagePosition { Left, Top }
}
namespace DevComponents.DotNetBar.Controls
{
    public class ListViewEx : ListView { }
}
namespace DevComponents.Editors
{
    public class ComboItem : System.ComponentModel.Component { }
    public class DoubleInput : Control { public event EventHandler ValueChanged; }
}

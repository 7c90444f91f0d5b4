' Declares the main window as a DotNetBar Office 2007 ribbon form that holds ribbon tabs for
' project settings, page layout and device properties, docking sites, a left navigation pane, file
' dialogs and many small property editors. Each control is a Friend WithEvents field, so methods
' in any part of this partial class can bind to its events with Handles clauses, and other code in
' the same assembly can reach the controls directly. The Fields region adds private state that the
' form's methods share: drag start points, a preview position, the current button and tree-node
' selection, a backup timestamp and a context menu for the project tree. A user32 SendMessage
' declaration gives the form a direct Win32 message call.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Typed as the IContainer interface, so any container implementation can be assigned; like
    ''' every reference field here it is Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents means that assigning a new RibbonControl to this field moves any Handles-bound
    ''' handlers from the old instance to the new one, and setting it to Nothing detaches them.
    ''' </summary>
    Friend WithEvents RibbonControl1 As DevComponents.DotNetBar.RibbonControl
    Friend WithEvents RibbonPanel1 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonPanel2 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents ribProjectSettings As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents ribPageLayout As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents Office2007StartButton1 As DevComponents.DotNetBar.Office2007StartButton
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem7 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GalleryContainer1 As DevComponents.DotNetBar.GalleryContainer
    Friend WithEvents labelItem8 As DevComponents.DotNetBar.LabelItem
    ''' <summary>
    ''' Only four recent-file button fields are declared, btnRecent1 through btnRecent4, so code
    ''' that fills the recent list has exactly four slots to use.
    ''' </summary>
    Friend WithEvents btnRecent1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnRecent2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnRecent3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnRecent4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer4 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonItem12 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem13 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents QatCustomizeItem1 As DevComponents.DotNetBar.QatCustomizeItem
    Friend WithEvents StyleManager1 As DevComponents.DotNetBar.StyleManager
    Friend WithEvents ExpandableSplitter1 As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents DotNetBarManager1 As DevComponents.DotNetBar.DotNetBarManager
    ''' <summary>
    ''' Nine DockSite fields are declared in all, DockSite1 through DockSite9, with DockSite9
    ''' declared further down; their numbers carry no ordering that this code relies on.
    ''' </summary>
    Friend WithEvents DockSite4 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite1 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite2 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite3 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite5 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite6 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite7 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite8 As DevComponents.DotNetBar.DockSite
    Friend WithEvents navPaneLeft As DevComponents.DotNetBar.NavigationPane
    Friend WithEvents NavigationPanePanel1 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents ButtonItem6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents navPanePanel As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents ButtonItem5 As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' Only the first three DockContainerItem fields have a PanelDockContainer field with the same
    ''' number; DockContainerItem4 through DockContainerItem6 have no numbered panel field here.
    ''' </summary>
    Friend WithEvents DockContainerItem1 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents PanelDockContainer1 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockContainerItem2 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents PanelDockContainer2 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockContainerItem3 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents PanelDockContainer3 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockContainerItem4 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents NavigationPanePanel2 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents ButtonItem15 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NavigationPanePanel3 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents ButtonItem16 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents DockContainerItem5 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents DockSite9 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockContainerItem6 As DevComponents.DotNetBar.DockContainerItem
    ''' <summary>
    ''' Both file dialogs are single shared instances, so settings such as a filter or initial
    ''' folder stay in place between uses unless they are reset before each call.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ButtonItem30 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem31 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer11 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer12 As DevComponents.DotNetBar.ItemContainer
    ''' <summary>
    ''' The ComboItem fields are plain DevComponents.Editors items, numbered 1 to 9 and 11 to 17.
    ''' </summary>
    Friend WithEvents ComboItem2 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem1 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem3 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem4 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem5 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem6 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem7 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem8 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem9 As DevComponents.Editors.ComboItem
    Friend WithEvents ItemContainer7 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer8 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    ''' <summary>
    ''' txtTextLabel and txtSelectedTextLabel further down are separate TextBoxItems, so text typed
    ''' into one does not appear in the other unless code copies it across.
    ''' </summary>
    Friend WithEvents txtTextLabel As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents ItemContainer9 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents cboFont As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents ItemContainer10 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem3 As DevComponents.DotNetBar.LabelItem
    ''' <summary>
    ''' ColorPickerDropDown is DotNetBar's colour picker item, so a chosen colour is read from the
    ''' picker rather than typed as text.
    ''' </summary>
    Friend WithEvents colorText As DevComponents.DotNetBar.ColorPickerDropDown
    Friend WithEvents ComboItem11 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem12 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem13 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem14 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem15 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem16 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem17 As DevComponents.Editors.ComboItem
    Friend WithEvents RibbonPanel4 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents ribDeviceProperties As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents RibbonBar11 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ButtonItem34 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar10 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ButtonItem33 As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' Unlike most editors here, this is a standard WinForms NumericUpDown, whose Value is a
    ''' Decimal; it has to be converted to an Integer before use as a port number, and its Minimum
    ''' and Maximum bound what the user can enter.
    ''' </summary>
    Friend WithEvents numDevicePort As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelItem6 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents LabelItem7 As DevComponents.DotNetBar.LabelItem
    ''' <summary>
    ''' chkUDP is a DotNetBar CheckBoxItem, so its state is read through the item's Checked property
    ''' and not through a WinForms CheckBox.
    ''' </summary>
    Friend WithEvents chkUDP As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ItemContainer18 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem11 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents RibbonBar12 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ButtonItem35 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar13 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ButtonItem38 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer21 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer22 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem13 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents RibbonBar14 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ButtonItem39 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer23 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer24 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem14 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer25 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem15 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents txtSelectedTextLabel As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents RibbonBar15 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer27 As DevComponents.DotNetBar.ItemContainer
    ''' <summary>
    ''' This checkbox and the processor combo declared two lines below sit in the same RibbonBar
    ''' group, so they are presented together on the device ribbon.
    ''' </summary>
    Friend WithEvents chkCrestron As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ItemContainer28 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem16 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents cboCrestronProcessor As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents ItemContainer29 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem17 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents cboTransition As DevComponents.DotNetBar.ComboBoxItem
    ''' <summary>
    ''' txtKeyboardCharacter is a TextBoxItem, so nothing at the type level limits it to one
    ''' character.
    ''' </summary>
    Friend WithEvents txtKeyboardCharacter As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents ButtonItem156 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar64 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ButtonItem158 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer171 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer172 As DevComponents.DotNetBar.ItemContainer
    ''' <summary>
    ''' The integration checkbox, the key text box and the configuration button that follow belong
    ''' to one ribbon group under RibbonBar64.
    ''' </summary>
    Friend WithEvents chkNestIntegration As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ItemContainer173 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem97 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer174 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents txtNestKey As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents btnNestConfiguration As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar65 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ButtonItem159 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer175 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer176 As DevComponents.DotNetBar.ItemContainer
    ''' <summary>
    ''' The constant-actions checkbox, the X and Y combos and the three flip checkboxes form one
    ''' group; because they are independent CheckBoxItems, any combination of flip settings can be
    ''' ticked at once.
    ''' </summary>
    Friend WithEvents chkSlideConstantActions As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ItemContainer177 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem98 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents cboSlideNumberX As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents ItemContainer178 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem99 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents cboSlideNumberY As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents chkSlideFlipXY As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkSlideFlipXValue As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents chkSlideFlipYValue As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents RibbonBar66 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ButtonItem160 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer179 As DevComponents.DotNetBar.ItemContainer
    ''' <summary>
    ''' The link checkbox and the configure button are grouped in one ItemContainer, so they are
    ''' laid out as a single block on the ribbon.
    ''' </summary>
    Friend WithEvents chkRFRemoteLink As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents btnConfigureRemote As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnHDLCentroDriver As DevComponents.DotNetBar.ButtonItem

#Region "Fields"
    ''' <summary>
    ''' Integer pixel coordinates for the preview's left and top edges; both start at zero when the
    ''' form is created.
    ''' </summary>
    Private CurrentbutPreviewLeft As Integer
    Private CurrentbutPreviewTop As Integer
    ''' <summary>
    ''' The group drag origin is held apart from the single-object origin below, so starting one
    ''' kind of drag does not overwrite the other's start point; both pairs begin at zero.
    ''' </summary>
    Private DragGroupStartX As Integer
    Private DragGroupStartY As Integer
    Private DragObjectStartX As Integer
    Private DragObjectStartY As Integer
    ''' <summary>
    ''' Nothing until a button is selected, so code that reads this field must check for Nothing
    ''' before using it.
    ''' </summary>
    Private CurrentlySelectedButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Like the selected button, this field starts as Nothing; its value is a TreeNode reference
    ''' that outlives the selection change, so it can be compared against the newly selected node.
    ''' </summary>
    Private previousSelectedNode As System.Windows.Forms.TreeNode
    ''' <summary>
    ''' As a DateTime value type this field starts at DateTime.MinValue, so the interval from it to
    ''' the current time is very large until a backup time is first stored.
    ''' </summary>
    Private AutoSaveBackupTime As DateTime
    ''' <summary>
    ''' This is the classic WinForms ContextMenu, attached through a control's ContextMenu property
    ''' rather than the ContextMenuStrip property.
    ''' </summary>
    Private TreeProjectsContextMenu As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' Declare binds to the ANSI entry point SendMessageA in user32; wParam, lParam and the return
    ''' value are declared as 32-bit Integers, so callers pass plain numeric message arguments and
    ''' get back the message-specific result as an Integer.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32" _
    Alias "SendMessageA" (ByVal hwnd As IntPtr,
    ByVal wMsg As Integer, ByVal wParam As Integer,
    ByVal lParam As Integer) As Integer
    ' Declare the new form.

#End Region

End Class

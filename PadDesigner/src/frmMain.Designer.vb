Partial Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents treeProjects As System.Windows.Forms.TreeView
    Friend WithEvents RibbonBar2 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ButtonItem17 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents docBar As DevComponents.DotNetBar.Bar
    Friend WithEvents DockContainerItem8 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents AdvPropertyGrid1 As DevComponents.DotNetBar.AdvPropertyGrid
    Friend WithEvents btnRecent5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NavigationPanePanel4 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents ButtonItem26 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents DockContainerItem7 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents DockContainerItem9 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ButtonItem14 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar5 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents RibbonBar3 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents RibbonBar4 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents treeObjects As System.Windows.Forms.TreeView
    Friend WithEvents bntRefreshObjectTree As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ButtonItem9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem10 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem11 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem22 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonPanel3 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents ribObjectProperties As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents RibbonBar7 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents colorPageBackground As DevComponents.DotNetBar.ColorPickerDropDown
    Friend WithEvents ButtonItem25 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem28 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents colorObjectHighlight As DevComponents.DotNetBar.ColorPickerDropDown
    Friend WithEvents txtPreviewText As System.Windows.Forms.TextBox
    Friend WithEvents butPreview As System.Windows.Forms.Button
    Friend WithEvents lblPreviewText As System.Windows.Forms.Label
    Friend WithEvents ButtonItem29 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar8 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents RibbonBar9 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ControlContainerItem21 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem22 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem23 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem24 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem25 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem26 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem27 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem28 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem29 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem30 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem31 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem32 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem33 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem34 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem35 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem36 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem37 As DevComponents.DotNetBar.ControlContainerItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.RibbonBar49 = New DevComponents.DotNetBar.RibbonBar()
        Me.btnMakeProjectFitScreen = New DevComponents.DotNetBar.ButtonItem()
        Me.ComboItem10 = New DevComponents.Editors.ComboItem()
        Me.ComboItem98 = New DevComponents.Editors.ComboItem()
        Me.ComboItem99 = New DevComponents.Editors.ComboItem()
        Me.RibbonBar50 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem123 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem124 = New DevComponents.DotNetBar.ButtonItem()
        Me.LabelItem76 = New DevComponents.DotNetBar.LabelItem()
        Me.txtAutoAssignFilter = New DevComponents.DotNetBar.TextBoxItem()
        Me.ButtonItem125 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar52 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem129 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar51 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem126 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem127 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem27 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem131 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonPanel8 = New DevComponents.DotNetBar.RibbonPanel()
        Me.RibbonBar53 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem128 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer134 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer135 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem77 = New DevComponents.DotNetBar.LabelItem()
        Me.txtProcessorIPAddress = New DevComponents.DotNetBar.TextBoxItem()
        Me.ItemContainer136 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer137 = New DevComponents.DotNetBar.ItemContainer()
        Me.ribProcessorProperties = New DevComponents.DotNetBar.RibbonTabItem()
        Me.ComboItem100 = New DevComponents.Editors.ComboItem()
        Me.ComboItem101 = New DevComponents.Editors.ComboItem()
        Me.ComboItem102 = New DevComponents.Editors.ComboItem()
        Me.ComboItem103 = New DevComponents.Editors.ComboItem()
        Me.ComboItem104 = New DevComponents.Editors.ComboItem()
        Me.ItemContainer138 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer139 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem79 = New DevComponents.DotNetBar.LabelItem()
        Me.ButtonItem132 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer140 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem80 = New DevComponents.DotNetBar.LabelItem()
        Me.txtProcessorRemoteIPAddress = New DevComponents.DotNetBar.TextBoxItem()
        Me.ItemContainer141 = New DevComponents.DotNetBar.ItemContainer()
        Me.RibbonBar56 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem135 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar54 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem133 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar55 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem134 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer142 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem81 = New DevComponents.DotNetBar.LabelItem()
        Me.ButtonItem136 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar57 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem137 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer143 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer144 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkProcessorLink = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer145 = New DevComponents.DotNetBar.ItemContainer()
        Me.cboProcessorLink = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer146 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkProcessorLinkRouteCommands = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ButtonItem138 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem83 = New DevComponents.DotNetBar.ButtonItem()
        Me.chkProcessorVariableStore = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ButtonItem139 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem140 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem141 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar58 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem142 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem145 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem143 = New DevComponents.DotNetBar.ButtonItem()
        Me.colHighlightColor = New DevComponents.DotNetBar.ColorPickerDropDown()
        Me.RibbonBar16 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem23 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer31 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer32 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem9 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer114 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer115 = New DevComponents.DotNetBar.ItemContainer()
        Me.numObjectY = New System.Windows.Forms.NumericUpDown()
        Me.numObjectX = New System.Windows.Forms.NumericUpDown()
        Me.ControlContainerItem11 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.LabelItem45 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem12 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.LabelItem65 = New DevComponents.DotNetBar.LabelItem()
        Me.ButtonItem40 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem94 = New DevComponents.DotNetBar.ButtonItem()
        Me.numObjectHeight = New System.Windows.Forms.NumericUpDown()
        Me.numObjectWidth = New System.Windows.Forms.NumericUpDown()
        Me.LabelItem30 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem13 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.LabelItem71 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem14 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.chkDisableDarken = New DevComponents.DotNetBar.CheckBoxItem()
        Me.RibbonBar42 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem32 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem95 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar59 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem100 = New DevComponents.DotNetBar.ButtonItem()
        Me.ComboItem18 = New DevComponents.Editors.ComboItem()
        Me.ButtonItem44 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem96 = New DevComponents.DotNetBar.ButtonItem()
        Me.chkStatusBarLight = New DevComponents.DotNetBar.CheckBoxItem()
        Me.LabelItem78 = New DevComponents.DotNetBar.LabelItem()
        Me.numProcessorRemotePort = New System.Windows.Forms.NumericUpDown()
        Me.ButtonItem130 = New DevComponents.DotNetBar.ButtonItem()
        Me.ComboItem105 = New DevComponents.Editors.ComboItem()
        Me.btnHeatmiserModule = New DevComponents.DotNetBar.ButtonItem()
        Me.ComboItem106 = New DevComponents.Editors.ComboItem()
        Me.ComboItem107 = New DevComponents.Editors.ComboItem()
        Me.RibbonBar60 = New DevComponents.DotNetBar.RibbonBar()
        Me.numFutronixAddress = New System.Windows.Forms.NumericUpDown()
        Me.numFutronixParam1 = New System.Windows.Forms.NumericUpDown()
        Me.ButtonItem144 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer147 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer148 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkFutronix = New DevComponents.DotNetBar.CheckBoxItem()
        Me.cboFutronixFunction = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ComboItem108 = New DevComponents.Editors.ComboItem()
        Me.ItemContainer149 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem82 = New DevComponents.DotNetBar.LabelItem()
        Me.cboFutronixDevice = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer150 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem83 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem15 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.LabelItem84 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem16 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.LabelItem85 = New DevComponents.DotNetBar.LabelItem()
        Me.cboFutronixScene = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ComboItem112 = New DevComponents.Editors.ComboItem()
        Me.ComboItem113 = New DevComponents.Editors.ComboItem()
        Me.ComboItem114 = New DevComponents.Editors.ComboItem()
        Me.ComboItem115 = New DevComponents.Editors.ComboItem()
        Me.ComboItem116 = New DevComponents.Editors.ComboItem()
        Me.ComboItem117 = New DevComponents.Editors.ComboItem()
        Me.ComboItem118 = New DevComponents.Editors.ComboItem()
        Me.ComboItem119 = New DevComponents.Editors.ComboItem()
        Me.ComboItem120 = New DevComponents.Editors.ComboItem()
        Me.ComboItem121 = New DevComponents.Editors.ComboItem()
        Me.ComboItem122 = New DevComponents.Editors.ComboItem()
        Me.ComboItem123 = New DevComponents.Editors.ComboItem()
        Me.ComboItem124 = New DevComponents.Editors.ComboItem()
        Me.ComboItem125 = New DevComponents.Editors.ComboItem()
        Me.ComboItem126 = New DevComponents.Editors.ComboItem()
        Me.ComboItem127 = New DevComponents.Editors.ComboItem()
        Me.ComboItem128 = New DevComponents.Editors.ComboItem()
        Me.ComboItem129 = New DevComponents.Editors.ComboItem()
        Me.ComboItem130 = New DevComponents.Editors.ComboItem()
        Me.ComboItem131 = New DevComponents.Editors.ComboItem()
        Me.ComboItem132 = New DevComponents.Editors.ComboItem()
        Me.ComboItem133 = New DevComponents.Editors.ComboItem()
        Me.ComboItem109 = New DevComponents.Editors.ComboItem()
        Me.numFutronixCircuitLevel = New System.Windows.Forms.NumericUpDown()
        Me.ComboItem110 = New DevComponents.Editors.ComboItem()
        Me.cboFutronixGaugeType = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ComboItem111 = New DevComponents.Editors.ComboItem()
        Me.ComboItem134 = New DevComponents.Editors.ComboItem()
        Me.ComboItem135 = New DevComponents.Editors.ComboItem()
        Me.numDeviceProcessorID = New System.Windows.Forms.NumericUpDown()
        Me.LabelItem86 = New DevComponents.DotNetBar.LabelItem()
        Me.ButtonItem146 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem147 = New DevComponents.DotNetBar.ButtonItem()
        Me.ComboItem136 = New DevComponents.Editors.ComboItem()
        Me.ButtonItem148 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnHeatmiserNeoModule = New DevComponents.DotNetBar.ButtonItem()
        Me.ComboItem137 = New DevComponents.Editors.ComboItem()
        Me.ComboItem138 = New DevComponents.Editors.ComboItem()
        Me.ItemContainer151 = New DevComponents.DotNetBar.ItemContainer()
        Me.btnTexecomModule = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar61 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem149 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer152 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer153 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkHDL = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer154 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem87 = New DevComponents.DotNetBar.LabelItem()
        Me.cboHDLDevice = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ComboItem139 = New DevComponents.Editors.ComboItem()
        Me.ComboItem140 = New DevComponents.Editors.ComboItem()
        Me.ComboItem141 = New DevComponents.Editors.ComboItem()
        Me.ComboItem142 = New DevComponents.Editors.ComboItem()
        Me.ComboItem143 = New DevComponents.Editors.ComboItem()
        Me.ComboItem144 = New DevComponents.Editors.ComboItem()
        Me.ComboItem145 = New DevComponents.Editors.ComboItem()
        Me.ItemContainer155 = New DevComponents.DotNetBar.ItemContainer()
        Me.ControlContainerItem17 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem18 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ButtonItem150 = New DevComponents.DotNetBar.ButtonItem()
        Me.ComboItem146 = New DevComponents.Editors.ComboItem()
        Me.ComboItem147 = New DevComponents.Editors.ComboItem()
        Me.ComboItem148 = New DevComponents.Editors.ComboItem()
        Me.ComboItem149 = New DevComponents.Editors.ComboItem()
        Me.ComboItem150 = New DevComponents.Editors.ComboItem()
        Me.ComboItem151 = New DevComponents.Editors.ComboItem()
        Me.ComboItem152 = New DevComponents.Editors.ComboItem()
        Me.ComboItem153 = New DevComponents.Editors.ComboItem()
        Me.ComboItem154 = New DevComponents.Editors.ComboItem()
        Me.ComboItem155 = New DevComponents.Editors.ComboItem()
        Me.ComboItem156 = New DevComponents.Editors.ComboItem()
        Me.ComboItem157 = New DevComponents.Editors.ComboItem()
        Me.ComboItem158 = New DevComponents.Editors.ComboItem()
        Me.ComboItem159 = New DevComponents.Editors.ComboItem()
        Me.ComboItem160 = New DevComponents.Editors.ComboItem()
        Me.ComboItem161 = New DevComponents.Editors.ComboItem()
        Me.ComboItem162 = New DevComponents.Editors.ComboItem()
        Me.ComboItem163 = New DevComponents.Editors.ComboItem()
        Me.ComboItem164 = New DevComponents.Editors.ComboItem()
        Me.ComboItem165 = New DevComponents.Editors.ComboItem()
        Me.ComboItem166 = New DevComponents.Editors.ComboItem()
        Me.ComboItem167 = New DevComponents.Editors.ComboItem()
        Me.ItemContainer156 = New DevComponents.DotNetBar.ItemContainer()
        Me.btnHDLConfig = New DevComponents.DotNetBar.ButtonItem()
        Me.btnFindImage = New System.Windows.Forms.Button()
        Me.ButtonItem151 = New DevComponents.DotNetBar.ButtonItem()
        Me.picColorWheelPreview = New System.Windows.Forms.PictureBox()
        Me.RibbonBar62 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem152 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer157 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer158 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem88 = New DevComponents.DotNetBar.LabelItem()
        Me.cboColorWheelRed = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer159 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem89 = New DevComponents.DotNetBar.LabelItem()
        Me.cboColorWheelGreen = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ComboItem168 = New DevComponents.Editors.ComboItem()
        Me.ComboItem169 = New DevComponents.Editors.ComboItem()
        Me.ComboItem170 = New DevComponents.Editors.ComboItem()
        Me.ComboItem171 = New DevComponents.Editors.ComboItem()
        Me.ComboItem172 = New DevComponents.Editors.ComboItem()
        Me.ItemContainer160 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem90 = New DevComponents.DotNetBar.LabelItem()
        Me.cboColorWheelBlue = New DevComponents.DotNetBar.ComboBoxItem()
        Me.RibbonBar63 = New DevComponents.DotNetBar.RibbonBar()
        Me.numArtnetChannel = New System.Windows.Forms.NumericUpDown()
        Me.numArtnetUniverse = New System.Windows.Forms.NumericUpDown()
        Me.numArtnetSubnet = New System.Windows.Forms.NumericUpDown()
        Me.ButtonItem153 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer161 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer162 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkArtnet = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer163 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem91 = New DevComponents.DotNetBar.LabelItem()
        Me.cboArtnetDevice = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer164 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem92 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem19 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.LabelItem93 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem20 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.LabelItem94 = New DevComponents.DotNetBar.LabelItem()
        Me.ComboItem180 = New DevComponents.Editors.ComboItem()
        Me.ComboItem181 = New DevComponents.Editors.ComboItem()
        Me.ComboItem182 = New DevComponents.Editors.ComboItem()
        Me.ComboItem183 = New DevComponents.Editors.ComboItem()
        Me.ComboItem184 = New DevComponents.Editors.ComboItem()
        Me.ComboItem185 = New DevComponents.Editors.ComboItem()
        Me.ComboItem186 = New DevComponents.Editors.ComboItem()
        Me.ComboItem187 = New DevComponents.Editors.ComboItem()
        Me.ComboItem188 = New DevComponents.Editors.ComboItem()
        Me.ComboItem189 = New DevComponents.Editors.ComboItem()
        Me.ComboItem190 = New DevComponents.Editors.ComboItem()
        Me.ComboItem191 = New DevComponents.Editors.ComboItem()
        Me.ComboItem192 = New DevComponents.Editors.ComboItem()
        Me.ComboItem193 = New DevComponents.Editors.ComboItem()
        Me.ComboItem194 = New DevComponents.Editors.ComboItem()
        Me.ComboItem195 = New DevComponents.Editors.ComboItem()
        Me.ComboItem196 = New DevComponents.Editors.ComboItem()
        Me.ComboItem197 = New DevComponents.Editors.ComboItem()
        Me.ComboItem198 = New DevComponents.Editors.ComboItem()
        Me.ComboItem199 = New DevComponents.Editors.ComboItem()
        Me.ComboItem200 = New DevComponents.Editors.ComboItem()
        Me.ComboItem201 = New DevComponents.Editors.ComboItem()
        Me.ComboItem173 = New DevComponents.Editors.ComboItem()
        Me.ComboItem174 = New DevComponents.Editors.ComboItem()
        Me.ComboItem175 = New DevComponents.Editors.ComboItem()
        Me.ComboItem176 = New DevComponents.Editors.ComboItem()
        Me.ComboItem177 = New DevComponents.Editors.ComboItem()
        Me.ComboItem178 = New DevComponents.Editors.ComboItem()
        Me.ComboItem179 = New DevComponents.Editors.ComboItem()
        Me.ItemContainer165 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer166 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem95 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer167 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer168 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkColorWheelConstantActions = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ComboItem202 = New DevComponents.Editors.ComboItem()
        Me.ButtonItem154 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnRakoCentroModule = New DevComponents.DotNetBar.ButtonItem()
        Me.btnArtnetModule = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem155 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem157 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer169 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer170 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem96 = New DevComponents.DotNetBar.LabelItem()
        Me.numCrestronJoin = New System.Windows.Forms.NumericUpDown()
        Me.ItemContainer17 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem10 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.txtIPAddress = New DevComponents.DotNetBar.TextBoxItem()
        Me.GalleryGroup1 = New DevComponents.DotNetBar.GalleryGroup()
        Me.GalleryGroup2 = New DevComponents.DotNetBar.GalleryGroup()
        Me.GalleryGroup3 = New DevComponents.DotNetBar.GalleryGroup()
        Me.btnStretchImage = New DevComponents.DotNetBar.ButtonItem()
        Me.btnImageOriginalSize = New DevComponents.DotNetBar.ButtonItem()
        Me.btnShowSelectedState = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem18 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem19 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem21 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer13 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer26 = New DevComponents.DotNetBar.ItemContainer()
        Me.seconds = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem18 = New DevComponents.DotNetBar.LabelItem()
        Me.cboImageLabels = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer33 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer34 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem19 = New DevComponents.DotNetBar.LabelItem()
        Me.cboTextLabels = New DevComponents.DotNetBar.ComboBoxItem()
        Me.chkImageRefresh = New DevComponents.DotNetBar.CheckBoxItem()
        Me.numImageRefreshRate = New DevComponents.Editors.DoubleInput()
        Me.ControlContainerItem4 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.LabelItem20 = New DevComponents.DotNetBar.LabelItem()
        Me.RibbonPanel5 = New DevComponents.DotNetBar.RibbonPanel()
        Me.ribGroupProperties = New DevComponents.DotNetBar.RibbonTabItem()
        Me.RibbonBar17 = New DevComponents.DotNetBar.RibbonBar()
        Me.ComboItem19 = New DevComponents.Editors.ComboItem()
        Me.RibbonBar19 = New DevComponents.DotNetBar.RibbonBar()
        Me.ItemContainer42 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer43 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItem50 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem51 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem52 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer44 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItem53 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem54 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem55 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer45 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItem56 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem57 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonPanel6 = New DevComponents.DotNetBar.RibbonPanel()
        Me.ribStart = New DevComponents.DotNetBar.RibbonTabItem()
        Me.RibbonBar20 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem41 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem43 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonPanel7 = New DevComponents.DotNetBar.RibbonPanel()
        Me.ComboItem22 = New DevComponents.Editors.ComboItem()
        Me.ComboItem21 = New DevComponents.Editors.ComboItem()
        Me.RibbonBar18 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem42 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer38 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer39 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem23 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer40 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem24 = New DevComponents.DotNetBar.LabelItem()
        Me.cboSubPageTransition = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ComboItem20 = New DevComponents.Editors.ComboItem()
        Me.ribSubPageProperties = New DevComponents.DotNetBar.RibbonTabItem()
        Me.ButtonItem47 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar6 = New DevComponents.DotNetBar.RibbonBar()
        Me.btnCopy = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem46 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar21 = New DevComponents.DotNetBar.RibbonBar()
        Me.ItemContainer30 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkLutron = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer36 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem21 = New DevComponents.DotNetBar.LabelItem()
        Me.cboLutronProcessor = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer37 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem22 = New DevComponents.DotNetBar.LabelItem()
        Me.txtLutronAddress = New DevComponents.DotNetBar.TextBoxItem()
        Me.LabelItem25 = New DevComponents.DotNetBar.LabelItem()
        Me.cboDeviceType = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ComboItem23 = New DevComponents.Editors.ComboItem()
        Me.ComboItem24 = New DevComponents.Editors.ComboItem()
        Me.ComboItem25 = New DevComponents.Editors.ComboItem()
        Me.ItemContainer41 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkPushHighlight = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer46 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItem45 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer47 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItem48 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem49 = New DevComponents.DotNetBar.ButtonItem()
        Me.numLutronButton = New System.Windows.Forms.NumericUpDown()
        Me.lblLutronButton = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.LabelItem26 = New DevComponents.DotNetBar.LabelItem()
        Me.txtInitialCommand = New DevComponents.DotNetBar.TextBoxItem()
        Me.ButtonItem59 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar22 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem61 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar24 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem62 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar25 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem24 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem20 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem63 = New DevComponents.DotNetBar.ButtonItem()
        Me.numRemotePort = New System.Windows.Forms.NumericUpDown()
        Me.LabelItem27 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelItem28 = New DevComponents.DotNetBar.LabelItem()
        Me.txtRemoteIPAddress = New DevComponents.DotNetBar.TextBoxItem()
        Me.LabelItem29 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelItem31 = New DevComponents.DotNetBar.LabelItem()
        Me.txtCommandSuffix = New DevComponents.DotNetBar.TextBoxItem()
        Me.numCestronSerialJoin = New System.Windows.Forms.NumericUpDown()
        Me.LabelItem32 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem3 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.RibbonBar23 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem65 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer54 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer55 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem33 = New DevComponents.DotNetBar.LabelItem()
        Me.txtPassword = New DevComponents.DotNetBar.TextBoxItem()
        Me.RibbonBar26 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem66 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer56 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer57 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem34 = New DevComponents.DotNetBar.LabelItem()
        Me.numX = New System.Windows.Forms.NumericUpDown()
        Me.ControlContainerItem5 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.numY = New System.Windows.Forms.NumericUpDown()
        Me.ItemContainer58 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem35 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem6 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ButtonItem67 = New DevComponents.DotNetBar.ButtonItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.RibbonBar27 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem69 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem70 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar28 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem71 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem72 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer60 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer61 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem36 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer62 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer63 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem38 = New DevComponents.DotNetBar.LabelItem()
        Me.cboDependentFlagValue = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ComboItem26 = New DevComponents.Editors.ComboItem()
        Me.ComboItem27 = New DevComponents.Editors.ComboItem()
        Me.ItemContainer64 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItem73 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem74 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem75 = New DevComponents.DotNetBar.ButtonItem()
        Me.ComboItem28 = New DevComponents.Editors.ComboItem()
        Me.ComboItem29 = New DevComponents.Editors.ComboItem()
        Me.ItemContainer65 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkCrestronRequestFeedback = New DevComponents.DotNetBar.CheckBoxItem()
        Me.tmrSaveBackup = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonItem76 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer66 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItem77 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem78 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnTransparentBackColor = New DevComponents.DotNetBar.ButtonItem()
        Me.ComboItem30 = New DevComponents.Editors.ComboItem()
        Me.ComboItem31 = New DevComponents.Editors.ComboItem()
        Me.ComboItem32 = New DevComponents.Editors.ComboItem()
        Me.ComboItem33 = New DevComponents.Editors.ComboItem()
        Me.ComboItem34 = New DevComponents.Editors.ComboItem()
        Me.ComboItem35 = New DevComponents.Editors.ComboItem()
        Me.ComboItem36 = New DevComponents.Editors.ComboItem()
        Me.ComboItem37 = New DevComponents.Editors.ComboItem()
        Me.ItemContainer5 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItem64 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer59 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItem68 = New DevComponents.DotNetBar.ButtonItem()
        Me.ComboItem38 = New DevComponents.Editors.ComboItem()
        Me.RibbonBar29 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem79 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer67 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer68 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkRako = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer69 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem37 = New DevComponents.DotNetBar.LabelItem()
        Me.cboRakoProcessor = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer70 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem39 = New DevComponents.DotNetBar.LabelItem()
        Me.lblRakoSceneChannel = New DevComponents.DotNetBar.LabelItem()
        Me.numRakoRoom = New System.Windows.Forms.NumericUpDown()
        Me.numRakoSceneChannel = New System.Windows.Forms.NumericUpDown()
        Me.ControlContainerItem8 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem7 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.cboRakoButtonType = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ComboItem39 = New DevComponents.Editors.ComboItem()
        Me.ComboItem40 = New DevComponents.Editors.ComboItem()
        Me.ComboItem41 = New DevComponents.Editors.ComboItem()
        Me.ComboItem42 = New DevComponents.Editors.ComboItem()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.ExpandableSplitter2 = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.panelEx3 = New DevComponents.DotNetBar.PanelEx()
        Me.ItemPanelImages = New DevComponents.DotNetBar.ItemPanel()
        Me.RibbonBar30 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem80 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem81 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem82 = New DevComponents.DotNetBar.ButtonItem()
        Me.butSubPageTransitionFlag = New DevComponents.DotNetBar.ButtonItem()
        Me.butFlags = New DevComponents.DotNetBar.ButtonItem()
        Me.butFlagSelected = New DevComponents.DotNetBar.ButtonItem()
        Me.butDependentFlag = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar31 = New DevComponents.DotNetBar.RibbonBar()
        Me.btnGrid = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer19 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer20 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem12 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer71 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkSnapToGrid = New DevComponents.DotNetBar.CheckBoxItem()
        Me.numGridSize = New System.Windows.Forms.NumericUpDown()
        Me.colourGrid = New DevComponents.DotNetBar.ColorPickerDropDown()
        Me.RibbonBar32 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem36 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar33 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem37 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer72 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer73 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkKeyClickSupress = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer74 = New DevComponents.DotNetBar.ItemContainer()
        Me.ComboItem43 = New DevComponents.Editors.ComboItem()
        Me.ComboItem44 = New DevComponents.Editors.ComboItem()
        Me.ComboItem45 = New DevComponents.Editors.ComboItem()
        Me.ComboItem46 = New DevComponents.Editors.ComboItem()
        Me.RibbonBar34 = New DevComponents.DotNetBar.RibbonBar()
        Me.numMagicEye = New System.Windows.Forms.NumericUpDown()
        Me.ButtonItem84 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer75 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer76 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkMarineMagicEye = New DevComponents.DotNetBar.CheckBoxItem()
        Me.cboMarineMagicEyeButtonType = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ComboItem47 = New DevComponents.Editors.ComboItem()
        Me.ComboItem48 = New DevComponents.Editors.ComboItem()
        Me.ItemContainer77 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem40 = New DevComponents.DotNetBar.LabelItem()
        Me.cboMagicEyeProcessor = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer78 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem41 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem9 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ComboItem51 = New DevComponents.Editors.ComboItem()
        Me.LabelItem42 = New DevComponents.DotNetBar.LabelItem()
        Me.txtMarineMagicEyeChannels = New DevComponents.DotNetBar.TextBoxItem()
        Me.ButtonItem85 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar35 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem86 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer79 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer80 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem43 = New DevComponents.DotNetBar.LabelItem()
        Me.txtWebViewAddress = New DevComponents.DotNetBar.TextBoxItem()
        Me.ItemContainer82 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkWebViewRefreshPageLoad = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer81 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer83 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem44 = New DevComponents.DotNetBar.LabelItem()
        Me.cboWebViewLabel = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer84 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItem87 = New DevComponents.DotNetBar.ButtonItem()
        Me.chkCommandDragToPushEvent = New DevComponents.DotNetBar.CheckBoxItem()
        Me.btnPushActions = New DevComponents.DotNetBar.ButtonItem()
        Me.btnReleaseActions = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer85 = New DevComponents.DotNetBar.ItemContainer()
        Me.btnAlignLeft = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAlignCenter = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAlignRight = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer35 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkDisableButton = New DevComponents.DotNetBar.CheckBoxItem()
        Me.LabelItem5 = New DevComponents.DotNetBar.LabelItem()
        Me.RibbonBar36 = New DevComponents.DotNetBar.RibbonBar()
        Me.btnFeedbackConfigure = New DevComponents.DotNetBar.ButtonItem()
        Me.chkDisconnectAfterEachCommand = New DevComponents.DotNetBar.CheckBoxItem()
        Me.RibbonBar37 = New DevComponents.DotNetBar.RibbonBar()
        Me.numLegoolus = New System.Windows.Forms.NumericUpDown()
        Me.ButtonItem58 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer90 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer91 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkLegoolus = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ComboItem49 = New DevComponents.Editors.ComboItem()
        Me.ComboItem50 = New DevComponents.Editors.ComboItem()
        Me.ItemContainer92 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem46 = New DevComponents.DotNetBar.LabelItem()
        Me.cboLegoolusProcessor = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer93 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem47 = New DevComponents.DotNetBar.LabelItem()
        Me.ControlContainerItem10 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemContainer94 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItem60 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer95 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItem88 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem89 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar38 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem90 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer96 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer97 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkNuvo = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer98 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem48 = New DevComponents.DotNetBar.LabelItem()
        Me.cboNuvoDevice = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer99 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem49 = New DevComponents.DotNetBar.LabelItem()
        Me.numNuvoZone = New System.Windows.Forms.NumericUpDown()
        Me.LabelItem50 = New DevComponents.DotNetBar.LabelItem()
        Me.cboNuvoCommand = New DevComponents.DotNetBar.ComboBoxItem()
        Me.LabelItem51 = New DevComponents.DotNetBar.LabelItem()
        Me.numNuvoSource = New System.Windows.Forms.NumericUpDown()
        Me.ComboItem52 = New DevComponents.Editors.ComboItem()
        Me.btnClickEditText = New DevComponents.DotNetBar.ButtonItem()
        Me.btnClickEditCrestronJoin = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSubPageImageOriginal = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar39 = New DevComponents.DotNetBar.RibbonBar()
        Me.numOpusZone = New System.Windows.Forms.NumericUpDown()
        Me.numOpusMCU = New System.Windows.Forms.NumericUpDown()
        Me.ButtonItem91 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer100 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer101 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkOpus = New DevComponents.DotNetBar.CheckBoxItem()
        Me.LabelItem52 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer102 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem53 = New DevComponents.DotNetBar.LabelItem()
        Me.cboOpusDevice = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer103 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem54 = New DevComponents.DotNetBar.LabelItem()
        Me.cboOpusItem = New DevComponents.DotNetBar.ComboBoxItem()
        Me.LabelItem55 = New DevComponents.DotNetBar.LabelItem()
        Me.ComboItem53 = New DevComponents.Editors.ComboItem()
        Me.cboOpusGaugeItem = New DevComponents.DotNetBar.ComboBoxItem()
        Me.numOpusMaxVolume = New System.Windows.Forms.NumericUpDown()
        Me.LabelItem56 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelItem57 = New DevComponents.DotNetBar.LabelItem()
        Me.cboOpusTransmitDevice = New DevComponents.DotNetBar.ComboBoxItem()
        Me.RibbonBar40 = New DevComponents.DotNetBar.RibbonBar()
        Me.numSystemlineZone = New System.Windows.Forms.NumericUpDown()
        Me.numSystemlineSource = New System.Windows.Forms.NumericUpDown()
        Me.ButtonItem92 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer104 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer105 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkSystemlineController = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer106 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem59 = New DevComponents.DotNetBar.LabelItem()
        Me.cboSystemlineDevice = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer107 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer108 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem61 = New DevComponents.DotNetBar.LabelItem()
        Me.ComboItem54 = New DevComponents.Editors.ComboItem()
        Me.ComboItem55 = New DevComponents.Editors.ComboItem()
        Me.RibbonBar41 = New DevComponents.DotNetBar.RibbonBar()
        Me.numSystemlineMusicServerZone = New System.Windows.Forms.NumericUpDown()
        Me.ButtonItem93 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer109 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer110 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkSystemlineMusicServer = New DevComponents.DotNetBar.CheckBoxItem()
        Me.LabelItem63 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer111 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem58 = New DevComponents.DotNetBar.LabelItem()
        Me.cboSystemlineMusicServerDevice = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer112 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer113 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem62 = New DevComponents.DotNetBar.LabelItem()
        Me.cboSystemlineMusicServerFunction = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ComboItem56 = New DevComponents.Editors.ComboItem()
        Me.LabelItem64 = New DevComponents.DotNetBar.LabelItem()
        Me.cboSystemlineFunction = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ComboItem61 = New DevComponents.Editors.ComboItem()
        Me.ComboItem62 = New DevComponents.Editors.ComboItem()
        Me.ComboItem63 = New DevComponents.Editors.ComboItem()
        Me.numSystemlineMusicServerLineNumber = New System.Windows.Forms.NumericUpDown()
        Me.LabelItem60 = New DevComponents.DotNetBar.LabelItem()
        Me.ComboItem57 = New DevComponents.Editors.ComboItem()
        Me.ComboItem58 = New DevComponents.Editors.ComboItem()
        Me.ComboItem59 = New DevComponents.Editors.ComboItem()
        Me.ComboItem60 = New DevComponents.Editors.ComboItem()
        Me.ComboItem64 = New DevComponents.Editors.ComboItem()
        Me.ComboItem65 = New DevComponents.Editors.ComboItem()
        Me.ComboItem66 = New DevComponents.Editors.ComboItem()
        Me.ComboItem67 = New DevComponents.Editors.ComboItem()
        Me.ComboItem68 = New DevComponents.Editors.ComboItem()
        Me.ComboItem69 = New DevComponents.Editors.ComboItem()
        Me.ComboItem70 = New DevComponents.Editors.ComboItem()
        Me.ComboItem71 = New DevComponents.Editors.ComboItem()
        Me.chkLocalWebViewFile = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkWebViewDisbaleUI = New DevComponents.DotNetBar.CheckBoxItem()
        Me.RibbonBar43 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem97 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer116 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer117 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem66 = New DevComponents.DotNetBar.LabelItem()
        Me.ComboItem72 = New DevComponents.Editors.ComboItem()
        Me.ComboItem73 = New DevComponents.Editors.ComboItem()
        Me.ComboItem74 = New DevComponents.Editors.ComboItem()
        Me.ComboItem75 = New DevComponents.Editors.ComboItem()
        Me.ComboItem76 = New DevComponents.Editors.ComboItem()
        Me.ItemContainer119 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkFlipImageVertically = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkHorizontalGauge = New DevComponents.DotNetBar.CheckBoxItem()
        Me.cboGaugeNumber = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ButtonItem98 = New DevComponents.DotNetBar.ButtonItem()
        Me.chkRetina = New System.Windows.Forms.CheckBox()
        Me.ButtonItem99 = New DevComponents.DotNetBar.ButtonItem()
        Me.chkCrestronButtonHold = New DevComponents.DotNetBar.CheckBoxItem()
        Me.tmrShowStartupScreen = New System.Windows.Forms.Timer(Me.components)
        Me.ItemContainer118 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkGaugeConstantActions = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ComboItem77 = New DevComponents.Editors.ComboItem()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ButtonItem101 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMaintainAspectRatio = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem102 = New DevComponents.DotNetBar.ButtonItem()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.ButtonItem103 = New DevComponents.DotNetBar.ButtonItem()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.RibbonBar44 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem104 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer120 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer121 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkLegrand = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer122 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem68 = New DevComponents.DotNetBar.LabelItem()
        Me.cboLegrandDevice = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer123 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer124 = New DevComponents.DotNetBar.ItemContainer()
        Me.btnLegrandConfig = New DevComponents.DotNetBar.ButtonItem()
        Me.ComboItem78 = New DevComponents.Editors.ComboItem()
        Me.ComboItem79 = New DevComponents.Editors.ComboItem()
        Me.ComboItem80 = New DevComponents.Editors.ComboItem()
        Me.ComboItem81 = New DevComponents.Editors.ComboItem()
        Me.ComboItem82 = New DevComponents.Editors.ComboItem()
        Me.ComboItem83 = New DevComponents.Editors.ComboItem()
        Me.ComboItem84 = New DevComponents.Editors.ComboItem()
        Me.ComboItem85 = New DevComponents.Editors.ComboItem()
        Me.ComboItem86 = New DevComponents.Editors.ComboItem()
        Me.ComboItem87 = New DevComponents.Editors.ComboItem()
        Me.ComboItem88 = New DevComponents.Editors.ComboItem()
        Me.ComboItem89 = New DevComponents.Editors.ComboItem()
        Me.ComboItem90 = New DevComponents.Editors.ComboItem()
        Me.ComboItem91 = New DevComponents.Editors.ComboItem()
        Me.ButtonItem105 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnGestureActions = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem107 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnUndo = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar45 = New DevComponents.DotNetBar.RibbonBar()
        Me.numCBusGroup = New System.Windows.Forms.NumericUpDown()
        Me.ButtonItem106 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer125 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer126 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkCBusLighting = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer127 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem67 = New DevComponents.DotNetBar.LabelItem()
        Me.cboCBusDevice = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer128 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer129 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem69 = New DevComponents.DotNetBar.LabelItem()
        Me.cboCBusFunction = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ComboItem92 = New DevComponents.Editors.ComboItem()
        Me.ComboItem93 = New DevComponents.Editors.ComboItem()
        Me.ComboItem94 = New DevComponents.Editors.ComboItem()
        Me.RibbonBar46 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem108 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer130 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem4 = New DevComponents.DotNetBar.LabelItem()
        Me.cboOrientations = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ComboItem95 = New DevComponents.Editors.ComboItem()
        Me.ComboItem96 = New DevComponents.Editors.ComboItem()
        Me.ComboItem97 = New DevComponents.Editors.ComboItem()
        Me.ItemContainer131 = New DevComponents.DotNetBar.ItemContainer()
        Me.numGaugeMinOffset = New System.Windows.Forms.NumericUpDown()
        Me.LabelItem70 = New DevComponents.DotNetBar.LabelItem()
        Me.chkmaintainConnection = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer6 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer50 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer51 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer133 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer49 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer52 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer89 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer132 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer53 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer86 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer87 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer88 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItem109 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem110 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem111 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem112 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem113 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem114 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem115 = New DevComponents.DotNetBar.ButtonItem()
        Me.numFontSize = New System.Windows.Forms.NumericUpDown()
        Me.RibbonBar47 = New DevComponents.DotNetBar.RibbonBar()
        Me.btnScrollingSubpage = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer14 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer15 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem72 = New DevComponents.DotNetBar.LabelItem()
        Me.txtSubpageWidth = New DevComponents.DotNetBar.TextBoxItem()
        Me.LabelItem73 = New DevComponents.DotNetBar.LabelItem()
        Me.txtSubpageHeight = New DevComponents.DotNetBar.TextBoxItem()
        Me.ItemContainer16 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkScrollingSubpage = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ButtonItem116 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer48 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem74 = New DevComponents.DotNetBar.LabelItem()
        Me.txtScrollWidth = New DevComponents.DotNetBar.TextBoxItem()
        Me.LabelItem75 = New DevComponents.DotNetBar.LabelItem()
        Me.txtSCrollHeight = New DevComponents.DotNetBar.TextBoxItem()
        Me.ButtonItem117 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem118 = New DevComponents.DotNetBar.ButtonItem()
        Me.chkScrollShowBars = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkScrollPage = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ButtonItem119 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar48 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem120 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem121 = New DevComponents.DotNetBar.ButtonItem()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ButtonItem122 = New DevComponents.DotNetBar.ButtonItem()
        Me.chkHideStatusBar = New DevComponents.DotNetBar.CheckBoxItem()
        Me.treeProjects = New System.Windows.Forms.TreeView()
        Me.RibbonBar2 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem17 = New DevComponents.DotNetBar.ButtonItem()
        Me.docBar = New DevComponents.DotNetBar.Bar()
        Me.DockContainerItem8 = New DevComponents.DotNetBar.DockContainerItem()
        Me.AdvPropertyGrid1 = New DevComponents.DotNetBar.AdvPropertyGrid()
        Me.btnRecent5 = New DevComponents.DotNetBar.ButtonItem()
        Me.NavigationPanePanel4 = New DevComponents.DotNetBar.NavigationPanePanel()
        Me.ButtonItem26 = New DevComponents.DotNetBar.ButtonItem()
        Me.DockContainerItem7 = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockContainerItem9 = New DevComponents.DotNetBar.DockContainerItem()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem14 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar5 = New DevComponents.DotNetBar.RibbonBar()
        Me.RibbonBar3 = New DevComponents.DotNetBar.RibbonBar()
        Me.RibbonBar4 = New DevComponents.DotNetBar.RibbonBar()
        Me.treeObjects = New System.Windows.Forms.TreeView()
        Me.bntRefreshObjectTree = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ButtonItem9 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem10 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem8 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem11 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem22 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonPanel3 = New DevComponents.DotNetBar.RibbonPanel()
        Me.ribObjectProperties = New DevComponents.DotNetBar.RibbonTabItem()
        Me.RibbonBar7 = New DevComponents.DotNetBar.RibbonBar()
        Me.colorPageBackground = New DevComponents.DotNetBar.ColorPickerDropDown()
        Me.ButtonItem25 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem28 = New DevComponents.DotNetBar.ButtonItem()
        Me.colorObjectHighlight = New DevComponents.DotNetBar.ColorPickerDropDown()
        Me.txtPreviewText = New System.Windows.Forms.TextBox()
        Me.butPreview = New System.Windows.Forms.Button()
        Me.lblPreviewText = New System.Windows.Forms.Label()
        Me.ButtonItem29 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar8 = New DevComponents.DotNetBar.RibbonBar()
        Me.RibbonBar9 = New DevComponents.DotNetBar.RibbonBar()
        Me.RibbonControl1 = New DevComponents.DotNetBar.RibbonControl()
        Me.RibbonPanel1 = New DevComponents.DotNetBar.RibbonPanel()
        Me.RibbonPanel2 = New DevComponents.DotNetBar.RibbonPanel()
        Me.ribProjectSettings = New DevComponents.DotNetBar.RibbonTabItem()
        Me.ribPageLayout = New DevComponents.DotNetBar.RibbonTabItem()
        Me.Office2007StartButton1 = New DevComponents.DotNetBar.Office2007StartButton()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem3 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem4 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem7 = New DevComponents.DotNetBar.ButtonItem()
        Me.GalleryContainer1 = New DevComponents.DotNetBar.GalleryContainer()
        Me.labelItem8 = New DevComponents.DotNetBar.LabelItem()
        Me.btnRecent1 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnRecent2 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnRecent3 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnRecent4 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer4 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItem12 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem13 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.QatCustomizeItem1 = New DevComponents.DotNetBar.QatCustomizeItem()
        Me.StyleManager1 = New DevComponents.DotNetBar.StyleManager(Me.components)
        Me.ExpandableSplitter1 = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.DotNetBarManager1 = New DevComponents.DotNetBar.DotNetBarManager(Me.components)
        Me.DockSite4 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite1 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite2 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite3 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite5 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite6 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite7 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite8 = New DevComponents.DotNetBar.DockSite()
        Me.navPaneLeft = New DevComponents.DotNetBar.NavigationPane()
        Me.NavigationPanePanel1 = New DevComponents.DotNetBar.NavigationPanePanel()
        Me.ButtonItem6 = New DevComponents.DotNetBar.ButtonItem()
        Me.navPanePanel = New DevComponents.DotNetBar.NavigationPanePanel()
        Me.ButtonItem5 = New DevComponents.DotNetBar.ButtonItem()
        Me.DockContainerItem1 = New DevComponents.DotNetBar.DockContainerItem()
        Me.PanelDockContainer1 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.DockContainerItem2 = New DevComponents.DotNetBar.DockContainerItem()
        Me.PanelDockContainer2 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.DockContainerItem3 = New DevComponents.DotNetBar.DockContainerItem()
        Me.PanelDockContainer3 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.DockContainerItem4 = New DevComponents.DotNetBar.DockContainerItem()
        Me.NavigationPanePanel2 = New DevComponents.DotNetBar.NavigationPanePanel()
        Me.ButtonItem15 = New DevComponents.DotNetBar.ButtonItem()
        Me.NavigationPanePanel3 = New DevComponents.DotNetBar.NavigationPanePanel()
        Me.ButtonItem16 = New DevComponents.DotNetBar.ButtonItem()
        Me.DockContainerItem5 = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockSite9 = New DevComponents.DotNetBar.DockSite()
        Me.DockContainerItem6 = New DevComponents.DotNetBar.DockContainerItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ButtonItem30 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem31 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer11 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer12 = New DevComponents.DotNetBar.ItemContainer()
        Me.ComboItem2 = New DevComponents.Editors.ComboItem()
        Me.ComboItem1 = New DevComponents.Editors.ComboItem()
        Me.ComboItem3 = New DevComponents.Editors.ComboItem()
        Me.ComboItem4 = New DevComponents.Editors.ComboItem()
        Me.ComboItem5 = New DevComponents.Editors.ComboItem()
        Me.ComboItem6 = New DevComponents.Editors.ComboItem()
        Me.ComboItem7 = New DevComponents.Editors.ComboItem()
        Me.ComboItem8 = New DevComponents.Editors.ComboItem()
        Me.ComboItem9 = New DevComponents.Editors.ComboItem()
        Me.ItemContainer7 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer8 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.txtTextLabel = New DevComponents.DotNetBar.TextBoxItem()
        Me.ItemContainer9 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem()
        Me.cboFont = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer10 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem()
        Me.colorText = New DevComponents.DotNetBar.ColorPickerDropDown()
        Me.ComboItem11 = New DevComponents.Editors.ComboItem()
        Me.ComboItem12 = New DevComponents.Editors.ComboItem()
        Me.ComboItem13 = New DevComponents.Editors.ComboItem()
        Me.ComboItem14 = New DevComponents.Editors.ComboItem()
        Me.ComboItem15 = New DevComponents.Editors.ComboItem()
        Me.ComboItem16 = New DevComponents.Editors.ComboItem()
        Me.ComboItem17 = New DevComponents.Editors.ComboItem()
        Me.RibbonPanel4 = New DevComponents.DotNetBar.RibbonPanel()
        Me.ribDeviceProperties = New DevComponents.DotNetBar.RibbonTabItem()
        Me.RibbonBar11 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem34 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar10 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem33 = New DevComponents.DotNetBar.ButtonItem()
        Me.numDevicePort = New System.Windows.Forms.NumericUpDown()
        Me.LabelItem6 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelItem7 = New DevComponents.DotNetBar.LabelItem()
        Me.chkUDP = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer18 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem11 = New DevComponents.DotNetBar.LabelItem()
        Me.RibbonBar12 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem35 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar13 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem38 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer21 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer22 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem13 = New DevComponents.DotNetBar.LabelItem()
        Me.RibbonBar14 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem39 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer23 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer24 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem14 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer25 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem15 = New DevComponents.DotNetBar.LabelItem()
        Me.txtSelectedTextLabel = New DevComponents.DotNetBar.TextBoxItem()
        Me.RibbonBar15 = New DevComponents.DotNetBar.RibbonBar()
        Me.ItemContainer27 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkCrestron = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer28 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem16 = New DevComponents.DotNetBar.LabelItem()
        Me.cboCrestronProcessor = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer29 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem17 = New DevComponents.DotNetBar.LabelItem()
        Me.cboTransition = New DevComponents.DotNetBar.ComboBoxItem()
        Me.txtKeyboardCharacter = New DevComponents.DotNetBar.TextBoxItem()
        Me.ButtonItem156 = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar64 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem158 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer171 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer172 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkNestIntegration = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer173 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem97 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemContainer174 = New DevComponents.DotNetBar.ItemContainer()
        Me.txtNestKey = New DevComponents.DotNetBar.TextBoxItem()
        Me.btnNestConfiguration = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar65 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem159 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer175 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer176 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkSlideConstantActions = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemContainer177 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem98 = New DevComponents.DotNetBar.LabelItem()
        Me.cboSlideNumberX = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ItemContainer178 = New DevComponents.DotNetBar.ItemContainer()
        Me.LabelItem99 = New DevComponents.DotNetBar.LabelItem()
        Me.cboSlideNumberY = New DevComponents.DotNetBar.ComboBoxItem()
        Me.chkSlideFlipXY = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkSlideFlipXValue = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkSlideFlipYValue = New DevComponents.DotNetBar.CheckBoxItem()
        Me.RibbonBar66 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonItem160 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer179 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkRFRemoteLink = New DevComponents.DotNetBar.CheckBoxItem()
        Me.btnConfigureRemote = New DevComponents.DotNetBar.ButtonItem()
        Me.btnHDLCentroDriver = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlContainerItem21 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem22 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem23 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem24 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem25 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem26 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem27 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem28 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem29 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem30 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem31 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem32 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem33 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem34 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem35 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem36 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem37 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.RibbonControl1.SuspendLayout()
        Me.RibbonPanel6.SuspendLayout()
        Me.RibbonPanel1.SuspendLayout()
        Me.RibbonPanel2.SuspendLayout()
        Me.RibbonPanel3.SuspendLayout()
        Me.RibbonPanel4.SuspendLayout()
        Me.RibbonPanel5.SuspendLayout()
        Me.RibbonPanel7.SuspendLayout()
        Me.RibbonPanel8.SuspendLayout()
        Me.navPaneLeft.SuspendLayout()
        Me.NavigationPanePanel2.SuspendLayout()
        Me.NavigationPanePanel4.SuspendLayout()
        Me.PanelEx2.SuspendLayout()
        Me.panelEx3.SuspendLayout()
        Me.DockSite2.SuspendLayout()
        Me.DockSite9.SuspendLayout()
        Me.PanelDockContainer1.SuspendLayout()
        CType(Me.numObjectY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numObjectX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numObjectHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numObjectWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numProcessorRemotePort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFutronixAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFutronixParam1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFutronixCircuitLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDeviceProcessorID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numArtnetChannel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numArtnetUniverse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numArtnetSubnet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCrestronJoin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numLutronButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRemotePort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCestronSerialJoin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRakoRoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRakoSceneChannel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numGridSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMagicEye, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numLegoolus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNuvoZone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNuvoSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOpusZone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOpusMCU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOpusMaxVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSystemlineZone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSystemlineSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSystemlineMusicServerZone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSystemlineMusicServerLineNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCBusGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numGaugeMinOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDevicePort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonItem41
        '
        Me.ButtonItem41.Name = "ButtonItem41"
        '
        'ButtonItem43
        '
        Me.ButtonItem43.Name = "ButtonItem43"
        '
        'RibbonBar20
        '
        Me.RibbonBar20.AutoSize = True
        Me.RibbonBar20.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar20.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem41, Me.ButtonItem43})
        Me.RibbonBar20.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar20.Name = "RibbonBar20"
        Me.RibbonBar20.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar20.TabIndex = 0
        '
        'ButtonItem80
        '
        Me.ButtonItem80.Name = "ButtonItem80"
        '
        'ButtonItem81
        '
        Me.ButtonItem81.Name = "ButtonItem81"
        '
        'ButtonItem82
        '
        Me.ButtonItem82.Name = "ButtonItem82"
        '
        'ButtonItem99
        '
        Me.ButtonItem99.Name = "ButtonItem99"
        '
        'ButtonItem105
        '
        Me.ButtonItem105.Name = "ButtonItem105"
        '
        'RibbonBar30
        '
        Me.RibbonBar30.AutoSize = True
        Me.RibbonBar30.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar30.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem80, Me.ButtonItem81, Me.ButtonItem82, Me.ButtonItem99, Me.ButtonItem105})
        Me.RibbonBar30.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar30.Name = "RibbonBar30"
        Me.RibbonBar30.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar30.TabIndex = 1
        '
        'ButtonItem123
        '
        Me.ButtonItem123.Name = "ButtonItem123"
        '
        'ButtonItem83
        '
        Me.ButtonItem83.Name = "ButtonItem83"
        Me.ButtonItem83.Visible = False
        '
        'RibbonBar50
        '
        Me.RibbonBar50.AutoSize = True
        Me.RibbonBar50.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar50.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem123, Me.ButtonItem83})
        Me.RibbonBar50.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar50.Name = "RibbonBar50"
        Me.RibbonBar50.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar50.TabIndex = 2
        '
        'RibbonPanel6
        '
        Me.RibbonPanel6.AutoScroll = True
        Me.RibbonPanel6.Controls.Add(Me.RibbonBar50)
        Me.RibbonPanel6.Controls.Add(Me.RibbonBar30)
        Me.RibbonPanel6.Controls.Add(Me.RibbonBar20)
        Me.RibbonPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel6.Location = New System.Drawing.Point(0, 28)
        Me.RibbonPanel6.Name = "RibbonPanel6"
        Me.RibbonPanel6.Size = New System.Drawing.Size(1400, 147)
        Me.RibbonPanel6.TabIndex = 0
        '
        'ButtonItem17
        '
        Me.ButtonItem17.Name = "ButtonItem17"
        '
        'ButtonItem148
        '
        Me.ButtonItem148.Name = "ButtonItem148"
        Me.ButtonItem148.Text = "Add Controller"
        '
        'ButtonItem131
        '
        Me.ButtonItem131.Name = "ButtonItem131"
        Me.ButtonItem131.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem148})
        Me.ButtonItem131.Visible = False
        '
        'ButtonItem136
        '
        Me.ButtonItem136.Name = "ButtonItem136"
        Me.ButtonItem136.Visible = False
        '
        'ButtonItem130
        '
        Me.ButtonItem130.Name = "ButtonItem130"
        Me.ButtonItem130.Visible = False
        '
        'RibbonBar2
        '
        Me.RibbonBar2.AutoSize = True
        Me.RibbonBar2.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem17, Me.ButtonItem131, Me.ButtonItem136, Me.ButtonItem130})
        Me.RibbonBar2.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar2.Name = "RibbonBar2"
        Me.RibbonBar2.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar2.TabIndex = 0
        '
        'ButtonItem67
        '
        Me.ButtonItem67.Name = "ButtonItem67"
        '
        'ButtonItem14
        '
        Me.ButtonItem14.Name = "ButtonItem14"
        '
        'ButtonItem76
        '
        Me.ButtonItem76.Name = "ButtonItem76"
        '
        'ButtonItem77
        '
        Me.ButtonItem77.Name = "ButtonItem77"
        '
        'ButtonItem78
        '
        Me.ButtonItem78.Name = "ButtonItem78"
        '
        'ItemContainer66
        '
        Me.ItemContainer66.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer66.Name = "ItemContainer66"
        Me.ItemContainer66.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem77, Me.ButtonItem78})
        '
        'ButtonItem96
        '
        Me.ButtonItem96.Name = "ButtonItem96"
        Me.ButtonItem96.Visible = False
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoSize = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem67, Me.ButtonItem14, Me.ButtonItem76, Me.ItemContainer66, Me.ButtonItem96})
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar1.TabIndex = 1
        '
        'ButtonItem35
        '
        Me.ButtonItem35.Name = "ButtonItem35"
        '
        'ButtonItem140
        '
        Me.ButtonItem140.Name = "ButtonItem140"
        '
        'ButtonItem141
        '
        Me.ButtonItem141.Name = "ButtonItem141"
        '
        'RibbonBar12
        '
        Me.RibbonBar12.AutoSize = True
        Me.RibbonBar12.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar12.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem35, Me.ButtonItem140, Me.ButtonItem141})
        Me.RibbonBar12.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar12.Name = "RibbonBar12"
        Me.RibbonBar12.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar12.TabIndex = 2
        '
        'ButtonItem65
        '
        Me.ButtonItem65.Name = "ButtonItem65"
        '
        'LabelItem33
        '
        Me.LabelItem33.Name = "LabelItem33"
        '
        'txtPassword
        '
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.TextBoxWidth = 100
        '
        'ItemContainer55
        '
        Me.ItemContainer55.Name = "ItemContainer55"
        Me.ItemContainer55.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem33, Me.txtPassword})
        '
        'ItemContainer54
        '
        Me.ItemContainer54.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer54.Name = "ItemContainer54"
        Me.ItemContainer54.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer55})
        Me.ItemContainer54.Visible = False
        '
        'RibbonBar23
        '
        Me.RibbonBar23.AutoSize = True
        Me.RibbonBar23.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar23.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem65, Me.ItemContainer54})
        Me.RibbonBar23.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar23.Name = "RibbonBar23"
        Me.RibbonBar23.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar23.TabIndex = 3
        '
        'ButtonItem66
        '
        Me.ButtonItem66.Name = "ButtonItem66"
        '
        'LabelItem34
        '
        Me.LabelItem34.Name = "LabelItem34"
        '
        'numX
        '
        Me.numX.Location = New System.Drawing.Point(0, 0)
        Me.numX.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numX.Name = "numX"
        Me.numX.Size = New System.Drawing.Size(70, 20)
        Me.numX.TabIndex = 0
        '
        'ControlContainerItem5
        '
        Me.ControlContainerItem5.Control = Me.numX
        Me.ControlContainerItem5.Name = "ControlContainerItem5"
        '
        'ItemContainer57
        '
        Me.ItemContainer57.Name = "ItemContainer57"
        Me.ItemContainer57.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem34, Me.ControlContainerItem5})
        '
        'LabelItem35
        '
        Me.LabelItem35.Name = "LabelItem35"
        '
        'numY
        '
        Me.numY.Location = New System.Drawing.Point(0, 0)
        Me.numY.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numY.Name = "numY"
        Me.numY.Size = New System.Drawing.Size(70, 20)
        Me.numY.TabIndex = 0
        '
        'ControlContainerItem6
        '
        Me.ControlContainerItem6.Control = Me.numY
        Me.ControlContainerItem6.Name = "ControlContainerItem6"
        '
        'ItemContainer58
        '
        Me.ItemContainer58.Name = "ItemContainer58"
        Me.ItemContainer58.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem35, Me.ControlContainerItem6})
        '
        'ItemContainer56
        '
        Me.ItemContainer56.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer56.Name = "ItemContainer56"
        Me.ItemContainer56.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer57, Me.ItemContainer58})
        '
        'RibbonBar26
        '
        Me.RibbonBar26.AutoSize = True
        Me.RibbonBar26.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar26.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem66, Me.ItemContainer56})
        Me.RibbonBar26.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar26.Name = "RibbonBar26"
        Me.RibbonBar26.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar26.TabIndex = 4
        '
        'ButtonItem36
        '
        Me.ButtonItem36.Name = "ButtonItem36"
        '
        'RibbonBar32
        '
        Me.RibbonBar32.AutoSize = True
        Me.RibbonBar32.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar32.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem36})
        Me.RibbonBar32.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar32.Name = "RibbonBar32"
        Me.RibbonBar32.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar32.TabIndex = 5
        '
        'ButtonItem70
        '
        Me.ButtonItem70.Name = "ButtonItem70"
        '
        'ButtonItem121
        '
        Me.ButtonItem121.Name = "ButtonItem121"
        '
        'ButtonItem69
        '
        Me.ButtonItem69.AutoExpandOnClick = True
        Me.ButtonItem69.Name = "ButtonItem69"
        Me.ButtonItem69.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem70, Me.ButtonItem121})
        '
        'RibbonBar27
        '
        Me.RibbonBar27.AutoSize = True
        Me.RibbonBar27.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar27.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem69})
        Me.RibbonBar27.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar27.Name = "RibbonBar27"
        Me.RibbonBar27.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar27.TabIndex = 6
        '
        'ButtonItem108
        '
        Me.ButtonItem108.Name = "ButtonItem108"
        '
        'chkHideStatusBar
        '
        Me.chkHideStatusBar.Name = "chkHideStatusBar"
        '
        'chkStatusBarLight
        '
        Me.chkStatusBarLight.Name = "chkStatusBarLight"
        '
        'LabelItem4
        '
        Me.LabelItem4.Name = "LabelItem4"
        '
        'cboOrientations
        '
        Me.cboOrientations.ComboWidth = 110
        Me.cboOrientations.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrientations.Items.AddRange(New Object() {Me.ComboItem95, Me.ComboItem96, Me.ComboItem97})
        Me.cboOrientations.Name = "cboOrientations"
        '
        'ItemContainer131
        '
        Me.ItemContainer131.Name = "ItemContainer131"
        Me.ItemContainer131.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem4, Me.cboOrientations})
        '
        'ItemContainer130
        '
        Me.ItemContainer130.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer130.Name = "ItemContainer130"
        Me.ItemContainer130.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkHideStatusBar, Me.chkStatusBarLight, Me.ItemContainer131})
        '
        'RibbonBar46
        '
        Me.RibbonBar46.AutoSize = True
        Me.RibbonBar46.DialogLauncherVisible = True
        Me.RibbonBar46.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar46.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem108, Me.ItemContainer130})
        Me.RibbonBar46.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar46.Name = "RibbonBar46"
        Me.RibbonBar46.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar46.TabIndex = 7
        '
        'btnMakeProjectFitScreen
        '
        Me.btnMakeProjectFitScreen.Name = "btnMakeProjectFitScreen"
        '
        'RibbonBar49
        '
        Me.RibbonBar49.AutoSize = True
        Me.RibbonBar49.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar49.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnMakeProjectFitScreen})
        Me.RibbonBar49.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar49.Name = "RibbonBar49"
        Me.RibbonBar49.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar49.TabIndex = 8
        '
        'ButtonItem126
        '
        Me.ButtonItem126.Name = "ButtonItem126"
        Me.ButtonItem126.Text = "Log Types"
        '
        'ButtonItem127
        '
        Me.ButtonItem127.Name = "ButtonItem127"
        Me.ButtonItem127.Text = "Database Settings"
        '
        'RibbonBar51
        '
        Me.RibbonBar51.AutoSize = True
        Me.RibbonBar51.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar51.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem126, Me.ButtonItem127})
        Me.RibbonBar51.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar51.Name = "RibbonBar51"
        Me.RibbonBar51.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar51.TabIndex = 9
        Me.RibbonBar51.Text = "Database"
        '
        'ButtonItem129
        '
        Me.ButtonItem129.Name = "ButtonItem129"
        Me.ButtonItem129.Visible = False
        '
        'RibbonBar52
        '
        Me.RibbonBar52.AutoSize = True
        Me.RibbonBar52.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar52.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem129})
        Me.RibbonBar52.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar52.Name = "RibbonBar52"
        Me.RibbonBar52.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar52.TabIndex = 10
        Me.RibbonBar52.Visible = False
        '
        'RibbonPanel1
        '
        Me.RibbonPanel1.AutoScroll = True
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar52)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar51)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar49)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar46)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar27)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar32)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar26)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar23)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar12)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar1)
        Me.RibbonPanel1.Controls.Add(Me.RibbonBar2)
        Me.RibbonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel1.Location = New System.Drawing.Point(0, 28)
        Me.RibbonPanel1.Name = "RibbonPanel1"
        Me.RibbonPanel1.Size = New System.Drawing.Size(1400, 147)
        Me.RibbonPanel1.TabIndex = 1
        Me.RibbonPanel1.Visible = False
        '
        'ButtonItem9
        '
        Me.ButtonItem9.Name = "ButtonItem9"
        '
        'ButtonItem10
        '
        Me.ButtonItem10.Name = "ButtonItem10"
        '
        'ButtonItem8
        '
        Me.ButtonItem8.Name = "ButtonItem8"
        '
        'ButtonItem11
        '
        Me.ButtonItem11.Name = "ButtonItem11"
        '
        'ButtonItem47
        '
        Me.ButtonItem47.Name = "ButtonItem47"
        '
        'ButtonItem85
        '
        Me.ButtonItem85.Name = "ButtonItem85"
        '
        'ButtonItem27
        '
        Me.ButtonItem27.Name = "ButtonItem27"
        '
        'ButtonItem119
        '
        Me.ButtonItem119.Name = "ButtonItem119"
        '
        'ButtonItem151
        '
        Me.ButtonItem151.Name = "ButtonItem151"
        Me.ButtonItem151.Text = "Colour Wheel"
        '
        'RibbonBar4
        '
        Me.RibbonBar4.AutoSize = True
        Me.RibbonBar4.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar4.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem9, Me.ButtonItem10, Me.ButtonItem8, Me.ButtonItem11, Me.ButtonItem47, Me.ButtonItem85, Me.ButtonItem27, Me.ButtonItem119, Me.ButtonItem151})
        Me.RibbonBar4.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar4.Name = "RibbonBar4"
        Me.RibbonBar4.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar4.TabIndex = 0
        '
        'btnCopy
        '
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Text = "Copy"
        '
        'ButtonItem46
        '
        Me.ButtonItem46.Name = "ButtonItem46"
        Me.ButtonItem46.Text = "Paste"
        '
        'btnUndo
        '
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Text = "Undo"
        '
        'ButtonItem75
        '
        Me.ButtonItem75.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem75.Image = New System.Drawing.Bitmap(32, 32)
        Me.ButtonItem75.Name = "ButtonItem75"
        Me.ButtonItem75.Text = "Select All"
        '
        'RibbonBar6
        '
        Me.RibbonBar6.AutoSize = True
        Me.RibbonBar6.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar6.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnCopy, Me.ButtonItem46, Me.btnUndo, Me.ButtonItem75})
        Me.RibbonBar6.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar6.Name = "RibbonBar6"
        Me.RibbonBar6.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar6.TabIndex = 1
        Me.RibbonBar6.Text = "Edit"
        '
        'ButtonItem21
        '
        Me.ButtonItem21.Name = "ButtonItem21"
        '
        'ButtonItem103
        '
        Me.ButtonItem103.Name = "ButtonItem103"
        '
        'ButtonItem25
        '
        Me.ButtonItem25.Name = "ButtonItem25"
        '
        'btnSubPageImageOriginal
        '
        Me.btnSubPageImageOriginal.Name = "btnSubPageImageOriginal"
        Me.btnSubPageImageOriginal.Visible = False
        '
        'ButtonItem143
        '
        Me.ButtonItem143.Name = "ButtonItem143"
        '
        'ButtonItem22
        '
        Me.ButtonItem22.AutoExpandOnClick = True
        Me.ButtonItem22.Name = "ButtonItem22"
        Me.ButtonItem22.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem21, Me.ButtonItem103, Me.ButtonItem25, Me.btnSubPageImageOriginal, Me.ButtonItem143})
        '
        'colorPageBackground
        '
        Me.colorPageBackground.Name = "colorPageBackground"
        '
        'ButtonItem28
        '
        Me.ButtonItem28.Name = "ButtonItem28"
        Me.ButtonItem28.Visible = False
        '
        'RibbonBar3
        '
        Me.RibbonBar3.AutoSize = True
        Me.RibbonBar3.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem22, Me.colorPageBackground, Me.ButtonItem28})
        Me.RibbonBar3.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar3.Name = "RibbonBar3"
        Me.RibbonBar3.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar3.TabIndex = 2
        '
        'colorObjectHighlight
        '
        Me.colorObjectHighlight.Name = "colorObjectHighlight"
        '
        'ButtonItem124
        '
        Me.ButtonItem124.Name = "ButtonItem124"
        Me.ButtonItem124.Visible = False
        '
        'btnTransparentBackColor
        '
        Me.btnTransparentBackColor.Name = "btnTransparentBackColor"
        Me.btnTransparentBackColor.Visible = False
        '
        'RibbonBar5
        '
        Me.RibbonBar5.AutoSize = True
        Me.RibbonBar5.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar5.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.colorObjectHighlight, Me.ButtonItem124, Me.btnTransparentBackColor})
        Me.RibbonBar5.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar5.Name = "RibbonBar5"
        Me.RibbonBar5.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar5.TabIndex = 3
        '
        'ButtonItem24
        '
        Me.ButtonItem24.Name = "ButtonItem24"
        '
        'ButtonItem118
        '
        Me.ButtonItem118.Name = "ButtonItem118"
        Me.ButtonItem118.Visible = False
        '
        'RibbonBar25
        '
        Me.RibbonBar25.AutoSize = True
        Me.RibbonBar25.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar25.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem24, Me.ButtonItem118})
        Me.RibbonBar25.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar25.Name = "RibbonBar25"
        Me.RibbonBar25.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar25.TabIndex = 4
        '
        'ButtonItem72
        '
        Me.ButtonItem72.Name = "ButtonItem72"
        '
        'ButtonItem71
        '
        Me.ButtonItem71.AutoExpandOnClick = True
        Me.ButtonItem71.Name = "ButtonItem71"
        Me.ButtonItem71.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem72})
        '
        'ButtonItem125
        '
        Me.ButtonItem125.Name = "ButtonItem125"
        Me.ButtonItem125.Visible = False
        '
        'chkCommandDragToPushEvent
        '
        Me.chkCommandDragToPushEvent.Name = "chkCommandDragToPushEvent"
        '
        'ButtonItem87
        '
        Me.ButtonItem87.Name = "ButtonItem87"
        '
        'ItemContainer84
        '
        Me.ItemContainer84.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer84.Name = "ItemContainer84"
        Me.ItemContainer84.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkCommandDragToPushEvent, Me.ButtonItem87})
        '
        'RibbonBar28
        '
        Me.RibbonBar28.AutoSize = True
        Me.RibbonBar28.DialogLauncherVisible = True
        Me.RibbonBar28.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar28.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem71, Me.ButtonItem125, Me.ItemContainer84})
        Me.RibbonBar28.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar28.Name = "RibbonBar28"
        Me.RibbonBar28.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar28.TabIndex = 5
        '
        'btnGrid
        '
        Me.btnGrid.Name = "btnGrid"
        '
        'LabelItem12
        '
        Me.LabelItem12.Name = "LabelItem12"
        '
        'numGridSize
        '
        Me.numGridSize.Location = New System.Drawing.Point(0, 0)
        Me.numGridSize.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numGridSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numGridSize.Name = "numGridSize"
        Me.numGridSize.Size = New System.Drawing.Size(70, 20)
        Me.numGridSize.TabIndex = 0
        '
        'ControlContainerItem21
        '
        Me.ControlContainerItem21.Control = Me.numGridSize
        Me.ControlContainerItem21.Name = "ControlContainerItem21"
        '
        'ItemContainer20
        '
        Me.ItemContainer20.Name = "ItemContainer20"
        Me.ItemContainer20.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem12, Me.ControlContainerItem21})
        '
        'chkSnapToGrid
        '
        Me.chkSnapToGrid.Name = "chkSnapToGrid"
        '
        'colourGrid
        '
        Me.colourGrid.Name = "colourGrid"
        '
        'ItemContainer71
        '
        Me.ItemContainer71.Name = "ItemContainer71"
        Me.ItemContainer71.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkSnapToGrid, Me.colourGrid})
        '
        'ItemContainer19
        '
        Me.ItemContainer19.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer19.Name = "ItemContainer19"
        Me.ItemContainer19.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer20, Me.ItemContainer71})
        '
        'RibbonBar31
        '
        Me.RibbonBar31.AutoSize = True
        Me.RibbonBar31.DialogLauncherVisible = True
        Me.RibbonBar31.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar31.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnGrid, Me.ItemContainer19})
        Me.RibbonBar31.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar31.Name = "RibbonBar31"
        Me.RibbonBar31.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar31.TabIndex = 6
        '
        'btnScrollingSubpage
        '
        Me.btnScrollingSubpage.Name = "btnScrollingSubpage"
        '
        'LabelItem72
        '
        Me.LabelItem72.Name = "LabelItem72"
        '
        'txtSubpageWidth
        '
        Me.txtSubpageWidth.Name = "txtSubpageWidth"
        Me.txtSubpageWidth.TextBoxWidth = 60
        '
        'LabelItem73
        '
        Me.LabelItem73.Name = "LabelItem73"
        '
        'txtSubpageHeight
        '
        Me.txtSubpageHeight.Name = "txtSubpageHeight"
        Me.txtSubpageHeight.TextBoxWidth = 60
        '
        'ItemContainer15
        '
        Me.ItemContainer15.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer15.Name = "ItemContainer15"
        Me.ItemContainer15.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem72, Me.txtSubpageWidth, Me.LabelItem73, Me.txtSubpageHeight})
        '
        'LabelItem74
        '
        Me.LabelItem74.Name = "LabelItem74"
        '
        'txtScrollWidth
        '
        Me.txtScrollWidth.Name = "txtScrollWidth"
        Me.txtScrollWidth.TextBoxWidth = 60
        '
        'LabelItem75
        '
        Me.LabelItem75.Name = "LabelItem75"
        '
        'txtSCrollHeight
        '
        Me.txtSCrollHeight.Name = "txtSCrollHeight"
        Me.txtSCrollHeight.TextBoxWidth = 60
        '
        'ItemContainer48
        '
        Me.ItemContainer48.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer48.Name = "ItemContainer48"
        Me.ItemContainer48.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem74, Me.txtScrollWidth, Me.LabelItem75, Me.txtSCrollHeight})
        '
        'chkScrollingSubpage
        '
        Me.chkScrollingSubpage.Name = "chkScrollingSubpage"
        '
        'chkScrollShowBars
        '
        Me.chkScrollShowBars.Name = "chkScrollShowBars"
        '
        'chkScrollPage
        '
        Me.chkScrollPage.Name = "chkScrollPage"
        '
        'ItemContainer16
        '
        Me.ItemContainer16.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer16.Name = "ItemContainer16"
        Me.ItemContainer16.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkScrollingSubpage, Me.chkScrollShowBars, Me.chkScrollPage})
        '
        'ButtonItem117
        '
        Me.ButtonItem117.Name = "ButtonItem117"
        '
        'ButtonItem116
        '
        Me.ButtonItem116.Name = "ButtonItem116"
        Me.ButtonItem116.Text = "?"
        '
        'ItemContainer14
        '
        Me.ItemContainer14.Name = "ItemContainer14"
        Me.ItemContainer14.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer15, Me.ItemContainer48, Me.ItemContainer16, Me.ButtonItem117, Me.ButtonItem116})
        '
        'RibbonBar47
        '
        Me.RibbonBar47.AutoSize = True
        Me.RibbonBar47.DialogLauncherVisible = True
        Me.RibbonBar47.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar47.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnScrollingSubpage, Me.ItemContainer14})
        Me.RibbonBar47.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar47.Name = "RibbonBar47"
        Me.RibbonBar47.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar47.TabIndex = 7
        Me.RibbonBar47.Visible = False
        '
        'RibbonPanel2
        '
        Me.RibbonPanel2.AutoScroll = True
        Me.RibbonPanel2.Controls.Add(Me.RibbonBar47)
        Me.RibbonPanel2.Controls.Add(Me.RibbonBar31)
        Me.RibbonPanel2.Controls.Add(Me.RibbonBar28)
        Me.RibbonPanel2.Controls.Add(Me.RibbonBar25)
        Me.RibbonPanel2.Controls.Add(Me.RibbonBar5)
        Me.RibbonPanel2.Controls.Add(Me.RibbonBar3)
        Me.RibbonPanel2.Controls.Add(Me.RibbonBar6)
        Me.RibbonPanel2.Controls.Add(Me.RibbonBar4)
        Me.RibbonPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel2.Location = New System.Drawing.Point(0, 28)
        Me.RibbonPanel2.Name = "RibbonPanel2"
        Me.RibbonPanel2.Size = New System.Drawing.Size(1400, 147)
        Me.RibbonPanel2.TabIndex = 2
        Me.RibbonPanel2.Visible = False
        '
        'ButtonItem23
        '
        Me.ButtonItem23.Name = "ButtonItem23"
        '
        'LabelItem9
        '
        Me.LabelItem9.Name = "LabelItem9"
        '
        'numObjectX
        '
        Me.numObjectX.Location = New System.Drawing.Point(0, 0)
        Me.numObjectX.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numObjectX.Name = "numObjectX"
        Me.numObjectX.Size = New System.Drawing.Size(70, 20)
        Me.numObjectX.TabIndex = 0
        '
        'ControlContainerItem11
        '
        Me.ControlContainerItem11.Control = Me.numObjectX
        Me.ControlContainerItem11.Name = "ControlContainerItem11"
        '
        'LabelItem45
        '
        Me.LabelItem45.Name = "LabelItem45"
        '
        'numObjectY
        '
        Me.numObjectY.Location = New System.Drawing.Point(0, 0)
        Me.numObjectY.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numObjectY.Name = "numObjectY"
        Me.numObjectY.Size = New System.Drawing.Size(70, 20)
        Me.numObjectY.TabIndex = 0
        '
        'ControlContainerItem12
        '
        Me.ControlContainerItem12.Control = Me.numObjectY
        Me.ControlContainerItem12.Name = "ControlContainerItem12"
        '
        'ItemContainer32
        '
        Me.ItemContainer32.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer32.Name = "ItemContainer32"
        Me.ItemContainer32.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem9, Me.ControlContainerItem11, Me.LabelItem45, Me.ControlContainerItem12})
        '
        'LabelItem30
        '
        Me.LabelItem30.Name = "LabelItem30"
        '
        'numObjectWidth
        '
        Me.numObjectWidth.Location = New System.Drawing.Point(0, 0)
        Me.numObjectWidth.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numObjectWidth.Name = "numObjectWidth"
        Me.numObjectWidth.Size = New System.Drawing.Size(70, 20)
        Me.numObjectWidth.TabIndex = 0
        '
        'ControlContainerItem13
        '
        Me.ControlContainerItem13.Control = Me.numObjectWidth
        Me.ControlContainerItem13.Name = "ControlContainerItem13"
        '
        'LabelItem71
        '
        Me.LabelItem71.Name = "LabelItem71"
        '
        'numObjectHeight
        '
        Me.numObjectHeight.Location = New System.Drawing.Point(0, 0)
        Me.numObjectHeight.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numObjectHeight.Name = "numObjectHeight"
        Me.numObjectHeight.Size = New System.Drawing.Size(70, 20)
        Me.numObjectHeight.TabIndex = 0
        '
        'ControlContainerItem14
        '
        Me.ControlContainerItem14.Control = Me.numObjectHeight
        Me.ControlContainerItem14.Name = "ControlContainerItem14"
        '
        'ItemContainer114
        '
        Me.ItemContainer114.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer114.Name = "ItemContainer114"
        Me.ItemContainer114.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem30, Me.ControlContainerItem13, Me.LabelItem71, Me.ControlContainerItem14})
        '
        'LabelItem65
        '
        Me.LabelItem65.Name = "LabelItem65"
        '
        'ButtonItem40
        '
        Me.ButtonItem40.Name = "ButtonItem40"
        '
        'ButtonItem94
        '
        Me.ButtonItem94.Name = "ButtonItem94"
        '
        'ItemContainer115
        '
        Me.ItemContainer115.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer115.Name = "ItemContainer115"
        Me.ItemContainer115.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem65, Me.ButtonItem40, Me.ButtonItem94})
        '
        'ItemContainer31
        '
        Me.ItemContainer31.Name = "ItemContainer31"
        Me.ItemContainer31.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer32, Me.ItemContainer114, Me.ItemContainer115})
        '
        'RibbonBar16
        '
        Me.RibbonBar16.AutoSize = True
        Me.RibbonBar16.DialogLauncherVisible = True
        Me.RibbonBar16.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar16.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem23, Me.ItemContainer31})
        Me.RibbonBar16.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar16.Name = "RibbonBar16"
        Me.RibbonBar16.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar16.TabIndex = 0
        '
        'ButtonItem18
        '
        Me.ButtonItem18.Name = "ButtonItem18"
        '
        'ButtonItem101
        '
        Me.ButtonItem101.Name = "ButtonItem101"
        '
        'ButtonItem98
        '
        Me.ButtonItem98.Name = "ButtonItem98"
        '
        'ButtonItem29
        '
        Me.ButtonItem29.AutoExpandOnClick = True
        Me.ButtonItem29.Name = "ButtonItem29"
        Me.ButtonItem29.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem18, Me.ButtonItem101, Me.ButtonItem98})
        '
        'btnStretchImage
        '
        Me.btnStretchImage.Name = "btnStretchImage"
        '
        'btnMaintainAspectRatio
        '
        Me.btnMaintainAspectRatio.Name = "btnMaintainAspectRatio"
        '
        'btnImageOriginalSize
        '
        Me.btnImageOriginalSize.Name = "btnImageOriginalSize"
        '
        'ItemContainer26
        '
        Me.ItemContainer26.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer26.Name = "ItemContainer26"
        Me.ItemContainer26.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnStretchImage, Me.btnMaintainAspectRatio, Me.btnImageOriginalSize})
        '
        'LabelItem18
        '
        Me.LabelItem18.Name = "LabelItem18"
        '
        'cboImageLabels
        '
        Me.cboImageLabels.ComboWidth = 130
        Me.cboImageLabels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboImageLabels.Items.AddRange(New Object() {Me.ComboItem19, Me.ComboItem21, Me.ComboItem22})
        Me.cboImageLabels.Name = "cboImageLabels"
        '
        'chkImageRefresh
        '
        Me.chkImageRefresh.Name = "chkImageRefresh"
        '
        'seconds
        '
        Me.seconds.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.seconds.Name = "seconds"
        Me.seconds.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem18, Me.cboImageLabels, Me.chkImageRefresh})
        '
        'numImageRefreshRate
        '
        Me.numImageRefreshRate.Location = New System.Drawing.Point(0, 0)
        Me.numImageRefreshRate.Name = "numImageRefreshRate"
        Me.numImageRefreshRate.Size = New System.Drawing.Size(70, 20)
        Me.numImageRefreshRate.TabIndex = 0
        '
        'ControlContainerItem4
        '
        Me.ControlContainerItem4.Control = Me.numImageRefreshRate
        Me.ControlContainerItem4.Name = "ControlContainerItem4"
        '
        'LabelItem20
        '
        Me.LabelItem20.Name = "LabelItem20"
        '
        'ButtonItem115
        '
        Me.ButtonItem115.Name = "ButtonItem115"
        Me.ButtonItem115.Text = "?"
        '
        'ItemContainer13
        '
        Me.ItemContainer13.Name = "ItemContainer13"
        Me.ItemContainer13.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer26, Me.seconds, Me.ControlContainerItem4, Me.LabelItem20, Me.ButtonItem115})
        '
        'RibbonBar7
        '
        Me.RibbonBar7.AutoSize = True
        Me.RibbonBar7.DialogLauncherVisible = True
        Me.RibbonBar7.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar7.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem29, Me.ItemContainer13})
        Me.RibbonBar7.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar7.Name = "RibbonBar7"
        Me.RibbonBar7.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar7.TabIndex = 1
        '
        'ButtonItem97
        '
        Me.ButtonItem97.Name = "ButtonItem97"
        '
        'LabelItem66
        '
        Me.LabelItem66.Name = "LabelItem66"
        '
        'cboGaugeNumber
        '
        Me.cboGaugeNumber.ComboWidth = 130
        Me.cboGaugeNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGaugeNumber.Items.AddRange(New Object() {Me.ComboItem72, Me.ComboItem73, Me.ComboItem74, Me.ComboItem75, Me.ComboItem76})
        Me.cboGaugeNumber.Name = "cboGaugeNumber"
        '
        'LabelItem70
        '
        Me.LabelItem70.Name = "LabelItem70"
        '
        'numGaugeMinOffset
        '
        Me.numGaugeMinOffset.Location = New System.Drawing.Point(0, 0)
        Me.numGaugeMinOffset.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numGaugeMinOffset.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.numGaugeMinOffset.Name = "numGaugeMinOffset"
        Me.numGaugeMinOffset.Size = New System.Drawing.Size(70, 20)
        Me.numGaugeMinOffset.TabIndex = 0
        '
        'ControlContainerItem22
        '
        Me.ControlContainerItem22.Control = Me.numGaugeMinOffset
        Me.ControlContainerItem22.Name = "ControlContainerItem22"
        '
        'ItemContainer118
        '
        Me.ItemContainer118.Name = "ItemContainer118"
        Me.ItemContainer118.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem70, Me.ControlContainerItem22})
        '
        'ItemContainer117
        '
        Me.ItemContainer117.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer117.Name = "ItemContainer117"
        Me.ItemContainer117.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem66, Me.cboGaugeNumber, Me.ItemContainer118})
        '
        'chkFlipImageVertically
        '
        Me.chkFlipImageVertically.Name = "chkFlipImageVertically"
        '
        'chkHorizontalGauge
        '
        Me.chkHorizontalGauge.Name = "chkHorizontalGauge"
        '
        'chkGaugeConstantActions
        '
        Me.chkGaugeConstantActions.Name = "chkGaugeConstantActions"
        '
        'ItemContainer119
        '
        Me.ItemContainer119.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer119.Name = "ItemContainer119"
        Me.ItemContainer119.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkFlipImageVertically, Me.chkHorizontalGauge, Me.chkGaugeConstantActions})
        '
        'ItemContainer116
        '
        Me.ItemContainer116.Name = "ItemContainer116"
        Me.ItemContainer116.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer117, Me.ItemContainer119})
        Me.ItemContainer116.Visible = False
        '
        'RibbonBar43
        '
        Me.RibbonBar43.AutoSize = True
        Me.RibbonBar43.DialogLauncherVisible = True
        Me.RibbonBar43.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar43.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem97, Me.ItemContainer116})
        Me.RibbonBar43.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar43.Name = "RibbonBar43"
        Me.RibbonBar43.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar43.TabIndex = 2
        '
        'ButtonItem152
        '
        Me.ButtonItem152.Name = "ButtonItem152"
        Me.ButtonItem152.Text = "Colour Wheel"
        '
        'LabelItem88
        '
        Me.LabelItem88.Name = "LabelItem88"
        Me.LabelItem88.Text = "Red"
        '
        'cboColorWheelRed
        '
        Me.cboColorWheelRed.ComboWidth = 130
        Me.cboColorWheelRed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColorWheelRed.Name = "cboColorWheelRed"
        '
        'ItemContainer158
        '
        Me.ItemContainer158.Name = "ItemContainer158"
        Me.ItemContainer158.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem88, Me.cboColorWheelRed})
        '
        'LabelItem89
        '
        Me.LabelItem89.Name = "LabelItem89"
        Me.LabelItem89.Text = "Green"
        '
        'cboColorWheelGreen
        '
        Me.cboColorWheelGreen.ComboWidth = 130
        Me.cboColorWheelGreen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColorWheelGreen.Items.AddRange(New Object() {Me.ComboItem168, Me.ComboItem169, Me.ComboItem170, Me.ComboItem171, Me.ComboItem172})
        Me.cboColorWheelGreen.Name = "cboColorWheelGreen"
        '
        'ItemContainer159
        '
        Me.ItemContainer159.Name = "ItemContainer159"
        Me.ItemContainer159.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem89, Me.cboColorWheelGreen})
        '
        'LabelItem90
        '
        Me.LabelItem90.Name = "LabelItem90"
        Me.LabelItem90.Text = "Blue"
        '
        'cboColorWheelBlue
        '
        Me.cboColorWheelBlue.ComboWidth = 130
        Me.cboColorWheelBlue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColorWheelBlue.Name = "cboColorWheelBlue"
        '
        'ItemContainer160
        '
        Me.ItemContainer160.Name = "ItemContainer160"
        Me.ItemContainer160.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem90, Me.cboColorWheelBlue})
        '
        'ItemContainer157
        '
        Me.ItemContainer157.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer157.Name = "ItemContainer157"
        Me.ItemContainer157.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer158, Me.ItemContainer159, Me.ItemContainer160})
        '
        'LabelItem95
        '
        Me.LabelItem95.Name = "LabelItem95"
        Me.LabelItem95.Text = "Options"
        '
        'ItemContainer166
        '
        Me.ItemContainer166.Name = "ItemContainer166"
        Me.ItemContainer166.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem95})
        '
        'chkColorWheelConstantActions
        '
        Me.chkColorWheelConstantActions.Name = "chkColorWheelConstantActions"
        '
        'ItemContainer167
        '
        Me.ItemContainer167.Name = "ItemContainer167"
        Me.ItemContainer167.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkColorWheelConstantActions})
        '
        'ItemContainer168
        '
        Me.ItemContainer168.Name = "ItemContainer168"
        '
        'ItemContainer165
        '
        Me.ItemContainer165.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer165.Name = "ItemContainer165"
        Me.ItemContainer165.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer166, Me.ItemContainer167, Me.ItemContainer168})
        '
        'RibbonBar62
        '
        Me.RibbonBar62.AutoSize = True
        Me.RibbonBar62.DialogLauncherVisible = True
        Me.RibbonBar62.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar62.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem152, Me.ItemContainer157, Me.ItemContainer165})
        Me.RibbonBar62.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar62.Name = "RibbonBar62"
        Me.RibbonBar62.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar62.TabIndex = 3
        Me.RibbonBar62.Text = "Colour Wheel"
        '
        'ButtonItem159
        '
        Me.ButtonItem159.Name = "ButtonItem159"
        Me.ButtonItem159.Text = "Slide"
        '
        'chkSlideConstantActions
        '
        Me.chkSlideConstantActions.Name = "chkSlideConstantActions"
        Me.chkSlideConstantActions.Text = "Constant Actions"
        '
        'LabelItem98
        '
        Me.LabelItem98.Name = "LabelItem98"
        Me.LabelItem98.Text = "X Number"
        '
        'cboSlideNumberX
        '
        Me.cboSlideNumberX.ComboWidth = 130
        Me.cboSlideNumberX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSlideNumberX.Name = "cboSlideNumberX"
        '
        'ItemContainer177
        '
        Me.ItemContainer177.Name = "ItemContainer177"
        Me.ItemContainer177.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem98, Me.cboSlideNumberX})
        '
        'LabelItem99
        '
        Me.LabelItem99.Name = "LabelItem99"
        Me.LabelItem99.Text = "Y Number"
        '
        'cboSlideNumberY
        '
        Me.cboSlideNumberY.ComboWidth = 130
        Me.cboSlideNumberY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSlideNumberY.Name = "cboSlideNumberY"
        '
        'ItemContainer178
        '
        Me.ItemContainer178.Name = "ItemContainer178"
        Me.ItemContainer178.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem99, Me.cboSlideNumberY})
        '
        'ItemContainer176
        '
        Me.ItemContainer176.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer176.Name = "ItemContainer176"
        Me.ItemContainer176.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkSlideConstantActions, Me.ItemContainer177, Me.ItemContainer178})
        '
        'chkSlideFlipXY
        '
        Me.chkSlideFlipXY.Name = "chkSlideFlipXY"
        Me.chkSlideFlipXY.Text = "Swap X and Y"
        '
        'chkSlideFlipXValue
        '
        Me.chkSlideFlipXValue.Name = "chkSlideFlipXValue"
        Me.chkSlideFlipXValue.Text = "Flip X"
        '
        'chkSlideFlipYValue
        '
        Me.chkSlideFlipYValue.Name = "chkSlideFlipYValue"
        Me.chkSlideFlipYValue.Text = "Flip Y"
        '
        'ItemContainer175
        '
        Me.ItemContainer175.Name = "ItemContainer175"
        Me.ItemContainer175.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer176, Me.chkSlideFlipXY, Me.chkSlideFlipXValue, Me.chkSlideFlipYValue})
        '
        'RibbonBar65
        '
        Me.RibbonBar65.AutoSize = True
        Me.RibbonBar65.DialogLauncherVisible = True
        Me.RibbonBar65.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar65.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem159, Me.ItemContainer175})
        Me.RibbonBar65.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar65.Name = "RibbonBar65"
        Me.RibbonBar65.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar65.TabIndex = 4
        Me.RibbonBar65.Text = "Slide"
        '
        'ButtonItem49
        '
        Me.ButtonItem49.Name = "ButtonItem49"
        '
        'ButtonItem30
        '
        Me.ButtonItem30.AutoExpandOnClick = True
        Me.ButtonItem30.Name = "ButtonItem30"
        Me.ButtonItem30.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem49})
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        '
        'txtTextLabel
        '
        Me.txtTextLabel.Name = "txtTextLabel"
        Me.txtTextLabel.TextBoxWidth = 120
        '
        'btnClickEditText
        '
        Me.btnClickEditText.Name = "btnClickEditText"
        Me.btnClickEditText.Text = "Click Edit"
        '
        'ButtonItem114
        '
        Me.ButtonItem114.Name = "ButtonItem114"
        Me.ButtonItem114.Text = "?"
        '
        'ItemContainer8
        '
        Me.ItemContainer8.Name = "ItemContainer8"
        Me.ItemContainer8.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.txtTextLabel, Me.btnClickEditText, Me.ButtonItem114})
        '
        'LabelItem2
        '
        Me.LabelItem2.Name = "LabelItem2"
        '
        'ComboItem1
        '
        Me.ComboItem1.Text = "Arial-BoldMT"
        '
        'ComboItem2
        '
        Me.ComboItem2.Text = "Courier"
        '
        'ComboItem3
        '
        Me.ComboItem3.Text = "Helvetica"
        '
        'ComboItem4
        '
        Me.ComboItem4.Text = "Verdana"
        '
        'cboFont
        '
        Me.cboFont.ComboWidth = 130
        Me.cboFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cboFont.Items.AddRange(New Object() {Me.ComboItem1, Me.ComboItem2, Me.ComboItem3, Me.ComboItem4, Me.ComboItem5, Me.ComboItem6, Me.ComboItem7, Me.ComboItem8, Me.ComboItem9, Me.ComboItem11, Me.ComboItem12, Me.ComboItem13, Me.ComboItem14, Me.ComboItem15, Me.ComboItem16, Me.ComboItem17})
        Me.cboFont.Name = "cboFont"
        '
        'numFontSize
        '
        Me.numFontSize.Location = New System.Drawing.Point(0, 0)
        Me.numFontSize.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numFontSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numFontSize.Name = "numFontSize"
        Me.numFontSize.Size = New System.Drawing.Size(70, 20)
        Me.numFontSize.TabIndex = 0
        '
        'ControlContainerItem23
        '
        Me.ControlContainerItem23.Control = Me.numFontSize
        Me.ControlContainerItem23.Name = "ControlContainerItem23"
        '
        'ItemContainer9
        '
        Me.ItemContainer9.Name = "ItemContainer9"
        Me.ItemContainer9.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem2, Me.cboFont, Me.ControlContainerItem23})
        '
        'LabelItem3
        '
        Me.LabelItem3.Name = "LabelItem3"
        '
        'colorText
        '
        Me.colorText.Name = "colorText"
        '
        'ItemContainer10
        '
        Me.ItemContainer10.Name = "ItemContainer10"
        Me.ItemContainer10.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem3, Me.colorText})
        '
        'ItemContainer7
        '
        Me.ItemContainer7.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer7.Name = "ItemContainer7"
        Me.ItemContainer7.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer8, Me.ItemContainer9, Me.ItemContainer10})
        '
        'LabelItem19
        '
        Me.LabelItem19.Name = "LabelItem19"
        '
        'cboTextLabels
        '
        Me.cboTextLabels.ComboWidth = 130
        Me.cboTextLabels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTextLabels.Items.AddRange(New Object() {Me.ComboItem28, Me.ComboItem29})
        Me.cboTextLabels.Name = "cboTextLabels"
        '
        'ItemContainer34
        '
        Me.ItemContainer34.Name = "ItemContainer34"
        Me.ItemContainer34.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem19, Me.cboTextLabels})
        '
        'LabelItem5
        '
        Me.LabelItem5.Name = "LabelItem5"
        '
        'btnAlignLeft
        '
        Me.btnAlignLeft.Name = "btnAlignLeft"
        Me.btnAlignLeft.Text = "Left"
        '
        'btnAlignCenter
        '
        Me.btnAlignCenter.Name = "btnAlignCenter"
        Me.btnAlignCenter.Text = "Centre"
        '
        'btnAlignRight
        '
        Me.btnAlignRight.Name = "btnAlignRight"
        Me.btnAlignRight.Text = "Right"
        '
        'ItemContainer85
        '
        Me.ItemContainer85.Name = "ItemContainer85"
        Me.ItemContainer85.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnAlignLeft, Me.btnAlignCenter, Me.btnAlignRight})
        '
        'ItemContainer35
        '
        Me.ItemContainer35.Name = "ItemContainer35"
        Me.ItemContainer35.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem5, Me.ItemContainer85})
        '
        'ItemContainer33
        '
        Me.ItemContainer33.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer33.Name = "ItemContainer33"
        Me.ItemContainer33.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer34, Me.ItemContainer35})
        '
        'RibbonBar8
        '
        Me.RibbonBar8.AutoSize = True
        Me.RibbonBar8.DialogLauncherVisible = True
        Me.RibbonBar8.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar8.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem30, Me.ItemContainer7, Me.ItemContainer33})
        Me.RibbonBar8.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar8.Name = "RibbonBar8"
        Me.RibbonBar8.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar8.TabIndex = 5
        '
        'ButtonItem86
        '
        Me.ButtonItem86.Name = "ButtonItem86"
        '
        'LabelItem43
        '
        Me.LabelItem43.Name = "LabelItem43"
        '
        'txtWebViewAddress
        '
        Me.txtWebViewAddress.Name = "txtWebViewAddress"
        Me.txtWebViewAddress.TextBoxWidth = 180
        '
        'ItemContainer82
        '
        Me.ItemContainer82.Name = "ItemContainer82"
        Me.ItemContainer82.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem43, Me.txtWebViewAddress})
        '
        'chkWebViewRefreshPageLoad
        '
        Me.chkWebViewRefreshPageLoad.Name = "chkWebViewRefreshPageLoad"
        '
        'chkLocalWebViewFile
        '
        Me.chkLocalWebViewFile.Name = "chkLocalWebViewFile"
        '
        'ItemContainer81
        '
        Me.ItemContainer81.Name = "ItemContainer81"
        Me.ItemContainer81.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkWebViewRefreshPageLoad, Me.chkLocalWebViewFile})
        '
        'LabelItem44
        '
        Me.LabelItem44.Name = "LabelItem44"
        '
        'cboWebViewLabel
        '
        Me.cboWebViewLabel.ComboWidth = 130
        Me.cboWebViewLabel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWebViewLabel.Name = "cboWebViewLabel"
        '
        'ItemContainer83
        '
        Me.ItemContainer83.Name = "ItemContainer83"
        Me.ItemContainer83.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem44, Me.cboWebViewLabel})
        '
        'chkWebViewDisbaleUI
        '
        Me.chkWebViewDisbaleUI.Name = "chkWebViewDisbaleUI"
        '
        'ItemContainer80
        '
        Me.ItemContainer80.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer80.Name = "ItemContainer80"
        Me.ItemContainer80.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer82, Me.ItemContainer81, Me.ItemContainer83, Me.chkWebViewDisbaleUI})
        '
        'ItemContainer79
        '
        Me.ItemContainer79.Name = "ItemContainer79"
        Me.ItemContainer79.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer80})
        '
        'RibbonBar35
        '
        Me.RibbonBar35.AutoSize = True
        Me.RibbonBar35.DialogLauncherVisible = True
        Me.RibbonBar35.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar35.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem86, Me.ItemContainer79})
        Me.RibbonBar35.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar35.Name = "RibbonBar35"
        Me.RibbonBar35.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar35.TabIndex = 6
        Me.RibbonBar35.Visible = False
        '
        'ButtonItem38
        '
        Me.ButtonItem38.Name = "ButtonItem38"
        '
        'LabelItem13
        '
        Me.LabelItem13.Name = "LabelItem13"
        '
        'butFlags
        '
        Me.butFlags.Name = "butFlags"
        '
        'ItemContainer22
        '
        Me.ItemContainer22.Name = "ItemContainer22"
        Me.ItemContainer22.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem13, Me.butFlags})
        '
        'LabelItem17
        '
        Me.LabelItem17.Name = "LabelItem17"
        '
        'cboTransition
        '
        Me.cboTransition.ComboWidth = 110
        Me.cboTransition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTransition.Items.AddRange(New Object() {Me.ComboItem18, Me.ComboItem30, Me.ComboItem31, Me.ComboItem32, Me.ComboItem33})
        Me.cboTransition.Name = "cboTransition"
        '
        'ItemContainer29
        '
        Me.ItemContainer29.Name = "ItemContainer29"
        Me.ItemContainer29.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem17, Me.cboTransition})
        '
        'ButtonItem64
        '
        Me.ButtonItem64.Name = "ButtonItem64"
        '
        'ItemContainer5
        '
        Me.ItemContainer5.Name = "ItemContainer5"
        Me.ItemContainer5.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem64})
        '
        'ItemContainer21
        '
        Me.ItemContainer21.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer21.Name = "ItemContainer21"
        Me.ItemContainer21.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer22, Me.ItemContainer29, Me.ItemContainer5})
        '
        'RibbonBar13
        '
        Me.RibbonBar13.AutoSize = True
        Me.RibbonBar13.DialogLauncherVisible = True
        Me.RibbonBar13.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar13.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem38, Me.ItemContainer21})
        Me.RibbonBar13.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar13.Name = "RibbonBar13"
        Me.RibbonBar13.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar13.TabIndex = 7
        '
        'ButtonItem31
        '
        Me.ButtonItem31.Name = "ButtonItem31"
        '
        'btnPushActions
        '
        Me.btnPushActions.Name = "btnPushActions"
        '
        'ButtonItem60
        '
        Me.ButtonItem60.Name = "ButtonItem60"
        Me.ButtonItem60.Text = "Clear"
        '
        'ItemContainer94
        '
        Me.ItemContainer94.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer94.Name = "ItemContainer94"
        Me.ItemContainer94.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnPushActions, Me.ButtonItem60})
        '
        'btnReleaseActions
        '
        Me.btnReleaseActions.Name = "btnReleaseActions"
        '
        'ButtonItem88
        '
        Me.ButtonItem88.Name = "ButtonItem88"
        Me.ButtonItem88.Text = "Clear"
        '
        'ButtonItem89
        '
        Me.ButtonItem89.Name = "ButtonItem89"
        Me.ButtonItem89.Visible = False
        '
        'ItemContainer95
        '
        Me.ItemContainer95.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer95.Name = "ItemContainer95"
        Me.ItemContainer95.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnReleaseActions, Me.ButtonItem88, Me.ButtonItem89})
        '
        'btnGestureActions
        '
        Me.btnGestureActions.Name = "btnGestureActions"
        '
        'ButtonItem107
        '
        Me.ButtonItem107.Name = "ButtonItem107"
        Me.ButtonItem107.Text = "Clear"
        '
        'ItemContainer11
        '
        Me.ItemContainer11.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer11.Name = "ItemContainer11"
        Me.ItemContainer11.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnGestureActions, Me.ButtonItem107})
        '
        'LabelItem36
        '
        Me.LabelItem36.Name = "LabelItem36"
        '
        'butDependentFlag
        '
        Me.butDependentFlag.Name = "butDependentFlag"
        '
        'ItemContainer61
        '
        Me.ItemContainer61.Name = "ItemContainer61"
        Me.ItemContainer61.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem36, Me.butDependentFlag})
        '
        'LabelItem38
        '
        Me.LabelItem38.Name = "LabelItem38"
        '
        'cboDependentFlagValue
        '
        Me.cboDependentFlagValue.ComboWidth = 70
        Me.cboDependentFlagValue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDependentFlagValue.Items.AddRange(New Object() {Me.ComboItem26, Me.ComboItem27})
        Me.cboDependentFlagValue.Name = "cboDependentFlagValue"
        '
        'ItemContainer62
        '
        Me.ItemContainer62.Name = "ItemContainer62"
        Me.ItemContainer62.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem38, Me.cboDependentFlagValue})
        '
        'chkDisableButton
        '
        Me.chkDisableButton.Name = "chkDisableButton"
        '
        'ItemContainer63
        '
        Me.ItemContainer63.Name = "ItemContainer63"
        Me.ItemContainer63.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkDisableButton})
        '
        'LabelItem76
        '
        Me.LabelItem76.Name = "LabelItem76"
        Me.LabelItem76.Visible = False
        '
        'txtAutoAssignFilter
        '
        Me.txtAutoAssignFilter.Name = "txtAutoAssignFilter"
        Me.txtAutoAssignFilter.TextBoxWidth = 120
        Me.txtAutoAssignFilter.Visible = False
        '
        'ItemContainer12
        '
        Me.ItemContainer12.Name = "ItemContainer12"
        Me.ItemContainer12.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem76, Me.txtAutoAssignFilter})
        '
        'ItemContainer60
        '
        Me.ItemContainer60.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer60.Name = "ItemContainer60"
        Me.ItemContainer60.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer61, Me.ItemContainer62, Me.ItemContainer63, Me.ItemContainer12})
        '
        'LabelItem96
        '
        Me.LabelItem96.Name = "LabelItem96"
        Me.LabelItem96.Text = "Keyboard Character"
        '
        'txtKeyboardCharacter
        '
        Me.txtKeyboardCharacter.Name = "txtKeyboardCharacter"
        Me.txtKeyboardCharacter.TextBoxWidth = 40
        '
        'ButtonItem156
        '
        Me.ButtonItem156.Name = "ButtonItem156"
        Me.ButtonItem156.Visible = False
        '
        'ItemContainer170
        '
        Me.ItemContainer170.Name = "ItemContainer170"
        Me.ItemContainer170.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem96, Me.txtKeyboardCharacter, Me.ButtonItem156})
        '
        'ButtonItem157
        '
        Me.ButtonItem157.Name = "ButtonItem157"
        Me.ButtonItem157.Visible = False
        '
        'ItemContainer169
        '
        Me.ItemContainer169.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer169.Name = "ItemContainer169"
        Me.ItemContainer169.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer170, Me.ButtonItem157})
        '
        'RibbonBar9
        '
        Me.RibbonBar9.AutoSize = True
        Me.RibbonBar9.DialogLauncherVisible = True
        Me.RibbonBar9.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar9.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem31, Me.ItemContainer94, Me.ItemContainer95, Me.ItemContainer11, Me.ItemContainer60, Me.ItemContainer169})
        Me.RibbonBar9.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar9.Name = "RibbonBar9"
        Me.RibbonBar9.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar9.TabIndex = 8
        '
        'ButtonItem19
        '
        Me.ButtonItem19.Name = "ButtonItem19"
        '
        'ButtonItem102
        '
        Me.ButtonItem102.Name = "ButtonItem102"
        '
        'ButtonItem122
        '
        Me.ButtonItem122.Name = "ButtonItem122"
        '
        'ButtonItem155
        '
        Me.ButtonItem155.Name = "ButtonItem155"
        Me.ButtonItem155.Text = "Clear All Highlights"
        '
        'ButtonItem39
        '
        Me.ButtonItem39.AutoExpandOnClick = True
        Me.ButtonItem39.Name = "ButtonItem39"
        Me.ButtonItem39.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem19, Me.ButtonItem102, Me.ButtonItem122, Me.ButtonItem155})
        '
        'btnShowSelectedState
        '
        Me.btnShowSelectedState.Name = "btnShowSelectedState"
        '
        'LabelItem14
        '
        Me.LabelItem14.Name = "LabelItem14"
        '
        'butFlagSelected
        '
        Me.butFlagSelected.Name = "butFlagSelected"
        '
        'LabelItem15
        '
        Me.LabelItem15.Name = "LabelItem15"
        '
        'txtSelectedTextLabel
        '
        Me.txtSelectedTextLabel.Name = "txtSelectedTextLabel"
        Me.txtSelectedTextLabel.TextBoxWidth = 120
        '
        'ItemContainer24
        '
        Me.ItemContainer24.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer24.Name = "ItemContainer24"
        Me.ItemContainer24.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem14, Me.butFlagSelected, Me.LabelItem15, Me.txtSelectedTextLabel})
        '
        'colHighlightColor
        '
        Me.colHighlightColor.Name = "colHighlightColor"
        '
        'chkPushHighlight
        '
        Me.chkPushHighlight.Name = "chkPushHighlight"
        '
        'chkDisableDarken
        '
        Me.chkDisableDarken.Name = "chkDisableDarken"
        '
        'ItemContainer41
        '
        Me.ItemContainer41.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer41.Name = "ItemContainer41"
        Me.ItemContainer41.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkPushHighlight, Me.chkDisableDarken})
        '
        'ItemContainer25
        '
        Me.ItemContainer25.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer25.Name = "ItemContainer25"
        Me.ItemContainer25.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.colHighlightColor, Me.ItemContainer41})
        '
        'ItemContainer23
        '
        Me.ItemContainer23.Name = "ItemContainer23"
        Me.ItemContainer23.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer24, Me.ItemContainer25})
        '
        'RibbonBar14
        '
        Me.RibbonBar14.AutoSize = True
        Me.RibbonBar14.DialogLauncherVisible = True
        Me.RibbonBar14.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar14.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem39, Me.btnShowSelectedState, Me.ItemContainer23})
        Me.RibbonBar14.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar14.Name = "RibbonBar14"
        Me.RibbonBar14.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar14.TabIndex = 9
        '
        'ButtonItem37
        '
        Me.ButtonItem37.Name = "ButtonItem37"
        '
        'chkKeyClickSupress
        '
        Me.chkKeyClickSupress.Name = "chkKeyClickSupress"
        '
        'ItemContainer73
        '
        Me.ItemContainer73.Name = "ItemContainer73"
        Me.ItemContainer73.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkKeyClickSupress})
        '
        'ItemContainer74
        '
        Me.ItemContainer74.Name = "ItemContainer74"
        '
        'ItemContainer72
        '
        Me.ItemContainer72.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer72.Name = "ItemContainer72"
        Me.ItemContainer72.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer73, Me.ItemContainer74})
        '
        'RibbonBar33
        '
        Me.RibbonBar33.AutoSize = True
        Me.RibbonBar33.DialogLauncherVisible = True
        Me.RibbonBar33.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar33.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem37, Me.ItemContainer72})
        Me.RibbonBar33.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar33.Name = "RibbonBar33"
        Me.RibbonBar33.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar33.TabIndex = 10
        '
        'ButtonItem45
        '
        Me.ButtonItem45.Name = "ButtonItem45"
        '
        'chkCrestron
        '
        Me.chkCrestron.Name = "chkCrestron"
        '
        'LabelItem16
        '
        Me.LabelItem16.Name = "LabelItem16"
        '
        'cboCrestronProcessor
        '
        Me.cboCrestronProcessor.ComboWidth = 130
        Me.cboCrestronProcessor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCrestronProcessor.Name = "cboCrestronProcessor"
        '
        'ItemContainer28
        '
        Me.ItemContainer28.Name = "ItemContainer28"
        Me.ItemContainer28.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem16, Me.cboCrestronProcessor})
        '
        'chkCrestronRequestFeedback
        '
        Me.chkCrestronRequestFeedback.Name = "chkCrestronRequestFeedback"
        '
        'chkCrestronButtonHold
        '
        Me.chkCrestronButtonHold.Name = "chkCrestronButtonHold"
        '
        'ItemContainer27
        '
        Me.ItemContainer27.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer27.Name = "ItemContainer27"
        Me.ItemContainer27.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkCrestron, Me.ItemContainer28, Me.chkCrestronRequestFeedback, Me.chkCrestronButtonHold})
        '
        'LabelItem10
        '
        Me.LabelItem10.Name = "LabelItem10"
        '
        'numCrestronJoin
        '
        Me.numCrestronJoin.Location = New System.Drawing.Point(0, 0)
        Me.numCrestronJoin.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numCrestronJoin.Name = "numCrestronJoin"
        Me.numCrestronJoin.Size = New System.Drawing.Size(70, 20)
        Me.numCrestronJoin.TabIndex = 0
        '
        'ControlContainerItem2
        '
        Me.ControlContainerItem2.Control = Me.numCrestronJoin
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        '
        'btnClickEditCrestronJoin
        '
        Me.btnClickEditCrestronJoin.Name = "btnClickEditCrestronJoin"
        Me.btnClickEditCrestronJoin.Text = "Click Edit"
        '
        'ItemContainer17
        '
        Me.ItemContainer17.Name = "ItemContainer17"
        Me.ItemContainer17.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem10, Me.ControlContainerItem2, Me.btnClickEditCrestronJoin})
        '
        'LabelItem32
        '
        Me.LabelItem32.Name = "LabelItem32"
        '
        'numCestronSerialJoin
        '
        Me.numCestronSerialJoin.Location = New System.Drawing.Point(0, 0)
        Me.numCestronSerialJoin.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numCestronSerialJoin.Name = "numCestronSerialJoin"
        Me.numCestronSerialJoin.Size = New System.Drawing.Size(70, 20)
        Me.numCestronSerialJoin.TabIndex = 0
        '
        'ControlContainerItem3
        '
        Me.ControlContainerItem3.Control = Me.numCestronSerialJoin
        Me.ControlContainerItem3.Name = "ControlContainerItem3"
        '
        'ItemContainer65
        '
        Me.ItemContainer65.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer65.Name = "ItemContainer65"
        Me.ItemContainer65.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer17, Me.LabelItem32, Me.ControlContainerItem3})
        '
        'ItemContainer47
        '
        Me.ItemContainer47.Name = "ItemContainer47"
        Me.ItemContainer47.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer27, Me.ItemContainer65})
        '
        'RibbonBar15
        '
        Me.RibbonBar15.AutoSize = True
        Me.RibbonBar15.DialogLauncherVisible = True
        Me.RibbonBar15.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar15.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem45, Me.ItemContainer47})
        Me.RibbonBar15.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar15.Name = "RibbonBar15"
        Me.RibbonBar15.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar15.TabIndex = 11
        Me.RibbonBar15.Visible = False
        '
        'ButtonItem48
        '
        Me.ButtonItem48.Name = "ButtonItem48"
        '
        'chkLutron
        '
        Me.chkLutron.Name = "chkLutron"
        '
        'LabelItem21
        '
        Me.LabelItem21.Name = "LabelItem21"
        '
        'cboLutronProcessor
        '
        Me.cboLutronProcessor.ComboWidth = 130
        Me.cboLutronProcessor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLutronProcessor.Name = "cboLutronProcessor"
        '
        'ItemContainer36
        '
        Me.ItemContainer36.Name = "ItemContainer36"
        Me.ItemContainer36.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem21, Me.cboLutronProcessor})
        '
        'LabelItem22
        '
        Me.LabelItem22.Name = "LabelItem22"
        '
        'txtLutronAddress
        '
        Me.txtLutronAddress.Name = "txtLutronAddress"
        Me.txtLutronAddress.TextBoxWidth = 80
        '
        'ItemContainer37
        '
        Me.ItemContainer37.Name = "ItemContainer37"
        Me.ItemContainer37.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem22, Me.txtLutronAddress})
        '
        'ItemContainer30
        '
        Me.ItemContainer30.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer30.Name = "ItemContainer30"
        Me.ItemContainer30.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkLutron, Me.ItemContainer36, Me.ItemContainer37})
        '
        'lblLutronButton
        '
        Me.lblLutronButton.Name = "lblLutronButton"
        '
        'numLutronButton
        '
        Me.numLutronButton.Location = New System.Drawing.Point(0, 0)
        Me.numLutronButton.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numLutronButton.Name = "numLutronButton"
        Me.numLutronButton.Size = New System.Drawing.Size(70, 20)
        Me.numLutronButton.TabIndex = 0
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.Control = Me.numLutronButton
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'ItemContainer46
        '
        Me.ItemContainer46.Name = "ItemContainer46"
        Me.ItemContainer46.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer30, Me.lblLutronButton, Me.ControlContainerItem1})
        '
        'RibbonBar21
        '
        Me.RibbonBar21.AutoSize = True
        Me.RibbonBar21.DialogLauncherVisible = True
        Me.RibbonBar21.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar21.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem48, Me.ItemContainer46})
        Me.RibbonBar21.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar21.Name = "RibbonBar21"
        Me.RibbonBar21.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar21.TabIndex = 12
        Me.RibbonBar21.Visible = False
        '
        'ButtonItem79
        '
        Me.ButtonItem79.Name = "ButtonItem79"
        '
        'chkRako
        '
        Me.chkRako.Name = "chkRako"
        '
        'LabelItem37
        '
        Me.LabelItem37.Name = "LabelItem37"
        '
        'cboRakoProcessor
        '
        Me.cboRakoProcessor.ComboWidth = 130
        Me.cboRakoProcessor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRakoProcessor.Name = "cboRakoProcessor"
        '
        'ItemContainer69
        '
        Me.ItemContainer69.Name = "ItemContainer69"
        Me.ItemContainer69.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem37, Me.cboRakoProcessor})
        '
        'cboRakoButtonType
        '
        Me.cboRakoButtonType.ComboWidth = 120
        Me.cboRakoButtonType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRakoButtonType.Items.AddRange(New Object() {Me.ComboItem39, Me.ComboItem40, Me.ComboItem41, Me.ComboItem42})
        Me.cboRakoButtonType.Name = "cboRakoButtonType"
        '
        'ItemContainer68
        '
        Me.ItemContainer68.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer68.Name = "ItemContainer68"
        Me.ItemContainer68.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkRako, Me.ItemContainer69, Me.cboRakoButtonType})
        '
        'LabelItem39
        '
        Me.LabelItem39.Name = "LabelItem39"
        '
        'numRakoRoom
        '
        Me.numRakoRoom.Location = New System.Drawing.Point(0, 0)
        Me.numRakoRoom.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numRakoRoom.Name = "numRakoRoom"
        Me.numRakoRoom.Size = New System.Drawing.Size(70, 20)
        Me.numRakoRoom.TabIndex = 0
        '
        'ControlContainerItem8
        '
        Me.ControlContainerItem8.Control = Me.numRakoRoom
        Me.ControlContainerItem8.Name = "ControlContainerItem8"
        '
        'lblRakoSceneChannel
        '
        Me.lblRakoSceneChannel.Name = "lblRakoSceneChannel"
        '
        'numRakoSceneChannel
        '
        Me.numRakoSceneChannel.Location = New System.Drawing.Point(0, 0)
        Me.numRakoSceneChannel.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numRakoSceneChannel.Name = "numRakoSceneChannel"
        Me.numRakoSceneChannel.Size = New System.Drawing.Size(70, 20)
        Me.numRakoSceneChannel.TabIndex = 0
        '
        'ControlContainerItem7
        '
        Me.ControlContainerItem7.Control = Me.numRakoSceneChannel
        Me.ControlContainerItem7.Name = "ControlContainerItem7"
        '
        'ItemContainer70
        '
        Me.ItemContainer70.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer70.Name = "ItemContainer70"
        Me.ItemContainer70.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem39, Me.ControlContainerItem8, Me.lblRakoSceneChannel, Me.ControlContainerItem7})
        '
        'ItemContainer67
        '
        Me.ItemContainer67.Name = "ItemContainer67"
        Me.ItemContainer67.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer68, Me.ItemContainer70})
        '
        'RibbonBar29
        '
        Me.RibbonBar29.AutoSize = True
        Me.RibbonBar29.DialogLauncherVisible = True
        Me.RibbonBar29.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar29.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem79, Me.ItemContainer67})
        Me.RibbonBar29.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar29.Name = "RibbonBar29"
        Me.RibbonBar29.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar29.TabIndex = 13
        Me.RibbonBar29.Visible = False
        '
        'ButtonItem84
        '
        Me.ButtonItem84.Name = "ButtonItem84"
        Me.ButtonItem84.Text = "Magic Eye"
        '
        'chkMarineMagicEye
        '
        Me.chkMarineMagicEye.Name = "chkMarineMagicEye"
        Me.chkMarineMagicEye.Text = "Magic Eye Link"
        '
        'LabelItem40
        '
        Me.LabelItem40.Name = "LabelItem40"
        Me.LabelItem40.Text = "Processor"
        '
        'cboMagicEyeProcessor
        '
        Me.cboMagicEyeProcessor.ComboWidth = 130
        Me.cboMagicEyeProcessor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMagicEyeProcessor.Items.AddRange(New Object() {Me.ComboItem43, Me.ComboItem44, Me.ComboItem45, Me.ComboItem46})
        Me.cboMagicEyeProcessor.Name = "cboMagicEyeProcessor"
        '
        'ItemContainer77
        '
        Me.ItemContainer77.Name = "ItemContainer77"
        Me.ItemContainer77.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem40, Me.cboMagicEyeProcessor})
        '
        'ComboItem47
        '
        Me.ComboItem47.Text = "Normal"
        '
        'ComboItem48
        '
        Me.ComboItem48.Text = "Scene Save"
        '
        'cboMarineMagicEyeButtonType
        '
        Me.cboMarineMagicEyeButtonType.ComboWidth = 130
        Me.cboMarineMagicEyeButtonType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMarineMagicEyeButtonType.Items.AddRange(New Object() {Me.ComboItem47, Me.ComboItem48})
        Me.cboMarineMagicEyeButtonType.Name = "cboMarineMagicEyeButtonType"
        '
        'ItemContainer76
        '
        Me.ItemContainer76.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer76.Name = "ItemContainer76"
        Me.ItemContainer76.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkMarineMagicEye, Me.ItemContainer77, Me.cboMarineMagicEyeButtonType})
        '
        'LabelItem41
        '
        Me.LabelItem41.Name = "LabelItem41"
        '
        'numMagicEye
        '
        Me.numMagicEye.Location = New System.Drawing.Point(0, 0)
        Me.numMagicEye.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numMagicEye.Name = "numMagicEye"
        Me.numMagicEye.Size = New System.Drawing.Size(70, 20)
        Me.numMagicEye.TabIndex = 0
        '
        'ControlContainerItem9
        '
        Me.ControlContainerItem9.Control = Me.numMagicEye
        Me.ControlContainerItem9.Name = "ControlContainerItem9"
        '
        'LabelItem42
        '
        Me.LabelItem42.Name = "LabelItem42"
        Me.LabelItem42.Text = "Channels"
        '
        'txtMarineMagicEyeChannels
        '
        Me.txtMarineMagicEyeChannels.Name = "txtMarineMagicEyeChannels"
        Me.txtMarineMagicEyeChannels.TextBoxWidth = 80
        '
        'ItemContainer78
        '
        Me.ItemContainer78.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer78.Name = "ItemContainer78"
        Me.ItemContainer78.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem41, Me.ControlContainerItem9, Me.LabelItem42, Me.txtMarineMagicEyeChannels})
        '
        'ItemContainer75
        '
        Me.ItemContainer75.Name = "ItemContainer75"
        Me.ItemContainer75.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer76, Me.ItemContainer78})
        '
        'RibbonBar34
        '
        Me.RibbonBar34.AutoSize = True
        Me.RibbonBar34.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar34.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem84, Me.ItemContainer75})
        Me.RibbonBar34.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar34.Name = "RibbonBar34"
        Me.RibbonBar34.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar34.TabIndex = 14
        Me.RibbonBar34.Text = "Magic Eye"
        Me.RibbonBar34.Visible = False
        '
        'ButtonItem58
        '
        Me.ButtonItem58.Name = "ButtonItem58"
        '
        'chkLegoolus
        '
        Me.chkLegoolus.Name = "chkLegoolus"
        '
        'LabelItem46
        '
        Me.LabelItem46.Name = "LabelItem46"
        '
        'cboLegoolusProcessor
        '
        Me.cboLegoolusProcessor.ComboWidth = 130
        Me.cboLegoolusProcessor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLegoolusProcessor.Items.AddRange(New Object() {Me.ComboItem49, Me.ComboItem50})
        Me.cboLegoolusProcessor.Name = "cboLegoolusProcessor"
        '
        'ItemContainer92
        '
        Me.ItemContainer92.Name = "ItemContainer92"
        Me.ItemContainer92.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem46, Me.cboLegoolusProcessor})
        '
        'LabelItem47
        '
        Me.LabelItem47.Name = "LabelItem47"
        '
        'numLegoolus
        '
        Me.numLegoolus.Location = New System.Drawing.Point(0, 0)
        Me.numLegoolus.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numLegoolus.Name = "numLegoolus"
        Me.numLegoolus.Size = New System.Drawing.Size(70, 20)
        Me.numLegoolus.TabIndex = 0
        '
        'ControlContainerItem10
        '
        Me.ControlContainerItem10.Control = Me.numLegoolus
        Me.ControlContainerItem10.Name = "ControlContainerItem10"
        '
        'ItemContainer93
        '
        Me.ItemContainer93.Name = "ItemContainer93"
        Me.ItemContainer93.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem47, Me.ControlContainerItem10})
        '
        'ItemContainer91
        '
        Me.ItemContainer91.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer91.Name = "ItemContainer91"
        Me.ItemContainer91.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkLegoolus, Me.ItemContainer92, Me.ItemContainer93})
        '
        'ItemContainer90
        '
        Me.ItemContainer90.Name = "ItemContainer90"
        Me.ItemContainer90.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer91})
        '
        'RibbonBar37
        '
        Me.RibbonBar37.AutoSize = True
        Me.RibbonBar37.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar37.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem58, Me.ItemContainer90})
        Me.RibbonBar37.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar37.Name = "RibbonBar37"
        Me.RibbonBar37.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar37.TabIndex = 15
        Me.RibbonBar37.Visible = False
        '
        'ButtonItem90
        '
        Me.ButtonItem90.Name = "ButtonItem90"
        '
        'chkNuvo
        '
        Me.chkNuvo.Name = "chkNuvo"
        '
        'LabelItem48
        '
        Me.LabelItem48.Name = "LabelItem48"
        '
        'cboNuvoDevice
        '
        Me.cboNuvoDevice.ComboWidth = 130
        Me.cboNuvoDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNuvoDevice.Name = "cboNuvoDevice"
        '
        'ItemContainer98
        '
        Me.ItemContainer98.Name = "ItemContainer98"
        Me.ItemContainer98.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem48, Me.cboNuvoDevice})
        '
        'LabelItem50
        '
        Me.LabelItem50.Name = "LabelItem50"
        '
        'cboNuvoCommand
        '
        Me.cboNuvoCommand.ComboWidth = 130
        Me.cboNuvoCommand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNuvoCommand.Name = "cboNuvoCommand"
        '
        'ItemContainer99
        '
        Me.ItemContainer99.Name = "ItemContainer99"
        Me.ItemContainer99.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem50, Me.cboNuvoCommand})
        '
        'ItemContainer97
        '
        Me.ItemContainer97.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer97.Name = "ItemContainer97"
        Me.ItemContainer97.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkNuvo, Me.ItemContainer98, Me.ItemContainer99})
        '
        'LabelItem49
        '
        Me.LabelItem49.Name = "LabelItem49"
        '
        'numNuvoZone
        '
        Me.numNuvoZone.Location = New System.Drawing.Point(0, 0)
        Me.numNuvoZone.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numNuvoZone.Name = "numNuvoZone"
        Me.numNuvoZone.Size = New System.Drawing.Size(70, 20)
        Me.numNuvoZone.TabIndex = 0
        '
        'ControlContainerItem24
        '
        Me.ControlContainerItem24.Control = Me.numNuvoZone
        Me.ControlContainerItem24.Name = "ControlContainerItem24"
        '
        'LabelItem51
        '
        Me.LabelItem51.Name = "LabelItem51"
        '
        'numNuvoSource
        '
        Me.numNuvoSource.Location = New System.Drawing.Point(0, 0)
        Me.numNuvoSource.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numNuvoSource.Name = "numNuvoSource"
        Me.numNuvoSource.Size = New System.Drawing.Size(70, 20)
        Me.numNuvoSource.TabIndex = 0
        '
        'ControlContainerItem25
        '
        Me.ControlContainerItem25.Control = Me.numNuvoSource
        Me.ControlContainerItem25.Name = "ControlContainerItem25"
        '
        'ItemContainer96
        '
        Me.ItemContainer96.Name = "ItemContainer96"
        Me.ItemContainer96.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer97, Me.LabelItem49, Me.ControlContainerItem24, Me.LabelItem51, Me.ControlContainerItem25})
        '
        'RibbonBar38
        '
        Me.RibbonBar38.AutoSize = True
        Me.RibbonBar38.DialogLauncherVisible = True
        Me.RibbonBar38.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar38.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem90, Me.ItemContainer96})
        Me.RibbonBar38.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar38.Name = "RibbonBar38"
        Me.RibbonBar38.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar38.TabIndex = 16
        Me.RibbonBar38.Visible = False
        '
        'ButtonItem91
        '
        Me.ButtonItem91.Name = "ButtonItem91"
        '
        'chkOpus
        '
        Me.chkOpus.Name = "chkOpus"
        '
        'LabelItem53
        '
        Me.LabelItem53.Name = "LabelItem53"
        '
        'cboOpusDevice
        '
        Me.cboOpusDevice.ComboWidth = 130
        Me.cboOpusDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOpusDevice.Name = "cboOpusDevice"
        '
        'ItemContainer102
        '
        Me.ItemContainer102.Name = "ItemContainer102"
        Me.ItemContainer102.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem53, Me.cboOpusDevice})
        '
        'LabelItem54
        '
        Me.LabelItem54.Name = "LabelItem54"
        '
        'cboOpusItem
        '
        Me.cboOpusItem.ComboWidth = 130
        Me.cboOpusItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOpusItem.Name = "cboOpusItem"
        '
        'cboOpusGaugeItem
        '
        Me.cboOpusGaugeItem.ComboWidth = 130
        Me.cboOpusGaugeItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOpusGaugeItem.Name = "cboOpusGaugeItem"
        Me.cboOpusGaugeItem.Visible = False
        '
        'ItemContainer103
        '
        Me.ItemContainer103.Name = "ItemContainer103"
        Me.ItemContainer103.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem54, Me.cboOpusItem, Me.cboOpusGaugeItem})
        '
        'ItemContainer101
        '
        Me.ItemContainer101.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer101.Name = "ItemContainer101"
        Me.ItemContainer101.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkOpus, Me.ItemContainer102, Me.ItemContainer103})
        '
        'LabelItem52
        '
        Me.LabelItem52.Name = "LabelItem52"
        '
        'numOpusMCU
        '
        Me.numOpusMCU.Location = New System.Drawing.Point(0, 0)
        Me.numOpusMCU.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numOpusMCU.Name = "numOpusMCU"
        Me.numOpusMCU.Size = New System.Drawing.Size(70, 20)
        Me.numOpusMCU.TabIndex = 0
        '
        'ControlContainerItem26
        '
        Me.ControlContainerItem26.Control = Me.numOpusMCU
        Me.ControlContainerItem26.Name = "ControlContainerItem26"
        '
        'LabelItem55
        '
        Me.LabelItem55.Name = "LabelItem55"
        '
        'numOpusZone
        '
        Me.numOpusZone.Location = New System.Drawing.Point(0, 0)
        Me.numOpusZone.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numOpusZone.Name = "numOpusZone"
        Me.numOpusZone.Size = New System.Drawing.Size(70, 20)
        Me.numOpusZone.TabIndex = 0
        '
        'ControlContainerItem27
        '
        Me.ControlContainerItem27.Control = Me.numOpusZone
        Me.ControlContainerItem27.Name = "ControlContainerItem27"
        '
        'LabelItem57
        '
        Me.LabelItem57.Name = "LabelItem57"
        Me.LabelItem57.Visible = False
        '
        'cboOpusTransmitDevice
        '
        Me.cboOpusTransmitDevice.ComboWidth = 130
        Me.cboOpusTransmitDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOpusTransmitDevice.Name = "cboOpusTransmitDevice"
        Me.cboOpusTransmitDevice.Visible = False
        '
        'LabelItem56
        '
        Me.LabelItem56.Name = "LabelItem56"
        Me.LabelItem56.Visible = False
        '
        'numOpusMaxVolume
        '
        Me.numOpusMaxVolume.Location = New System.Drawing.Point(0, 0)
        Me.numOpusMaxVolume.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numOpusMaxVolume.Name = "numOpusMaxVolume"
        Me.numOpusMaxVolume.Size = New System.Drawing.Size(70, 20)
        Me.numOpusMaxVolume.TabIndex = 0
        '
        'ControlContainerItem28
        '
        Me.ControlContainerItem28.Control = Me.numOpusMaxVolume
        Me.ControlContainerItem28.Name = "ControlContainerItem28"
        '
        'ItemContainer100
        '
        Me.ItemContainer100.Name = "ItemContainer100"
        Me.ItemContainer100.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer101, Me.LabelItem52, Me.ControlContainerItem26, Me.LabelItem55, Me.ControlContainerItem27, Me.LabelItem57, Me.cboOpusTransmitDevice, Me.LabelItem56, Me.ControlContainerItem28})
        '
        'RibbonBar39
        '
        Me.RibbonBar39.AutoSize = True
        Me.RibbonBar39.DialogLauncherVisible = True
        Me.RibbonBar39.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar39.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem91, Me.ItemContainer100})
        Me.RibbonBar39.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar39.Name = "RibbonBar39"
        Me.RibbonBar39.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar39.TabIndex = 17
        Me.RibbonBar39.Visible = False
        '
        'ButtonItem92
        '
        Me.ButtonItem92.Name = "ButtonItem92"
        '
        'chkSystemlineController
        '
        Me.chkSystemlineController.Name = "chkSystemlineController"
        '
        'LabelItem59
        '
        Me.LabelItem59.Name = "LabelItem59"
        '
        'cboSystemlineDevice
        '
        Me.cboSystemlineDevice.ComboWidth = 130
        Me.cboSystemlineDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemlineDevice.Name = "cboSystemlineDevice"
        '
        'ItemContainer106
        '
        Me.ItemContainer106.Name = "ItemContainer106"
        Me.ItemContainer106.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem59, Me.cboSystemlineDevice})
        '
        'LabelItem64
        '
        Me.LabelItem64.Name = "LabelItem64"
        '
        'ComboItem61
        '
        Me.ComboItem61.Text = "Source Select"
        '
        'ComboItem62
        '
        Me.ComboItem62.Text = "Local Source"
        '
        'ComboItem63
        '
        Me.ComboItem63.Text = "Function 2"
        '
        'cboSystemlineFunction
        '
        Me.cboSystemlineFunction.ComboWidth = 130
        Me.cboSystemlineFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemlineFunction.Items.AddRange(New Object() {Me.ComboItem61, Me.ComboItem62, Me.ComboItem63})
        Me.cboSystemlineFunction.Name = "cboSystemlineFunction"
        '
        'ItemContainer107
        '
        Me.ItemContainer107.Name = "ItemContainer107"
        Me.ItemContainer107.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem64, Me.cboSystemlineFunction})
        '
        'LabelItem61
        '
        Me.LabelItem61.Name = "LabelItem61"
        '
        'numSystemlineSource
        '
        Me.numSystemlineSource.Location = New System.Drawing.Point(0, 0)
        Me.numSystemlineSource.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numSystemlineSource.Name = "numSystemlineSource"
        Me.numSystemlineSource.Size = New System.Drawing.Size(70, 20)
        Me.numSystemlineSource.TabIndex = 0
        '
        'ControlContainerItem29
        '
        Me.ControlContainerItem29.Control = Me.numSystemlineSource
        Me.ControlContainerItem29.Name = "ControlContainerItem29"
        '
        'numSystemlineZone
        '
        Me.numSystemlineZone.Location = New System.Drawing.Point(0, 0)
        Me.numSystemlineZone.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numSystemlineZone.Name = "numSystemlineZone"
        Me.numSystemlineZone.Size = New System.Drawing.Size(70, 20)
        Me.numSystemlineZone.TabIndex = 0
        '
        'ControlContainerItem30
        '
        Me.ControlContainerItem30.Control = Me.numSystemlineZone
        Me.ControlContainerItem30.Name = "ControlContainerItem30"
        '
        'ItemContainer108
        '
        Me.ItemContainer108.Name = "ItemContainer108"
        Me.ItemContainer108.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem61, Me.ControlContainerItem29, Me.ControlContainerItem30})
        '
        'ItemContainer105
        '
        Me.ItemContainer105.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer105.Name = "ItemContainer105"
        Me.ItemContainer105.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkSystemlineController, Me.ItemContainer106, Me.ItemContainer107, Me.ItemContainer108})
        '
        'ItemContainer104
        '
        Me.ItemContainer104.Name = "ItemContainer104"
        Me.ItemContainer104.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer105})
        '
        'RibbonBar40
        '
        Me.RibbonBar40.AutoSize = True
        Me.RibbonBar40.DialogLauncherVisible = True
        Me.RibbonBar40.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar40.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem92, Me.ItemContainer104})
        Me.RibbonBar40.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar40.Name = "RibbonBar40"
        Me.RibbonBar40.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar40.TabIndex = 18
        Me.RibbonBar40.Visible = False
        '
        'ButtonItem93
        '
        Me.ButtonItem93.Name = "ButtonItem93"
        '
        'chkSystemlineMusicServer
        '
        Me.chkSystemlineMusicServer.Name = "chkSystemlineMusicServer"
        '
        'LabelItem58
        '
        Me.LabelItem58.Name = "LabelItem58"
        '
        'cboSystemlineMusicServerDevice
        '
        Me.cboSystemlineMusicServerDevice.ComboWidth = 130
        Me.cboSystemlineMusicServerDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemlineMusicServerDevice.Name = "cboSystemlineMusicServerDevice"
        '
        'ItemContainer111
        '
        Me.ItemContainer111.Name = "ItemContainer111"
        Me.ItemContainer111.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem58, Me.cboSystemlineMusicServerDevice})
        '
        'LabelItem63
        '
        Me.LabelItem63.Name = "LabelItem63"
        '
        'numSystemlineMusicServerZone
        '
        Me.numSystemlineMusicServerZone.Location = New System.Drawing.Point(0, 0)
        Me.numSystemlineMusicServerZone.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.numSystemlineMusicServerZone.Name = "numSystemlineMusicServerZone"
        Me.numSystemlineMusicServerZone.Size = New System.Drawing.Size(70, 20)
        Me.numSystemlineMusicServerZone.TabIndex = 0
        '
        'ControlContainerItem31
        '
        Me.ControlContainerItem31.Control = Me.numSystemlineMusicServerZone
        Me.ControlContainerItem31.Name = "ControlContainerItem31"
        '
        'ItemContainer112
        '
        Me.ItemContainer112.Name = "ItemContainer112"
        Me.ItemContainer112.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem63, Me.ControlContainerItem31})
        '
        'ItemContainer110
        '
        Me.ItemContainer110.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer110.Name = "ItemContainer110"
        Me.ItemContainer110.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkSystemlineMusicServer, Me.ItemContainer111, Me.ItemContainer112})
        '
        'LabelItem62
        '
        Me.LabelItem62.Name = "LabelItem62"
        '
        'ComboItem56
        '
        Me.ComboItem56.Text = "Line Number"
        '
        'ComboItem57
        '
        Me.ComboItem57.Text = "Function 1"
        '
        'ComboItem58
        '
        Me.ComboItem58.Text = "Function 2"
        '
        'ComboItem59
        '
        Me.ComboItem59.Text = "Function 3"
        '
        'ComboItem60
        '
        Me.ComboItem60.Text = "Function 4"
        '
        'ComboItem64
        '
        Me.ComboItem64.Text = "Function 5"
        '
        'ComboItem65
        '
        Me.ComboItem65.Text = "Function 6"
        '
        'ComboItem66
        '
        Me.ComboItem66.Text = "Function 7"
        '
        'ComboItem67
        '
        Me.ComboItem67.Text = "Function 8"
        '
        'ComboItem68
        '
        Me.ComboItem68.Text = "Function 9"
        '
        'ComboItem69
        '
        Me.ComboItem69.Text = "Function 10"
        '
        'ComboItem70
        '
        Me.ComboItem70.Text = "Function 11"
        '
        'ComboItem71
        '
        Me.ComboItem71.Text = "Function 12"
        '
        'cboSystemlineMusicServerFunction
        '
        Me.cboSystemlineMusicServerFunction.ComboWidth = 130
        Me.cboSystemlineMusicServerFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemlineMusicServerFunction.Items.AddRange(New Object() {Me.ComboItem56, Me.ComboItem57, Me.ComboItem58, Me.ComboItem59, Me.ComboItem60, Me.ComboItem64, Me.ComboItem65, Me.ComboItem66, Me.ComboItem67, Me.ComboItem68, Me.ComboItem69, Me.ComboItem70, Me.ComboItem71})
        Me.cboSystemlineMusicServerFunction.Name = "cboSystemlineMusicServerFunction"
        '
        'LabelItem60
        '
        Me.LabelItem60.Name = "LabelItem60"
        '
        'numSystemlineMusicServerLineNumber
        '
        Me.numSystemlineMusicServerLineNumber.Location = New System.Drawing.Point(0, 0)
        Me.numSystemlineMusicServerLineNumber.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numSystemlineMusicServerLineNumber.Name = "numSystemlineMusicServerLineNumber"
        Me.numSystemlineMusicServerLineNumber.Size = New System.Drawing.Size(70, 20)
        Me.numSystemlineMusicServerLineNumber.TabIndex = 0
        '
        'ControlContainerItem32
        '
        Me.ControlContainerItem32.Control = Me.numSystemlineMusicServerLineNumber
        Me.ControlContainerItem32.Name = "ControlContainerItem32"
        '
        'ItemContainer113
        '
        Me.ItemContainer113.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer113.Name = "ItemContainer113"
        Me.ItemContainer113.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem62, Me.cboSystemlineMusicServerFunction, Me.LabelItem60, Me.ControlContainerItem32})
        '
        'ItemContainer109
        '
        Me.ItemContainer109.Name = "ItemContainer109"
        Me.ItemContainer109.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer110, Me.ItemContainer113})
        '
        'RibbonBar41
        '
        Me.RibbonBar41.AutoSize = True
        Me.RibbonBar41.DialogLauncherVisible = True
        Me.RibbonBar41.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar41.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem93, Me.ItemContainer109})
        Me.RibbonBar41.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar41.Name = "RibbonBar41"
        Me.RibbonBar41.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar41.TabIndex = 19
        Me.RibbonBar41.Visible = False
        '
        'ButtonItem104
        '
        Me.ButtonItem104.Name = "ButtonItem104"
        '
        'chkLegrand
        '
        Me.chkLegrand.Name = "chkLegrand"
        '
        'LabelItem68
        '
        Me.LabelItem68.Name = "LabelItem68"
        '
        'cboLegrandDevice
        '
        Me.cboLegrandDevice.ComboWidth = 130
        Me.cboLegrandDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLegrandDevice.Items.AddRange(New Object() {Me.ComboItem78, Me.ComboItem79, Me.ComboItem80, Me.ComboItem81, Me.ComboItem82, Me.ComboItem83, Me.ComboItem84, Me.ComboItem85, Me.ComboItem86, Me.ComboItem87, Me.ComboItem88, Me.ComboItem89, Me.ComboItem90})
        Me.cboLegrandDevice.Name = "cboLegrandDevice"
        '
        'ItemContainer122
        '
        Me.ItemContainer122.Name = "ItemContainer122"
        Me.ItemContainer122.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem68, Me.cboLegrandDevice})
        '
        'btnLegrandConfig
        '
        Me.btnLegrandConfig.Name = "btnLegrandConfig"
        '
        'ItemContainer124
        '
        Me.ItemContainer124.Name = "ItemContainer124"
        Me.ItemContainer124.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnLegrandConfig})
        '
        'ItemContainer123
        '
        Me.ItemContainer123.Name = "ItemContainer123"
        Me.ItemContainer123.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer124})
        '
        'ItemContainer121
        '
        Me.ItemContainer121.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer121.Name = "ItemContainer121"
        Me.ItemContainer121.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkLegrand, Me.ItemContainer122, Me.ItemContainer123})
        '
        'ItemContainer120
        '
        Me.ItemContainer120.Name = "ItemContainer120"
        Me.ItemContainer120.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer121})
        '
        'RibbonBar44
        '
        Me.RibbonBar44.AutoSize = True
        Me.RibbonBar44.DialogLauncherVisible = True
        Me.RibbonBar44.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar44.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem104, Me.ItemContainer120})
        Me.RibbonBar44.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar44.Name = "RibbonBar44"
        Me.RibbonBar44.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar44.TabIndex = 20
        Me.RibbonBar44.Visible = False
        '
        'ButtonItem106
        '
        Me.ButtonItem106.Name = "ButtonItem106"
        '
        'chkCBusLighting
        '
        Me.chkCBusLighting.Name = "chkCBusLighting"
        '
        'LabelItem67
        '
        Me.LabelItem67.Name = "LabelItem67"
        '
        'cboCBusDevice
        '
        Me.cboCBusDevice.ComboWidth = 130
        Me.cboCBusDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCBusDevice.Name = "cboCBusDevice"
        '
        'ItemContainer127
        '
        Me.ItemContainer127.Name = "ItemContainer127"
        Me.ItemContainer127.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem67, Me.cboCBusDevice})
        '
        'numCBusGroup
        '
        Me.numCBusGroup.Location = New System.Drawing.Point(0, 0)
        Me.numCBusGroup.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numCBusGroup.Name = "numCBusGroup"
        Me.numCBusGroup.Size = New System.Drawing.Size(70, 20)
        Me.numCBusGroup.TabIndex = 0
        '
        'ControlContainerItem33
        '
        Me.ControlContainerItem33.Control = Me.numCBusGroup
        Me.ControlContainerItem33.Name = "ControlContainerItem33"
        '
        'ItemContainer128
        '
        Me.ItemContainer128.Name = "ItemContainer128"
        Me.ItemContainer128.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem33})
        '
        'LabelItem69
        '
        Me.LabelItem69.Name = "LabelItem69"
        '
        'cboCBusFunction
        '
        Me.cboCBusFunction.ComboWidth = 100
        Me.cboCBusFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCBusFunction.Items.AddRange(New Object() {Me.ComboItem92, Me.ComboItem93})
        Me.cboCBusFunction.Name = "cboCBusFunction"
        '
        'ItemContainer129
        '
        Me.ItemContainer129.Name = "ItemContainer129"
        Me.ItemContainer129.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem69, Me.cboCBusFunction})
        '
        'ItemContainer126
        '
        Me.ItemContainer126.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer126.Name = "ItemContainer126"
        Me.ItemContainer126.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkCBusLighting, Me.ItemContainer127, Me.ItemContainer128, Me.ItemContainer129})
        '
        'ItemContainer125
        '
        Me.ItemContainer125.Name = "ItemContainer125"
        Me.ItemContainer125.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer126})
        '
        'RibbonBar45
        '
        Me.RibbonBar45.AutoSize = True
        Me.RibbonBar45.DialogLauncherVisible = True
        Me.RibbonBar45.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar45.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem106, Me.ItemContainer125})
        Me.RibbonBar45.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar45.Name = "RibbonBar45"
        Me.RibbonBar45.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar45.TabIndex = 21
        Me.RibbonBar45.Visible = False
        '
        'ButtonItem144
        '
        Me.ButtonItem144.Name = "ButtonItem144"
        Me.ButtonItem144.Text = "Futronix"
        '
        'chkFutronix
        '
        Me.chkFutronix.Name = "chkFutronix"
        Me.chkFutronix.Text = "Futronix Link"
        '
        'LabelItem82
        '
        Me.LabelItem82.Name = "LabelItem82"
        Me.LabelItem82.Text = "Device"
        '
        'cboFutronixDevice
        '
        Me.cboFutronixDevice.ComboWidth = 130
        Me.cboFutronixDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFutronixDevice.Name = "cboFutronixDevice"
        '
        'ItemContainer149
        '
        Me.ItemContainer149.Name = "ItemContainer149"
        Me.ItemContainer149.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem82, Me.cboFutronixDevice})
        '
        'ComboItem108
        '
        Me.ComboItem108.Text = "Zone Scene"
        '
        'ComboItem109
        '
        Me.ComboItem109.Text = "Channel"
        '
        'ComboItem134
        '
        Me.ComboItem134.Text = "Channel Level"
        '
        'ComboItem135
        '
        Me.ComboItem135.Text = "Zone Scene 2"
        '
        'ComboItem10
        '
        Me.ComboItem10.Text = "Zone"
        '
        'cboFutronixFunction
        '
        Me.cboFutronixFunction.ComboWidth = 130
        Me.cboFutronixFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFutronixFunction.Items.AddRange(New Object() {Me.ComboItem108, Me.ComboItem109, Me.ComboItem134, Me.ComboItem135, Me.ComboItem10})
        Me.cboFutronixFunction.Name = "cboFutronixFunction"
        '
        'ComboItem110
        '
        Me.ComboItem110.Text = "Channel"
        '
        'ComboItem111
        '
        Me.ComboItem111.Text = "Zone"
        '
        'cboFutronixGaugeType
        '
        Me.cboFutronixGaugeType.ComboWidth = 130
        Me.cboFutronixGaugeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFutronixGaugeType.Items.AddRange(New Object() {Me.ComboItem110, Me.ComboItem111})
        Me.cboFutronixGaugeType.Name = "cboFutronixGaugeType"
        Me.cboFutronixGaugeType.Visible = False
        '
        'ItemContainer148
        '
        Me.ItemContainer148.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer148.Name = "ItemContainer148"
        Me.ItemContainer148.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkFutronix, Me.ItemContainer149, Me.cboFutronixFunction, Me.cboFutronixGaugeType})
        '
        'LabelItem83
        '
        Me.LabelItem83.Name = "LabelItem83"
        Me.LabelItem83.Text = "Address"
        '
        'numFutronixAddress
        '
        Me.numFutronixAddress.Location = New System.Drawing.Point(0, 0)
        Me.numFutronixAddress.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numFutronixAddress.Name = "numFutronixAddress"
        Me.numFutronixAddress.Size = New System.Drawing.Size(70, 20)
        Me.numFutronixAddress.TabIndex = 0
        '
        'ControlContainerItem15
        '
        Me.ControlContainerItem15.Control = Me.numFutronixAddress
        Me.ControlContainerItem15.Name = "ControlContainerItem15"
        '
        'LabelItem84
        '
        Me.LabelItem84.Name = "LabelItem84"
        '
        'numFutronixParam1
        '
        Me.numFutronixParam1.Location = New System.Drawing.Point(0, 0)
        Me.numFutronixParam1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numFutronixParam1.Name = "numFutronixParam1"
        Me.numFutronixParam1.Size = New System.Drawing.Size(70, 20)
        Me.numFutronixParam1.TabIndex = 0
        '
        'ControlContainerItem16
        '
        Me.ControlContainerItem16.Control = Me.numFutronixParam1
        Me.ControlContainerItem16.Name = "ControlContainerItem16"
        '
        'ItemContainer150
        '
        Me.ItemContainer150.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer150.Name = "ItemContainer150"
        Me.ItemContainer150.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem83, Me.ControlContainerItem15, Me.LabelItem84, Me.ControlContainerItem16})
        '
        'LabelItem85
        '
        Me.LabelItem85.Name = "LabelItem85"
        '
        'ComboItem112
        '
        Me.ComboItem112.Text = "Scene 0"
        '
        'ComboItem113
        '
        Me.ComboItem113.Text = "Scene 1"
        '
        'ComboItem114
        '
        Me.ComboItem114.Text = "Scene 2"
        '
        'ComboItem115
        '
        Me.ComboItem115.Text = "Scene 3"
        '
        'ComboItem116
        '
        Me.ComboItem116.Text = "Scene 4"
        '
        'ComboItem117
        '
        Me.ComboItem117.Text = "Scene 5"
        '
        'ComboItem118
        '
        Me.ComboItem118.Text = "Scene 6"
        '
        'ComboItem119
        '
        Me.ComboItem119.Text = "Scene 7"
        '
        'ComboItem120
        '
        Me.ComboItem120.Text = "Scene 8"
        '
        'ComboItem121
        '
        Me.ComboItem121.Text = "Scene 9"
        '
        'ComboItem122
        '
        Me.ComboItem122.Text = "Scene 10"
        '
        'ComboItem123
        '
        Me.ComboItem123.Text = "Scene 11"
        '
        'ComboItem124
        '
        Me.ComboItem124.Text = "Scene 12"
        '
        'ComboItem125
        '
        Me.ComboItem125.Text = "Scene 13"
        '
        'ComboItem126
        '
        Me.ComboItem126.Text = "Scene 14"
        '
        'ComboItem127
        '
        Me.ComboItem127.Text = "Scene 15"
        '
        'ComboItem128
        '
        Me.ComboItem128.Text = "Scene 16"
        '
        'ComboItem129
        '
        Me.ComboItem129.Text = "Scene 17"
        '
        'ComboItem130
        '
        Me.ComboItem130.Text = "Scene 18"
        '
        'ComboItem131
        '
        Me.ComboItem131.Text = "Scene 19"
        '
        'ComboItem132
        '
        Me.ComboItem132.Text = "Scene 255"
        '
        'ComboItem133
        '
        Me.ComboItem133.Text = "Scene 254"
        '
        'cboFutronixScene
        '
        Me.cboFutronixScene.ComboWidth = 90
        Me.cboFutronixScene.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFutronixScene.Items.AddRange(New Object() {Me.ComboItem112, Me.ComboItem113, Me.ComboItem114, Me.ComboItem115, Me.ComboItem116, Me.ComboItem117, Me.ComboItem118, Me.ComboItem119, Me.ComboItem120, Me.ComboItem121, Me.ComboItem122, Me.ComboItem123, Me.ComboItem124, Me.ComboItem125, Me.ComboItem126, Me.ComboItem127, Me.ComboItem128, Me.ComboItem129, Me.ComboItem130, Me.ComboItem131, Me.ComboItem132, Me.ComboItem133})
        Me.cboFutronixScene.Name = "cboFutronixScene"
        '
        'numFutronixCircuitLevel
        '
        Me.numFutronixCircuitLevel.Location = New System.Drawing.Point(0, 0)
        Me.numFutronixCircuitLevel.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numFutronixCircuitLevel.Name = "numFutronixCircuitLevel"
        Me.numFutronixCircuitLevel.Size = New System.Drawing.Size(70, 20)
        Me.numFutronixCircuitLevel.TabIndex = 0
        '
        'ControlContainerItem17
        '
        Me.ControlContainerItem17.Control = Me.numFutronixCircuitLevel
        Me.ControlContainerItem17.Name = "ControlContainerItem17"
        '
        'ItemContainer147
        '
        Me.ItemContainer147.Name = "ItemContainer147"
        Me.ItemContainer147.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer148, Me.ItemContainer150, Me.LabelItem85, Me.cboFutronixScene, Me.ControlContainerItem17})
        '
        'RibbonBar60
        '
        Me.RibbonBar60.AutoSize = True
        Me.RibbonBar60.DialogLauncherVisible = True
        Me.RibbonBar60.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar60.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem144, Me.ItemContainer147})
        Me.RibbonBar60.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar60.Name = "RibbonBar60"
        Me.RibbonBar60.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar60.TabIndex = 22
        Me.RibbonBar60.Text = "Futronix"
        Me.RibbonBar60.Visible = False
        '
        'ButtonItem149
        '
        Me.ButtonItem149.Name = "ButtonItem149"
        Me.ButtonItem149.Text = "HDL"
        '
        'chkHDL
        '
        Me.chkHDL.Name = "chkHDL"
        Me.chkHDL.Text = "HDL Link"
        '
        'LabelItem87
        '
        Me.LabelItem87.Name = "LabelItem87"
        Me.LabelItem87.Text = "Device"
        '
        'cboHDLDevice
        '
        Me.cboHDLDevice.ComboWidth = 130
        Me.cboHDLDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHDLDevice.Items.AddRange(New Object() {Me.ComboItem139, Me.ComboItem140, Me.ComboItem141, Me.ComboItem142, Me.ComboItem143, Me.ComboItem144, Me.ComboItem145, Me.ComboItem146, Me.ComboItem147, Me.ComboItem148, Me.ComboItem149, Me.ComboItem150, Me.ComboItem151, Me.ComboItem152, Me.ComboItem153, Me.ComboItem154, Me.ComboItem155, Me.ComboItem156, Me.ComboItem157, Me.ComboItem158, Me.ComboItem159, Me.ComboItem160, Me.ComboItem161, Me.ComboItem162, Me.ComboItem163, Me.ComboItem164, Me.ComboItem165, Me.ComboItem166, Me.ComboItem167})
        Me.cboHDLDevice.Name = "cboHDLDevice"
        '
        'ItemContainer154
        '
        Me.ItemContainer154.Name = "ItemContainer154"
        Me.ItemContainer154.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem87, Me.cboHDLDevice})
        '
        'btnHDLConfig
        '
        Me.btnHDLConfig.Name = "btnHDLConfig"
        Me.btnHDLConfig.Text = "HDL Setup"
        '
        'ItemContainer155
        '
        Me.ItemContainer155.Name = "ItemContainer155"
        Me.ItemContainer155.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnHDLConfig})
        '
        'ItemContainer153
        '
        Me.ItemContainer153.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer153.Name = "ItemContainer153"
        Me.ItemContainer153.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkHDL, Me.ItemContainer154, Me.ItemContainer155})
        '
        'ButtonItem150
        '
        Me.ButtonItem150.Name = "ButtonItem150"
        Me.ButtonItem150.Visible = False
        '
        'ItemContainer156
        '
        Me.ItemContainer156.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer156.Name = "ItemContainer156"
        Me.ItemContainer156.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem150})
        '
        'ItemContainer152
        '
        Me.ItemContainer152.Name = "ItemContainer152"
        Me.ItemContainer152.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer153, Me.ItemContainer156})
        '
        'RibbonBar61
        '
        Me.RibbonBar61.AutoSize = True
        Me.RibbonBar61.DialogLauncherVisible = True
        Me.RibbonBar61.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar61.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem149, Me.ItemContainer152})
        Me.RibbonBar61.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar61.Name = "RibbonBar61"
        Me.RibbonBar61.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar61.TabIndex = 23
        Me.RibbonBar61.Text = "HDL"
        Me.RibbonBar61.Visible = False
        '
        'ButtonItem153
        '
        Me.ButtonItem153.Name = "ButtonItem153"
        Me.ButtonItem153.Text = "Art-Net"
        '
        'chkArtnet
        '
        Me.chkArtnet.Name = "chkArtnet"
        Me.chkArtnet.Text = "Art-Net Link"
        '
        'LabelItem91
        '
        Me.LabelItem91.Name = "LabelItem91"
        Me.LabelItem91.Text = "Device"
        '
        'cboArtnetDevice
        '
        Me.cboArtnetDevice.ComboWidth = 130
        Me.cboArtnetDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboArtnetDevice.Items.AddRange(New Object() {Me.ComboItem173, Me.ComboItem174, Me.ComboItem175, Me.ComboItem176, Me.ComboItem177, Me.ComboItem178, Me.ComboItem179, Me.ComboItem180, Me.ComboItem181, Me.ComboItem182, Me.ComboItem183, Me.ComboItem184, Me.ComboItem185, Me.ComboItem186, Me.ComboItem187, Me.ComboItem188, Me.ComboItem189, Me.ComboItem190, Me.ComboItem191, Me.ComboItem192, Me.ComboItem193, Me.ComboItem194, Me.ComboItem195, Me.ComboItem196, Me.ComboItem197, Me.ComboItem198, Me.ComboItem199, Me.ComboItem200, Me.ComboItem201})
        Me.cboArtnetDevice.Name = "cboArtnetDevice"
        '
        'ItemContainer163
        '
        Me.ItemContainer163.Name = "ItemContainer163"
        Me.ItemContainer163.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem91, Me.cboArtnetDevice})
        '
        'ButtonItem154
        '
        Me.ButtonItem154.Name = "ButtonItem154"
        Me.ButtonItem154.Text = "DMX Levels"
        '
        'ItemContainer162
        '
        Me.ItemContainer162.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer162.Name = "ItemContainer162"
        Me.ItemContainer162.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkArtnet, Me.ItemContainer163, Me.ButtonItem154})
        '
        'LabelItem92
        '
        Me.LabelItem92.Name = "LabelItem92"
        Me.LabelItem92.Text = "Universe"
        '
        'numArtnetUniverse
        '
        Me.numArtnetUniverse.Location = New System.Drawing.Point(0, 0)
        Me.numArtnetUniverse.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.numArtnetUniverse.Name = "numArtnetUniverse"
        Me.numArtnetUniverse.Size = New System.Drawing.Size(70, 20)
        Me.numArtnetUniverse.TabIndex = 0
        '
        'ControlContainerItem19
        '
        Me.ControlContainerItem19.Control = Me.numArtnetUniverse
        Me.ControlContainerItem19.Name = "ControlContainerItem19"
        '
        'LabelItem93
        '
        Me.LabelItem93.Name = "LabelItem93"
        Me.LabelItem93.Text = "Subnet"
        '
        'numArtnetSubnet
        '
        Me.numArtnetSubnet.Location = New System.Drawing.Point(0, 0)
        Me.numArtnetSubnet.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.numArtnetSubnet.Name = "numArtnetSubnet"
        Me.numArtnetSubnet.Size = New System.Drawing.Size(70, 20)
        Me.numArtnetSubnet.TabIndex = 0
        '
        'ControlContainerItem20
        '
        Me.ControlContainerItem20.Control = Me.numArtnetSubnet
        Me.ControlContainerItem20.Name = "ControlContainerItem20"
        '
        'ItemContainer164
        '
        Me.ItemContainer164.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer164.Name = "ItemContainer164"
        Me.ItemContainer164.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem92, Me.ControlContainerItem19, Me.LabelItem93, Me.ControlContainerItem20})
        '
        'LabelItem94
        '
        Me.LabelItem94.Name = "LabelItem94"
        Me.LabelItem94.Text = "Channel"
        Me.LabelItem94.Visible = False
        '
        'numArtnetChannel
        '
        Me.numArtnetChannel.Location = New System.Drawing.Point(0, 0)
        Me.numArtnetChannel.Maximum = New Decimal(New Integer() {512, 0, 0, 0})
        Me.numArtnetChannel.Name = "numArtnetChannel"
        Me.numArtnetChannel.Size = New System.Drawing.Size(70, 20)
        Me.numArtnetChannel.TabIndex = 0
        '
        'ControlContainerItem34
        '
        Me.ControlContainerItem34.Control = Me.numArtnetChannel
        Me.ControlContainerItem34.Name = "ControlContainerItem34"
        '
        'ItemContainer161
        '
        Me.ItemContainer161.Name = "ItemContainer161"
        Me.ItemContainer161.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer162, Me.ItemContainer164, Me.LabelItem94, Me.ControlContainerItem34})
        '
        'RibbonBar63
        '
        Me.RibbonBar63.AutoSize = True
        Me.RibbonBar63.DialogLauncherVisible = True
        Me.RibbonBar63.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar63.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem153, Me.ItemContainer161})
        Me.RibbonBar63.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar63.Name = "RibbonBar63"
        Me.RibbonBar63.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar63.TabIndex = 24
        Me.RibbonBar63.Text = "Art-Net"
        Me.RibbonBar63.Visible = False
        '
        'RibbonPanel3
        '
        Me.RibbonPanel3.AutoScroll = True
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar63)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar61)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar60)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar45)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar44)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar41)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar40)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar39)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar38)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar37)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar34)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar29)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar21)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar15)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar33)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar14)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar9)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar13)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar35)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar8)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar65)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar62)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar43)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar7)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar16)
        Me.RibbonPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel3.Location = New System.Drawing.Point(0, 28)
        Me.RibbonPanel3.Name = "RibbonPanel3"
        Me.RibbonPanel3.Size = New System.Drawing.Size(1400, 147)
        Me.RibbonPanel3.TabIndex = 3
        Me.RibbonPanel3.Visible = False
        '
        'ButtonItem33
        '
        Me.ButtonItem33.Name = "ButtonItem33"
        '
        'LabelItem6
        '
        Me.LabelItem6.Name = "LabelItem6"
        '
        'txtIPAddress
        '
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.TextBoxWidth = 120
        '
        'ButtonItem111
        '
        Me.ButtonItem111.Name = "ButtonItem111"
        Me.ButtonItem111.Text = "?"
        '
        'ItemContainer50
        '
        Me.ItemContainer50.Name = "ItemContainer50"
        Me.ItemContainer50.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem6, Me.txtIPAddress, Me.ButtonItem111})
        '
        'LabelItem7
        '
        Me.LabelItem7.Name = "LabelItem7"
        '
        'numDevicePort
        '
        Me.numDevicePort.Location = New System.Drawing.Point(0, 0)
        Me.numDevicePort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numDevicePort.Name = "numDevicePort"
        Me.numDevicePort.Size = New System.Drawing.Size(70, 20)
        Me.numDevicePort.TabIndex = 0
        '
        'ControlContainerItem35
        '
        Me.ControlContainerItem35.Control = Me.numDevicePort
        Me.ControlContainerItem35.Name = "ControlContainerItem35"
        '
        'ButtonItem109
        '
        Me.ButtonItem109.Name = "ButtonItem109"
        Me.ButtonItem109.Text = "?"
        '
        'ItemContainer51
        '
        Me.ItemContainer51.Name = "ItemContainer51"
        Me.ItemContainer51.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem7, Me.ControlContainerItem35, Me.ButtonItem109})
        '
        'LabelItem31
        '
        Me.LabelItem31.Name = "LabelItem31"
        '
        'txtInitialCommand
        '
        Me.txtInitialCommand.Name = "txtInitialCommand"
        Me.txtInitialCommand.TextBoxWidth = 140
        '
        'ButtonItem110
        '
        Me.ButtonItem110.Name = "ButtonItem110"
        Me.ButtonItem110.Text = "?"
        '
        'ItemContainer133
        '
        Me.ItemContainer133.Name = "ItemContainer133"
        Me.ItemContainer133.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem31, Me.txtInitialCommand, Me.ButtonItem110})
        '
        'ItemContainer6
        '
        Me.ItemContainer6.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer6.Name = "ItemContainer6"
        Me.ItemContainer6.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer50, Me.ItemContainer51, Me.ItemContainer133})
        '
        'LabelItem25
        '
        Me.LabelItem25.Name = "LabelItem25"
        '
        'ComboItem137
        '
        Me.ComboItem137.Text = "Heatmiser Neo Hub"
        '
        'ComboItem138
        '
        Me.ComboItem138.Text = "Texecom Alarm"
        '
        'ComboItem202
        '
        Me.ComboItem202.Text = "Art-Net DMX"
        '
        'ComboItem136
        '
        Me.ComboItem136.Text = "Nest"
        '
        'cboDeviceType
        '
        Me.cboDeviceType.ComboWidth = 130
        Me.cboDeviceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeviceType.Items.AddRange(New Object() {Me.ComboItem23, Me.ComboItem24, Me.ComboItem25, Me.ComboItem38, Me.ComboItem51, Me.ComboItem52, Me.ComboItem53, Me.ComboItem54, Me.ComboItem55, Me.ComboItem77, Me.ComboItem91, Me.ComboItem94, Me.ComboItem105, Me.ComboItem106, Me.ComboItem107, Me.ComboItem137, Me.ComboItem138, Me.ComboItem202, Me.ComboItem136})
        Me.cboDeviceType.Name = "cboDeviceType"
        '
        'ButtonItem112
        '
        Me.ButtonItem112.Name = "ButtonItem112"
        Me.ButtonItem112.Text = "?"
        '
        'ItemContainer52
        '
        Me.ItemContainer52.Name = "ItemContainer52"
        Me.ItemContainer52.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem25, Me.cboDeviceType, Me.ButtonItem112})
        '
        'LabelItem26
        '
        Me.LabelItem26.Name = "LabelItem26"
        '
        'txtCommandSuffix
        '
        Me.txtCommandSuffix.Name = "txtCommandSuffix"
        Me.txtCommandSuffix.TextBoxWidth = 80
        '
        'ButtonItem113
        '
        Me.ButtonItem113.Name = "ButtonItem113"
        Me.ButtonItem113.Text = "?"
        '
        'ItemContainer87
        '
        Me.ItemContainer87.Name = "ItemContainer87"
        Me.ItemContainer87.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem26, Me.txtCommandSuffix, Me.ButtonItem113})
        '
        'chkUDP
        '
        Me.chkUDP.Name = "chkUDP"
        '
        'ItemContainer88
        '
        Me.ItemContainer88.Name = "ItemContainer88"
        Me.ItemContainer88.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkUDP})
        '
        'ItemContainer49
        '
        Me.ItemContainer49.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer49.Name = "ItemContainer49"
        Me.ItemContainer49.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer52, Me.ItemContainer87, Me.ItemContainer88})
        '
        'LabelItem27
        '
        Me.LabelItem27.Name = "LabelItem27"
        '
        'LabelItem28
        '
        Me.LabelItem28.Name = "LabelItem28"
        '
        'txtRemoteIPAddress
        '
        Me.txtRemoteIPAddress.Name = "txtRemoteIPAddress"
        Me.txtRemoteIPAddress.TextBoxWidth = 120
        '
        'ItemContainer89
        '
        Me.ItemContainer89.Name = "ItemContainer89"
        Me.ItemContainer89.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem28, Me.txtRemoteIPAddress})
        '
        'LabelItem29
        '
        Me.LabelItem29.Name = "LabelItem29"
        '
        'numRemotePort
        '
        Me.numRemotePort.Location = New System.Drawing.Point(0, 0)
        Me.numRemotePort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numRemotePort.Name = "numRemotePort"
        Me.numRemotePort.Size = New System.Drawing.Size(70, 20)
        Me.numRemotePort.TabIndex = 0
        '
        'ControlContainerItem36
        '
        Me.ControlContainerItem36.Control = Me.numRemotePort
        Me.ControlContainerItem36.Name = "ControlContainerItem36"
        '
        'ItemContainer132
        '
        Me.ItemContainer132.Name = "ItemContainer132"
        Me.ItemContainer132.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem29, Me.ControlContainerItem36})
        '
        'ItemContainer53
        '
        Me.ItemContainer53.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer53.Name = "ItemContainer53"
        Me.ItemContainer53.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem27, Me.ItemContainer89, Me.ItemContainer132})
        '
        'RibbonBar10
        '
        Me.RibbonBar10.AutoSize = True
        Me.RibbonBar10.DialogLauncherVisible = True
        Me.RibbonBar10.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar10.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem33, Me.ItemContainer6, Me.ItemContainer49, Me.ItemContainer53})
        Me.RibbonBar10.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar10.Name = "RibbonBar10"
        Me.RibbonBar10.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar10.TabIndex = 0
        '
        'ButtonItem34
        '
        Me.ButtonItem34.Name = "ButtonItem34"
        '
        'LabelItem11
        '
        Me.LabelItem11.Name = "LabelItem11"
        '
        'ItemContainer18
        '
        Me.ItemContainer18.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer18.Name = "ItemContainer18"
        Me.ItemContainer18.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem11})
        '
        'RibbonBar11
        '
        Me.RibbonBar11.AutoSize = True
        Me.RibbonBar11.DialogLauncherVisible = True
        Me.RibbonBar11.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar11.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem34, Me.ItemContainer18})
        Me.RibbonBar11.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar11.Name = "RibbonBar11"
        Me.RibbonBar11.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar11.TabIndex = 1
        '
        'btnFeedbackConfigure
        '
        Me.btnFeedbackConfigure.Name = "btnFeedbackConfigure"
        '
        'chkmaintainConnection
        '
        Me.chkmaintainConnection.Name = "chkmaintainConnection"
        '
        'chkDisconnectAfterEachCommand
        '
        Me.chkDisconnectAfterEachCommand.Name = "chkDisconnectAfterEachCommand"
        '
        'ItemContainer86
        '
        Me.ItemContainer86.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer86.Name = "ItemContainer86"
        Me.ItemContainer86.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkmaintainConnection, Me.chkDisconnectAfterEachCommand})
        '
        'RibbonBar36
        '
        Me.RibbonBar36.AutoSize = True
        Me.RibbonBar36.DialogLauncherVisible = True
        Me.RibbonBar36.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar36.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnFeedbackConfigure, Me.ItemContainer86})
        Me.RibbonBar36.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar36.Name = "RibbonBar36"
        Me.RibbonBar36.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar36.TabIndex = 2
        '
        'ButtonItem137
        '
        Me.ButtonItem137.Name = "ButtonItem137"
        '
        'chkProcessorLink
        '
        Me.chkProcessorLink.Name = "chkProcessorLink"
        '
        'chkProcessorLinkRouteCommands
        '
        Me.chkProcessorLinkRouteCommands.Name = "chkProcessorLinkRouteCommands"
        '
        'ItemContainer144
        '
        Me.ItemContainer144.Name = "ItemContainer144"
        Me.ItemContainer144.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkProcessorLink, Me.chkProcessorLinkRouteCommands})
        '
        'cboProcessorLink
        '
        Me.cboProcessorLink.ComboWidth = 130
        Me.cboProcessorLink.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProcessorLink.Items.AddRange(New Object() {Me.ComboItem98, Me.ComboItem99, Me.ComboItem100, Me.ComboItem101, Me.ComboItem102, Me.ComboItem103, Me.ComboItem104})
        Me.cboProcessorLink.Name = "cboProcessorLink"
        '
        'ItemContainer145
        '
        Me.ItemContainer145.Name = "ItemContainer145"
        Me.ItemContainer145.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cboProcessorLink})
        '
        'LabelItem86
        '
        Me.LabelItem86.Name = "LabelItem86"
        Me.LabelItem86.Text = "Processor ID"
        '
        'numDeviceProcessorID
        '
        Me.numDeviceProcessorID.Location = New System.Drawing.Point(0, 0)
        Me.numDeviceProcessorID.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numDeviceProcessorID.Name = "numDeviceProcessorID"
        Me.numDeviceProcessorID.Size = New System.Drawing.Size(70, 20)
        Me.numDeviceProcessorID.TabIndex = 0
        '
        'ControlContainerItem18
        '
        Me.ControlContainerItem18.Control = Me.numDeviceProcessorID
        Me.ControlContainerItem18.Name = "ControlContainerItem18"
        '
        'ButtonItem146
        '
        Me.ButtonItem146.Name = "ButtonItem146"
        Me.ButtonItem146.Text = "Check ID"
        '
        'ItemContainer146
        '
        Me.ItemContainer146.Name = "ItemContainer146"
        Me.ItemContainer146.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem86, Me.ControlContainerItem18, Me.ButtonItem146})
        '
        'ItemContainer143
        '
        Me.ItemContainer143.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer143.Name = "ItemContainer143"
        Me.ItemContainer143.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer144, Me.ItemContainer145, Me.ItemContainer146})
        '
        'btnHeatmiserModule
        '
        Me.btnHeatmiserModule.Name = "btnHeatmiserModule"
        Me.btnHeatmiserModule.Text = "Heatmiser Module"
        '
        'btnHeatmiserNeoModule
        '
        Me.btnHeatmiserNeoModule.Name = "btnHeatmiserNeoModule"
        Me.btnHeatmiserNeoModule.Text = "Heatmiser Neo Module"
        '
        'btnTexecomModule
        '
        Me.btnTexecomModule.Name = "btnTexecomModule"
        Me.btnTexecomModule.Text = "Texecom Module"
        '
        'btnRakoCentroModule
        '
        Me.btnRakoCentroModule.Name = "btnRakoCentroModule"
        Me.btnRakoCentroModule.Text = "Rako Module"
        '
        'btnArtnetModule
        '
        Me.btnArtnetModule.Name = "btnArtnetModule"
        Me.btnArtnetModule.Text = "Art-Net Module"
        Me.btnArtnetModule.Visible = False
        '
        'btnHDLCentroDriver
        '
        Me.btnHDLCentroDriver.Name = "btnHDLCentroDriver"
        Me.btnHDLCentroDriver.Text = "HDL Module"
        '
        'ItemContainer151
        '
        Me.ItemContainer151.Name = "ItemContainer151"
        Me.ItemContainer151.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnHeatmiserModule, Me.btnHeatmiserNeoModule, Me.btnTexecomModule, Me.btnRakoCentroModule, Me.btnArtnetModule, Me.btnHDLCentroDriver})
        '
        'ButtonItem138
        '
        Me.ButtonItem138.Name = "ButtonItem138"
        '
        'RibbonBar57
        '
        Me.RibbonBar57.AutoSize = True
        Me.RibbonBar57.DialogLauncherVisible = True
        Me.RibbonBar57.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar57.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem137, Me.ItemContainer143, Me.ItemContainer151, Me.ButtonItem138})
        Me.RibbonBar57.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar57.Name = "RibbonBar57"
        Me.RibbonBar57.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar57.TabIndex = 3
        Me.RibbonBar57.Visible = False
        '
        'ButtonItem32
        '
        Me.ButtonItem32.Name = "ButtonItem32"
        '
        'ButtonItem95
        '
        Me.ButtonItem95.Name = "ButtonItem95"
        Me.ButtonItem95.Visible = False
        '
        'RibbonBar42
        '
        Me.RibbonBar42.AutoSize = True
        Me.RibbonBar42.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar42.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem32, Me.ButtonItem95})
        Me.RibbonBar42.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar42.Name = "RibbonBar42"
        Me.RibbonBar42.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar42.TabIndex = 4
        Me.RibbonBar42.Visible = False
        '
        'ButtonItem62
        '
        Me.ButtonItem62.Name = "ButtonItem62"
        '
        'RibbonBar24
        '
        Me.RibbonBar24.AutoSize = True
        Me.RibbonBar24.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar24.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem62})
        Me.RibbonBar24.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar24.Name = "RibbonBar24"
        Me.RibbonBar24.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar24.TabIndex = 5
        '
        'RibbonPanel4
        '
        Me.RibbonPanel4.AutoScroll = True
        Me.RibbonPanel4.Controls.Add(Me.RibbonBar24)
        Me.RibbonPanel4.Controls.Add(Me.RibbonBar42)
        Me.RibbonPanel4.Controls.Add(Me.RibbonBar57)
        Me.RibbonPanel4.Controls.Add(Me.RibbonBar36)
        Me.RibbonPanel4.Controls.Add(Me.RibbonBar11)
        Me.RibbonPanel4.Controls.Add(Me.RibbonBar10)
        Me.RibbonPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel4.Location = New System.Drawing.Point(0, 28)
        Me.RibbonPanel4.Name = "RibbonPanel4"
        Me.RibbonPanel4.Size = New System.Drawing.Size(1400, 147)
        Me.RibbonPanel4.TabIndex = 4
        Me.RibbonPanel4.Visible = False
        '
        'ButtonItem50
        '
        Me.ButtonItem50.Name = "ButtonItem50"
        Me.ButtonItem50.Text = "Top"
        '
        'ButtonItem51
        '
        Me.ButtonItem51.Name = "ButtonItem51"
        Me.ButtonItem51.Text = "Middle"
        '
        'ButtonItem52
        '
        Me.ButtonItem52.Name = "ButtonItem52"
        Me.ButtonItem52.Text = "Bottom"
        '
        'ItemContainer43
        '
        Me.ItemContainer43.Name = "ItemContainer43"
        Me.ItemContainer43.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem50, Me.ButtonItem51, Me.ButtonItem52})
        '
        'ButtonItem53
        '
        Me.ButtonItem53.Name = "ButtonItem53"
        Me.ButtonItem53.Text = "Left"
        '
        'ButtonItem54
        '
        Me.ButtonItem54.Name = "ButtonItem54"
        Me.ButtonItem54.Text = "Centre"
        '
        'ButtonItem55
        '
        Me.ButtonItem55.Name = "ButtonItem55"
        Me.ButtonItem55.Text = "Right"
        '
        'ItemContainer44
        '
        Me.ItemContainer44.Name = "ItemContainer44"
        Me.ItemContainer44.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem53, Me.ButtonItem54, Me.ButtonItem55})
        '
        'ButtonItem56
        '
        Me.ButtonItem56.Name = "ButtonItem56"
        Me.ButtonItem56.Text = "Space Vertically"
        '
        'ButtonItem57
        '
        Me.ButtonItem57.Name = "ButtonItem57"
        Me.ButtonItem57.Text = "Space Horizontally"
        '
        'ItemContainer45
        '
        Me.ItemContainer45.Name = "ItemContainer45"
        Me.ItemContainer45.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem56, Me.ButtonItem57})
        '
        'ItemContainer42
        '
        Me.ItemContainer42.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer42.Name = "ItemContainer42"
        Me.ItemContainer42.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer43, Me.ItemContainer44, Me.ItemContainer45})
        '
        'ButtonItem73
        '
        Me.ButtonItem73.Name = "ButtonItem73"
        Me.ButtonItem73.Text = "Same Size (Smallest)"
        '
        'ButtonItem74
        '
        Me.ButtonItem74.Name = "ButtonItem74"
        Me.ButtonItem74.Text = "Same Size (Largest)"
        '
        'ItemContainer64
        '
        Me.ItemContainer64.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer64.Name = "ItemContainer64"
        Me.ItemContainer64.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem73, Me.ButtonItem74})
        '
        'RibbonBar19
        '
        Me.RibbonBar19.AutoSize = True
        Me.RibbonBar19.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar19.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer42, Me.ItemContainer64})
        Me.RibbonBar19.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar19.Name = "RibbonBar19"
        Me.RibbonBar19.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar19.TabIndex = 0
        '
        'ButtonItem59
        '
        Me.ButtonItem59.Name = "ButtonItem59"
        '
        'RibbonBar17
        '
        Me.RibbonBar17.AutoSize = True
        Me.RibbonBar17.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar17.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem59})
        Me.RibbonBar17.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar17.Name = "RibbonBar17"
        Me.RibbonBar17.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar17.TabIndex = 1
        '
        'ButtonItem61
        '
        Me.ButtonItem61.Name = "ButtonItem61"
        '
        'RibbonBar22
        '
        Me.RibbonBar22.AutoSize = True
        Me.RibbonBar22.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar22.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem61})
        Me.RibbonBar22.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar22.Name = "RibbonBar22"
        Me.RibbonBar22.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar22.TabIndex = 2
        '
        'ButtonItem120
        '
        Me.ButtonItem120.Name = "ButtonItem120"
        '
        'RibbonBar48
        '
        Me.RibbonBar48.AutoSize = True
        Me.RibbonBar48.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar48.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem120})
        Me.RibbonBar48.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar48.Name = "RibbonBar48"
        Me.RibbonBar48.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar48.TabIndex = 3
        Me.RibbonBar48.Visible = False
        '
        'RibbonPanel5
        '
        Me.RibbonPanel5.AutoScroll = True
        Me.RibbonPanel5.Controls.Add(Me.RibbonBar48)
        Me.RibbonPanel5.Controls.Add(Me.RibbonBar22)
        Me.RibbonPanel5.Controls.Add(Me.RibbonBar17)
        Me.RibbonPanel5.Controls.Add(Me.RibbonBar19)
        Me.RibbonPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel5.Location = New System.Drawing.Point(0, 28)
        Me.RibbonPanel5.Name = "RibbonPanel5"
        Me.RibbonPanel5.Size = New System.Drawing.Size(1400, 147)
        Me.RibbonPanel5.TabIndex = 5
        Me.RibbonPanel5.Visible = False
        '
        'ButtonItem42
        '
        Me.ButtonItem42.Name = "ButtonItem42"
        '
        'LabelItem23
        '
        Me.LabelItem23.Name = "LabelItem23"
        '
        'butSubPageTransitionFlag
        '
        Me.butSubPageTransitionFlag.Name = "butSubPageTransitionFlag"
        '
        'ItemContainer39
        '
        Me.ItemContainer39.Name = "ItemContainer39"
        Me.ItemContainer39.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem23, Me.butSubPageTransitionFlag})
        '
        'LabelItem24
        '
        Me.LabelItem24.Name = "LabelItem24"
        '
        'cboSubPageTransition
        '
        Me.cboSubPageTransition.ComboWidth = 110
        Me.cboSubPageTransition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubPageTransition.Items.AddRange(New Object() {Me.ComboItem20, Me.ComboItem34, Me.ComboItem35, Me.ComboItem36, Me.ComboItem37})
        Me.cboSubPageTransition.Name = "cboSubPageTransition"
        '
        'ItemContainer40
        '
        Me.ItemContainer40.Name = "ItemContainer40"
        Me.ItemContainer40.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem24, Me.cboSubPageTransition})
        '
        'ItemContainer38
        '
        Me.ItemContainer38.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer38.Name = "ItemContainer38"
        Me.ItemContainer38.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer39, Me.ItemContainer40})
        '
        'ButtonItem68
        '
        Me.ButtonItem68.Name = "ButtonItem68"
        '
        'ItemContainer59
        '
        Me.ItemContainer59.Name = "ItemContainer59"
        Me.ItemContainer59.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem68})
        '
        'RibbonBar18
        '
        Me.RibbonBar18.AutoSize = True
        Me.RibbonBar18.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar18.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem42, Me.ItemContainer38, Me.ItemContainer59})
        Me.RibbonBar18.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar18.Name = "RibbonBar18"
        Me.RibbonBar18.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar18.TabIndex = 0
        '
        'RibbonPanel7
        '
        Me.RibbonPanel7.AutoScroll = True
        Me.RibbonPanel7.Controls.Add(Me.RibbonBar18)
        Me.RibbonPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel7.Location = New System.Drawing.Point(0, 28)
        Me.RibbonPanel7.Name = "RibbonPanel7"
        Me.RibbonPanel7.Size = New System.Drawing.Size(1400, 147)
        Me.RibbonPanel7.TabIndex = 6
        Me.RibbonPanel7.Visible = False
        '
        'ButtonItem128
        '
        Me.ButtonItem128.Name = "ButtonItem128"
        '
        'LabelItem77
        '
        Me.LabelItem77.Name = "LabelItem77"
        '
        'txtProcessorIPAddress
        '
        Me.txtProcessorIPAddress.Name = "txtProcessorIPAddress"
        Me.txtProcessorIPAddress.TextBoxWidth = 120
        '
        'ItemContainer135
        '
        Me.ItemContainer135.Name = "ItemContainer135"
        Me.ItemContainer135.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem77, Me.txtProcessorIPAddress})
        '
        'chkProcessorVariableStore
        '
        Me.chkProcessorVariableStore.Name = "chkProcessorVariableStore"
        Me.chkProcessorVariableStore.Visible = False
        '
        'ItemContainer136
        '
        Me.ItemContainer136.Name = "ItemContainer136"
        Me.ItemContainer136.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkProcessorVariableStore})
        '
        'ButtonItem139
        '
        Me.ButtonItem139.Name = "ButtonItem139"
        Me.ButtonItem139.Text = "?"
        Me.ButtonItem139.Visible = False
        '
        'ItemContainer137
        '
        Me.ItemContainer137.Name = "ItemContainer137"
        Me.ItemContainer137.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem139})
        '
        'ItemContainer134
        '
        Me.ItemContainer134.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer134.Name = "ItemContainer134"
        Me.ItemContainer134.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer135, Me.ItemContainer136, Me.ItemContainer137})
        '
        'LabelItem79
        '
        Me.LabelItem79.Name = "LabelItem79"
        '
        'ButtonItem132
        '
        Me.ButtonItem132.Name = "ButtonItem132"
        Me.ButtonItem132.Text = "?"
        '
        'ItemContainer139
        '
        Me.ItemContainer139.Name = "ItemContainer139"
        Me.ItemContainer139.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem79, Me.ButtonItem132})
        '
        'LabelItem80
        '
        Me.LabelItem80.Name = "LabelItem80"
        '
        'txtProcessorRemoteIPAddress
        '
        Me.txtProcessorRemoteIPAddress.Name = "txtProcessorRemoteIPAddress"
        Me.txtProcessorRemoteIPAddress.TextBoxWidth = 120
        '
        'ItemContainer140
        '
        Me.ItemContainer140.Name = "ItemContainer140"
        Me.ItemContainer140.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem80, Me.txtProcessorRemoteIPAddress})
        '
        'LabelItem78
        '
        Me.LabelItem78.Name = "LabelItem78"
        '
        'numProcessorRemotePort
        '
        Me.numProcessorRemotePort.Location = New System.Drawing.Point(0, 0)
        Me.numProcessorRemotePort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numProcessorRemotePort.Name = "numProcessorRemotePort"
        Me.numProcessorRemotePort.Size = New System.Drawing.Size(70, 20)
        Me.numProcessorRemotePort.TabIndex = 0
        '
        'ControlContainerItem37
        '
        Me.ControlContainerItem37.Control = Me.numProcessorRemotePort
        Me.ControlContainerItem37.Name = "ControlContainerItem37"
        '
        'ItemContainer141
        '
        Me.ItemContainer141.Name = "ItemContainer141"
        Me.ItemContainer141.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem78, Me.ControlContainerItem37})
        '
        'ItemContainer138
        '
        Me.ItemContainer138.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer138.Name = "ItemContainer138"
        Me.ItemContainer138.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer139, Me.ItemContainer140, Me.ItemContainer141})
        '
        'RibbonBar53
        '
        Me.RibbonBar53.AutoSize = True
        Me.RibbonBar53.DialogLauncherVisible = True
        Me.RibbonBar53.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar53.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem128, Me.ItemContainer134, Me.ItemContainer138})
        Me.RibbonBar53.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar53.Name = "RibbonBar53"
        Me.RibbonBar53.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar53.TabIndex = 0
        '
        'ButtonItem134
        '
        Me.ButtonItem134.Name = "ButtonItem134"
        '
        'LabelItem81
        '
        Me.LabelItem81.Name = "LabelItem81"
        '
        'ItemContainer142
        '
        Me.ItemContainer142.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer142.Name = "ItemContainer142"
        Me.ItemContainer142.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem81})
        '
        'RibbonBar55
        '
        Me.RibbonBar55.AutoSize = True
        Me.RibbonBar55.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar55.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem134, Me.ItemContainer142})
        Me.RibbonBar55.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar55.Name = "RibbonBar55"
        Me.RibbonBar55.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar55.TabIndex = 1
        '
        'ButtonItem133
        '
        Me.ButtonItem133.Name = "ButtonItem133"
        '
        'RibbonBar54
        '
        Me.RibbonBar54.AutoSize = True
        Me.RibbonBar54.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar54.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem133})
        Me.RibbonBar54.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar54.Name = "RibbonBar54"
        Me.RibbonBar54.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar54.TabIndex = 2
        Me.RibbonBar54.Visible = False
        '
        'ButtonItem142
        '
        Me.ButtonItem142.Name = "ButtonItem142"
        '
        'ButtonItem145
        '
        Me.ButtonItem145.Name = "ButtonItem145"
        '
        'RibbonBar58
        '
        Me.RibbonBar58.AutoSize = True
        Me.RibbonBar58.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar58.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem142, Me.ButtonItem145})
        Me.RibbonBar58.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar58.Name = "RibbonBar58"
        Me.RibbonBar58.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar58.TabIndex = 3
        Me.RibbonBar58.Visible = False
        '
        'ButtonItem100
        '
        Me.ButtonItem100.Name = "ButtonItem100"
        '
        'ButtonItem147
        '
        Me.ButtonItem147.Name = "ButtonItem147"
        Me.ButtonItem147.Text = "Graphs"
        '
        'ButtonItem44
        '
        Me.ButtonItem44.Name = "ButtonItem44"
        '
        'RibbonBar59
        '
        Me.RibbonBar59.AutoSize = True
        Me.RibbonBar59.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar59.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem100, Me.ButtonItem147, Me.ButtonItem44})
        Me.RibbonBar59.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar59.Name = "RibbonBar59"
        Me.RibbonBar59.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar59.TabIndex = 4
        Me.RibbonBar59.Visible = False
        '
        'ButtonItem158
        '
        Me.ButtonItem158.Name = "ButtonItem158"
        Me.ButtonItem158.Text = "Nest"
        '
        'chkNestIntegration
        '
        Me.chkNestIntegration.Name = "chkNestIntegration"
        Me.chkNestIntegration.Text = "Nest Integration"
        '
        'ItemContainer172
        '
        Me.ItemContainer172.Name = "ItemContainer172"
        Me.ItemContainer172.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkNestIntegration})
        '
        'LabelItem97
        '
        Me.LabelItem97.Name = "LabelItem97"
        Me.LabelItem97.Text = "Key"
        '
        'txtNestKey
        '
        Me.txtNestKey.Name = "txtNestKey"
        Me.txtNestKey.TextBoxWidth = 160
        '
        'ItemContainer173
        '
        Me.ItemContainer173.Name = "ItemContainer173"
        Me.ItemContainer173.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem97, Me.txtNestKey})
        '
        'btnNestConfiguration
        '
        Me.btnNestConfiguration.Name = "btnNestConfiguration"
        Me.btnNestConfiguration.Text = "Configure"
        '
        'ItemContainer174
        '
        Me.ItemContainer174.Name = "ItemContainer174"
        Me.ItemContainer174.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnNestConfiguration})
        '
        'ItemContainer171
        '
        Me.ItemContainer171.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer171.Name = "ItemContainer171"
        Me.ItemContainer171.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer172, Me.ItemContainer173, Me.ItemContainer174})
        '
        'RibbonBar64
        '
        Me.RibbonBar64.AutoSize = True
        Me.RibbonBar64.DialogLauncherVisible = True
        Me.RibbonBar64.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar64.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem158, Me.ItemContainer171})
        Me.RibbonBar64.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar64.Name = "RibbonBar64"
        Me.RibbonBar64.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar64.TabIndex = 5
        Me.RibbonBar64.Text = "Nest"
        Me.RibbonBar64.Visible = False
        '
        'ButtonItem160
        '
        Me.ButtonItem160.Name = "ButtonItem160"
        Me.ButtonItem160.Text = "RF Remote"
        '
        'chkRFRemoteLink
        '
        Me.chkRFRemoteLink.Name = "chkRFRemoteLink"
        Me.chkRFRemoteLink.Text = "RF Remote Link"
        '
        'btnConfigureRemote
        '
        Me.btnConfigureRemote.Name = "btnConfigureRemote"
        Me.btnConfigureRemote.Text = "Configure Remote"
        '
        'ItemContainer179
        '
        Me.ItemContainer179.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer179.Name = "ItemContainer179"
        Me.ItemContainer179.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkRFRemoteLink, Me.btnConfigureRemote})
        '
        'RibbonBar66
        '
        Me.RibbonBar66.AutoSize = True
        Me.RibbonBar66.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar66.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem160, Me.ItemContainer179})
        Me.RibbonBar66.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar66.Name = "RibbonBar66"
        Me.RibbonBar66.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar66.TabIndex = 6
        Me.RibbonBar66.Text = "RF Remote"
        Me.RibbonBar66.Visible = False
        '
        'ButtonItem135
        '
        Me.ButtonItem135.Name = "ButtonItem135"
        '
        'RibbonBar56
        '
        Me.RibbonBar56.AutoSize = True
        Me.RibbonBar56.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar56.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem135})
        Me.RibbonBar56.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar56.Name = "RibbonBar56"
        Me.RibbonBar56.Size = New System.Drawing.Size(100, 147)
        Me.RibbonBar56.TabIndex = 7
        '
        'RibbonPanel8
        '
        Me.RibbonPanel8.AutoScroll = True
        Me.RibbonPanel8.Controls.Add(Me.RibbonBar56)
        Me.RibbonPanel8.Controls.Add(Me.RibbonBar66)
        Me.RibbonPanel8.Controls.Add(Me.RibbonBar64)
        Me.RibbonPanel8.Controls.Add(Me.RibbonBar59)
        Me.RibbonPanel8.Controls.Add(Me.RibbonBar58)
        Me.RibbonPanel8.Controls.Add(Me.RibbonBar54)
        Me.RibbonPanel8.Controls.Add(Me.RibbonBar55)
        Me.RibbonPanel8.Controls.Add(Me.RibbonBar53)
        Me.RibbonPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel8.Location = New System.Drawing.Point(0, 28)
        Me.RibbonPanel8.Name = "RibbonPanel8"
        Me.RibbonPanel8.Size = New System.Drawing.Size(1400, 147)
        Me.RibbonPanel8.TabIndex = 7
        Me.RibbonPanel8.Visible = False
        '
        'ribStart
        '
        Me.ribStart.Checked = True
        Me.ribStart.Name = "ribStart"
        Me.ribStart.Panel = Me.RibbonPanel6
        '
        'ribProjectSettings
        '
        Me.ribProjectSettings.Name = "ribProjectSettings"
        Me.ribProjectSettings.Panel = Me.RibbonPanel1
        Me.ribProjectSettings.Visible = False
        '
        'ribPageLayout
        '
        Me.ribPageLayout.Name = "ribPageLayout"
        Me.ribPageLayout.Panel = Me.RibbonPanel2
        Me.ribPageLayout.Visible = False
        '
        'ribObjectProperties
        '
        Me.ribObjectProperties.Name = "ribObjectProperties"
        Me.ribObjectProperties.Panel = Me.RibbonPanel3
        Me.ribObjectProperties.Visible = False
        '
        'ribDeviceProperties
        '
        Me.ribDeviceProperties.Name = "ribDeviceProperties"
        Me.ribDeviceProperties.Panel = Me.RibbonPanel4
        Me.ribDeviceProperties.Visible = False
        '
        'ribGroupProperties
        '
        Me.ribGroupProperties.Name = "ribGroupProperties"
        Me.ribGroupProperties.Panel = Me.RibbonPanel5
        Me.ribGroupProperties.Visible = False
        '
        'ribSubPageProperties
        '
        Me.ribSubPageProperties.Name = "ribSubPageProperties"
        Me.ribSubPageProperties.Panel = Me.RibbonPanel7
        Me.ribSubPageProperties.Visible = False
        '
        'ribProcessorProperties
        '
        Me.ribProcessorProperties.Name = "ribProcessorProperties"
        Me.ribProcessorProperties.Panel = Me.RibbonPanel8
        Me.ribProcessorProperties.Visible = False
        '
        'ButtonItem2
        '
        Me.ButtonItem2.Name = "ButtonItem2"
        '
        'ButtonItem3
        '
        Me.ButtonItem3.Name = "ButtonItem3"
        '
        'ButtonItem4
        '
        Me.ButtonItem4.Name = "ButtonItem4"
        '
        'ButtonItem20
        '
        Me.ButtonItem20.Name = "ButtonItem20"
        '
        'ButtonItem63
        '
        Me.ButtonItem63.Name = "ButtonItem63"
        '
        'ButtonItem7
        '
        Me.ButtonItem7.Name = "ButtonItem7"
        '
        'ItemContainer3
        '
        Me.ItemContainer3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem2, Me.ButtonItem3, Me.ButtonItem4, Me.ButtonItem20, Me.ButtonItem63, Me.ButtonItem7})
        '
        'labelItem8
        '
        Me.labelItem8.Name = "labelItem8"
        '
        'btnRecent1
        '
        Me.btnRecent1.Name = "btnRecent1"
        '
        'btnRecent2
        '
        Me.btnRecent2.Name = "btnRecent2"
        '
        'btnRecent3
        '
        Me.btnRecent3.Name = "btnRecent3"
        '
        'btnRecent4
        '
        Me.btnRecent4.Name = "btnRecent4"
        '
        'btnRecent5
        '
        Me.btnRecent5.Name = "btnRecent5"
        '
        'GalleryContainer1
        '
        Me.GalleryContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.GalleryContainer1.Name = "GalleryContainer1"
        Me.GalleryContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.labelItem8, Me.btnRecent1, Me.btnRecent2, Me.btnRecent3, Me.btnRecent4, Me.btnRecent5})
        '
        'ItemContainer2
        '
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer3, Me.GalleryContainer1})
        '
        'ButtonItem12
        '
        Me.ButtonItem12.Name = "ButtonItem12"
        '
        'ButtonItem13
        '
        Me.ButtonItem13.Name = "ButtonItem13"
        '
        'ItemContainer4
        '
        Me.ItemContainer4.Name = "ItemContainer4"
        Me.ItemContainer4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem12, Me.ButtonItem13})
        '
        'ItemContainer1
        '
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer2, Me.ItemContainer4})
        '
        'Office2007StartButton1
        '
        Me.Office2007StartButton1.Name = "Office2007StartButton1"
        Me.Office2007StartButton1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1})
        Me.Office2007StartButton1.Text = "File"
        '
        'ButtonItem1
        '
        Me.ButtonItem1.Name = "ButtonItem1"
        '
        'QatCustomizeItem1
        '
        Me.QatCustomizeItem1.Name = "QatCustomizeItem1"
        '
        'RibbonControl1
        '
        Me.RibbonControl1.Controls.Add(Me.RibbonPanel6)
        Me.RibbonControl1.Controls.Add(Me.RibbonPanel1)
        Me.RibbonControl1.Controls.Add(Me.RibbonPanel2)
        Me.RibbonControl1.Controls.Add(Me.RibbonPanel3)
        Me.RibbonControl1.Controls.Add(Me.RibbonPanel4)
        Me.RibbonControl1.Controls.Add(Me.RibbonPanel5)
        Me.RibbonControl1.Controls.Add(Me.RibbonPanel7)
        Me.RibbonControl1.Controls.Add(Me.RibbonPanel8)
        Me.RibbonControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonControl1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ribStart, Me.ribProjectSettings, Me.ribPageLayout, Me.ribObjectProperties, Me.ribDeviceProperties, Me.ribGroupProperties, Me.ribSubPageProperties, Me.ribProcessorProperties})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.QuickToolbarItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Office2007StartButton1, Me.ButtonItem1, Me.QatCustomizeItem1})
        Me.RibbonControl1.Size = New System.Drawing.Size(1400, 175)
        Me.RibbonControl1.TabIndex = 0
        '
        'navPaneLeft
        '
        Me.navPaneLeft.Controls.Add(Me.NavigationPanePanel2)
        Me.navPaneLeft.Controls.Add(Me.NavigationPanePanel4)
        Me.navPaneLeft.Controls.Add(Me.NavigationPanePanel3)
        Me.navPaneLeft.Controls.Add(Me.NavigationPanePanel1)
        Me.navPaneLeft.Controls.Add(Me.navPanePanel)
        Me.navPaneLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.navPaneLeft.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem15, Me.ButtonItem26, Me.ButtonItem16, Me.ButtonItem6, Me.ButtonItem5})
        Me.navPaneLeft.Location = New System.Drawing.Point(0, 175)
        Me.navPaneLeft.Name = "navPaneLeft"
        Me.navPaneLeft.Size = New System.Drawing.Size(260, 725)
        Me.navPaneLeft.TabIndex = 1
        '
        'NavigationPanePanel2
        '
        Me.NavigationPanePanel2.Controls.Add(Me.treeProjects)
        Me.NavigationPanePanel2.Controls.Add(Me.Button1)
        Me.NavigationPanePanel2.Controls.Add(Me.Button2)
        Me.NavigationPanePanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel2.Location = New System.Drawing.Point(0, 0)
        Me.NavigationPanePanel2.Name = "NavigationPanePanel2"
        Me.NavigationPanePanel2.ParentItem = Me.ButtonItem15
        Me.NavigationPanePanel2.Size = New System.Drawing.Size(260, 650)
        Me.NavigationPanePanel2.TabIndex = 0
        '
        'NavigationPanePanel4
        '
        Me.NavigationPanePanel4.Controls.Add(Me.panelEx3)
        Me.NavigationPanePanel4.Controls.Add(Me.ExpandableSplitter2)
        Me.NavigationPanePanel4.Controls.Add(Me.PanelEx2)
        Me.NavigationPanePanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel4.Location = New System.Drawing.Point(0, 0)
        Me.NavigationPanePanel4.Name = "NavigationPanePanel4"
        Me.NavigationPanePanel4.ParentItem = Me.ButtonItem26
        Me.NavigationPanePanel4.Size = New System.Drawing.Size(260, 650)
        Me.NavigationPanePanel4.TabIndex = 1
        '
        'NavigationPanePanel3
        '
        Me.NavigationPanePanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel3.Location = New System.Drawing.Point(0, 0)
        Me.NavigationPanePanel3.Name = "NavigationPanePanel3"
        Me.NavigationPanePanel3.ParentItem = Me.ButtonItem16
        Me.NavigationPanePanel3.Size = New System.Drawing.Size(260, 650)
        Me.NavigationPanePanel3.TabIndex = 2
        '
        'NavigationPanePanel1
        '
        Me.NavigationPanePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel1.Location = New System.Drawing.Point(0, 0)
        Me.NavigationPanePanel1.Name = "NavigationPanePanel1"
        Me.NavigationPanePanel1.ParentItem = Me.ButtonItem6
        Me.NavigationPanePanel1.Size = New System.Drawing.Size(260, 650)
        Me.NavigationPanePanel1.TabIndex = 3
        '
        'navPanePanel
        '
        Me.navPanePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navPanePanel.Location = New System.Drawing.Point(0, 0)
        Me.navPanePanel.Name = "navPanePanel"
        Me.navPanePanel.ParentItem = Me.ButtonItem5
        Me.navPanePanel.Size = New System.Drawing.Size(260, 650)
        Me.navPanePanel.TabIndex = 4
        '
        'ButtonItem15
        '
        Me.ButtonItem15.Checked = True
        Me.ButtonItem15.Name = "ButtonItem15"
        '
        'ButtonItem26
        '
        Me.ButtonItem26.Name = "ButtonItem26"
        '
        'ButtonItem16
        '
        Me.ButtonItem16.Name = "ButtonItem16"
        '
        'ButtonItem6
        '
        Me.ButtonItem6.Name = "ButtonItem6"
        Me.ButtonItem6.Visible = False
        '
        'ButtonItem5
        '
        Me.ButtonItem5.Name = "ButtonItem5"
        Me.ButtonItem5.Visible = False
        '
        'treeProjects
        '
        Me.treeProjects.AllowDrop = True
        Me.treeProjects.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.treeProjects.LabelEdit = True
        Me.treeProjects.Location = New System.Drawing.Point(0, 0)
        Me.treeProjects.Name = "treeProjects"
        Me.treeProjects.Size = New System.Drawing.Size(260, 620)
        Me.treeProjects.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(2, 624)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 24)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Collapse"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(84, 624)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 24)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Expand"
        '
        'PanelEx2
        '
        Me.PanelEx2.Controls.Add(Me.treeObjects)
        Me.PanelEx2.Controls.Add(Me.bntRefreshObjectTree)
        Me.PanelEx2.Controls.Add(Me.Button3)
        Me.PanelEx2.Controls.Add(Me.Button4)
        Me.PanelEx2.Controls.Add(Me.btnFindImage)
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx2.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(260, 300)
        Me.PanelEx2.TabIndex = 0
        '
        'bntRefreshObjectTree
        '
        Me.bntRefreshObjectTree.Location = New System.Drawing.Point(2, 2)
        Me.bntRefreshObjectTree.Name = "bntRefreshObjectTree"
        Me.bntRefreshObjectTree.Size = New System.Drawing.Size(62, 24)
        Me.bntRefreshObjectTree.TabIndex = 0
        Me.bntRefreshObjectTree.Text = "Refresh"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(66, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(62, 24)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "Folder"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(130, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(62, 24)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "Explore"
        '
        'btnFindImage
        '
        Me.btnFindImage.Location = New System.Drawing.Point(194, 2)
        Me.btnFindImage.Name = "btnFindImage"
        Me.btnFindImage.Size = New System.Drawing.Size(62, 24)
        Me.btnFindImage.TabIndex = 3
        Me.btnFindImage.Text = "Find"
        '
        'treeObjects
        '
        Me.treeObjects.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.treeObjects.Location = New System.Drawing.Point(0, 29)
        Me.treeObjects.Name = "treeObjects"
        Me.treeObjects.Size = New System.Drawing.Size(260, 271)
        Me.treeObjects.TabIndex = 4
        '
        'ExpandableSplitter2
        '
        Me.ExpandableSplitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandableSplitter2.ExpandableControl = Me.PanelEx2
        Me.ExpandableSplitter2.Location = New System.Drawing.Point(0, 300)
        Me.ExpandableSplitter2.Name = "ExpandableSplitter2"
        Me.ExpandableSplitter2.Size = New System.Drawing.Size(260, 6)
        Me.ExpandableSplitter2.TabIndex = 1
        '
        'panelEx3
        '
        Me.panelEx3.Controls.Add(Me.ItemPanelImages)
        Me.panelEx3.Controls.Add(Me.lblPreviewText)
        Me.panelEx3.Controls.Add(Me.txtPreviewText)
        Me.panelEx3.Controls.Add(Me.chkRetina)
        Me.panelEx3.Controls.Add(Me.picColorWheelPreview)
        Me.panelEx3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelEx3.Location = New System.Drawing.Point(0, 306)
        Me.panelEx3.Name = "panelEx3"
        Me.panelEx3.Size = New System.Drawing.Size(260, 344)
        Me.panelEx3.TabIndex = 2
        '
        'lblPreviewText
        '
        Me.lblPreviewText.AutoSize = True
        Me.lblPreviewText.Location = New System.Drawing.Point(4, 6)
        Me.lblPreviewText.Name = "lblPreviewText"
        Me.lblPreviewText.Size = New System.Drawing.Size(60, 13)
        Me.lblPreviewText.TabIndex = 0
        '
        'txtPreviewText
        '
        Me.txtPreviewText.Location = New System.Drawing.Point(4, 24)
        Me.txtPreviewText.Name = "txtPreviewText"
        Me.txtPreviewText.Size = New System.Drawing.Size(150, 20)
        Me.txtPreviewText.TabIndex = 1
        '
        'chkRetina
        '
        Me.chkRetina.AutoSize = True
        Me.chkRetina.Location = New System.Drawing.Point(160, 26)
        Me.chkRetina.Name = "chkRetina"
        Me.chkRetina.Size = New System.Drawing.Size(90, 17)
        Me.chkRetina.TabIndex = 2
        '
        'ItemPanelImages
        '
        Me.ItemPanelImages.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ItemPanelImages.Location = New System.Drawing.Point(0, 50)
        Me.ItemPanelImages.Name = "ItemPanelImages"
        Me.ItemPanelImages.Size = New System.Drawing.Size(260, 294)
        Me.ItemPanelImages.TabIndex = 3
        '
        'picColorWheelPreview
        '
        Me.picColorWheelPreview.Location = New System.Drawing.Point(200, 0)
        Me.picColorWheelPreview.Name = "picColorWheelPreview"
        Me.picColorWheelPreview.Size = New System.Drawing.Size(50, 50)
        Me.picColorWheelPreview.TabIndex = 4
        Me.picColorWheelPreview.Visible = False
        '
        'ExpandableSplitter1
        '
        Me.ExpandableSplitter1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ExpandableSplitter1.ExpandableControl = Me.navPaneLeft
        Me.ExpandableSplitter1.Location = New System.Drawing.Point(260, 175)
        Me.ExpandableSplitter1.Name = "ExpandableSplitter1"
        Me.ExpandableSplitter1.Size = New System.Drawing.Size(6, 725)
        Me.ExpandableSplitter1.TabIndex = 2
        '
        'DockSite2
        '
        Me.DockSite2.Controls.Add(Me.PanelDockContainer1)
        Me.DockSite2.Dock = System.Windows.Forms.DockStyle.Right
        Me.DockSite2.Location = New System.Drawing.Point(1100, 175)
        Me.DockSite2.Name = "DockSite2"
        Me.DockSite2.Size = New System.Drawing.Size(300, 725)
        Me.DockSite2.TabIndex = 3
        '
        'PanelDockContainer1
        '
        Me.PanelDockContainer1.Controls.Add(Me.AdvPropertyGrid1)
        Me.PanelDockContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDockContainer1.Location = New System.Drawing.Point(0, 0)
        Me.PanelDockContainer1.Name = "PanelDockContainer1"
        Me.PanelDockContainer1.Size = New System.Drawing.Size(300, 725)
        Me.PanelDockContainer1.TabIndex = 0
        '
        'AdvPropertyGrid1
        '
        Me.AdvPropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AdvPropertyGrid1.Location = New System.Drawing.Point(0, 0)
        Me.AdvPropertyGrid1.Name = "AdvPropertyGrid1"
        Me.AdvPropertyGrid1.Size = New System.Drawing.Size(300, 725)
        Me.AdvPropertyGrid1.TabIndex = 0
        '
        'DockSite9
        '
        Me.DockSite9.Controls.Add(Me.docBar)
        Me.DockSite9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DockSite9.Location = New System.Drawing.Point(266, 175)
        Me.DockSite9.Name = "DockSite9"
        Me.DockSite9.Size = New System.Drawing.Size(834, 725)
        Me.DockSite9.TabIndex = 4
        '
        'docBar
        '
        Me.docBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.docBar.Location = New System.Drawing.Point(0, 0)
        Me.docBar.Name = "docBar"
        Me.docBar.Size = New System.Drawing.Size(834, 725)
        Me.docBar.TabIndex = 0
        '
        'DockSite1
        '
        Me.DockSite1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DockSite1.Location = New System.Drawing.Point(0, 0)
        Me.DockSite1.Name = "DockSite1"
        Me.DockSite1.Size = New System.Drawing.Size(0, 0)
        Me.DockSite1.TabIndex = 5
        '
        'DockSite3
        '
        Me.DockSite3.Dock = System.Windows.Forms.DockStyle.Top
        Me.DockSite3.Location = New System.Drawing.Point(0, 0)
        Me.DockSite3.Name = "DockSite3"
        Me.DockSite3.Size = New System.Drawing.Size(0, 0)
        Me.DockSite3.TabIndex = 6
        '
        'DockSite4
        '
        Me.DockSite4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DockSite4.Location = New System.Drawing.Point(0, 0)
        Me.DockSite4.Name = "DockSite4"
        Me.DockSite4.Size = New System.Drawing.Size(0, 0)
        Me.DockSite4.TabIndex = 7
        '
        'DockSite5
        '
        Me.DockSite5.Dock = System.Windows.Forms.DockStyle.Left
        Me.DockSite5.Location = New System.Drawing.Point(0, 0)
        Me.DockSite5.Name = "DockSite5"
        Me.DockSite5.Size = New System.Drawing.Size(0, 0)
        Me.DockSite5.TabIndex = 8
        '
        'DockSite6
        '
        Me.DockSite6.Dock = System.Windows.Forms.DockStyle.Right
        Me.DockSite6.Location = New System.Drawing.Point(0, 0)
        Me.DockSite6.Name = "DockSite6"
        Me.DockSite6.Size = New System.Drawing.Size(0, 0)
        Me.DockSite6.TabIndex = 9
        '
        'DockSite7
        '
        Me.DockSite7.Dock = System.Windows.Forms.DockStyle.Top
        Me.DockSite7.Location = New System.Drawing.Point(0, 0)
        Me.DockSite7.Name = "DockSite7"
        Me.DockSite7.Size = New System.Drawing.Size(0, 0)
        Me.DockSite7.TabIndex = 10
        '
        'DockSite8
        '
        Me.DockSite8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DockSite8.Location = New System.Drawing.Point(0, 0)
        Me.DockSite8.Name = "DockSite8"
        Me.DockSite8.Size = New System.Drawing.Size(0, 0)
        Me.DockSite8.TabIndex = 11
        '
        'butPreview
        '
        Me.butPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butPreview.Location = New System.Drawing.Point(0, 0)
        Me.butPreview.Name = "butPreview"
        Me.butPreview.Size = New System.Drawing.Size(50, 50)
        Me.butPreview.TabIndex = 12
        Me.butPreview.Visible = False
        '
        'PanelDockContainer2
        '
        Me.PanelDockContainer2.Location = New System.Drawing.Point(0, 0)
        Me.PanelDockContainer2.Name = "PanelDockContainer2"
        Me.PanelDockContainer2.Size = New System.Drawing.Size(200, 100)
        '
        'PanelDockContainer3
        '
        Me.PanelDockContainer3.Location = New System.Drawing.Point(0, 0)
        Me.PanelDockContainer3.Name = "PanelDockContainer3"
        Me.PanelDockContainer3.Size = New System.Drawing.Size(200, 100)
        '
        'DockContainerItem1
        '
        Me.DockContainerItem1.Name = "DockContainerItem1"
        '
        'DockContainerItem2
        '
        Me.DockContainerItem2.Name = "DockContainerItem2"
        '
        'DockContainerItem3
        '
        Me.DockContainerItem3.Name = "DockContainerItem3"
        '
        'DockContainerItem4
        '
        Me.DockContainerItem4.Name = "DockContainerItem4"
        '
        'DockContainerItem5
        '
        Me.DockContainerItem5.Name = "DockContainerItem5"
        '
        'DockContainerItem6
        '
        Me.DockContainerItem6.Name = "DockContainerItem6"
        '
        'DockContainerItem7
        '
        Me.DockContainerItem7.Name = "DockContainerItem7"
        '
        'DockContainerItem8
        '
        Me.DockContainerItem8.Name = "DockContainerItem8"
        '
        'DockContainerItem9
        '
        Me.DockContainerItem9.Name = "DockContainerItem9"
        '
        'GalleryGroup1
        '
        Me.GalleryGroup1.Name = "GalleryGroup1"
        '
        'GalleryGroup2
        '
        Me.GalleryGroup2.Name = "GalleryGroup2"
        '
        'GalleryGroup3
        '
        Me.GalleryGroup3.Name = "GalleryGroup3"
        '
        'DotNetBarManager1
        '
        Me.DotNetBarManager1.Bars.Add(Me.docBar)
        Me.DotNetBarManager1.ParentForm = Me
        '
        'tmrSaveBackup
        '
        Me.tmrSaveBackup.Interval = 60000
        '
        'tmrShowStartupScreen
        '
        Me.tmrShowStartupScreen.Interval = 500
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(1400, 900)
        Me.Controls.Add(Me.butPreview)
        Me.Controls.Add(Me.DockSite9)
        Me.Controls.Add(Me.ExpandableSplitter1)
        Me.Controls.Add(Me.navPaneLeft)
        Me.Controls.Add(Me.DockSite2)
        Me.Controls.Add(Me.DockSite1)
        Me.Controls.Add(Me.DockSite5)
        Me.Controls.Add(Me.DockSite6)
        Me.Controls.Add(Me.DockSite3)
        Me.Controls.Add(Me.DockSite7)
        Me.Controls.Add(Me.DockSite4)
        Me.Controls.Add(Me.DockSite8)
        Me.Controls.Add(Me.RibbonControl1)
        Me.MinimumSize = New System.Drawing.Size(1024, 700)
        Me.Name = "frmMain"
        Me.PanelDockContainer1.ResumeLayout(False)
        Me.PanelDockContainer1.PerformLayout()
        Me.DockSite9.ResumeLayout(False)
        Me.DockSite9.PerformLayout()
        Me.DockSite2.ResumeLayout(False)
        Me.DockSite2.PerformLayout()
        Me.panelEx3.ResumeLayout(False)
        Me.panelEx3.PerformLayout()
        Me.PanelEx2.ResumeLayout(False)
        Me.PanelEx2.PerformLayout()
        Me.NavigationPanePanel4.ResumeLayout(False)
        Me.NavigationPanePanel4.PerformLayout()
        Me.NavigationPanePanel2.ResumeLayout(False)
        Me.NavigationPanePanel2.PerformLayout()
        Me.navPaneLeft.ResumeLayout(False)
        Me.navPaneLeft.PerformLayout()
        Me.RibbonPanel8.ResumeLayout(False)
        Me.RibbonPanel8.PerformLayout()
        Me.RibbonPanel7.ResumeLayout(False)
        Me.RibbonPanel7.PerformLayout()
        Me.RibbonPanel5.ResumeLayout(False)
        Me.RibbonPanel5.PerformLayout()
        Me.RibbonPanel4.ResumeLayout(False)
        Me.RibbonPanel4.PerformLayout()
        Me.RibbonPanel3.ResumeLayout(False)
        Me.RibbonPanel3.PerformLayout()
        Me.RibbonPanel2.ResumeLayout(False)
        Me.RibbonPanel2.PerformLayout()
        Me.RibbonPanel1.ResumeLayout(False)
        Me.RibbonPanel1.PerformLayout()
        Me.RibbonPanel6.ResumeLayout(False)
        Me.RibbonPanel6.PerformLayout()
        Me.RibbonControl1.ResumeLayout(False)
        Me.RibbonControl1.PerformLayout()
        CType(Me.numObjectY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numObjectX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numObjectHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numObjectWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numProcessorRemotePort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFutronixAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFutronixParam1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFutronixCircuitLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDeviceProcessorID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numArtnetChannel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numArtnetUniverse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numArtnetSubnet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCrestronJoin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numLutronButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRemotePort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCestronSerialJoin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRakoRoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRakoSceneChannel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numGridSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMagicEye, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numLegoolus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNuvoZone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNuvoSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOpusZone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOpusMCU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOpusMaxVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSystemlineZone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSystemlineSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSystemlineMusicServerZone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSystemlineMusicServerLineNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCBusGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numGaugeMinOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDevicePort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

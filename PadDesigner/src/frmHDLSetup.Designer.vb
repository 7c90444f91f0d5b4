<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHDLSetup
    Inherits System.Windows.Forms.Form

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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHDLSetup))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnExit = New System.Windows.Forms.Button()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.txtCommand = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.numDestinationDeviceID = New System.Windows.Forms.NumericUpDown()
        Me.numDestinationSubnetID = New System.Windows.Forms.NumericUpDown()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.numSingleChannelLightingAreaChannel = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.numSingleChannelLightingArea = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.numFadeTime = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.numSingleLightingChannelLevel = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.numSingleLightingChannel = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.numScene = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.numSceneArea = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.numSequence = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.numSequenceArea = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.cboSwitchStatus = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.numSwitchID = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.cboRelayCommand = New System.Windows.Forms.ComboBox()
        Me.numRelayDelay = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.numRelayChannel = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.numSaveSceneScene = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.numSaveSceneArea = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.numTemperatureReadingChannel = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.cboCurtainCommand = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.numCurtainChannel = New System.Windows.Forms.NumericUpDown()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.lstDestination = New System.Windows.Forms.ListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblPL = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.cboHeatingChannels = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.numTemperature = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cboHeatingCommands = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.PanelEx1.SuspendLayout()
        CType(Me.numDestinationDeviceID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDestinationSubnetID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.numSingleChannelLightingAreaChannel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSingleChannelLightingArea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFadeTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSingleLightingChannelLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSingleLightingChannel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.numScene, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSceneArea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.numSequence, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSequenceArea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.numSwitchID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.numRelayDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRelayChannel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.numSaveSceneScene, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSaveSceneArea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.numTemperatureReadingChannel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        CType(Me.numCurtainChannel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage10.SuspendLayout()
        CType(Me.numTemperature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "smallyellow_folder.png")
        Me.ImageList1.Images.SetKeyName(1, "small_flag-red.png")
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(718, 466)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(135, 44)
        Me.btnExit.TabIndex = 8
        Me.btnExit.Text = "Done"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.Label18)
        Me.PanelEx1.Controls.Add(Me.Button4)
        Me.PanelEx1.Controls.Add(Me.txtCommand)
        Me.PanelEx1.Controls.Add(Me.Label7)
        Me.PanelEx1.Controls.Add(Me.Label6)
        Me.PanelEx1.Controls.Add(Me.numDestinationDeviceID)
        Me.PanelEx1.Controls.Add(Me.numDestinationSubnetID)
        Me.PanelEx1.Controls.Add(Me.TabControl1)
        Me.PanelEx1.Controls.Add(Me.Button3)
        Me.PanelEx1.Controls.Add(Me.Button2)
        Me.PanelEx1.Controls.Add(Me.lstDestination)
        Me.PanelEx1.Controls.Add(Me.Button1)
        Me.PanelEx1.Controls.Add(Me.lblPL)
        Me.PanelEx1.Controls.Add(Me.Label3)
        Me.PanelEx1.Controls.Add(Me.btnExit)
        Me.PanelEx1.Controls.Add(Me.PictureBox2)
        Me.PanelEx1.Controls.Add(Me.Label1)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(866, 526)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 15
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(16, 458)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(71, 17)
        Me.Label18.TabIndex = 147
        Me.Label18.Text = "Command"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(629, 478)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(81, 30)
        Me.Button4.TabIndex = 146
        Me.Button4.Text = "Copy"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtCommand
        '
        Me.txtCommand.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCommand.Location = New System.Drawing.Point(16, 478)
        Me.txtCommand.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCommand.Name = "txtCommand"
        Me.txtCommand.Size = New System.Drawing.Size(605, 22)
        Me.txtCommand.TabIndex = 145
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(393, 351)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 17)
        Me.Label7.TabIndex = 144
        Me.Label7.Text = "Subnet ID-Device ID"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(35, 334)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(165, 17)
        Me.Label6.TabIndex = 143
        Me.Label6.Text = "Command Destination"
        '
        'numDestinationDeviceID
        '
        Me.numDestinationDeviceID.Location = New System.Drawing.Point(199, 401)
        Me.numDestinationDeviceID.Margin = New System.Windows.Forms.Padding(4)
        Me.numDestinationDeviceID.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numDestinationDeviceID.Name = "numDestinationDeviceID"
        Me.numDestinationDeviceID.Size = New System.Drawing.Size(88, 22)
        Me.numDestinationDeviceID.TabIndex = 139
        '
        'numDestinationSubnetID
        '
        Me.numDestinationSubnetID.Location = New System.Drawing.Point(199, 368)
        Me.numDestinationSubnetID.Margin = New System.Windows.Forms.Padding(4)
        Me.numDestinationSubnetID.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numDestinationSubnetID.Name = "numDestinationSubnetID"
        Me.numDestinationSubnetID.Size = New System.Drawing.Size(88, 22)
        Me.numDestinationSubnetID.TabIndex = 138
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Location = New System.Drawing.Point(42, 88)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(743, 242)
        Me.TabControl1.TabIndex = 137
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage1.Controls.Add(Me.numSingleChannelLightingAreaChannel)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.numSingleChannelLightingArea)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.numFadeTime)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.numSingleLightingChannelLevel)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.numSingleLightingChannel)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(735, 213)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Single Lighting Channel"
        '
        'numSingleChannelLightingAreaChannel
        '
        Me.numSingleChannelLightingAreaChannel.Location = New System.Drawing.Point(329, 85)
        Me.numSingleChannelLightingAreaChannel.Margin = New System.Windows.Forms.Padding(4)
        Me.numSingleChannelLightingAreaChannel.Name = "numSingleChannelLightingAreaChannel"
        Me.numSingleChannelLightingAreaChannel.Size = New System.Drawing.Size(88, 22)
        Me.numSingleChannelLightingAreaChannel.TabIndex = 150
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(233, 84)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(92, 26)
        Me.Label27.TabIndex = 149
        Me.Label27.Text = "Channel"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'numSingleChannelLightingArea
        '
        Me.numSingleChannelLightingArea.Location = New System.Drawing.Point(329, 53)
        Me.numSingleChannelLightingArea.Margin = New System.Windows.Forms.Padding(4)
        Me.numSingleChannelLightingArea.Name = "numSingleChannelLightingArea"
        Me.numSingleChannelLightingArea.Size = New System.Drawing.Size(88, 22)
        Me.numSingleChannelLightingArea.TabIndex = 148
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(229, 55)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(92, 26)
        Me.Label28.TabIndex = 147
        Me.Label28.Text = "Area"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'numFadeTime
        '
        Me.numFadeTime.Location = New System.Drawing.Point(112, 119)
        Me.numFadeTime.Margin = New System.Windows.Forms.Padding(4)
        Me.numFadeTime.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numFadeTime.Name = "numFadeTime"
        Me.numFadeTime.Size = New System.Drawing.Size(88, 22)
        Me.numFadeTime.TabIndex = 144
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(16, 118)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(92, 26)
        Me.Label11.TabIndex = 143
        Me.Label11.Text = "Delay Time"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(27, 18)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(247, 17)
        Me.Label5.TabIndex = 142
        Me.Label5.Text = "Control a single lighting  channel"
        '
        'numSingleLightingChannelLevel
        '
        Me.numSingleLightingChannelLevel.Location = New System.Drawing.Point(111, 87)
        Me.numSingleLightingChannelLevel.Margin = New System.Windows.Forms.Padding(4)
        Me.numSingleLightingChannelLevel.Name = "numSingleLightingChannelLevel"
        Me.numSingleLightingChannelLevel.Size = New System.Drawing.Size(88, 22)
        Me.numSingleLightingChannelLevel.TabIndex = 141
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(15, 86)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 26)
        Me.Label4.TabIndex = 140
        Me.Label4.Text = "Level"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'numSingleLightingChannel
        '
        Me.numSingleLightingChannel.Location = New System.Drawing.Point(111, 55)
        Me.numSingleLightingChannel.Margin = New System.Windows.Forms.Padding(4)
        Me.numSingleLightingChannel.Name = "numSingleLightingChannel"
        Me.numSingleLightingChannel.Size = New System.Drawing.Size(88, 22)
        Me.numSingleLightingChannel.TabIndex = 139
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(11, 58)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 26)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "Channel"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.numScene)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.numSceneArea)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(735, 213)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Scene Control"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(17, 18)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 17)
        Me.Label8.TabIndex = 147
        Me.Label8.Text = "Recall a Scene"
        '
        'numScene
        '
        Me.numScene.Location = New System.Drawing.Point(113, 86)
        Me.numScene.Margin = New System.Windows.Forms.Padding(4)
        Me.numScene.Name = "numScene"
        Me.numScene.Size = New System.Drawing.Size(88, 22)
        Me.numScene.TabIndex = 146
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(17, 85)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 26)
        Me.Label9.TabIndex = 145
        Me.Label9.Text = "Scene"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'numSceneArea
        '
        Me.numSceneArea.Location = New System.Drawing.Point(113, 54)
        Me.numSceneArea.Margin = New System.Windows.Forms.Padding(4)
        Me.numSceneArea.Name = "numSceneArea"
        Me.numSceneArea.Size = New System.Drawing.Size(88, 22)
        Me.numSceneArea.TabIndex = 144
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(13, 57)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 26)
        Me.Label10.TabIndex = 143
        Me.Label10.Text = "Area"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.numSequence)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.numSequenceArea)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(735, 213)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Sequence Control"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(32, 18)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(157, 17)
        Me.Label12.TabIndex = 152
        Me.Label12.Text = "Activate a Sequence"
        '
        'numSequence
        '
        Me.numSequence.Location = New System.Drawing.Point(116, 87)
        Me.numSequence.Margin = New System.Windows.Forms.Padding(4)
        Me.numSequence.Name = "numSequence"
        Me.numSequence.Size = New System.Drawing.Size(88, 22)
        Me.numSequence.TabIndex = 151
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(20, 86)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 26)
        Me.Label13.TabIndex = 150
        Me.Label13.Text = "Sequence"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'numSequenceArea
        '
        Me.numSequenceArea.Location = New System.Drawing.Point(116, 55)
        Me.numSequenceArea.Margin = New System.Windows.Forms.Padding(4)
        Me.numSequenceArea.Name = "numSequenceArea"
        Me.numSequenceArea.Size = New System.Drawing.Size(88, 22)
        Me.numSequenceArea.TabIndex = 149
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(16, 58)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(92, 26)
        Me.Label14.TabIndex = 148
        Me.Label14.Text = "Area"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage4.Controls.Add(Me.cboSwitchStatus)
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me.Label16)
        Me.TabPage4.Controls.Add(Me.numSwitchID)
        Me.TabPage4.Controls.Add(Me.Label17)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(735, 213)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Universal Switch"
        '
        'cboSwitchStatus
        '
        Me.cboSwitchStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSwitchStatus.FormattingEnabled = True
        Me.cboSwitchStatus.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cboSwitchStatus.Location = New System.Drawing.Point(116, 86)
        Me.cboSwitchStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSwitchStatus.Name = "cboSwitchStatus"
        Me.cboSwitchStatus.Size = New System.Drawing.Size(87, 24)
        Me.cboSwitchStatus.TabIndex = 158
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(32, 17)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(258, 17)
        Me.Label15.TabIndex = 157
        Me.Label15.Text = "Send a Universal Switch Command"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(20, 85)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(92, 26)
        Me.Label16.TabIndex = 155
        Me.Label16.Text = "Status"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'numSwitchID
        '
        Me.numSwitchID.Location = New System.Drawing.Point(116, 54)
        Me.numSwitchID.Margin = New System.Windows.Forms.Padding(4)
        Me.numSwitchID.Name = "numSwitchID"
        Me.numSwitchID.Size = New System.Drawing.Size(88, 22)
        Me.numSwitchID.TabIndex = 154
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(16, 57)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(92, 26)
        Me.Label17.TabIndex = 153
        Me.Label17.Text = "Switch ID"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage5.Controls.Add(Me.Label19)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(735, 213)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Channel Feedback"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(17, 20)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(262, 17)
        Me.Label19.TabIndex = 143
        Me.Label19.Text = "Request Channel Level information"
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage6.Controls.Add(Me.cboRelayCommand)
        Me.TabPage6.Controls.Add(Me.numRelayDelay)
        Me.TabPage6.Controls.Add(Me.Label20)
        Me.TabPage6.Controls.Add(Me.Label21)
        Me.TabPage6.Controls.Add(Me.Label22)
        Me.TabPage6.Controls.Add(Me.numRelayChannel)
        Me.TabPage6.Controls.Add(Me.Label23)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(735, 213)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Relay Control"
        '
        'cboRelayCommand
        '
        Me.cboRelayCommand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRelayCommand.FormattingEnabled = True
        Me.cboRelayCommand.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cboRelayCommand.Location = New System.Drawing.Point(111, 84)
        Me.cboRelayCommand.Margin = New System.Windows.Forms.Padding(4)
        Me.cboRelayCommand.Name = "cboRelayCommand"
        Me.cboRelayCommand.Size = New System.Drawing.Size(88, 24)
        Me.cboRelayCommand.TabIndex = 152
        '
        'numRelayDelay
        '
        Me.numRelayDelay.Location = New System.Drawing.Point(112, 116)
        Me.numRelayDelay.Margin = New System.Windows.Forms.Padding(4)
        Me.numRelayDelay.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numRelayDelay.Name = "numRelayDelay"
        Me.numRelayDelay.Size = New System.Drawing.Size(88, 22)
        Me.numRelayDelay.TabIndex = 151
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(16, 114)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(92, 26)
        Me.Label20.TabIndex = 150
        Me.Label20.Text = "Delay Time"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(27, 15)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(177, 17)
        Me.Label21.TabIndex = 149
        Me.Label21.Text = "Control a relay channel"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(15, 82)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(92, 26)
        Me.Label22.TabIndex = 147
        Me.Label22.Text = "Command"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'numRelayChannel
        '
        Me.numRelayChannel.Location = New System.Drawing.Point(111, 52)
        Me.numRelayChannel.Margin = New System.Windows.Forms.Padding(4)
        Me.numRelayChannel.Name = "numRelayChannel"
        Me.numRelayChannel.Size = New System.Drawing.Size(88, 22)
        Me.numRelayChannel.TabIndex = 146
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(11, 54)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(92, 26)
        Me.Label23.TabIndex = 145
        Me.Label23.Text = "Channel"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage7.Controls.Add(Me.Label29)
        Me.TabPage7.Controls.Add(Me.Label24)
        Me.TabPage7.Controls.Add(Me.numSaveSceneScene)
        Me.TabPage7.Controls.Add(Me.Label25)
        Me.TabPage7.Controls.Add(Me.numSaveSceneArea)
        Me.TabPage7.Controls.Add(Me.Label26)
        Me.TabPage7.Location = New System.Drawing.Point(4, 25)
        Me.TabPage7.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(735, 213)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Save Scene"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(27, 127)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(588, 17)
        Me.Label29.TabIndex = 153
        Me.Label29.Text = "Note: for Save Scene functionality to work, a gauge must exist for each channel i" & _
    "n the scene"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(15, 20)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(108, 17)
        Me.Label24.TabIndex = 152
        Me.Label24.Text = "Save a Scene"
        '
        'numSaveSceneScene
        '
        Me.numSaveSceneScene.Location = New System.Drawing.Point(111, 87)
        Me.numSaveSceneScene.Margin = New System.Windows.Forms.Padding(4)
        Me.numSaveSceneScene.Name = "numSaveSceneScene"
        Me.numSaveSceneScene.Size = New System.Drawing.Size(88, 22)
        Me.numSaveSceneScene.TabIndex = 151
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(15, 86)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(92, 26)
        Me.Label25.TabIndex = 150
        Me.Label25.Text = "Scene"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'numSaveSceneArea
        '
        Me.numSaveSceneArea.Location = New System.Drawing.Point(111, 55)
        Me.numSaveSceneArea.Margin = New System.Windows.Forms.Padding(4)
        Me.numSaveSceneArea.Name = "numSaveSceneArea"
        Me.numSaveSceneArea.Size = New System.Drawing.Size(88, 22)
        Me.numSaveSceneArea.TabIndex = 149
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(11, 58)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(92, 26)
        Me.Label26.TabIndex = 148
        Me.Label26.Text = "Area"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage8.Controls.Add(Me.Label30)
        Me.TabPage8.Controls.Add(Me.numTemperatureReadingChannel)
        Me.TabPage8.Controls.Add(Me.Label31)
        Me.TabPage8.Location = New System.Drawing.Point(4, 25)
        Me.TabPage8.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(735, 213)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Temperature Reading"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(20, 16)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(166, 17)
        Me.Label30.TabIndex = 155
        Me.Label30.Text = "Temperature Reading"
        '
        'numTemperatureReadingChannel
        '
        Me.numTemperatureReadingChannel.Location = New System.Drawing.Point(116, 52)
        Me.numTemperatureReadingChannel.Margin = New System.Windows.Forms.Padding(4)
        Me.numTemperatureReadingChannel.Name = "numTemperatureReadingChannel"
        Me.numTemperatureReadingChannel.Size = New System.Drawing.Size(88, 22)
        Me.numTemperatureReadingChannel.TabIndex = 154
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(16, 54)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(92, 26)
        Me.Label31.TabIndex = 153
        Me.Label31.Text = "Channel"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage9.Controls.Add(Me.cboCurtainCommand)
        Me.TabPage9.Controls.Add(Me.Label32)
        Me.TabPage9.Controls.Add(Me.Label33)
        Me.TabPage9.Controls.Add(Me.numCurtainChannel)
        Me.TabPage9.Controls.Add(Me.Label34)
        Me.TabPage9.Location = New System.Drawing.Point(4, 25)
        Me.TabPage9.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(735, 213)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Curtain Control"
        '
        'cboCurtainCommand
        '
        Me.cboCurtainCommand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurtainCommand.FormattingEnabled = True
        Me.cboCurtainCommand.Items.AddRange(New Object() {"STOP", "OPEN", "CLOSE"})
        Me.cboCurtainCommand.Location = New System.Drawing.Point(115, 84)
        Me.cboCurtainCommand.Margin = New System.Windows.Forms.Padding(4)
        Me.cboCurtainCommand.Name = "cboCurtainCommand"
        Me.cboCurtainCommand.Size = New System.Drawing.Size(88, 24)
        Me.cboCurtainCommand.TabIndex = 157
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(31, 15)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(191, 17)
        Me.Label32.TabIndex = 156
        Me.Label32.Text = "Control a curtain channel"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(19, 82)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(92, 26)
        Me.Label33.TabIndex = 155
        Me.Label33.Text = "Command"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'numCurtainChannel
        '
        Me.numCurtainChannel.Location = New System.Drawing.Point(115, 52)
        Me.numCurtainChannel.Margin = New System.Windows.Forms.Padding(4)
        Me.numCurtainChannel.Name = "numCurtainChannel"
        Me.numCurtainChannel.Size = New System.Drawing.Size(88, 22)
        Me.numCurtainChannel.TabIndex = 154
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(15, 54)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(92, 26)
        Me.Label34.TabIndex = 153
        Me.Label34.Text = "Channel"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button3
        '
        Me.Button3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Button3.Location = New System.Drawing.Point(680, 373)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(81, 30)
        Me.Button3.TabIndex = 54
        Me.Button3.Text = "Clear"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Button2.Location = New System.Drawing.Point(680, 410)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(81, 30)
        Me.Button2.TabIndex = 53
        Me.Button2.Text = "Remove"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'lstDestination
        '
        Me.lstDestination.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lstDestination.FormattingEnabled = True
        Me.lstDestination.ItemHeight = 16
        Me.lstDestination.Location = New System.Drawing.Point(397, 370)
        Me.lstDestination.Margin = New System.Windows.Forms.Padding(4)
        Me.lstDestination.Name = "lstDestination"
        Me.lstDestination.Size = New System.Drawing.Size(273, 68)
        Me.lstDestination.TabIndex = 52
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(303, 382)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(81, 30)
        Me.Button1.TabIndex = 51
        Me.Button1.Text = "Add >>"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblPL
        '
        Me.lblPL.Location = New System.Drawing.Point(35, 404)
        Me.lblPL.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPL.Name = "lblPL"
        Me.lblPL.Size = New System.Drawing.Size(156, 26)
        Me.lblPL.TabIndex = 44
        Me.lblPL.Text = "Destination Device ID"
        Me.lblPL.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(35, 370)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(156, 26)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Destination Subnet ID"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(16, 11)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 40
        Me.PictureBox2.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(87, 26)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 29)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "HDL Setup"
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage10.Controls.Add(Me.Label38)
        Me.TabPage10.Controls.Add(Me.cboHeatingCommands)
        Me.TabPage10.Controls.Add(Me.cboHeatingChannels)
        Me.TabPage10.Controls.Add(Me.Label35)
        Me.TabPage10.Controls.Add(Me.Label36)
        Me.TabPage10.Controls.Add(Me.numTemperature)
        Me.TabPage10.Controls.Add(Me.Label37)
        Me.TabPage10.Location = New System.Drawing.Point(4, 25)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(735, 213)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "Floor Heating"
        '
        'cboHeatingChannels
        '
        Me.cboHeatingChannels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHeatingChannels.FormattingEnabled = True
        Me.cboHeatingChannels.Items.AddRange(New Object() {"All", "1", "2", "3", "4", "5", "6"})
        Me.cboHeatingChannels.Location = New System.Drawing.Point(107, 50)
        Me.cboHeatingChannels.Margin = New System.Windows.Forms.Padding(4)
        Me.cboHeatingChannels.Name = "cboHeatingChannels"
        Me.cboHeatingChannels.Size = New System.Drawing.Size(88, 24)
        Me.cboHeatingChannels.TabIndex = 162
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(23, 14)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(171, 17)
        Me.Label35.TabIndex = 161
        Me.Label35.Text = "Floor Heating Controls"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(7, 86)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(92, 26)
        Me.Label36.TabIndex = 160
        Me.Label36.Text = "Command"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'numTemperature
        '
        Me.numTemperature.Location = New System.Drawing.Point(107, 115)
        Me.numTemperature.Margin = New System.Windows.Forms.Padding(4)
        Me.numTemperature.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numTemperature.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numTemperature.Name = "numTemperature"
        Me.numTemperature.Size = New System.Drawing.Size(88, 22)
        Me.numTemperature.TabIndex = 159
        Me.numTemperature.Value = New Decimal(New Integer() {18, 0, 0, 0})
        Me.numTemperature.Visible = False
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(7, 53)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(92, 26)
        Me.Label37.TabIndex = 158
        Me.Label37.Text = "Channel"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboHeatingCommands
        '
        Me.cboHeatingCommands.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHeatingCommands.FormattingEnabled = True
        Me.cboHeatingCommands.Items.AddRange(New Object() {"Turn Off", "Turn On", "Set Mode: Normal", "Set Mode: Day", "Set Mode: Night", "Set Mode: Away", "Set Mode: Timer", "Set Temperature", "Request Feedback"})
        Me.cboHeatingCommands.Location = New System.Drawing.Point(106, 83)
        Me.cboHeatingCommands.Margin = New System.Windows.Forms.Padding(4)
        Me.cboHeatingCommands.Name = "cboHeatingCommands"
        Me.cboHeatingCommands.Size = New System.Drawing.Size(160, 24)
        Me.cboHeatingCommands.TabIndex = 163
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(7, 115)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(92, 26)
        Me.Label38.TabIndex = 164
        Me.Label38.Text = "Temperature"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label38.Visible = False
        '
        'frmHDLSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(866, 526)
        Me.Controls.Add(Me.PanelEx1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHDLSetup"
        Me.Text = "HDL Setup"
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        CType(Me.numDestinationDeviceID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDestinationSubnetID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.numSingleChannelLightingAreaChannel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSingleChannelLightingArea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFadeTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSingleLightingChannelLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSingleLightingChannel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.numScene, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSceneArea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.numSequence, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSequenceArea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.numSwitchID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.numRelayDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRelayChannel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.numSaveSceneScene, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSaveSceneArea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        CType(Me.numTemperatureReadingChannel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        CType(Me.numCurtainChannel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        CType(Me.numTemperature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPL As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lstDestination As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents numDestinationDeviceID As System.Windows.Forms.NumericUpDown
    Friend WithEvents numDestinationSubnetID As System.Windows.Forms.NumericUpDown
    Friend WithEvents numSingleLightingChannel As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents numSingleLightingChannelLevel As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents numScene As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents numSceneArea As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents numFadeTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents numSequence As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents numSequenceArea As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents cboSwitchStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents numSwitchID As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents txtCommand As System.Windows.Forms.TextBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents cboRelayCommand As System.Windows.Forms.ComboBox
    Friend WithEvents numRelayDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents numRelayChannel As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents numSaveSceneScene As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents numSaveSceneArea As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents numSingleChannelLightingAreaChannel As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents numSingleChannelLightingArea As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents numTemperatureReadingChannel As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents cboCurtainCommand As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents numCurtainChannel As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cboHeatingCommands As System.Windows.Forms.ComboBox
    Friend WithEvents cboHeatingChannels As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents numTemperature As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label37 As System.Windows.Forms.Label
End Class

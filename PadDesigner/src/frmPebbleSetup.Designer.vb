<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPebbleSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPebbleSetup))
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.chkEnableAppleWatch = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.butVibrateFlag = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkPebbleAutoLaunch = New System.Windows.Forms.CheckBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.chkEnablePebble = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMenuAdditional3 = New System.Windows.Forms.Label()
        Me.txtMenuAdditional2 = New System.Windows.Forms.Label()
        Me.txtMenuAdditional1 = New System.Windows.Forms.Label()
        Me.txtMenu3 = New System.Windows.Forms.Label()
        Me.txtMenu2 = New System.Windows.Forms.Label()
        Me.txtMenu1 = New System.Windows.Forms.Label()
        Me.txtAdditionalText = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.picPebble = New System.Windows.Forms.PictureBox()
        Me.treeMenu = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.btnColor = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PanelEx1.SuspendLayout()
        CType(Me.picPebble, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.btnColor)
        Me.PanelEx1.Controls.Add(Me.Label8)
        Me.PanelEx1.Controls.Add(Me.chkEnableAppleWatch)
        Me.PanelEx1.Controls.Add(Me.Label7)
        Me.PanelEx1.Controls.Add(Me.butVibrateFlag)
        Me.PanelEx1.Controls.Add(Me.Label6)
        Me.PanelEx1.Controls.Add(Me.chkPebbleAutoLaunch)
        Me.PanelEx1.Controls.Add(Me.Button10)
        Me.PanelEx1.Controls.Add(Me.chkEnablePebble)
        Me.PanelEx1.Controls.Add(Me.Label5)
        Me.PanelEx1.Controls.Add(Me.txtMenuAdditional3)
        Me.PanelEx1.Controls.Add(Me.txtMenuAdditional2)
        Me.PanelEx1.Controls.Add(Me.txtMenuAdditional1)
        Me.PanelEx1.Controls.Add(Me.txtMenu3)
        Me.PanelEx1.Controls.Add(Me.txtMenu2)
        Me.PanelEx1.Controls.Add(Me.txtMenu1)
        Me.PanelEx1.Controls.Add(Me.txtAdditionalText)
        Me.PanelEx1.Controls.Add(Me.Label4)
        Me.PanelEx1.Controls.Add(Me.Button9)
        Me.PanelEx1.Controls.Add(Me.Button8)
        Me.PanelEx1.Controls.Add(Me.Button7)
        Me.PanelEx1.Controls.Add(Me.Button6)
        Me.PanelEx1.Controls.Add(Me.Button5)
        Me.PanelEx1.Controls.Add(Me.txtName)
        Me.PanelEx1.Controls.Add(Me.Label3)
        Me.PanelEx1.Controls.Add(Me.Label2)
        Me.PanelEx1.Controls.Add(Me.Button2)
        Me.PanelEx1.Controls.Add(Me.picPebble)
        Me.PanelEx1.Controls.Add(Me.treeMenu)
        Me.PanelEx1.Controls.Add(Me.btnExit)
        Me.PanelEx1.Controls.Add(Me.Button4)
        Me.PanelEx1.Controls.Add(Me.Button3)
        Me.PanelEx1.Controls.Add(Me.Button1)
        Me.PanelEx1.Controls.Add(Me.PictureBox2)
        Me.PanelEx1.Controls.Add(Me.Label1)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(819, 561)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 14
        '
        'chkEnableAppleWatch
        '
        Me.chkEnableAppleWatch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkEnableAppleWatch.Location = New System.Drawing.Point(636, 19)
        Me.chkEnableAppleWatch.Margin = New System.Windows.Forms.Padding(4)
        Me.chkEnableAppleWatch.Name = "chkEnableAppleWatch"
        Me.chkEnableAppleWatch.Size = New System.Drawing.Size(166, 21)
        Me.chkEnableAppleWatch.TabIndex = 79
        Me.chkEnableAppleWatch.Text = "Enable Apple Watch"
        Me.chkEnableAppleWatch.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Location = New System.Drawing.Point(468, 90)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(309, 16)
        Me.Label7.TabIndex = 78
        Me.Label7.Text = "Pebble Vibrate Flag"
        '
        'butVibrateFlag
        '
        Me.butVibrateFlag.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butVibrateFlag.Location = New System.Drawing.Point(472, 110)
        Me.butVibrateFlag.Margin = New System.Windows.Forms.Padding(4)
        Me.butVibrateFlag.Name = "butVibrateFlag"
        Me.butVibrateFlag.Size = New System.Drawing.Size(331, 28)
        Me.butVibrateFlag.TabIndex = 77
        Me.butVibrateFlag.Text = "None"
        Me.butVibrateFlag.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butVibrateFlag.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(76, 46)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(303, 17)
        Me.Label6.TabIndex = 76
        Me.Label6.Text = "http://www.watchapps.example/pebble/watchapp.pbw"
        '
        'chkPebbleAutoLaunch
        '
        Me.chkPebbleAutoLaunch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPebbleAutoLaunch.Location = New System.Drawing.Point(466, 48)
        Me.chkPebbleAutoLaunch.Margin = New System.Windows.Forms.Padding(4)
        Me.chkPebbleAutoLaunch.Name = "chkPebbleAutoLaunch"
        Me.chkPebbleAutoLaunch.Size = New System.Drawing.Size(311, 38)
        Me.chkPebbleAutoLaunch.TabIndex = 75
        Me.chkPebbleAutoLaunch.Text = "Launch Pebble when app starts"
        Me.chkPebbleAutoLaunch.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button10.Location = New System.Drawing.Point(123, 523)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(327, 32)
        Me.Button10.TabIndex = 74
        Me.Button10.Text = "actions"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'chkEnablePebble
        '
        Me.chkEnablePebble.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkEnablePebble.Location = New System.Drawing.Point(466, 20)
        Me.chkEnablePebble.Margin = New System.Windows.Forms.Padding(4)
        Me.chkEnablePebble.Name = "chkEnablePebble"
        Me.chkEnablePebble.Size = New System.Drawing.Size(128, 21)
        Me.chkEnablePebble.TabIndex = 73
        Me.chkEnablePebble.Text = "Enable Pebble"
        Me.chkEnablePebble.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(576, 155)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(111, 17)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "Watch Simulator"
        '
        'txtMenuAdditional3
        '
        Me.txtMenuAdditional3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMenuAdditional3.BackColor = System.Drawing.Color.White
        Me.txtMenuAdditional3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMenuAdditional3.Location = New System.Drawing.Point(575, 383)
        Me.txtMenuAdditional3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtMenuAdditional3.Name = "txtMenuAdditional3"
        Me.txtMenuAdditional3.Size = New System.Drawing.Size(117, 20)
        Me.txtMenuAdditional3.TabIndex = 71
        '
        'txtMenuAdditional2
        '
        Me.txtMenuAdditional2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMenuAdditional2.BackColor = System.Drawing.Color.White
        Me.txtMenuAdditional2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMenuAdditional2.Location = New System.Drawing.Point(575, 335)
        Me.txtMenuAdditional2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtMenuAdditional2.Name = "txtMenuAdditional2"
        Me.txtMenuAdditional2.Size = New System.Drawing.Size(117, 20)
        Me.txtMenuAdditional2.TabIndex = 70
        '
        'txtMenuAdditional1
        '
        Me.txtMenuAdditional1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMenuAdditional1.BackColor = System.Drawing.Color.White
        Me.txtMenuAdditional1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMenuAdditional1.Location = New System.Drawing.Point(575, 287)
        Me.txtMenuAdditional1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtMenuAdditional1.Name = "txtMenuAdditional1"
        Me.txtMenuAdditional1.Size = New System.Drawing.Size(117, 20)
        Me.txtMenuAdditional1.TabIndex = 69
        '
        'txtMenu3
        '
        Me.txtMenu3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMenu3.BackColor = System.Drawing.Color.White
        Me.txtMenu3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMenu3.Location = New System.Drawing.Point(575, 354)
        Me.txtMenu3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtMenu3.Name = "txtMenu3"
        Me.txtMenu3.Size = New System.Drawing.Size(117, 28)
        Me.txtMenu3.TabIndex = 68
        Me.txtMenu3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMenu2
        '
        Me.txtMenu2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMenu2.BackColor = System.Drawing.Color.White
        Me.txtMenu2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMenu2.Location = New System.Drawing.Point(575, 306)
        Me.txtMenu2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtMenu2.Name = "txtMenu2"
        Me.txtMenu2.Size = New System.Drawing.Size(117, 28)
        Me.txtMenu2.TabIndex = 67
        Me.txtMenu2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMenu1
        '
        Me.txtMenu1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMenu1.BackColor = System.Drawing.Color.White
        Me.txtMenu1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMenu1.Location = New System.Drawing.Point(575, 258)
        Me.txtMenu1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtMenu1.Name = "txtMenu1"
        Me.txtMenu1.Size = New System.Drawing.Size(117, 28)
        Me.txtMenu1.TabIndex = 66
        Me.txtMenu1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAdditionalText
        '
        Me.txtAdditionalText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdditionalText.Location = New System.Drawing.Point(125, 452)
        Me.txtAdditionalText.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAdditionalText.Name = "txtAdditionalText"
        Me.txtAdditionalText.Size = New System.Drawing.Size(323, 22)
        Me.txtAdditionalText.TabIndex = 62
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Location = New System.Drawing.Point(20, 455)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 16)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "Additional Text"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button9
        '
        Me.Button9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button9.Location = New System.Drawing.Point(741, 309)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(61, 32)
        Me.Button9.TabIndex = 60
        Me.Button9.Text = "OK"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button8.Location = New System.Drawing.Point(741, 370)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(61, 32)
        Me.Button8.TabIndex = 59
        Me.Button8.Text = "Down"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button7.Location = New System.Drawing.Point(741, 245)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(61, 32)
        Me.Button7.TabIndex = 58
        Me.Button7.Text = "Up"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.Location = New System.Drawing.Point(463, 274)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(61, 32)
        Me.Button6.TabIndex = 57
        Me.Button6.Text = "Back"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Location = New System.Drawing.Point(315, 484)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(135, 32)
        Me.Button5.TabIndex = 56
        Me.Button5.Text = "Update"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(125, 420)
        Me.txtName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(323, 22)
        Me.txtName.TabIndex = 54
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(5, 528)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 16)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "Actions:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(13, 421)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 20)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "Menu Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button2
        '
        Me.Button2.AutoSize = True
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(109, 70)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(145, 73)
        Me.Button2.TabIndex = 51
        Me.Button2.Text = "New Submenu"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button2.UseVisualStyleBackColor = True
        '
        'picPebble
        '
        Me.picPebble.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picPebble.Image = CType(resources.GetObject("picPebble.Image"), System.Drawing.Image)
        Me.picPebble.Location = New System.Drawing.Point(532, 182)
        Me.picPebble.Margin = New System.Windows.Forms.Padding(4)
        Me.picPebble.Name = "picPebble"
        Me.picPebble.Size = New System.Drawing.Size(151, 248)
        Me.picPebble.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPebble.TabIndex = 50
        Me.picPebble.TabStop = False
        '
        'treeMenu
        '
        Me.treeMenu.AllowDrop = True
        Me.treeMenu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.treeMenu.BackColor = System.Drawing.Color.White
        Me.treeMenu.ImageIndex = 0
        Me.treeMenu.ImageList = Me.ImageList1
        Me.treeMenu.LabelEdit = True
        Me.treeMenu.Location = New System.Drawing.Point(16, 144)
        Me.treeMenu.Margin = New System.Windows.Forms.Padding(4)
        Me.treeMenu.Name = "treeMenu"
        Me.treeMenu.SelectedImageIndex = 0
        Me.treeMenu.Size = New System.Drawing.Size(432, 253)
        Me.treeMenu.TabIndex = 1
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "smallyellow_folder.png")
        Me.ImageList1.Images.SetKeyName(1, "command.png")
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(668, 513)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(135, 44)
        Me.btnExit.TabIndex = 8
        Me.btnExit.Text = "Done"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.AutoSize = True
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(317, 70)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(56, 73)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "Edit"
        Me.Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.AutoSize = True
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(16, 70)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(112, 73)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "New Menu"
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.AutoSize = True
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(364, 70)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(93, 73)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Remove"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 40
        Me.PictureBox2.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(64, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(420, 30)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Smartwatch Integration"
        '
        'btnColor
        '
        Me.btnColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnColor.Location = New System.Drawing.Point(727, 39)
        Me.btnColor.Margin = New System.Windows.Forms.Padding(4)
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(61, 24)
        Me.btnColor.TabIndex = 80
        Me.btnColor.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(738, 61)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 17)
        Me.Label8.TabIndex = 81
        Me.Label8.Text = "Color"
        '
        'frmPebbleSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(819, 561)
        Me.Controls.Add(Me.PanelEx1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(747, 489)
        Me.Name = "frmPebbleSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Smartwatch Setup"
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        CType(Me.picPebble, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents treeMenu As System.Windows.Forms.TreeView
    Friend WithEvents picPebble As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents txtAdditionalText As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMenuAdditional3 As System.Windows.Forms.Label
    Friend WithEvents txtMenuAdditional2 As System.Windows.Forms.Label
    Friend WithEvents txtMenuAdditional1 As System.Windows.Forms.Label
    Friend WithEvents txtMenu3 As System.Windows.Forms.Label
    Friend WithEvents txtMenu2 As System.Windows.Forms.Label
    Friend WithEvents txtMenu1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkEnablePebble As System.Windows.Forms.CheckBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents chkPebbleAutoLaunch As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents butVibrateFlag As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkEnableAppleWatch As System.Windows.Forms.CheckBox
    Friend WithEvents btnColor As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class

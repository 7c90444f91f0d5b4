Partial Class frmCommands
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommands))
        Me.PanelEx3 = New DevComponents.DotNetBar.PanelEx()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.chkShowIRDatabase = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx4 = New DevComponents.DotNetBar.PanelEx()
        Me.btnTestCommand = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.treeCommand = New JalneRoControlLibrary.MyTreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmdUpdateCommand = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPrefix = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtData = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ExpandableSplitter1 = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.btnCodesetHelp = New System.Windows.Forms.Button()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.cboCodes = New System.Windows.Forms.ComboBox()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.cboCodeset = New System.Windows.Forms.ComboBox()
        Me.lblCodeset = New System.Windows.Forms.Label()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.cboDeviceType = New System.Windows.Forms.ComboBox()
        Me.lblDeviceType = New System.Windows.Forms.Label()
        Me.cboManufacturer = New System.Windows.Forms.ComboBox()
        Me.lblManufacturer = New System.Windows.Forms.Label()
        Me.radOnlineDatabase = New System.Windows.Forms.RadioButton()
        Me.radDatabase = New System.Windows.Forms.RadioButton()
        Me.numImportPort = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.treeDatabase = New System.Windows.Forms.TreeView()
        Me.numImportModule = New System.Windows.Forms.NumericUpDown()
        Me.numImportRepeat = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboTargetEmitter = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblDevice = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PanelEx3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        Me.PanelEx4.SuspendLayout()
        Me.PanelEx2.SuspendLayout()
        CType(Me.numImportPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numImportModule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numImportRepeat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelEx3
        '
        Me.PanelEx3.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx3.Controls.Add(Me.Button13)
        Me.PanelEx3.Controls.Add(Me.Button7)
        Me.PanelEx3.Controls.Add(Me.Button6)
        Me.PanelEx3.Controls.Add(Me.Button12)
        Me.PanelEx3.Controls.Add(Me.chkShowIRDatabase)
        Me.PanelEx3.Controls.Add(Me.Label5)
        Me.PanelEx3.Controls.Add(Me.PictureBox1)
        Me.PanelEx3.Controls.Add(Me.PanelEx1)
        Me.PanelEx3.Controls.Add(Me.lblDevice)
        Me.PanelEx3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx3.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx3.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelEx3.Name = "PanelEx3"
        Me.PanelEx3.Size = New System.Drawing.Size(1149, 747)
        Me.PanelEx3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx3.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx3.Style.GradientAngle = 90
        Me.PanelEx3.TabIndex = 1
        '
        'Button13
        '
        Me.Button13.AutoSize = True
        Me.Button13.FlatAppearance.BorderSize = 0
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Image = CType(resources.GetObject("Button13.Image"), System.Drawing.Image)
        Me.Button13.Location = New System.Drawing.Point(756, 50)
        Me.Button13.Margin = New System.Windows.Forms.Padding(4)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(289, 47)
        Me.Button13.TabIndex = 60
        Me.Button13.Text = "Import RedEye Commands"
        Me.Button13.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Button13, "Import commands from existing RedEye Pro system")
        Me.Button13.UseVisualStyleBackColor = True
        Me.Button13.Visible = False
        '
        'Button7
        '
        Me.Button7.AutoSize = True
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.Location = New System.Drawing.Point(968, 50)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(196, 47)
        Me.Button7.TabIndex = 59
        Me.Button7.Text = "Import XML File"
        Me.Button7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'Button6
        '
        Me.Button6.AutoSize = True
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(576, 50)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(212, 47)
        Me.Button6.TabIndex = 57
        Me.Button6.Text = "Import Text File"
        Me.Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Button6, "Import Global Cache iLearn generated text file")
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.AutoSize = True
        Me.Button12.FlatAppearance.BorderSize = 0
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Image = CType(resources.GetObject("Button12.Image"), System.Drawing.Image)
        Me.Button12.Location = New System.Drawing.Point(391, 50)
        Me.Button12.Margin = New System.Windows.Forms.Padding(4)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(196, 47)
        Me.Button12.TabIndex = 56
        Me.Button12.Text = "Import from File"
        Me.Button12.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Button12, "Import a previously saved JalneRo code file")
        Me.Button12.UseVisualStyleBackColor = True
        '
        'chkShowIRDatabase
        '
        Me.chkShowIRDatabase.AutoSize = True
        Me.chkShowIRDatabase.Checked = True
        Me.chkShowIRDatabase.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowIRDatabase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkShowIRDatabase.Location = New System.Drawing.Point(16, 81)
        Me.chkShowIRDatabase.Margin = New System.Windows.Forms.Padding(4)
        Me.chkShowIRDatabase.Name = "chkShowIRDatabase"
        Me.chkShowIRDatabase.Size = New System.Drawing.Size(264, 21)
        Me.chkShowIRDatabase.TabIndex = 38
        Me.chkShowIRDatabase.Text = "Show Online / Local Code Databases"
        Me.chkShowIRDatabase.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(87, 20)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(292, 29)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Pre-Defined Commands"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 15)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 33
        Me.PictureBox1.TabStop = False
        '
        'PanelEx1
        '
        Me.PanelEx1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.PanelEx4)
        Me.PanelEx1.Controls.Add(Me.ExpandableSplitter1)
        Me.PanelEx1.Controls.Add(Me.PanelEx2)
        Me.PanelEx1.Location = New System.Drawing.Point(0, 105)
        Me.PanelEx1.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(1145, 639)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 2
        '
        'PanelEx4
        '
        Me.PanelEx4.AutoScroll = True
        Me.PanelEx4.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx4.Controls.Add(Me.txtData)
        Me.PanelEx4.Controls.Add(Me.btnTestCommand)
        Me.PanelEx4.Controls.Add(Me.Button5)
        Me.PanelEx4.Controls.Add(Me.treeCommand)
        Me.PanelEx4.Controls.Add(Me.Label15)
        Me.PanelEx4.Controls.Add(Me.Button11)
        Me.PanelEx4.Controls.Add(Me.Button10)
        Me.PanelEx4.Controls.Add(Me.Button2)
        Me.PanelEx4.Controls.Add(Me.Button9)
        Me.PanelEx4.Controls.Add(Me.Label14)
        Me.PanelEx4.Controls.Add(Me.cmdUpdateCommand)
        Me.PanelEx4.Controls.Add(Me.Button4)
        Me.PanelEx4.Controls.Add(Me.Label8)
        Me.PanelEx4.Controls.Add(Me.txtPrefix)
        Me.PanelEx4.Controls.Add(Me.Label6)
        Me.PanelEx4.Controls.Add(Me.Label3)
        Me.PanelEx4.Controls.Add(Me.txtName)
        Me.PanelEx4.Controls.Add(Me.Label4)
        Me.PanelEx4.Controls.Add(Me.Label7)
        Me.PanelEx4.Controls.Add(Me.Label1)
        Me.PanelEx4.Controls.Add(Me.Button3)
        Me.PanelEx4.Controls.Add(Me.Button1)
        Me.PanelEx4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx4.Location = New System.Drawing.Point(395, 0)
        Me.PanelEx4.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelEx4.Name = "PanelEx4"
        Me.PanelEx4.Size = New System.Drawing.Size(750, 639)
        Me.PanelEx4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx4.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx4.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx4.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx4.Style.GradientAngle = 90
        Me.PanelEx4.TabIndex = 4
        '
        'btnTestCommand
        '
        Me.btnTestCommand.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTestCommand.AutoSize = True
        Me.btnTestCommand.FlatAppearance.BorderSize = 0
        Me.btnTestCommand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTestCommand.Image = CType(resources.GetObject("btnTestCommand.Image"), System.Drawing.Image)
        Me.btnTestCommand.Location = New System.Drawing.Point(595, 217)
        Me.btnTestCommand.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTestCommand.Name = "btnTestCommand"
        Me.btnTestCommand.Size = New System.Drawing.Size(151, 92)
        Me.btnTestCommand.TabIndex = 56
        Me.btnTestCommand.Text = "Test Command"
        Me.btnTestCommand.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.btnTestCommand, "Sends the command to the target device for testing purposes")
        Me.btnTestCommand.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.AutoSize = True
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.Location = New System.Drawing.Point(612, 151)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(133, 73)
        Me.Button5.TabIndex = 55
        Me.Button5.Text = "Hex Convert"
        Me.Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.Button5, "Enter pronto format hex codes into the command data area to convert using the IR " &
                "import rules")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'treeCommand
        '
        Me.treeCommand.AllowDrop = True
        Me.treeCommand.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.treeCommand.CheckBoxes = True
        Me.treeCommand.HideSelection = False
        Me.treeCommand.ImageIndex = 0
        Me.treeCommand.ImageList = Me.ImageList1
        Me.treeCommand.LabelEdit = True
        Me.treeCommand.Location = New System.Drawing.Point(17, 352)
        Me.treeCommand.Margin = New System.Windows.Forms.Padding(4)
        Me.treeCommand.Name = "treeCommand"
        Me.treeCommand.SelectedImageIndex = 0
        Me.treeCommand.Size = New System.Drawing.Size(591, 266)
        Me.treeCommand.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "smallyellow_folder.png")
        Me.ImageList1.Images.SetKeyName(1, "command.png")
        Me.ImageList1.Images.SetKeyName(2, "IR.png")
        Me.ImageList1.Images.SetKeyName(3, "rs232.png")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Enabled = False
        Me.Label15.Location = New System.Drawing.Point(124, 132)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(304, 17)
        Me.Label15.TabIndex = 54
        Me.Label15.Text = " (hex characters entered as \xNN, eg \x0D\x0A)"
        '
        'Button11
        '
        Me.Button11.AutoSize = True
        Me.Button11.FlatAppearance.BorderSize = 0
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.Button11.Location = New System.Drawing.Point(339, 299)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(177, 37)
        Me.Button11.TabIndex = 53
        Me.Button11.Text = "clear selection"
        Me.Button11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.AutoSize = True
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Image = CType(resources.GetObject("Button10.Image"), System.Drawing.Image)
        Me.Button10.Location = New System.Drawing.Point(219, 299)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(129, 37)
        Me.Button10.TabIndex = 52
        Me.Button10.Text = "select all"
        Me.Button10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.AutoSize = True
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(600, 490)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(145, 73)
        Me.Button2.TabIndex = 51
        Me.Button2.Text = "Find / Replace"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.Button2, "find / replace text within the command data")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button9.AutoSize = True
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.Location = New System.Drawing.Point(612, 565)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(133, 73)
        Me.Button9.TabIndex = 50
        Me.Button9.Text = "Export to File"
        Me.Button9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.Button9, "Saves the commands to a file for import into other projects")
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Enabled = False
        Me.Label14.Location = New System.Drawing.Point(524, 60)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(102, 17)
        Me.Label14.TabIndex = 49
        Me.Label14.Text = "eg LoungeTV_"
        '
        'cmdUpdateCommand
        '
        Me.cmdUpdateCommand.AutoSize = True
        Me.cmdUpdateCommand.FlatAppearance.BorderSize = 0
        Me.cmdUpdateCommand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdUpdateCommand.Image = CType(resources.GetObject("cmdUpdateCommand.Image"), System.Drawing.Image)
        Me.cmdUpdateCommand.Location = New System.Drawing.Point(17, 162)
        Me.cmdUpdateCommand.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdUpdateCommand.Name = "cmdUpdateCommand"
        Me.cmdUpdateCommand.Size = New System.Drawing.Size(95, 73)
        Me.cmdUpdateCommand.TabIndex = 48
        Me.cmdUpdateCommand.Text = "Update"
        Me.cmdUpdateCommand.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.cmdUpdateCommand, "Update the selected pre-defined command")
        Me.cmdUpdateCommand.UseVisualStyleBackColor = True
        Me.cmdUpdateCommand.Visible = False
        '
        'Button4
        '
        Me.Button4.AutoSize = True
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(17, 236)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(95, 73)
        Me.Button4.TabIndex = 47
        Me.Button4.Text = "Add"
        Me.Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.Button4, "Add the pre-defined command to the device")
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(9, 12)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(191, 20)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "Add / Edit Commands"
        '
        'txtPrefix
        '
        Me.txtPrefix.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPrefix.Location = New System.Drawing.Point(124, 57)
        Me.txtPrefix.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPrefix.Name = "txtPrefix"
        Me.txtPrefix.Size = New System.Drawing.Size(391, 22)
        Me.txtPrefix.TabIndex = 44
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 60)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 17)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "Name Prefix"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Enabled = False
        Me.Label3.Location = New System.Drawing.Point(524, 91)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 17)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "eg TVGuide"
        '
        'txtData
        '
        Me.txtData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtData.Location = New System.Drawing.Point(124, 151)
        Me.txtData.Margin = New System.Windows.Forms.Padding(4)
        Me.txtData.Multiline = True
        Me.txtData.Name = "txtData"
        Me.txtData.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtData.Size = New System.Drawing.Size(484, 134)
        Me.txtData.TabIndex = 41
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(124, 89)
        Me.txtName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(391, 22)
        Me.txtName.TabIndex = 38
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 132)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 17)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "Command Data"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 91)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 17)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "Command Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 316)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(166, 20)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Device Commands"
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.AutoSize = True
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(612, 340)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(133, 73)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "New Folder"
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
        Me.Button1.Location = New System.Drawing.Point(612, 415)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(133, 73)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Remove"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ExpandableSplitter1
        '
        Me.ExpandableSplitter1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ExpandableSplitter1.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandableSplitter1.ExpandableControl = Me.PanelEx2
        Me.ExpandableSplitter1.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ExpandableSplitter1.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.ExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ExpandableSplitter1.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.GripDarkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ExpandableSplitter1.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ExpandableSplitter1.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter1.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.ExpandableSplitter1.HotBackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.ExpandableSplitter1.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ExpandableSplitter1.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExpandableSplitter1.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ExpandableSplitter1.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.HotExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ExpandableSplitter1.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ExpandableSplitter1.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ExpandableSplitter1.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter1.Location = New System.Drawing.Point(387, 0)
        Me.ExpandableSplitter1.Margin = New System.Windows.Forms.Padding(4)
        Me.ExpandableSplitter1.MinSize = 290
        Me.ExpandableSplitter1.Name = "ExpandableSplitter1"
        Me.ExpandableSplitter1.Size = New System.Drawing.Size(8, 639)
        Me.ExpandableSplitter1.Style = DevComponents.DotNetBar.eSplitterStyle.Office2007
        Me.ExpandableSplitter1.TabIndex = 1
        Me.ExpandableSplitter1.TabStop = False
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx2.Controls.Add(Me.Button14)
        Me.PanelEx2.Controls.Add(Me.btnCodesetHelp)
        Me.PanelEx2.Controls.Add(Me.btnImport)
        Me.PanelEx2.Controls.Add(Me.cboCodes)
        Me.PanelEx2.Controls.Add(Me.lblCode)
        Me.PanelEx2.Controls.Add(Me.cboCodeset)
        Me.PanelEx2.Controls.Add(Me.lblCodeset)
        Me.PanelEx2.Controls.Add(Me.btnConnect)
        Me.PanelEx2.Controls.Add(Me.cboDeviceType)
        Me.PanelEx2.Controls.Add(Me.lblDeviceType)
        Me.PanelEx2.Controls.Add(Me.cboManufacturer)
        Me.PanelEx2.Controls.Add(Me.lblManufacturer)
        Me.PanelEx2.Controls.Add(Me.radOnlineDatabase)
        Me.PanelEx2.Controls.Add(Me.radDatabase)
        Me.PanelEx2.Controls.Add(Me.numImportPort)
        Me.PanelEx2.Controls.Add(Me.Label16)
        Me.PanelEx2.Controls.Add(Me.treeDatabase)
        Me.PanelEx2.Controls.Add(Me.numImportModule)
        Me.PanelEx2.Controls.Add(Me.numImportRepeat)
        Me.PanelEx2.Controls.Add(Me.Label13)
        Me.PanelEx2.Controls.Add(Me.Label12)
        Me.PanelEx2.Controls.Add(Me.Label11)
        Me.PanelEx2.Controls.Add(Me.cboTargetEmitter)
        Me.PanelEx2.Controls.Add(Me.Label10)
        Me.PanelEx2.Controls.Add(Me.Label9)
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelEx2.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx2.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(387, 639)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 0
        '
        'Button14
        '
        Me.Button14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button14.AutoSize = True
        Me.Button14.Location = New System.Drawing.Point(16, 594)
        Me.Button14.Margin = New System.Windows.Forms.Padding(4)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(231, 33)
        Me.Button14.TabIndex = 88
        Me.Button14.Text = "Search for Codes Online"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'btnCodesetHelp
        '
        Me.btnCodesetHelp.AutoSize = True
        Me.btnCodesetHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCodesetHelp.FlatAppearance.BorderSize = 0
        Me.btnCodesetHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCodesetHelp.Image = CType(resources.GetObject("btnCodesetHelp.Image"), System.Drawing.Image)
        Me.btnCodesetHelp.Location = New System.Drawing.Point(340, 338)
        Me.btnCodesetHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCodesetHelp.Name = "btnCodesetHelp"
        Me.btnCodesetHelp.Size = New System.Drawing.Size(22, 22)
        Me.btnCodesetHelp.TabIndex = 87
        Me.btnCodesetHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btnCodesetHelp, "This lists the available code sets, please refer to the manufacturer documentati" &
                "on for details on which codeset matches a particular model")
        Me.btnCodesetHelp.UseVisualStyleBackColor = True
        '
        'btnImport
        '
        Me.btnImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImport.AutoSize = True
        Me.btnImport.FlatAppearance.BorderSize = 0
        Me.btnImport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImport.Image = CType(resources.GetObject("btnImport.Image"), System.Drawing.Image)
        Me.btnImport.Location = New System.Drawing.Point(303, 560)
        Me.btnImport.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(76, 73)
        Me.btnImport.TabIndex = 69
        Me.btnImport.Text = "Import"
        Me.btnImport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'cboCodes
        '
        Me.cboCodes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCodes.FormattingEnabled = True
        Me.cboCodes.Location = New System.Drawing.Point(120, 375)
        Me.cboCodes.Margin = New System.Windows.Forms.Padding(4)
        Me.cboCodes.Name = "cboCodes"
        Me.cboCodes.Size = New System.Drawing.Size(211, 24)
        Me.cboCodes.TabIndex = 68
        '
        'lblCode
        '
        Me.lblCode.Location = New System.Drawing.Point(12, 375)
        Me.lblCode.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(97, 16)
        Me.lblCode.TabIndex = 67
        Me.lblCode.Text = "Codes"
        Me.lblCode.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboCodeset
        '
        Me.cboCodeset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCodeset.FormattingEnabled = True
        Me.cboCodeset.Location = New System.Drawing.Point(120, 338)
        Me.cboCodeset.Margin = New System.Windows.Forms.Padding(4)
        Me.cboCodeset.Name = "cboCodeset"
        Me.cboCodeset.Size = New System.Drawing.Size(211, 24)
        Me.cboCodeset.TabIndex = 66
        '
        'lblCodeset
        '
        Me.lblCodeset.Location = New System.Drawing.Point(8, 338)
        Me.lblCodeset.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCodeset.Name = "lblCodeset"
        Me.lblCodeset.Size = New System.Drawing.Size(104, 20)
        Me.lblCodeset.TabIndex = 65
        Me.lblCodeset.Text = "Codeset"
        Me.lblCodeset.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(41, 236)
        Me.btnConnect.Margin = New System.Windows.Forms.Padding(4)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(100, 28)
        Me.btnConnect.TabIndex = 64
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'cboDeviceType
        '
        Me.cboDeviceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeviceType.FormattingEnabled = True
        Me.cboDeviceType.Location = New System.Drawing.Point(120, 305)
        Me.cboDeviceType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboDeviceType.Name = "cboDeviceType"
        Me.cboDeviceType.Size = New System.Drawing.Size(211, 24)
        Me.cboDeviceType.TabIndex = 63
        '
        'lblDeviceType
        '
        Me.lblDeviceType.Location = New System.Drawing.Point(4, 305)
        Me.lblDeviceType.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeviceType.Name = "lblDeviceType"
        Me.lblDeviceType.Size = New System.Drawing.Size(105, 20)
        Me.lblDeviceType.TabIndex = 62
        Me.lblDeviceType.Text = "Device Type"
        Me.lblDeviceType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboManufacturer
        '
        Me.cboManufacturer.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboManufacturer.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboManufacturer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboManufacturer.FormattingEnabled = True
        Me.cboManufacturer.Location = New System.Drawing.Point(120, 272)
        Me.cboManufacturer.Margin = New System.Windows.Forms.Padding(4)
        Me.cboManufacturer.Name = "cboManufacturer"
        Me.cboManufacturer.Size = New System.Drawing.Size(211, 24)
        Me.cboManufacturer.TabIndex = 61
        '
        'lblManufacturer
        '
        Me.lblManufacturer.Location = New System.Drawing.Point(4, 272)
        Me.lblManufacturer.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblManufacturer.Name = "lblManufacturer"
        Me.lblManufacturer.Size = New System.Drawing.Size(105, 20)
        Me.lblManufacturer.TabIndex = 60
        Me.lblManufacturer.Text = "Manufacturer"
        Me.lblManufacturer.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'radOnlineDatabase
        '
        Me.radOnlineDatabase.AutoSize = True
        Me.radOnlineDatabase.Checked = True
        Me.radOnlineDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radOnlineDatabase.ForeColor = System.Drawing.Color.DarkRed
        Me.radOnlineDatabase.Location = New System.Drawing.Point(16, 213)
        Me.radOnlineDatabase.Margin = New System.Windows.Forms.Padding(4)
        Me.radOnlineDatabase.Name = "radOnlineDatabase"
        Me.radOnlineDatabase.Size = New System.Drawing.Size(312, 22)
        Me.radOnlineDatabase.TabIndex = 59
        Me.radOnlineDatabase.TabStop = True
        Me.radOnlineDatabase.Text = "Use Online Database (not connected)"
        Me.radOnlineDatabase.UseVisualStyleBackColor = True
        '
        'radDatabase
        '
        Me.radDatabase.AutoSize = True
        Me.radDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radDatabase.ForeColor = System.Drawing.Color.Maroon
        Me.radDatabase.Location = New System.Drawing.Point(16, 183)
        Me.radDatabase.Margin = New System.Windows.Forms.Padding(4)
        Me.radDatabase.Name = "radDatabase"
        Me.radDatabase.Size = New System.Drawing.Size(328, 22)
        Me.radDatabase.TabIndex = 58
        Me.radDatabase.Text = "Use Local ProntoEdit db file (not found)"
        Me.radDatabase.UseVisualStyleBackColor = True
        '
        'numImportPort
        '
        Me.numImportPort.Location = New System.Drawing.Point(264, 117)
        Me.numImportPort.Margin = New System.Windows.Forms.Padding(4)
        Me.numImportPort.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.numImportPort.Name = "numImportPort"
        Me.numImportPort.Size = New System.Drawing.Size(68, 22)
        Me.numImportPort.TabIndex = 57
        Me.numImportPort.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(184, 117)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 18)
        Me.Label16.TabIndex = 56
        Me.Label16.Text = "IR Port"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'treeDatabase
        '
        Me.treeDatabase.AllowDrop = True
        Me.treeDatabase.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.treeDatabase.BackColor = System.Drawing.Color.White
        Me.treeDatabase.ImageIndex = 0
        Me.treeDatabase.ImageList = Me.ImageList1
        Me.treeDatabase.Location = New System.Drawing.Point(16, 249)
        Me.treeDatabase.Margin = New System.Windows.Forms.Padding(4)
        Me.treeDatabase.Name = "treeDatabase"
        Me.treeDatabase.SelectedImageIndex = 0
        Me.treeDatabase.Size = New System.Drawing.Size(361, 308)
        Me.treeDatabase.TabIndex = 37
        '
        'numImportModule
        '
        Me.numImportModule.Location = New System.Drawing.Point(120, 114)
        Me.numImportModule.Margin = New System.Windows.Forms.Padding(4)
        Me.numImportModule.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numImportModule.Name = "numImportModule"
        Me.numImportModule.Size = New System.Drawing.Size(68, 22)
        Me.numImportModule.TabIndex = 53
        Me.numImportModule.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numImportRepeat
        '
        Me.numImportRepeat.Location = New System.Drawing.Point(120, 49)
        Me.numImportRepeat.Margin = New System.Windows.Forms.Padding(4)
        Me.numImportRepeat.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numImportRepeat.Name = "numImportRepeat"
        Me.numImportRepeat.Size = New System.Drawing.Size(68, 22)
        Me.numImportRepeat.TabIndex = 52
        Me.numImportRepeat.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Enabled = False
        Me.Label13.Location = New System.Drawing.Point(37, 145)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(174, 17)
        Me.Label13.TabIndex = 51
        Me.Label13.Text = "(must be 1 for iTach units)"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(4, 114)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(109, 18)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = "Module No"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(4, 49)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(109, 18)
        Me.Label11.TabIndex = 49
        Me.Label11.Text = "Repeat Count"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboTargetEmitter
        '
        Me.cboTargetEmitter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTargetEmitter.FormattingEnabled = True
        Me.cboTargetEmitter.Items.AddRange(New Object() {"Global Cache sendir format", "Keene Electronics K format", "No conversion"})
        Me.cboTargetEmitter.Location = New System.Drawing.Point(120, 81)
        Me.cboTargetEmitter.Margin = New System.Windows.Forms.Padding(4)
        Me.cboTargetEmitter.Name = "cboTargetEmitter"
        Me.cboTargetEmitter.Size = New System.Drawing.Size(211, 24)
        Me.cboTargetEmitter.TabIndex = 48
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(0, 81)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(113, 20)
        Me.Label10.TabIndex = 47
        Me.Label10.Text = "Target Format"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 12)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(240, 20)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "IR Import Conversion Rules"
        '
        'lblDevice
        '
        Me.lblDevice.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDevice.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDevice.Location = New System.Drawing.Point(585, 20)
        Me.lblDevice.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.Size = New System.Drawing.Size(556, 39)
        Me.lblDevice.TabIndex = 58
        Me.lblDevice.Text = "Device"
        Me.lblDevice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SaveFileDialog1
        '
        '
        'frmCommands
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1149, 747)
        Me.Controls.Add(Me.PanelEx3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(1061, 641)
        Me.Name = "frmCommands"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Command Editor"
        Me.PanelEx3.ResumeLayout(False)
        Me.PanelEx3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx4.ResumeLayout(False)
        Me.PanelEx4.PerformLayout()
        Me.PanelEx2.ResumeLayout(False)
        Me.PanelEx2.PerformLayout()
        CType(Me.numImportPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numImportModule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numImportRepeat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

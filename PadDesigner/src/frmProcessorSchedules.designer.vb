<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProcessorSchedules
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProcessorSchedules))
        Me.PanelEx3 = New DevComponents.DotNetBar.PanelEx()
        Me.treeVariables = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboVariableAndOr = New System.Windows.Forms.ComboBox()
        Me.chkIRCodeLengthMatch = New System.Windows.Forms.CheckBox()
        Me.btnTestCommand = New System.Windows.Forms.Button()
        Me.txtIRCode = New System.Windows.Forms.TextBox()
        Me.chkIRCode = New System.Windows.Forms.CheckBox()
        Me.cboInput = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboTimeType = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dtTime = New System.Windows.Forms.DateTimePicker()
        Me.butDependantFlags = New System.Windows.Forms.Button()
        Me.cboDependantFlagValue = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboMacroType = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkDecember = New System.Windows.Forms.CheckBox()
        Me.chkNovember = New System.Windows.Forms.CheckBox()
        Me.chkOctober = New System.Windows.Forms.CheckBox()
        Me.chkSeptember = New System.Windows.Forms.CheckBox()
        Me.chkAugust = New System.Windows.Forms.CheckBox()
        Me.chkJuly = New System.Windows.Forms.CheckBox()
        Me.chkJune = New System.Windows.Forms.CheckBox()
        Me.chkMay = New System.Windows.Forms.CheckBox()
        Me.chkApril = New System.Windows.Forms.CheckBox()
        Me.chkMarch = New System.Windows.Forms.CheckBox()
        Me.chkFebruary = New System.Windows.Forms.CheckBox()
        Me.chkJanuary = New System.Windows.Forms.CheckBox()
        Me.chkSunday = New System.Windows.Forms.CheckBox()
        Me.chkSaturday = New System.Windows.Forms.CheckBox()
        Me.chkFriday = New System.Windows.Forms.CheckBox()
        Me.chkThu = New System.Windows.Forms.CheckBox()
        Me.chkWednesday = New System.Windows.Forms.CheckBox()
        Me.chkTuesday = New System.Windows.Forms.CheckBox()
        Me.chkMonday = New System.Windows.Forms.CheckBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lstSchedules = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.dtDay = New System.Windows.Forms.DateTimePicker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelEx3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelEx3
        '
        Me.PanelEx3.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx3.Controls.Add(Me.treeVariables)
        Me.PanelEx3.Controls.Add(Me.Label1)
        Me.PanelEx3.Controls.Add(Me.cboVariableAndOr)
        Me.PanelEx3.Controls.Add(Me.chkIRCodeLengthMatch)
        Me.PanelEx3.Controls.Add(Me.btnTestCommand)
        Me.PanelEx3.Controls.Add(Me.txtIRCode)
        Me.PanelEx3.Controls.Add(Me.chkIRCode)
        Me.PanelEx3.Controls.Add(Me.cboInput)
        Me.PanelEx3.Controls.Add(Me.Label10)
        Me.PanelEx3.Controls.Add(Me.cboTimeType)
        Me.PanelEx3.Controls.Add(Me.Label9)
        Me.PanelEx3.Controls.Add(Me.dtTime)
        Me.PanelEx3.Controls.Add(Me.butDependantFlags)
        Me.PanelEx3.Controls.Add(Me.cboDependantFlagValue)
        Me.PanelEx3.Controls.Add(Me.Label7)
        Me.PanelEx3.Controls.Add(Me.Label8)
        Me.PanelEx3.Controls.Add(Me.cboMacroType)
        Me.PanelEx3.Controls.Add(Me.Label6)
        Me.PanelEx3.Controls.Add(Me.Label4)
        Me.PanelEx3.Controls.Add(Me.chkDecember)
        Me.PanelEx3.Controls.Add(Me.chkNovember)
        Me.PanelEx3.Controls.Add(Me.chkOctober)
        Me.PanelEx3.Controls.Add(Me.chkSeptember)
        Me.PanelEx3.Controls.Add(Me.chkAugust)
        Me.PanelEx3.Controls.Add(Me.chkJuly)
        Me.PanelEx3.Controls.Add(Me.chkJune)
        Me.PanelEx3.Controls.Add(Me.chkMay)
        Me.PanelEx3.Controls.Add(Me.chkApril)
        Me.PanelEx3.Controls.Add(Me.chkMarch)
        Me.PanelEx3.Controls.Add(Me.chkFebruary)
        Me.PanelEx3.Controls.Add(Me.chkJanuary)
        Me.PanelEx3.Controls.Add(Me.chkSunday)
        Me.PanelEx3.Controls.Add(Me.chkSaturday)
        Me.PanelEx3.Controls.Add(Me.chkFriday)
        Me.PanelEx3.Controls.Add(Me.chkThu)
        Me.PanelEx3.Controls.Add(Me.chkWednesday)
        Me.PanelEx3.Controls.Add(Me.chkTuesday)
        Me.PanelEx3.Controls.Add(Me.chkMonday)
        Me.PanelEx3.Controls.Add(Me.txtName)
        Me.PanelEx3.Controls.Add(Me.Label2)
        Me.PanelEx3.Controls.Add(Me.cmdUpdate)
        Me.PanelEx3.Controls.Add(Me.cmdAdd)
        Me.PanelEx3.Controls.Add(Me.Button1)
        Me.PanelEx3.Controls.Add(Me.lstSchedules)
        Me.PanelEx3.Controls.Add(Me.Label5)
        Me.PanelEx3.Controls.Add(Me.PictureBox1)
        Me.PanelEx3.Controls.Add(Me.dtDay)
        Me.PanelEx3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx3.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx3.Name = "PanelEx3"
        Me.PanelEx3.Size = New System.Drawing.Size(630, 583)
        Me.PanelEx3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx3.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx3.Style.GradientAngle = 90
        Me.PanelEx3.TabIndex = 3
        '
        'treeVariables
        '
        Me.treeVariables.AllowDrop = True
        Me.treeVariables.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.treeVariables.BackColor = System.Drawing.Color.White
        Me.treeVariables.ImageIndex = 0
        Me.treeVariables.ImageList = Me.ImageList1
        Me.treeVariables.LabelEdit = True
        Me.treeVariables.Location = New System.Drawing.Point(205, 367)
        Me.treeVariables.Name = "treeVariables"
        Me.treeVariables.SelectedImageIndex = 0
        Me.treeVariables.Size = New System.Drawing.Size(228, 158)
        Me.treeVariables.TabIndex = 120
        Me.treeVariables.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "smallyellow_folder.png")
        Me.ImageList1.Images.SetKeyName(1, "small_flag-red.png")
        Me.ImageList1.Images.SetKeyName(2, "Label_32 16 x 16.png")
        Me.ImageList1.Images.SetKeyName(3, "16_bar_chart.png")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 221)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 118
        Me.Label1.Text = "Executed If"
        Me.Label1.Visible = False
        '
        'cboVariableAndOr
        '
        Me.cboVariableAndOr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVariableAndOr.FormattingEnabled = True
        Me.cboVariableAndOr.Items.AddRange(New Object() {"Any of the following conditions match", "All of the following conditions match"})
        Me.cboVariableAndOr.Location = New System.Drawing.Point(69, 216)
        Me.cboVariableAndOr.Name = "cboVariableAndOr"
        Me.cboVariableAndOr.Size = New System.Drawing.Size(227, 21)
        Me.cboVariableAndOr.TabIndex = 117
        Me.cboVariableAndOr.Visible = False
        '
        'chkIRCodeLengthMatch
        '
        Me.chkIRCodeLengthMatch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIRCodeLengthMatch.AutoSize = True
        Me.chkIRCodeLengthMatch.Location = New System.Drawing.Point(330, 319)
        Me.chkIRCodeLengthMatch.Name = "chkIRCodeLengthMatch"
        Me.chkIRCodeLengthMatch.Size = New System.Drawing.Size(189, 17)
        Me.chkIRCodeLengthMatch.TabIndex = 116
        Me.chkIRCodeLengthMatch.Text = "IR code length must exactly match"
        Me.chkIRCodeLengthMatch.UseVisualStyleBackColor = True
        Me.chkIRCodeLengthMatch.Visible = False
        '
        'btnTestCommand
        '
        Me.btnTestCommand.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTestCommand.AutoSize = True
        Me.btnTestCommand.FlatAppearance.BorderSize = 0
        Me.btnTestCommand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTestCommand.Image = CType(resources.GetObject("btnTestCommand.Image"), System.Drawing.Image)
        Me.btnTestCommand.Location = New System.Drawing.Point(490, 341)
        Me.btnTestCommand.Name = "btnTestCommand"
        Me.btnTestCommand.Size = New System.Drawing.Size(71, 55)
        Me.btnTestCommand.TabIndex = 115
        Me.btnTestCommand.Text = "Test Macro"
        Me.btnTestCommand.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.btnTestCommand, "Sends the command to the target device for testing purposes")
        Me.btnTestCommand.UseVisualStyleBackColor = True
        '
        'txtIRCode
        '
        Me.txtIRCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIRCode.Location = New System.Drawing.Point(330, 294)
        Me.txtIRCode.Name = "txtIRCode"
        Me.txtIRCode.Size = New System.Drawing.Size(269, 20)
        Me.txtIRCode.TabIndex = 114
        Me.txtIRCode.Visible = False
        '
        'chkIRCode
        '
        Me.chkIRCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIRCode.AutoSize = True
        Me.chkIRCode.Location = New System.Drawing.Point(330, 272)
        Me.chkIRCode.Name = "chkIRCode"
        Me.chkIRCode.Size = New System.Drawing.Size(139, 17)
        Me.chkIRCode.TabIndex = 113
        Me.chkIRCode.Text = "Enable Manual IR Code"
        Me.chkIRCode.UseVisualStyleBackColor = True
        Me.chkIRCode.Visible = False
        '
        'cboInput
        '
        Me.cboInput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInput.FormattingEnabled = True
        Me.cboInput.Location = New System.Drawing.Point(69, 177)
        Me.cboInput.Name = "cboInput"
        Me.cboInput.Size = New System.Drawing.Size(227, 21)
        Me.cboInput.TabIndex = 112
        Me.cboInput.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(29, 180)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 111
        Me.Label10.Text = "Input"
        Me.Label10.Visible = False
        '
        'cboTimeType
        '
        Me.cboTimeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimeType.FormattingEnabled = True
        Me.cboTimeType.Items.AddRange(New Object() {"Absolute Time", "After Sunset", "Before Sunset", "After Sunrise", "Before Sunrise"})
        Me.cboTimeType.Location = New System.Drawing.Point(151, 146)
        Me.cboTimeType.Name = "cboTimeType"
        Me.cboTimeType.Size = New System.Drawing.Size(145, 21)
        Me.cboTimeType.TabIndex = 110
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(32, 148)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 109
        Me.Label9.Text = "Time:"
        '
        'dtTime
        '
        Me.dtTime.CustomFormat = "HH:mm:ss"
        Me.dtTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtTime.Location = New System.Drawing.Point(71, 148)
        Me.dtTime.Name = "dtTime"
        Me.dtTime.ShowUpDown = True
        Me.dtTime.Size = New System.Drawing.Size(74, 20)
        Me.dtTime.TabIndex = 107
        '
        'butDependantFlags
        '
        Me.butDependantFlags.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butDependantFlags.Location = New System.Drawing.Point(332, 216)
        Me.butDependantFlags.Name = "butDependantFlags"
        Me.butDependantFlags.Size = New System.Drawing.Size(267, 23)
        Me.butDependantFlags.TabIndex = 106
        Me.butDependantFlags.Text = "None"
        Me.butDependantFlags.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butDependantFlags.UseVisualStyleBackColor = True
        '
        'cboDependantFlagValue
        '
        Me.cboDependantFlagValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDependantFlagValue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDependantFlagValue.FormattingEnabled = True
        Me.cboDependantFlagValue.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cboDependantFlagValue.Location = New System.Drawing.Point(542, 245)
        Me.cboDependantFlagValue.Name = "cboDependantFlagValue"
        Me.cboDependantFlagValue.Size = New System.Drawing.Size(57, 21)
        Me.cboDependantFlagValue.TabIndex = 105
        Me.cboDependantFlagValue.Visible = False
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(492, 245)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 13)
        Me.Label7.TabIndex = 104
        Me.Label7.Text = "must be"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label7.Visible = False
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(332, 199)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 13)
        Me.Label8.TabIndex = 103
        Me.Label8.Text = "Dependent Flag"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboMacroType
        '
        Me.cboMacroType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMacroType.FormattingEnabled = True
        Me.cboMacroType.Items.AddRange(New Object() {"Manually", "Daily", "Repeatedly, every x seconds", "At a specific date/time", "x seconds in the future", "When an input activates", "When an input deactivates", "When a variable changes"})
        Me.cboMacroType.Location = New System.Drawing.Point(69, 113)
        Me.cboMacroType.Name = "cboMacroType"
        Me.cboMacroType.Size = New System.Drawing.Size(225, 21)
        Me.cboMacroType.TabIndex = 102
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 116)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 101
        Me.Label6.Text = "Executed"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Location = New System.Drawing.Point(289, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(329, 13)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Macro is only valid if the following conditions are met:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'chkDecember
        '
        Me.chkDecember.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDecember.Checked = True
        Me.chkDecember.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDecember.Location = New System.Drawing.Point(528, 148)
        Me.chkDecember.Name = "chkDecember"
        Me.chkDecember.Size = New System.Drawing.Size(90, 17)
        Me.chkDecember.TabIndex = 97
        Me.chkDecember.Text = "December"
        Me.chkDecember.UseVisualStyleBackColor = True
        '
        'chkNovember
        '
        Me.chkNovember.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkNovember.Checked = True
        Me.chkNovember.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNovember.Location = New System.Drawing.Point(528, 128)
        Me.chkNovember.Name = "chkNovember"
        Me.chkNovember.Size = New System.Drawing.Size(90, 17)
        Me.chkNovember.TabIndex = 96
        Me.chkNovember.Text = "November"
        Me.chkNovember.UseVisualStyleBackColor = True
        '
        'chkOctober
        '
        Me.chkOctober.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkOctober.Checked = True
        Me.chkOctober.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOctober.Location = New System.Drawing.Point(528, 109)
        Me.chkOctober.Name = "chkOctober"
        Me.chkOctober.Size = New System.Drawing.Size(90, 17)
        Me.chkOctober.TabIndex = 95
        Me.chkOctober.Text = "October"
        Me.chkOctober.UseVisualStyleBackColor = True
        '
        'chkSeptember
        '
        Me.chkSeptember.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSeptember.Checked = True
        Me.chkSeptember.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSeptember.Location = New System.Drawing.Point(528, 90)
        Me.chkSeptember.Name = "chkSeptember"
        Me.chkSeptember.Size = New System.Drawing.Size(90, 17)
        Me.chkSeptember.TabIndex = 94
        Me.chkSeptember.Text = "September"
        Me.chkSeptember.UseVisualStyleBackColor = True
        '
        'chkAugust
        '
        Me.chkAugust.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAugust.Checked = True
        Me.chkAugust.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAugust.Location = New System.Drawing.Point(528, 71)
        Me.chkAugust.Name = "chkAugust"
        Me.chkAugust.Size = New System.Drawing.Size(90, 17)
        Me.chkAugust.TabIndex = 93
        Me.chkAugust.Text = "August"
        Me.chkAugust.UseVisualStyleBackColor = True
        '
        'chkJuly
        '
        Me.chkJuly.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkJuly.Checked = True
        Me.chkJuly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkJuly.Location = New System.Drawing.Point(528, 52)
        Me.chkJuly.Name = "chkJuly"
        Me.chkJuly.Size = New System.Drawing.Size(90, 17)
        Me.chkJuly.TabIndex = 92
        Me.chkJuly.Text = "July"
        Me.chkJuly.UseVisualStyleBackColor = True
        '
        'chkJune
        '
        Me.chkJune.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkJune.Checked = True
        Me.chkJune.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkJune.Location = New System.Drawing.Point(444, 148)
        Me.chkJune.Name = "chkJune"
        Me.chkJune.Size = New System.Drawing.Size(78, 19)
        Me.chkJune.TabIndex = 91
        Me.chkJune.Text = "June"
        Me.chkJune.UseVisualStyleBackColor = True
        '
        'chkMay
        '
        Me.chkMay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkMay.Checked = True
        Me.chkMay.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMay.Location = New System.Drawing.Point(444, 128)
        Me.chkMay.Name = "chkMay"
        Me.chkMay.Size = New System.Drawing.Size(78, 19)
        Me.chkMay.TabIndex = 90
        Me.chkMay.Text = "May"
        Me.chkMay.UseVisualStyleBackColor = True
        '
        'chkApril
        '
        Me.chkApril.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkApril.Checked = True
        Me.chkApril.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkApril.Location = New System.Drawing.Point(444, 109)
        Me.chkApril.Name = "chkApril"
        Me.chkApril.Size = New System.Drawing.Size(78, 19)
        Me.chkApril.TabIndex = 89
        Me.chkApril.Text = "April"
        Me.chkApril.UseVisualStyleBackColor = True
        '
        'chkMarch
        '
        Me.chkMarch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkMarch.Checked = True
        Me.chkMarch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMarch.Location = New System.Drawing.Point(444, 90)
        Me.chkMarch.Name = "chkMarch"
        Me.chkMarch.Size = New System.Drawing.Size(78, 19)
        Me.chkMarch.TabIndex = 88
        Me.chkMarch.Text = "March"
        Me.chkMarch.UseVisualStyleBackColor = True
        '
        'chkFebruary
        '
        Me.chkFebruary.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFebruary.Checked = True
        Me.chkFebruary.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFebruary.Location = New System.Drawing.Point(444, 71)
        Me.chkFebruary.Name = "chkFebruary"
        Me.chkFebruary.Size = New System.Drawing.Size(78, 19)
        Me.chkFebruary.TabIndex = 87
        Me.chkFebruary.Text = "February"
        Me.chkFebruary.UseVisualStyleBackColor = True
        '
        'chkJanuary
        '
        Me.chkJanuary.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkJanuary.Checked = True
        Me.chkJanuary.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkJanuary.Location = New System.Drawing.Point(444, 52)
        Me.chkJanuary.Name = "chkJanuary"
        Me.chkJanuary.Size = New System.Drawing.Size(78, 19)
        Me.chkJanuary.TabIndex = 86
        Me.chkJanuary.Text = "January"
        Me.chkJanuary.UseVisualStyleBackColor = True
        '
        'chkSunday
        '
        Me.chkSunday.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSunday.Checked = True
        Me.chkSunday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSunday.Location = New System.Drawing.Point(332, 166)
        Me.chkSunday.Name = "chkSunday"
        Me.chkSunday.Size = New System.Drawing.Size(101, 22)
        Me.chkSunday.TabIndex = 85
        Me.chkSunday.Text = "Sunday"
        Me.chkSunday.UseVisualStyleBackColor = True
        '
        'chkSaturday
        '
        Me.chkSaturday.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSaturday.Checked = True
        Me.chkSaturday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaturday.Location = New System.Drawing.Point(332, 147)
        Me.chkSaturday.Name = "chkSaturday"
        Me.chkSaturday.Size = New System.Drawing.Size(101, 22)
        Me.chkSaturday.TabIndex = 84
        Me.chkSaturday.Text = "Saturday"
        Me.chkSaturday.UseVisualStyleBackColor = True
        '
        'chkFriday
        '
        Me.chkFriday.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFriday.Checked = True
        Me.chkFriday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFriday.Location = New System.Drawing.Point(332, 128)
        Me.chkFriday.Name = "chkFriday"
        Me.chkFriday.Size = New System.Drawing.Size(101, 22)
        Me.chkFriday.TabIndex = 83
        Me.chkFriday.Text = "Friday"
        Me.chkFriday.UseVisualStyleBackColor = True
        '
        'chkThu
        '
        Me.chkThu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkThu.Checked = True
        Me.chkThu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkThu.Location = New System.Drawing.Point(332, 109)
        Me.chkThu.Name = "chkThu"
        Me.chkThu.Size = New System.Drawing.Size(101, 22)
        Me.chkThu.TabIndex = 82
        Me.chkThu.Text = "Thursday"
        Me.chkThu.UseVisualStyleBackColor = True
        '
        'chkWednesday
        '
        Me.chkWednesday.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkWednesday.Checked = True
        Me.chkWednesday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWednesday.Location = New System.Drawing.Point(332, 90)
        Me.chkWednesday.Name = "chkWednesday"
        Me.chkWednesday.Size = New System.Drawing.Size(101, 22)
        Me.chkWednesday.TabIndex = 81
        Me.chkWednesday.Text = "Wednesday"
        Me.chkWednesday.UseVisualStyleBackColor = True
        '
        'chkTuesday
        '
        Me.chkTuesday.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTuesday.Checked = True
        Me.chkTuesday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTuesday.Location = New System.Drawing.Point(332, 71)
        Me.chkTuesday.Name = "chkTuesday"
        Me.chkTuesday.Size = New System.Drawing.Size(101, 22)
        Me.chkTuesday.TabIndex = 80
        Me.chkTuesday.Text = "Tuesday"
        Me.chkTuesday.UseVisualStyleBackColor = True
        '
        'chkMonday
        '
        Me.chkMonday.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkMonday.Checked = True
        Me.chkMonday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMonday.Location = New System.Drawing.Point(332, 52)
        Me.chkMonday.Name = "chkMonday"
        Me.chkMonday.Size = New System.Drawing.Size(101, 22)
        Me.chkMonday.TabIndex = 79
        Me.chkMonday.Text = "Monday"
        Me.chkMonday.UseVisualStyleBackColor = True
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(69, 78)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(227, 20)
        Me.txtName.TabIndex = 78
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 77
        Me.Label2.Text = "Name"
        '
        'cmdUpdate
        '
        Me.cmdUpdate.AutoSize = True
        Me.cmdUpdate.FlatAppearance.BorderSize = 0
        Me.cmdUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdUpdate.Image = CType(resources.GetObject("cmdUpdate.Image"), System.Drawing.Image)
        Me.cmdUpdate.Location = New System.Drawing.Point(69, 341)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(52, 55)
        Me.cmdUpdate.TabIndex = 76
        Me.cmdUpdate.Text = "Update"
        Me.cmdUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdUpdate.UseVisualStyleBackColor = True
        Me.cmdUpdate.Visible = False
        '
        'cmdAdd
        '
        Me.cmdAdd.AutoSize = True
        Me.cmdAdd.FlatAppearance.BorderSize = 0
        Me.cmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdd.Image = CType(resources.GetObject("cmdAdd.Image"), System.Drawing.Image)
        Me.cmdAdd.Location = New System.Drawing.Point(13, 341)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(47, 55)
        Me.cmdAdd.TabIndex = 75
        Me.cmdAdd.Text = "Add"
        Me.cmdAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.AutoSize = True
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(561, 341)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(57, 55)
        Me.Button1.TabIndex = 74
        Me.Button1.Text = "Remove"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lstSchedules
        '
        Me.lstSchedules.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstSchedules.Border.Class = "ListViewBorder"
        Me.lstSchedules.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lstSchedules.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lstSchedules.FullRowSelect = True
        Me.lstSchedules.GridLines = True
        Me.lstSchedules.Location = New System.Drawing.Point(12, 402)
        Me.lstSchedules.MultiSelect = False
        Me.lstSchedules.Name = "lstSchedules"
        Me.lstSchedules.Size = New System.Drawing.Size(606, 169)
        Me.lstSchedules.TabIndex = 64
        Me.lstSchedules.UseCompatibleStateImageBehavior = False
        Me.lstSchedules.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 206
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Type"
        Me.ColumnHeader2.Width = 147
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Actions"
        Me.ColumnHeader3.Width = 226
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(65, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 24)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Macros"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 33
        Me.PictureBox1.TabStop = False
        '
        'dtDay
        '
        Me.dtDay.CustomFormat = "ddd, MMM dd, yyyy"
        Me.dtDay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDay.Location = New System.Drawing.Point(151, 52)
        Me.dtDay.Name = "dtDay"
        Me.dtDay.Size = New System.Drawing.Size(145, 20)
        Me.dtDay.TabIndex = 108
        '
        'frmProcessorSchedules
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(630, 583)
        Me.Controls.Add(Me.PanelEx3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(627, 470)
        Me.Name = "frmProcessorSchedules"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Processor Macros"
        Me.PanelEx3.ResumeLayout(False)
        Me.PanelEx3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelEx3 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lstSchedules As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkDecember As System.Windows.Forms.CheckBox
    Friend WithEvents chkNovember As System.Windows.Forms.CheckBox
    Friend WithEvents chkOctober As System.Windows.Forms.CheckBox
    Friend WithEvents chkSeptember As System.Windows.Forms.CheckBox
    Friend WithEvents chkAugust As System.Windows.Forms.CheckBox
    Friend WithEvents chkJuly As System.Windows.Forms.CheckBox
    Friend WithEvents chkJune As System.Windows.Forms.CheckBox
    Friend WithEvents chkMay As System.Windows.Forms.CheckBox
    Friend WithEvents chkApril As System.Windows.Forms.CheckBox
    Friend WithEvents chkMarch As System.Windows.Forms.CheckBox
    Friend WithEvents chkFebruary As System.Windows.Forms.CheckBox
    Friend WithEvents chkJanuary As System.Windows.Forms.CheckBox
    Friend WithEvents chkSunday As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaturday As System.Windows.Forms.CheckBox
    Friend WithEvents chkFriday As System.Windows.Forms.CheckBox
    Friend WithEvents chkThu As System.Windows.Forms.CheckBox
    Friend WithEvents chkWednesday As System.Windows.Forms.CheckBox
    Friend WithEvents chkTuesday As System.Windows.Forms.CheckBox
    Friend WithEvents chkMonday As System.Windows.Forms.CheckBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboMacroType As System.Windows.Forms.ComboBox
    Friend WithEvents butDependantFlags As System.Windows.Forms.Button
    Friend WithEvents cboDependantFlagValue As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents dtTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtDay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboTimeType As System.Windows.Forms.ComboBox
    Friend WithEvents cboInput As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtIRCode As System.Windows.Forms.TextBox
    Friend WithEvents chkIRCode As System.Windows.Forms.CheckBox
    Friend WithEvents btnTestCommand As System.Windows.Forms.Button
    Friend WithEvents chkIRCodeLengthMatch As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboVariableAndOr As System.Windows.Forms.ComboBox
    Friend WithEvents treeVariables As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAction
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAction))
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.butCommand = New System.Windows.Forms.Button()
        Me.butDatabaseLogTypes = New System.Windows.Forms.Button()
        Me.cboLabelData = New System.Windows.Forms.ComboBox()
        Me.cboNumberData = New System.Windows.Forms.ComboBox()
        Me.btnChooseSound = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnOrderDown = New System.Windows.Forms.Button()
        Me.btnOrderUp = New System.Windows.Forms.Button()
        Me.cboActionClass = New System.Windows.Forms.ComboBox()
        Me.cboNumbers = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.chkRepeat = New System.Windows.Forms.CheckBox()
        Me.numRepeat = New System.Windows.Forms.NumericUpDown()
        Me.lblRepeat = New System.Windows.Forms.Label()
        Me.chkRetry = New System.Windows.Forms.CheckBox()
        Me.butDependantFlags = New System.Windows.Forms.Button()
        Me.butFlags = New System.Windows.Forms.Button()
        Me.delayInput = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboDependantFlagValue = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboPages = New System.Windows.Forms.ComboBox()
        Me.listActions = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblActions = New System.Windows.Forms.Label()
        Me.cboLabels = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblData = New System.Windows.Forms.Label()
        Me.lblCommand = New System.Windows.Forms.Label()
        Me.lblDevice = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboDeviceCommands = New System.Windows.Forms.ComboBox()
        Me.cboCommandDevice = New System.Windows.Forms.ComboBox()
        Me.txtCommand = New System.Windows.Forms.TextBox()
        Me.cboActionList = New System.Windows.Forms.ComboBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelEx1.SuspendLayout()
        CType(Me.numRepeat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.delayInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.butCommand)
        Me.PanelEx1.Controls.Add(Me.butDatabaseLogTypes)
        Me.PanelEx1.Controls.Add(Me.cboLabelData)
        Me.PanelEx1.Controls.Add(Me.cboNumberData)
        Me.PanelEx1.Controls.Add(Me.btnChooseSound)
        Me.PanelEx1.Controls.Add(Me.Label9)
        Me.PanelEx1.Controls.Add(Me.btnOrderDown)
        Me.PanelEx1.Controls.Add(Me.btnOrderUp)
        Me.PanelEx1.Controls.Add(Me.cboActionClass)
        Me.PanelEx1.Controls.Add(Me.cboNumbers)
        Me.PanelEx1.Controls.Add(Me.Label8)
        Me.PanelEx1.Controls.Add(Me.txtComment)
        Me.PanelEx1.Controls.Add(Me.chkRepeat)
        Me.PanelEx1.Controls.Add(Me.numRepeat)
        Me.PanelEx1.Controls.Add(Me.lblRepeat)
        Me.PanelEx1.Controls.Add(Me.chkRetry)
        Me.PanelEx1.Controls.Add(Me.butDependantFlags)
        Me.PanelEx1.Controls.Add(Me.butFlags)
        Me.PanelEx1.Controls.Add(Me.delayInput)
        Me.PanelEx1.Controls.Add(Me.Label7)
        Me.PanelEx1.Controls.Add(Me.cboDependantFlagValue)
        Me.PanelEx1.Controls.Add(Me.Label4)
        Me.PanelEx1.Controls.Add(Me.Label3)
        Me.PanelEx1.Controls.Add(Me.cboPages)
        Me.PanelEx1.Controls.Add(Me.listActions)
        Me.PanelEx1.Controls.Add(Me.lblActions)
        Me.PanelEx1.Controls.Add(Me.cboLabels)
        Me.PanelEx1.Controls.Add(Me.Label2)
        Me.PanelEx1.Controls.Add(Me.PictureBox1)
        Me.PanelEx1.Controls.Add(Me.lblData)
        Me.PanelEx1.Controls.Add(Me.lblCommand)
        Me.PanelEx1.Controls.Add(Me.lblDevice)
        Me.PanelEx1.Controls.Add(Me.Label1)
        Me.PanelEx1.Controls.Add(Me.Button5)
        Me.PanelEx1.Controls.Add(Me.Button3)
        Me.PanelEx1.Controls.Add(Me.Button4)
        Me.PanelEx1.Controls.Add(Me.Label5)
        Me.PanelEx1.Controls.Add(Me.cboDeviceCommands)
        Me.PanelEx1.Controls.Add(Me.cboCommandDevice)
        Me.PanelEx1.Controls.Add(Me.txtCommand)
        Me.PanelEx1.Controls.Add(Me.cboActionList)
        Me.PanelEx1.Controls.Add(Me.btnSave)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(614, 516)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 3
        '
        'butCommand
        '
        Me.butCommand.Location = New System.Drawing.Point(87, 179)
        Me.butCommand.Name = "butCommand"
        Me.butCommand.Size = New System.Drawing.Size(277, 23)
        Me.butCommand.TabIndex = 62
        Me.butCommand.Text = "Enter Manually"
        Me.butCommand.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butCommand.UseVisualStyleBackColor = True
        '
        'butDatabaseLogTypes
        '
        Me.butDatabaseLogTypes.Location = New System.Drawing.Point(308, 3)
        Me.butDatabaseLogTypes.Name = "butDatabaseLogTypes"
        Me.butDatabaseLogTypes.Size = New System.Drawing.Size(284, 23)
        Me.butDatabaseLogTypes.TabIndex = 61
        Me.butDatabaseLogTypes.Text = "None"
        Me.butDatabaseLogTypes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butDatabaseLogTypes.UseVisualStyleBackColor = True
        '
        'cboLabelData
        '
        Me.cboLabelData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLabelData.FormattingEnabled = True
        Me.cboLabelData.Items.AddRange(New Object() {"#CURRENTTIMETEXT", "#CURRENTTIME", "#CURRENTHOUR", "#CURRENTMINUTE", "#CURRENTSECOND", "#CURRENTDAYOFWEEKTEXT", "#CURRENTDAYOFWEEKTEXTSHORT", "#CURRENTDAYOFWEEK", "#CURRENTDAY", "#CURRENTMONTHTEXT", "#CURRENTMONTHTEXTSHORT", "#CURRENTMONTH", "#CURRENTYEAR"})
        Me.cboLabelData.Location = New System.Drawing.Point(416, 183)
        Me.cboLabelData.Name = "cboLabelData"
        Me.cboLabelData.Size = New System.Drawing.Size(87, 21)
        Me.cboLabelData.TabIndex = 60
        Me.cboLabelData.Visible = False
        '
        'cboNumberData
        '
        Me.cboNumberData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboNumberData.FormattingEnabled = True
        Me.cboNumberData.Items.AddRange(New Object() {"[+]", "[-]", "[/]", "[*]", "#CURRENTTIME", "#CURRENTHOUR", "#CURRENTMINUTE", "#CURRENTSECOND", "#CURRENTDAYOFWEEK", "#CURRENTDAY", "#CURRENTMONTH", "#CURRENTYEAR"})
        Me.cboNumberData.Location = New System.Drawing.Point(310, 183)
        Me.cboNumberData.Name = "cboNumberData"
        Me.cboNumberData.Size = New System.Drawing.Size(100, 21)
        Me.cboNumberData.TabIndex = 59
        Me.cboNumberData.Visible = False
        '
        'btnChooseSound
        '
        Me.btnChooseSound.Location = New System.Drawing.Point(87, 166)
        Me.btnChooseSound.Name = "btnChooseSound"
        Me.btnChooseSound.Size = New System.Drawing.Size(135, 25)
        Me.btnChooseSound.TabIndex = 58
        Me.btnChooseSound.Text = "Select Sound File"
        Me.btnChooseSound.UseVisualStyleBackColor = True
        Me.btnChooseSound.Visible = False
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(89, 483)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(142, 13)
        Me.Label9.TabIndex = 57
        Me.Label9.Text = "Re-order displayed action list"
        '
        'btnOrderDown
        '
        Me.btnOrderDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOrderDown.AutoSize = True
        Me.btnOrderDown.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnOrderDown.FlatAppearance.BorderSize = 0
        Me.btnOrderDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOrderDown.Image = CType(resources.GetObject("btnOrderDown.Image"), System.Drawing.Image)
        Me.btnOrderDown.Location = New System.Drawing.Point(45, 470)
        Me.btnOrderDown.Name = "btnOrderDown"
        Me.btnOrderDown.Size = New System.Drawing.Size(38, 38)
        Me.btnOrderDown.TabIndex = 56
        Me.btnOrderDown.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.btnOrderDown, "move action down the list")
        Me.btnOrderDown.UseVisualStyleBackColor = True
        '
        'btnOrderUp
        '
        Me.btnOrderUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOrderUp.AutoSize = True
        Me.btnOrderUp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnOrderUp.FlatAppearance.BorderSize = 0
        Me.btnOrderUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOrderUp.Image = CType(resources.GetObject("btnOrderUp.Image"), System.Drawing.Image)
        Me.btnOrderUp.Location = New System.Drawing.Point(6, 470)
        Me.btnOrderUp.Name = "btnOrderUp"
        Me.btnOrderUp.Size = New System.Drawing.Size(38, 38)
        Me.btnOrderUp.TabIndex = 55
        Me.btnOrderUp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.btnOrderUp, "move action up the list")
        Me.btnOrderUp.UseVisualStyleBackColor = True
        '
        'cboActionClass
        '
        Me.cboActionClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActionClass.DropDownWidth = 300
        Me.cboActionClass.FormattingEnabled = True
        Me.cboActionClass.Items.AddRange(New Object() {"Swipe Up Actions", "Swipe Down Actions", "Swipe Left Actions", "Swipe Right Actions", "Double Tap Actions", "Press & Hold Actions"})
        Me.cboActionClass.Location = New System.Drawing.Point(83, 48)
        Me.cboActionClass.Name = "cboActionClass"
        Me.cboActionClass.Size = New System.Drawing.Size(284, 21)
        Me.cboActionClass.TabIndex = 53
        Me.cboActionClass.Visible = False
        '
        'cboNumbers
        '
        Me.cboNumbers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNumbers.DropDownWidth = 300
        Me.cboNumbers.FormattingEnabled = True
        Me.cboNumbers.Location = New System.Drawing.Point(494, 48)
        Me.cboNumbers.Name = "cboNumbers"
        Me.cboNumbers.Size = New System.Drawing.Size(72, 21)
        Me.cboNumbers.TabIndex = 52
        Me.cboNumbers.Visible = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(-1, 237)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 13)
        Me.Label8.TabIndex = 51
        Me.Label8.Text = "Notes"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtComment
        '
        Me.txtComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtComment.Location = New System.Drawing.Point(87, 234)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(510, 20)
        Me.txtComment.TabIndex = 50
        '
        'chkRepeat
        '
        Me.chkRepeat.AutoSize = True
        Me.chkRepeat.Location = New System.Drawing.Point(91, 263)
        Me.chkRepeat.Name = "chkRepeat"
        Me.chkRepeat.Size = New System.Drawing.Size(139, 17)
        Me.chkRepeat.TabIndex = 49
        Me.chkRepeat.Text = "Repeat command every"
        Me.chkRepeat.UseVisualStyleBackColor = True
        Me.chkRepeat.Visible = False
        '
        'numRepeat
        '
        Me.numRepeat.DecimalPlaces = 2
        Me.numRepeat.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.numRepeat.Location = New System.Drawing.Point(230, 262)
        Me.numRepeat.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.numRepeat.Name = "numRepeat"
        Me.numRepeat.Size = New System.Drawing.Size(42, 20)
        Me.numRepeat.TabIndex = 48
        Me.numRepeat.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numRepeat.Visible = False
        '
        'lblRepeat
        '
        Me.lblRepeat.Location = New System.Drawing.Point(275, 264)
        Me.lblRepeat.Name = "lblRepeat"
        Me.lblRepeat.Size = New System.Drawing.Size(51, 13)
        Me.lblRepeat.TabIndex = 47
        Me.lblRepeat.Text = "seconds"
        Me.lblRepeat.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblRepeat.Visible = False
        '
        'chkRetry
        '
        Me.chkRetry.Location = New System.Drawing.Point(376, 248)
        Me.chkRetry.Name = "chkRetry"
        Me.chkRetry.Size = New System.Drawing.Size(226, 46)
        Me.chkRetry.TabIndex = 46
        Me.chkRetry.Text = "Attempt to resend the command following a communication error"
        Me.chkRetry.UseVisualStyleBackColor = True
        Me.chkRetry.Visible = False
        '
        'butDependantFlags
        '
        Me.butDependantFlags.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butDependantFlags.Location = New System.Drawing.Point(388, 124)
        Me.butDependantFlags.Name = "butDependantFlags"
        Me.butDependantFlags.Size = New System.Drawing.Size(204, 23)
        Me.butDependantFlags.TabIndex = 45
        Me.butDependantFlags.Text = "None"
        Me.butDependantFlags.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butDependantFlags.UseVisualStyleBackColor = True
        '
        'butFlags
        '
        Me.butFlags.Location = New System.Drawing.Point(310, 19)
        Me.butFlags.Name = "butFlags"
        Me.butFlags.Size = New System.Drawing.Size(284, 23)
        Me.butFlags.TabIndex = 44
        Me.butFlags.Text = "None"
        Me.butFlags.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butFlags.UseVisualStyleBackColor = True
        '
        'delayInput
        '
        Me.delayInput.DecimalPlaces = 3
        Me.delayInput.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.delayInput.Location = New System.Drawing.Point(88, 97)
        Me.delayInput.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.delayInput.Name = "delayInput"
        Me.delayInput.Size = New System.Drawing.Size(56, 20)
        Me.delayInput.TabIndex = 43
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(148, 99)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(134, 18)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "seconds (not cumulative)"
        '
        'cboDependantFlagValue
        '
        Me.cboDependantFlagValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDependantFlagValue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDependantFlagValue.FormattingEnabled = True
        Me.cboDependantFlagValue.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cboDependantFlagValue.Location = New System.Drawing.Point(535, 153)
        Me.cboDependantFlagValue.Name = "cboDependantFlagValue"
        Me.cboDependantFlagValue.Size = New System.Drawing.Size(57, 21)
        Me.cboDependantFlagValue.TabIndex = 41
        Me.cboDependantFlagValue.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(485, 156)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "must be"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label4.Visible = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(390, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 13)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Dependent Flag"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboPages
        '
        Me.cboPages.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPages.DropDownWidth = 300
        Me.cboPages.FormattingEnabled = True
        Me.cboPages.Location = New System.Drawing.Point(338, 48)
        Me.cboPages.Name = "cboPages"
        Me.cboPages.Size = New System.Drawing.Size(72, 21)
        Me.cboPages.TabIndex = 37
        Me.cboPages.Visible = False
        '
        'listActions
        '
        Me.listActions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.listActions.Border.Class = "ListViewBorder"
        Me.listActions.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.listActions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.listActions.FullRowSelect = True
        Me.listActions.GridLines = True
        Me.listActions.Location = New System.Drawing.Point(10, 355)
        Me.listActions.MultiSelect = False
        Me.listActions.Name = "listActions"
        Me.listActions.Size = New System.Drawing.Size(590, 113)
        Me.listActions.TabIndex = 36
        Me.listActions.UseCompatibleStateImageBehavior = False
        Me.listActions.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Delay"
        Me.ColumnHeader1.Width = 61
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Target"
        Me.ColumnHeader2.Width = 118
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Command"
        Me.ColumnHeader3.Width = 247
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Dependent On"
        Me.ColumnHeader4.Width = 117
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Notes"
        '
        'lblActions
        '
        Me.lblActions.AutoSize = True
        Me.lblActions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActions.Location = New System.Drawing.Point(84, 62)
        Me.lblActions.Name = "lblActions"
        Me.lblActions.Size = New System.Drawing.Size(59, 16)
        Me.lblActions.TabIndex = 35
        Me.lblActions.Text = "Actions"
        '
        'cboLabels
        '
        Me.cboLabels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLabels.DropDownWidth = 300
        Me.cboLabels.FormattingEnabled = True
        Me.cboLabels.Location = New System.Drawing.Point(416, 48)
        Me.cboLabels.Name = "cboLabels"
        Me.cboLabels.Size = New System.Drawing.Size(72, 21)
        Me.cboLabels.TabIndex = 34
        Me.cboLabels.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(79, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 24)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Action Editor"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(15, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 30
        Me.PictureBox1.TabStop = False
        '
        'lblData
        '
        Me.lblData.Location = New System.Drawing.Point(0, 211)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(76, 13)
        Me.lblData.TabIndex = 29
        Me.lblData.Text = "Data"
        Me.lblData.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCommand
        '
        Me.lblCommand.Location = New System.Drawing.Point(3, 183)
        Me.lblCommand.Name = "lblCommand"
        Me.lblCommand.Size = New System.Drawing.Size(73, 18)
        Me.lblCommand.TabIndex = 27
        Me.lblCommand.Text = "Command"
        Me.lblCommand.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDevice
        '
        Me.lblDevice.Location = New System.Drawing.Point(0, 156)
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.Size = New System.Drawing.Size(76, 18)
        Me.lblDevice.TabIndex = 26
        Me.lblDevice.Text = "Device"
        Me.lblDevice.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Action Type"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button5
        '
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.Location = New System.Drawing.Point(78, 293)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(62, 56)
        Me.Button5.TabIndex = 24
        Me.Button5.Text = "Update"
        Me.Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.Button5, "Updates the selected Action (Ctrl-U)")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(542, 293)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(60, 56)
        Me.Button3.TabIndex = 23
        Me.Button3.Text = "Remove"
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.Button3, "Removes the selected action")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(15, 293)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(57, 56)
        Me.Button4.TabIndex = 22
        Me.Button4.Text = "Add"
        Me.Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.Button4, "Adds a new Action (Ctrl-A)")
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(42, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Delay"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboDeviceCommands
        '
        Me.cboDeviceCommands.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeviceCommands.DropDownWidth = 300
        Me.cboDeviceCommands.FormattingEnabled = True
        Me.cboDeviceCommands.Items.AddRange(New Object() {"Enter command manually"})
        Me.cboDeviceCommands.Location = New System.Drawing.Point(240, 293)
        Me.cboDeviceCommands.Name = "cboDeviceCommands"
        Me.cboDeviceCommands.Size = New System.Drawing.Size(279, 21)
        Me.cboDeviceCommands.TabIndex = 13
        '
        'cboCommandDevice
        '
        Me.cboCommandDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCommandDevice.DropDownWidth = 300
        Me.cboCommandDevice.FormattingEnabled = True
        Me.cboCommandDevice.Location = New System.Drawing.Point(88, 153)
        Me.cboCommandDevice.Name = "cboCommandDevice"
        Me.cboCommandDevice.Size = New System.Drawing.Size(277, 21)
        Me.cboCommandDevice.TabIndex = 12
        '
        'txtCommand
        '
        Me.txtCommand.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCommand.Location = New System.Drawing.Point(88, 208)
        Me.txtCommand.Name = "txtCommand"
        Me.txtCommand.Size = New System.Drawing.Size(509, 20)
        Me.txtCommand.TabIndex = 11
        '
        'cboActionList
        '
        Me.cboActionList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActionList.FormattingEnabled = True
        Me.cboActionList.Location = New System.Drawing.Point(88, 126)
        Me.cboActionList.Name = "cboActionList"
        Me.cboActionList.Size = New System.Drawing.Size(279, 21)
        Me.cboActionList.TabIndex = 10
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(512, 474)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(99, 30)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "Done"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'frmAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(614, 516)
        Me.Controls.Add(Me.PanelEx1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(630, 555)
        Me.Name = "frmAction"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Actions"
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        CType(Me.numRepeat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.delayInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtCommand As System.Windows.Forms.TextBox
    Friend WithEvents cboActionList As System.Windows.Forms.ComboBox
    Friend WithEvents cboCommandDevice As System.Windows.Forms.ComboBox
    Friend WithEvents cboDeviceCommands As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents lblCommand As System.Windows.Forms.Label
    Friend WithEvents lblDevice As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboLabels As System.Windows.Forms.ComboBox
    Friend WithEvents lblActions As System.Windows.Forms.Label
    Friend WithEvents listActions As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cboPages As System.Windows.Forms.ComboBox
    Friend WithEvents cboDependantFlagValue As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents delayInput As System.Windows.Forms.NumericUpDown
    Friend WithEvents butFlags As System.Windows.Forms.Button
    Friend WithEvents butDependantFlags As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkRetry As System.Windows.Forms.CheckBox
    Friend WithEvents chkRepeat As System.Windows.Forms.CheckBox
    Friend WithEvents numRepeat As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cboNumbers As System.Windows.Forms.ComboBox
    Friend WithEvents cboActionClass As System.Windows.Forms.ComboBox
    Friend WithEvents btnOrderUp As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnOrderDown As System.Windows.Forms.Button
    Friend WithEvents btnChooseSound As System.Windows.Forms.Button
    Friend WithEvents cboNumberData As System.Windows.Forms.ComboBox
    Friend WithEvents cboLabelData As System.Windows.Forms.ComboBox
    Friend WithEvents butDatabaseLogTypes As System.Windows.Forms.Button
    Friend WithEvents butCommand As System.Windows.Forms.Button
    Friend WithEvents lblRepeat As System.Windows.Forms.Label
End Class

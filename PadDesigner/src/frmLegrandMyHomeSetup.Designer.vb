<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLegrandMyHomeSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLegrandMyHomeSetup))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnExit = New System.Windows.Forms.Button()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.cboTemperatureDisplayFunction = New System.Windows.Forms.ComboBox()
        Me.cboTemperatureFunction = New System.Windows.Forms.ComboBox()
        Me.cboTemperatureCentralUnitFunction = New System.Windows.Forms.ComboBox()
        Me.cboMotorFunction = New System.Windows.Forms.ComboBox()
        Me.chkAutoFeedback = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboFunction = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboInterface = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboGroup = New System.Windows.Forms.ComboBox()
        Me.lblPL = New System.Windows.Forms.Label()
        Me.cboPL = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboArea = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboWhat = New System.Windows.Forms.ComboBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelEx1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.btnExit.Location = New System.Drawing.Point(222, 322)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(101, 36)
        Me.btnExit.TabIndex = 8
        Me.btnExit.Text = "Done"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.cboTemperatureDisplayFunction)
        Me.PanelEx1.Controls.Add(Me.cboTemperatureFunction)
        Me.PanelEx1.Controls.Add(Me.cboTemperatureCentralUnitFunction)
        Me.PanelEx1.Controls.Add(Me.cboMotorFunction)
        Me.PanelEx1.Controls.Add(Me.chkAutoFeedback)
        Me.PanelEx1.Controls.Add(Me.Label7)
        Me.PanelEx1.Controls.Add(Me.cboFunction)
        Me.PanelEx1.Controls.Add(Me.Label6)
        Me.PanelEx1.Controls.Add(Me.cboInterface)
        Me.PanelEx1.Controls.Add(Me.Label5)
        Me.PanelEx1.Controls.Add(Me.cboGroup)
        Me.PanelEx1.Controls.Add(Me.lblPL)
        Me.PanelEx1.Controls.Add(Me.cboPL)
        Me.PanelEx1.Controls.Add(Me.Label3)
        Me.PanelEx1.Controls.Add(Me.cboArea)
        Me.PanelEx1.Controls.Add(Me.Label2)
        Me.PanelEx1.Controls.Add(Me.btnExit)
        Me.PanelEx1.Controls.Add(Me.cboWhat)
        Me.PanelEx1.Controls.Add(Me.PictureBox2)
        Me.PanelEx1.Controls.Add(Me.Label1)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(338, 370)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 15
        '
        'cboTemperatureDisplayFunction
        '
        Me.cboTemperatureDisplayFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTemperatureDisplayFunction.FormattingEnabled = True
        Me.cboTemperatureDisplayFunction.Items.AddRange(New Object() {"Display Setpoint Temperature", "Display Actual Temperature"})
        Me.cboTemperatureDisplayFunction.Location = New System.Drawing.Point(45, 308)
        Me.cboTemperatureDisplayFunction.Name = "cboTemperatureDisplayFunction"
        Me.cboTemperatureDisplayFunction.Size = New System.Drawing.Size(204, 21)
        Me.cboTemperatureDisplayFunction.TabIndex = 55
        Me.cboTemperatureDisplayFunction.Visible = False
        '
        'cboTemperatureFunction
        '
        Me.cboTemperatureFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTemperatureFunction.FormattingEnabled = True
        Me.cboTemperatureFunction.Items.AddRange(New Object() {"Increase Temperature by 0.5C", "Decrease Temperature by 0.5C", "Set Mode: Automatic ", "Set Mode: Off", "Set Mode: Antifreeze", "Set Mode: Thermal Protection", "Set Mode: Generic Protection", "Set Mode: Air Conditioning", "Set Mode: Manual"})
        Me.cboTemperatureFunction.Location = New System.Drawing.Point(32, 346)
        Me.cboTemperatureFunction.Name = "cboTemperatureFunction"
        Me.cboTemperatureFunction.Size = New System.Drawing.Size(204, 21)
        Me.cboTemperatureFunction.TabIndex = 54
        Me.cboTemperatureFunction.Visible = False
        '
        'cboTemperatureCentralUnitFunction
        '
        Me.cboTemperatureCentralUnitFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTemperatureCentralUnitFunction.FormattingEnabled = True
        Me.cboTemperatureCentralUnitFunction.Items.AddRange(New Object() {"Mode: Last Program", "Mode: Off", "Mode: Thermal Protection", "Mode: Antifreeze", "Mode: Heating Program 1", "Mode: Heating Program 2", "Mode: Heating Program 3", "Mode: Conditioning Program 1", "Mode: Conditioning Program 2", "Mode: Conditioning Program 3"})
        Me.cboTemperatureCentralUnitFunction.Location = New System.Drawing.Point(12, 319)
        Me.cboTemperatureCentralUnitFunction.Name = "cboTemperatureCentralUnitFunction"
        Me.cboTemperatureCentralUnitFunction.Size = New System.Drawing.Size(204, 21)
        Me.cboTemperatureCentralUnitFunction.TabIndex = 53
        Me.cboTemperatureCentralUnitFunction.Visible = False
        '
        'cboMotorFunction
        '
        Me.cboMotorFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMotorFunction.FormattingEnabled = True
        Me.cboMotorFunction.Items.AddRange(New Object() {"Stop", "Up", "Down"})
        Me.cboMotorFunction.Location = New System.Drawing.Point(12, 291)
        Me.cboMotorFunction.Name = "cboMotorFunction"
        Me.cboMotorFunction.Size = New System.Drawing.Size(204, 21)
        Me.cboMotorFunction.TabIndex = 52
        Me.cboMotorFunction.Visible = False
        '
        'chkAutoFeedback
        '
        Me.chkAutoFeedback.AutoSize = True
        Me.chkAutoFeedback.Location = New System.Drawing.Point(119, 268)
        Me.chkAutoFeedback.Name = "chkAutoFeedback"
        Me.chkAutoFeedback.Size = New System.Drawing.Size(167, 17)
        Me.chkAutoFeedback.TabIndex = 51
        Me.chkAutoFeedback.Text = "Automatic Feedback Request"
        Me.chkAutoFeedback.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(18, 232)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 13)
        Me.Label7.TabIndex = 50
        Me.Label7.Text = "Function"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboFunction
        '
        Me.cboFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFunction.FormattingEnabled = True
        Me.cboFunction.Location = New System.Drawing.Point(119, 232)
        Me.cboFunction.Name = "cboFunction"
        Me.cboFunction.Size = New System.Drawing.Size(204, 21)
        Me.cboFunction.TabIndex = 49
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(18, 205)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 13)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "Interface / Bus"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboInterface
        '
        Me.cboInterface.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInterface.FormattingEnabled = True
        Me.cboInterface.Location = New System.Drawing.Point(119, 205)
        Me.cboInterface.Name = "cboInterface"
        Me.cboInterface.Size = New System.Drawing.Size(204, 21)
        Me.cboInterface.TabIndex = 47
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(18, 178)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 13)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Group"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboGroup
        '
        Me.cboGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGroup.FormattingEnabled = True
        Me.cboGroup.Location = New System.Drawing.Point(119, 178)
        Me.cboGroup.Name = "cboGroup"
        Me.cboGroup.Size = New System.Drawing.Size(204, 21)
        Me.cboGroup.TabIndex = 45
        '
        'lblPL
        '
        Me.lblPL.Location = New System.Drawing.Point(18, 151)
        Me.lblPL.Name = "lblPL"
        Me.lblPL.Size = New System.Drawing.Size(95, 13)
        Me.lblPL.TabIndex = 44
        Me.lblPL.Text = "Point of Light"
        Me.lblPL.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboPL
        '
        Me.cboPL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPL.FormattingEnabled = True
        Me.cboPL.Location = New System.Drawing.Point(119, 151)
        Me.cboPL.Name = "cboPL"
        Me.cboPL.Size = New System.Drawing.Size(204, 21)
        Me.cboPL.TabIndex = 43
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(18, 124)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 13)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Area"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboArea
        '
        Me.cboArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboArea.FormattingEnabled = True
        Me.cboArea.Location = New System.Drawing.Point(119, 124)
        Me.cboArea.Name = "cboArea"
        Me.cboArea.Size = New System.Drawing.Size(204, 21)
        Me.cboArea.TabIndex = 41
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(18, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Device Category"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboWhat
        '
        Me.cboWhat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWhat.FormattingEnabled = True
        Me.cboWhat.Location = New System.Drawing.Point(119, 97)
        Me.cboWhat.Name = "cboWhat"
        Me.cboWhat.Size = New System.Drawing.Size(204, 21)
        Me.cboWhat.TabIndex = 26
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(12, 9)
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
        Me.Label1.Location = New System.Drawing.Point(62, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(236, 24)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Legrand MyHome Setup"
        '
        'frmLegrandMyHomeSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(338, 370)
        Me.Controls.Add(Me.PanelEx1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLegrandMyHomeSetup"
        Me.Text = "Legrand MyHome Setup"
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboWhat As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboInterface As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboGroup As System.Windows.Forms.ComboBox
    Friend WithEvents lblPL As System.Windows.Forms.Label
    Friend WithEvents cboPL As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboArea As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboFunction As System.Windows.Forms.ComboBox
    Friend WithEvents chkAutoFeedback As System.Windows.Forms.CheckBox
    Friend WithEvents cboMotorFunction As System.Windows.Forms.ComboBox
    Friend WithEvents cboTemperatureCentralUnitFunction As System.Windows.Forms.ComboBox
    Friend WithEvents cboTemperatureFunction As System.Windows.Forms.ComboBox
    Friend WithEvents cboTemperatureDisplayFunction As System.Windows.Forms.ComboBox
End Class

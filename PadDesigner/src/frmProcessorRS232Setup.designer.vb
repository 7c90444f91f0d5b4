<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProcessorRS232Setup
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProcessorRS232Setup))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkCom1FlowControl = New System.Windows.Forms.CheckBox
        Me.chkCom2FlowControl = New System.Windows.Forms.CheckBox
        Me.chkCom4FlowControl = New System.Windows.Forms.CheckBox
        Me.chkCom3FlowControl = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx
        Me.chkCom4EnableDriver = New System.Windows.Forms.CheckBox
        Me.btnCom4Texecom = New System.Windows.Forms.Button
        Me.chkCom3EnableDriver = New System.Windows.Forms.CheckBox
        Me.btnCom3Texecom = New System.Windows.Forms.Button
        Me.chkCom2EnableDriver = New System.Windows.Forms.CheckBox
        Me.btnCom2Texecom = New System.Windows.Forms.Button
        Me.chkCom1EnableDriver = New System.Windows.Forms.CheckBox
        Me.btnCom1Texecom = New System.Windows.Forms.Button
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtCom4CommandSuffix = New System.Windows.Forms.TextBox
        Me.txtCom3CommandSuffix = New System.Windows.Forms.TextBox
        Me.txtCom2CommandSuffix = New System.Windows.Forms.TextBox
        Me.txtCom1CommandSuffix = New System.Windows.Forms.TextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.chkCom4RTS = New System.Windows.Forms.CheckBox
        Me.chkCom4DTR = New System.Windows.Forms.CheckBox
        Me.chkCom3RTS = New System.Windows.Forms.CheckBox
        Me.chkCom3DTR = New System.Windows.Forms.CheckBox
        Me.chkCom2RTS = New System.Windows.Forms.CheckBox
        Me.chkCom2DTR = New System.Windows.Forms.CheckBox
        Me.chkCom1RTS = New System.Windows.Forms.CheckBox
        Me.chkCom1DTR = New System.Windows.Forms.CheckBox
        Me.txtCom4Name = New System.Windows.Forms.TextBox
        Me.txtCom3Name = New System.Windows.Forms.TextBox
        Me.txtCom2Name = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCom1Name = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboCOM4Settings = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboCOM4Baudrate = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboCOM3Settings = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboCOM3Baudrate = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboCOM2Settings = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboCOM2Baudrate = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboCOM1Settings = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboCOM1Baudrate = New System.Windows.Forms.ComboBox
        Me.label23 = New System.Windows.Forms.Label
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "smallyellow_folder.png")
        Me.ImageList1.Images.SetKeyName(1, "small_flag-red.png")
        '
        'chkCom1FlowControl
        '
        Me.chkCom1FlowControl.AutoSize = True
        Me.chkCom1FlowControl.Location = New System.Drawing.Point(76, 208)
        Me.chkCom1FlowControl.Name = "chkCom1FlowControl"
        Me.chkCom1FlowControl.Size = New System.Drawing.Size(84, 17)
        Me.chkCom1FlowControl.TabIndex = 112
        Me.chkCom1FlowControl.Text = "Flow Control"
        Me.ToolTip1.SetToolTip(Me.chkCom1FlowControl, "Set Software Flow Control On")
        Me.chkCom1FlowControl.UseVisualStyleBackColor = True
        '
        'chkCom2FlowControl
        '
        Me.chkCom2FlowControl.AutoSize = True
        Me.chkCom2FlowControl.Location = New System.Drawing.Point(246, 209)
        Me.chkCom2FlowControl.Name = "chkCom2FlowControl"
        Me.chkCom2FlowControl.Size = New System.Drawing.Size(84, 17)
        Me.chkCom2FlowControl.TabIndex = 113
        Me.chkCom2FlowControl.Text = "Flow Control"
        Me.ToolTip1.SetToolTip(Me.chkCom2FlowControl, "Set Software Flow Control On")
        Me.chkCom2FlowControl.UseVisualStyleBackColor = True
        '
        'chkCom4FlowControl
        '
        Me.chkCom4FlowControl.AutoSize = True
        Me.chkCom4FlowControl.Location = New System.Drawing.Point(586, 211)
        Me.chkCom4FlowControl.Name = "chkCom4FlowControl"
        Me.chkCom4FlowControl.Size = New System.Drawing.Size(84, 17)
        Me.chkCom4FlowControl.TabIndex = 115
        Me.chkCom4FlowControl.Text = "Flow Control"
        Me.ToolTip1.SetToolTip(Me.chkCom4FlowControl, "Set Software Flow Control On")
        Me.chkCom4FlowControl.UseVisualStyleBackColor = True
        '
        'chkCom3FlowControl
        '
        Me.chkCom3FlowControl.AutoSize = True
        Me.chkCom3FlowControl.Location = New System.Drawing.Point(416, 209)
        Me.chkCom3FlowControl.Name = "chkCom3FlowControl"
        Me.chkCom3FlowControl.Size = New System.Drawing.Size(84, 17)
        Me.chkCom3FlowControl.TabIndex = 114
        Me.chkCom3FlowControl.Text = "Flow Control"
        Me.ToolTip1.SetToolTip(Me.chkCom3FlowControl, "Set Software Flow Control On")
        Me.chkCom3FlowControl.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(66, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(226, 24)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "RS232 COM Port Setup"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(12, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 40
        Me.PictureBox2.TabStop = False
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.chkCom4EnableDriver)
        Me.PanelEx1.Controls.Add(Me.btnCom4Texecom)
        Me.PanelEx1.Controls.Add(Me.chkCom3EnableDriver)
        Me.PanelEx1.Controls.Add(Me.btnCom3Texecom)
        Me.PanelEx1.Controls.Add(Me.chkCom2EnableDriver)
        Me.PanelEx1.Controls.Add(Me.btnCom2Texecom)
        Me.PanelEx1.Controls.Add(Me.chkCom1EnableDriver)
        Me.PanelEx1.Controls.Add(Me.btnCom1Texecom)
        Me.PanelEx1.Controls.Add(Me.Label20)
        Me.PanelEx1.Controls.Add(Me.Label19)
        Me.PanelEx1.Controls.Add(Me.Label18)
        Me.PanelEx1.Controls.Add(Me.Label17)
        Me.PanelEx1.Controls.Add(Me.Label16)
        Me.PanelEx1.Controls.Add(Me.Label15)
        Me.PanelEx1.Controls.Add(Me.Label14)
        Me.PanelEx1.Controls.Add(Me.Label13)
        Me.PanelEx1.Controls.Add(Me.txtCom4CommandSuffix)
        Me.PanelEx1.Controls.Add(Me.txtCom3CommandSuffix)
        Me.PanelEx1.Controls.Add(Me.txtCom2CommandSuffix)
        Me.PanelEx1.Controls.Add(Me.txtCom1CommandSuffix)
        Me.PanelEx1.Controls.Add(Me.Button4)
        Me.PanelEx1.Controls.Add(Me.Button3)
        Me.PanelEx1.Controls.Add(Me.Button2)
        Me.PanelEx1.Controls.Add(Me.Button1)
        Me.PanelEx1.Controls.Add(Me.chkCom4RTS)
        Me.PanelEx1.Controls.Add(Me.chkCom4DTR)
        Me.PanelEx1.Controls.Add(Me.chkCom3RTS)
        Me.PanelEx1.Controls.Add(Me.chkCom3DTR)
        Me.PanelEx1.Controls.Add(Me.chkCom2RTS)
        Me.PanelEx1.Controls.Add(Me.chkCom2DTR)
        Me.PanelEx1.Controls.Add(Me.chkCom1RTS)
        Me.PanelEx1.Controls.Add(Me.chkCom1DTR)
        Me.PanelEx1.Controls.Add(Me.chkCom4FlowControl)
        Me.PanelEx1.Controls.Add(Me.chkCom3FlowControl)
        Me.PanelEx1.Controls.Add(Me.chkCom2FlowControl)
        Me.PanelEx1.Controls.Add(Me.chkCom1FlowControl)
        Me.PanelEx1.Controls.Add(Me.txtCom4Name)
        Me.PanelEx1.Controls.Add(Me.txtCom3Name)
        Me.PanelEx1.Controls.Add(Me.txtCom2Name)
        Me.PanelEx1.Controls.Add(Me.Label12)
        Me.PanelEx1.Controls.Add(Me.Label11)
        Me.PanelEx1.Controls.Add(Me.Label10)
        Me.PanelEx1.Controls.Add(Me.txtCom1Name)
        Me.PanelEx1.Controls.Add(Me.Label9)
        Me.PanelEx1.Controls.Add(Me.cboCOM4Settings)
        Me.PanelEx1.Controls.Add(Me.Label7)
        Me.PanelEx1.Controls.Add(Me.cboCOM4Baudrate)
        Me.PanelEx1.Controls.Add(Me.Label8)
        Me.PanelEx1.Controls.Add(Me.cboCOM3Settings)
        Me.PanelEx1.Controls.Add(Me.Label5)
        Me.PanelEx1.Controls.Add(Me.cboCOM3Baudrate)
        Me.PanelEx1.Controls.Add(Me.Label6)
        Me.PanelEx1.Controls.Add(Me.cboCOM2Settings)
        Me.PanelEx1.Controls.Add(Me.Label3)
        Me.PanelEx1.Controls.Add(Me.cboCOM2Baudrate)
        Me.PanelEx1.Controls.Add(Me.Label4)
        Me.PanelEx1.Controls.Add(Me.cboCOM1Settings)
        Me.PanelEx1.Controls.Add(Me.Label2)
        Me.PanelEx1.Controls.Add(Me.cboCOM1Baudrate)
        Me.PanelEx1.Controls.Add(Me.label23)
        Me.PanelEx1.Controls.Add(Me.PictureBox2)
        Me.PanelEx1.Controls.Add(Me.Label1)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(708, 401)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 14
        '
        'chkCom4EnableDriver
        '
        Me.chkCom4EnableDriver.AutoSize = True
        Me.chkCom4EnableDriver.Location = New System.Drawing.Point(530, 327)
        Me.chkCom4EnableDriver.Name = "chkCom4EnableDriver"
        Me.chkCom4EnableDriver.Size = New System.Drawing.Size(90, 17)
        Me.chkCom4EnableDriver.TabIndex = 161
        Me.chkCom4EnableDriver.Text = "Enable Driver"
        Me.chkCom4EnableDriver.UseVisualStyleBackColor = True
        '
        'btnCom4Texecom
        '
        Me.btnCom4Texecom.Enabled = False
        Me.btnCom4Texecom.Image = CType(resources.GetObject("btnCom4Texecom.Image"), System.Drawing.Image)
        Me.btnCom4Texecom.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCom4Texecom.Location = New System.Drawing.Point(530, 345)
        Me.btnCom4Texecom.Name = "btnCom4Texecom"
        Me.btnCom4Texecom.Size = New System.Drawing.Size(140, 44)
        Me.btnCom4Texecom.TabIndex = 160
        Me.btnCom4Texecom.Text = "Texecom Alarm"
        Me.btnCom4Texecom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCom4Texecom.UseVisualStyleBackColor = True
        '
        'chkCom3EnableDriver
        '
        Me.chkCom3EnableDriver.AutoSize = True
        Me.chkCom3EnableDriver.Location = New System.Drawing.Point(360, 327)
        Me.chkCom3EnableDriver.Name = "chkCom3EnableDriver"
        Me.chkCom3EnableDriver.Size = New System.Drawing.Size(90, 17)
        Me.chkCom3EnableDriver.TabIndex = 159
        Me.chkCom3EnableDriver.Text = "Enable Driver"
        Me.chkCom3EnableDriver.UseVisualStyleBackColor = True
        '
        'btnCom3Texecom
        '
        Me.btnCom3Texecom.Enabled = False
        Me.btnCom3Texecom.Image = CType(resources.GetObject("btnCom3Texecom.Image"), System.Drawing.Image)
        Me.btnCom3Texecom.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCom3Texecom.Location = New System.Drawing.Point(360, 345)
        Me.btnCom3Texecom.Name = "btnCom3Texecom"
        Me.btnCom3Texecom.Size = New System.Drawing.Size(140, 44)
        Me.btnCom3Texecom.TabIndex = 158
        Me.btnCom3Texecom.Text = "Texecom Alarm"
        Me.btnCom3Texecom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCom3Texecom.UseVisualStyleBackColor = True
        '
        'chkCom2EnableDriver
        '
        Me.chkCom2EnableDriver.AutoSize = True
        Me.chkCom2EnableDriver.Location = New System.Drawing.Point(190, 327)
        Me.chkCom2EnableDriver.Name = "chkCom2EnableDriver"
        Me.chkCom2EnableDriver.Size = New System.Drawing.Size(90, 17)
        Me.chkCom2EnableDriver.TabIndex = 157
        Me.chkCom2EnableDriver.Text = "Enable Driver"
        Me.chkCom2EnableDriver.UseVisualStyleBackColor = True
        '
        'btnCom2Texecom
        '
        Me.btnCom2Texecom.Enabled = False
        Me.btnCom2Texecom.Image = CType(resources.GetObject("btnCom2Texecom.Image"), System.Drawing.Image)
        Me.btnCom2Texecom.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCom2Texecom.Location = New System.Drawing.Point(190, 345)
        Me.btnCom2Texecom.Name = "btnCom2Texecom"
        Me.btnCom2Texecom.Size = New System.Drawing.Size(140, 44)
        Me.btnCom2Texecom.TabIndex = 156
        Me.btnCom2Texecom.Text = "Texecom Alarm"
        Me.btnCom2Texecom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCom2Texecom.UseVisualStyleBackColor = True
        '
        'chkCom1EnableDriver
        '
        Me.chkCom1EnableDriver.AutoSize = True
        Me.chkCom1EnableDriver.Location = New System.Drawing.Point(21, 327)
        Me.chkCom1EnableDriver.Name = "chkCom1EnableDriver"
        Me.chkCom1EnableDriver.Size = New System.Drawing.Size(90, 17)
        Me.chkCom1EnableDriver.TabIndex = 155
        Me.chkCom1EnableDriver.Text = "Enable Driver"
        Me.chkCom1EnableDriver.UseVisualStyleBackColor = True
        '
        'btnCom1Texecom
        '
        Me.btnCom1Texecom.Enabled = False
        Me.btnCom1Texecom.Image = CType(resources.GetObject("btnCom1Texecom.Image"), System.Drawing.Image)
        Me.btnCom1Texecom.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCom1Texecom.Location = New System.Drawing.Point(21, 345)
        Me.btnCom1Texecom.Name = "btnCom1Texecom"
        Me.btnCom1Texecom.Size = New System.Drawing.Size(140, 44)
        Me.btnCom1Texecom.TabIndex = 154
        Me.btnCom1Texecom.Text = "Texecom Alarm"
        Me.btnCom1Texecom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCom1Texecom.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(527, 101)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(39, 13)
        Me.Label20.TabIndex = 153
        Me.Label20.Text = "name"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(357, 101)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(39, 13)
        Me.Label19.TabIndex = 152
        Me.Label19.Text = "name"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(187, 101)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(39, 13)
        Me.Label18.TabIndex = 151
        Me.Label18.Text = "name"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(17, 101)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(39, 13)
        Me.Label17.TabIndex = 150
        Me.Label17.Text = "name"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(17, 127)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 13)
        Me.Label16.TabIndex = 149
        Me.Label16.Text = "command suffix"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(187, 127)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 13)
        Me.Label15.TabIndex = 148
        Me.Label15.Text = "command suffix"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(357, 127)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 13)
        Me.Label14.TabIndex = 147
        Me.Label14.Text = "command suffix"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(527, 127)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 13)
        Me.Label13.TabIndex = 146
        Me.Label13.Text = "command suffix"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCom4CommandSuffix
        '
        Me.txtCom4CommandSuffix.Location = New System.Drawing.Point(614, 124)
        Me.txtCom4CommandSuffix.Name = "txtCom4CommandSuffix"
        Me.txtCom4CommandSuffix.Size = New System.Drawing.Size(56, 20)
        Me.txtCom4CommandSuffix.TabIndex = 145
        '
        'txtCom3CommandSuffix
        '
        Me.txtCom3CommandSuffix.Location = New System.Drawing.Point(444, 124)
        Me.txtCom3CommandSuffix.Name = "txtCom3CommandSuffix"
        Me.txtCom3CommandSuffix.Size = New System.Drawing.Size(56, 20)
        Me.txtCom3CommandSuffix.TabIndex = 144
        '
        'txtCom2CommandSuffix
        '
        Me.txtCom2CommandSuffix.Location = New System.Drawing.Point(274, 124)
        Me.txtCom2CommandSuffix.Name = "txtCom2CommandSuffix"
        Me.txtCom2CommandSuffix.Size = New System.Drawing.Size(56, 20)
        Me.txtCom2CommandSuffix.TabIndex = 143
        '
        'txtCom1CommandSuffix
        '
        Me.txtCom1CommandSuffix.Location = New System.Drawing.Point(104, 124)
        Me.txtCom1CommandSuffix.Name = "txtCom1CommandSuffix"
        Me.txtCom1CommandSuffix.Size = New System.Drawing.Size(56, 20)
        Me.txtCom1CommandSuffix.TabIndex = 142
        '
        'Button4
        '
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(530, 278)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(140, 44)
        Me.Button4.TabIndex = 141
        Me.Button4.Text = "2-way Feedback"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(360, 278)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(140, 44)
        Me.Button3.TabIndex = 140
        Me.Button3.Text = "2-way Feedback"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(190, 277)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(140, 45)
        Me.Button2.TabIndex = 139
        Me.Button2.Text = "2-way Feedback"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(20, 277)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(140, 44)
        Me.Button1.TabIndex = 138
        Me.Button1.Text = "2-way Feedback"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chkCom4RTS
        '
        Me.chkCom4RTS.AutoSize = True
        Me.chkCom4RTS.Location = New System.Drawing.Point(622, 234)
        Me.chkCom4RTS.Name = "chkCom4RTS"
        Me.chkCom4RTS.Size = New System.Drawing.Size(48, 17)
        Me.chkCom4RTS.TabIndex = 123
        Me.chkCom4RTS.Text = "RTS"
        Me.chkCom4RTS.UseVisualStyleBackColor = True
        '
        'chkCom4DTR
        '
        Me.chkCom4DTR.AutoSize = True
        Me.chkCom4DTR.Location = New System.Drawing.Point(622, 254)
        Me.chkCom4DTR.Name = "chkCom4DTR"
        Me.chkCom4DTR.Size = New System.Drawing.Size(49, 17)
        Me.chkCom4DTR.TabIndex = 122
        Me.chkCom4DTR.Text = "DTR"
        Me.chkCom4DTR.UseVisualStyleBackColor = True
        '
        'chkCom3RTS
        '
        Me.chkCom3RTS.AutoSize = True
        Me.chkCom3RTS.Location = New System.Drawing.Point(452, 234)
        Me.chkCom3RTS.Name = "chkCom3RTS"
        Me.chkCom3RTS.Size = New System.Drawing.Size(48, 17)
        Me.chkCom3RTS.TabIndex = 121
        Me.chkCom3RTS.Text = "RTS"
        Me.chkCom3RTS.UseVisualStyleBackColor = True
        '
        'chkCom3DTR
        '
        Me.chkCom3DTR.AutoSize = True
        Me.chkCom3DTR.Location = New System.Drawing.Point(452, 254)
        Me.chkCom3DTR.Name = "chkCom3DTR"
        Me.chkCom3DTR.Size = New System.Drawing.Size(49, 17)
        Me.chkCom3DTR.TabIndex = 120
        Me.chkCom3DTR.Text = "DTR"
        Me.chkCom3DTR.UseVisualStyleBackColor = True
        '
        'chkCom2RTS
        '
        Me.chkCom2RTS.AutoSize = True
        Me.chkCom2RTS.Location = New System.Drawing.Point(282, 231)
        Me.chkCom2RTS.Name = "chkCom2RTS"
        Me.chkCom2RTS.Size = New System.Drawing.Size(48, 17)
        Me.chkCom2RTS.TabIndex = 119
        Me.chkCom2RTS.Text = "RTS"
        Me.chkCom2RTS.UseVisualStyleBackColor = True
        '
        'chkCom2DTR
        '
        Me.chkCom2DTR.AutoSize = True
        Me.chkCom2DTR.Location = New System.Drawing.Point(282, 254)
        Me.chkCom2DTR.Name = "chkCom2DTR"
        Me.chkCom2DTR.Size = New System.Drawing.Size(49, 17)
        Me.chkCom2DTR.TabIndex = 118
        Me.chkCom2DTR.Text = "DTR"
        Me.chkCom2DTR.UseVisualStyleBackColor = True
        '
        'chkCom1RTS
        '
        Me.chkCom1RTS.AutoSize = True
        Me.chkCom1RTS.Location = New System.Drawing.Point(112, 231)
        Me.chkCom1RTS.Name = "chkCom1RTS"
        Me.chkCom1RTS.Size = New System.Drawing.Size(48, 17)
        Me.chkCom1RTS.TabIndex = 117
        Me.chkCom1RTS.Text = "RTS"
        Me.chkCom1RTS.UseVisualStyleBackColor = True
        '
        'chkCom1DTR
        '
        Me.chkCom1DTR.AutoSize = True
        Me.chkCom1DTR.Location = New System.Drawing.Point(112, 254)
        Me.chkCom1DTR.Name = "chkCom1DTR"
        Me.chkCom1DTR.Size = New System.Drawing.Size(49, 17)
        Me.chkCom1DTR.TabIndex = 116
        Me.chkCom1DTR.Text = "DTR"
        Me.chkCom1DTR.UseVisualStyleBackColor = True
        '
        'txtCom4Name
        '
        Me.txtCom4Name.Location = New System.Drawing.Point(570, 98)
        Me.txtCom4Name.Name = "txtCom4Name"
        Me.txtCom4Name.Size = New System.Drawing.Size(100, 20)
        Me.txtCom4Name.TabIndex = 87
        '
        'txtCom3Name
        '
        Me.txtCom3Name.Location = New System.Drawing.Point(400, 98)
        Me.txtCom3Name.Name = "txtCom3Name"
        Me.txtCom3Name.Size = New System.Drawing.Size(100, 20)
        Me.txtCom3Name.TabIndex = 86
        '
        'txtCom2Name
        '
        Me.txtCom2Name.Location = New System.Drawing.Point(231, 98)
        Me.txtCom2Name.Name = "txtCom2Name"
        Me.txtCom2Name.Size = New System.Drawing.Size(100, 20)
        Me.txtCom2Name.TabIndex = 85
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(547, 157)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(39, 13)
        Me.Label12.TabIndex = 84
        Me.Label12.Text = "speed:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(377, 157)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 13)
        Me.Label11.TabIndex = 83
        Me.Label11.Text = "speed:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(207, 157)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 13)
        Me.Label10.TabIndex = 82
        Me.Label10.Text = "speed:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCom1Name
        '
        Me.txtCom1Name.Location = New System.Drawing.Point(60, 98)
        Me.txtCom1Name.Name = "txtCom1Name"
        Me.txtCom1Name.Size = New System.Drawing.Size(100, 20)
        Me.txtCom1Name.TabIndex = 81
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(37, 157)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 80
        Me.Label9.Text = "speed:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboCOM4Settings
        '
        Me.cboCOM4Settings.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCOM4Settings.FormattingEnabled = True
        Me.cboCOM4Settings.Items.AddRange(New Object() {"8,N,1", "7,E,1", "7,O,1", "8,E,1", "8,O,1"})
        Me.cboCOM4Settings.Location = New System.Drawing.Point(614, 184)
        Me.cboCOM4Settings.Name = "cboCOM4Settings"
        Me.cboCOM4Settings.Size = New System.Drawing.Size(56, 21)
        Me.cboCOM4Settings.TabIndex = 79
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(567, 185)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 78
        Me.Label7.Text = "settings:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboCOM4Baudrate
        '
        Me.cboCOM4Baudrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCOM4Baudrate.FormattingEnabled = True
        Me.cboCOM4Baudrate.Items.AddRange(New Object() {"50", "75", "110", "134", "150", "200", "300", "600", "1200", "1800", "2400", "4800", "9600", "19200", "38400", "57600", "115200", "230400"})
        Me.cboCOM4Baudrate.Location = New System.Drawing.Point(592, 154)
        Me.cboCOM4Baudrate.Name = "cboCOM4Baudrate"
        Me.cboCOM4Baudrate.Size = New System.Drawing.Size(78, 21)
        Me.cboCOM4Baudrate.TabIndex = 77
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(567, 66)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 13)
        Me.Label8.TabIndex = 76
        Me.Label8.Text = "COM Port 4 Name :"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cboCOM3Settings
        '
        Me.cboCOM3Settings.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCOM3Settings.FormattingEnabled = True
        Me.cboCOM3Settings.Items.AddRange(New Object() {"8,N,1", "7,E,1", "7,O,1", "8,E,1", "8,O,1"})
        Me.cboCOM3Settings.Location = New System.Drawing.Point(444, 183)
        Me.cboCOM3Settings.Name = "cboCOM3Settings"
        Me.cboCOM3Settings.Size = New System.Drawing.Size(56, 21)
        Me.cboCOM3Settings.TabIndex = 75
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(397, 184)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 74
        Me.Label5.Text = "settings:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboCOM3Baudrate
        '
        Me.cboCOM3Baudrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCOM3Baudrate.FormattingEnabled = True
        Me.cboCOM3Baudrate.Items.AddRange(New Object() {"50", "75", "110", "134", "150", "200", "300", "600", "1200", "1800", "2400", "4800", "9600", "19200", "38400", "57600", "115200", "230400"})
        Me.cboCOM3Baudrate.Location = New System.Drawing.Point(422, 154)
        Me.cboCOM3Baudrate.Name = "cboCOM3Baudrate"
        Me.cboCOM3Baudrate.Size = New System.Drawing.Size(78, 21)
        Me.cboCOM3Baudrate.TabIndex = 73
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(397, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 13)
        Me.Label6.TabIndex = 72
        Me.Label6.Text = "COM Port 3 Name :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cboCOM2Settings
        '
        Me.cboCOM2Settings.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCOM2Settings.FormattingEnabled = True
        Me.cboCOM2Settings.Items.AddRange(New Object() {"8,N,1", "7,E,1", "7,O,1", "8,E,1", "8,O,1"})
        Me.cboCOM2Settings.Location = New System.Drawing.Point(274, 182)
        Me.cboCOM2Settings.Name = "cboCOM2Settings"
        Me.cboCOM2Settings.Size = New System.Drawing.Size(56, 21)
        Me.cboCOM2Settings.TabIndex = 71
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(227, 183)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "settings:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboCOM2Baudrate
        '
        Me.cboCOM2Baudrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCOM2Baudrate.FormattingEnabled = True
        Me.cboCOM2Baudrate.Items.AddRange(New Object() {"50", "75", "110", "134", "150", "200", "300", "600", "1200", "1800", "2400", "4800", "9600", "19200", "38400", "57600", "115200", "230400"})
        Me.cboCOM2Baudrate.Location = New System.Drawing.Point(252, 154)
        Me.cboCOM2Baudrate.Name = "cboCOM2Baudrate"
        Me.cboCOM2Baudrate.Size = New System.Drawing.Size(78, 21)
        Me.cboCOM2Baudrate.TabIndex = 69
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(232, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 13)
        Me.Label4.TabIndex = 68
        Me.Label4.Text = "COM Port 2 Name :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cboCOM1Settings
        '
        Me.cboCOM1Settings.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCOM1Settings.FormattingEnabled = True
        Me.cboCOM1Settings.Items.AddRange(New Object() {"8,N,1", "7,E,1", "7,O,1", "8,E,1", "8,O,1"})
        Me.cboCOM1Settings.Location = New System.Drawing.Point(104, 181)
        Me.cboCOM1Settings.Name = "cboCOM1Settings"
        Me.cboCOM1Settings.Size = New System.Drawing.Size(56, 21)
        Me.cboCOM1Settings.TabIndex = 67
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(57, 182)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "settings:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboCOM1Baudrate
        '
        Me.cboCOM1Baudrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCOM1Baudrate.FormattingEnabled = True
        Me.cboCOM1Baudrate.Items.AddRange(New Object() {"50", "75", "110", "134", "150", "200", "300", "600", "1200", "1800", "2400", "4800", "9600", "19200", "38400", "57600", "115200", "230400"})
        Me.cboCOM1Baudrate.Location = New System.Drawing.Point(82, 154)
        Me.cboCOM1Baudrate.Name = "cboCOM1Baudrate"
        Me.cboCOM1Baudrate.Size = New System.Drawing.Size(78, 21)
        Me.cboCOM1Baudrate.TabIndex = 65
        '
        'label23
        '
        Me.label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label23.Location = New System.Drawing.Point(62, 66)
        Me.label23.Name = "label23"
        Me.label23.Size = New System.Drawing.Size(99, 13)
        Me.label23.TabIndex = 50
        Me.label23.Text = "COM Port 1 Name :"
        Me.label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmProcessorRS232Setup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(708, 401)
        Me.Controls.Add(Me.PanelEx1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(724, 381)
        Me.Name = "frmProcessorRS232Setup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Port Setup"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents label23 As System.Windows.Forms.Label
    Friend WithEvents cboCOM1Settings As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboCOM1Baudrate As System.Windows.Forms.ComboBox
    Friend WithEvents cboCOM4Settings As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboCOM4Baudrate As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboCOM3Settings As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboCOM3Baudrate As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboCOM2Settings As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboCOM2Baudrate As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCom4Name As System.Windows.Forms.TextBox
    Friend WithEvents txtCom3Name As System.Windows.Forms.TextBox
    Friend WithEvents txtCom2Name As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCom1Name As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkCom4FlowControl As System.Windows.Forms.CheckBox
    Friend WithEvents chkCom3FlowControl As System.Windows.Forms.CheckBox
    Friend WithEvents chkCom2FlowControl As System.Windows.Forms.CheckBox
    Friend WithEvents chkCom1FlowControl As System.Windows.Forms.CheckBox
    Friend WithEvents chkCom4RTS As System.Windows.Forms.CheckBox
    Friend WithEvents chkCom4DTR As System.Windows.Forms.CheckBox
    Friend WithEvents chkCom3RTS As System.Windows.Forms.CheckBox
    Friend WithEvents chkCom3DTR As System.Windows.Forms.CheckBox
    Friend WithEvents chkCom2RTS As System.Windows.Forms.CheckBox
    Friend WithEvents chkCom2DTR As System.Windows.Forms.CheckBox
    Friend WithEvents chkCom1RTS As System.Windows.Forms.CheckBox
    Friend WithEvents chkCom1DTR As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCom4CommandSuffix As System.Windows.Forms.TextBox
    Friend WithEvents txtCom3CommandSuffix As System.Windows.Forms.TextBox
    Friend WithEvents txtCom2CommandSuffix As System.Windows.Forms.TextBox
    Friend WithEvents txtCom1CommandSuffix As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents chkCom1EnableDriver As System.Windows.Forms.CheckBox
    Friend WithEvents btnCom1Texecom As System.Windows.Forms.Button
    Friend WithEvents chkCom4EnableDriver As System.Windows.Forms.CheckBox
    Friend WithEvents btnCom4Texecom As System.Windows.Forms.Button
    Friend WithEvents chkCom3EnableDriver As System.Windows.Forms.CheckBox
    Friend WithEvents btnCom3Texecom As System.Windows.Forms.Button
    Friend WithEvents chkCom2EnableDriver As System.Windows.Forms.CheckBox
    Friend WithEvents btnCom2Texecom As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProcessorUpload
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProcessorUpload))
		Me.Button1 = New System.Windows.Forms.Button()
		Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
		Me.numPort22 = New System.Windows.Forms.NumericUpDown()
		Me.numPort5000 = New System.Windows.Forms.NumericUpDown()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.txtRemoteIPAddress = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.chkRemoteUpload = New System.Windows.Forms.CheckBox()
		Me.picError = New System.Windows.Forms.PictureBox()
		Me.lblProjectLocation = New System.Windows.Forms.Label()
		Me.Button2 = New System.Windows.Forms.Button()
		Me.chkUploadWebFiles = New System.Windows.Forms.CheckBox()
		Me.chkEnableCustomBackgrounds = New System.Windows.Forms.CheckBox()
		Me.Button3 = New System.Windows.Forms.Button()
		Me.txtPassword = New System.Windows.Forms.TextBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.txtUsername = New System.Windows.Forms.TextBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.btnAdditionalFiles = New System.Windows.Forms.Button()
		Me.lblProgress = New System.Windows.Forms.Label()
		Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
		Me.chkTime = New System.Windows.Forms.CheckBox()
		Me.chkEnableLogging = New System.Windows.Forms.CheckBox()
		Me.chkEnableWebServer = New System.Windows.Forms.CheckBox()
		Me.cboProcessor = New System.Windows.Forms.ComboBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.PictureBox1 = New System.Windows.Forms.PictureBox()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.PanelEx1.SuspendLayout()
		CType(Me.numPort22, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.numPort5000, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picError, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Button1
		'
		Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Button1.Location = New System.Drawing.Point(404, 281)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(129, 30)
		Me.Button1.TabIndex = 91
		Me.Button1.Text = "Upload"
		Me.Button1.UseVisualStyleBackColor = True
		'
		'PanelEx1
		'
		Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
		Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
		Me.PanelEx1.Controls.Add(Me.numPort22)
		Me.PanelEx1.Controls.Add(Me.numPort5000)
		Me.PanelEx1.Controls.Add(Me.Label6)
		Me.PanelEx1.Controls.Add(Me.Label3)
		Me.PanelEx1.Controls.Add(Me.txtRemoteIPAddress)
		Me.PanelEx1.Controls.Add(Me.Label1)
		Me.PanelEx1.Controls.Add(Me.chkRemoteUpload)
		Me.PanelEx1.Controls.Add(Me.picError)
		Me.PanelEx1.Controls.Add(Me.lblProjectLocation)
		Me.PanelEx1.Controls.Add(Me.Button2)
		Me.PanelEx1.Controls.Add(Me.chkUploadWebFiles)
		Me.PanelEx1.Controls.Add(Me.chkEnableCustomBackgrounds)
		Me.PanelEx1.Controls.Add(Me.Button3)
		Me.PanelEx1.Controls.Add(Me.txtPassword)
		Me.PanelEx1.Controls.Add(Me.Label5)
		Me.PanelEx1.Controls.Add(Me.txtUsername)
		Me.PanelEx1.Controls.Add(Me.Label4)
		Me.PanelEx1.Controls.Add(Me.btnAdditionalFiles)
		Me.PanelEx1.Controls.Add(Me.lblProgress)
		Me.PanelEx1.Controls.Add(Me.ProgressBar1)
		Me.PanelEx1.Controls.Add(Me.chkTime)
		Me.PanelEx1.Controls.Add(Me.chkEnableLogging)
		Me.PanelEx1.Controls.Add(Me.chkEnableWebServer)
		Me.PanelEx1.Controls.Add(Me.cboProcessor)
		Me.PanelEx1.Controls.Add(Me.Button1)
		Me.PanelEx1.Controls.Add(Me.Label2)
		Me.PanelEx1.Controls.Add(Me.PictureBox1)
		Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
		Me.PanelEx1.Name = "PanelEx1"
		Me.PanelEx1.Size = New System.Drawing.Size(544, 323)
		Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
		Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
		Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
		Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
		Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
		Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
		Me.PanelEx1.Style.GradientAngle = 90
		Me.PanelEx1.TabIndex = 6
		'
		'numPort22
		'
		Me.numPort22.Location = New System.Drawing.Point(407, 194)
		Me.numPort22.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
		Me.numPort22.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.numPort22.Name = "numPort22"
		Me.numPort22.Size = New System.Drawing.Size(67, 20)
		Me.numPort22.TabIndex = 169
		Me.numPort22.Value = New Decimal(New Integer() {22, 0, 0, 0})
		Me.numPort22.Visible = False
		'
		'numPort5000
		'
		Me.numPort5000.Location = New System.Drawing.Point(407, 170)
		Me.numPort5000.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
		Me.numPort5000.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.numPort5000.Name = "numPort5000"
		Me.numPort5000.Size = New System.Drawing.Size(67, 20)
		Me.numPort5000.TabIndex = 168
		Me.numPort5000.Value = New Decimal(New Integer() {5000, 0, 0, 0})
		Me.numPort5000.Visible = False
		'
		'Label6
		'
		Me.Label6.Location = New System.Drawing.Point(315, 194)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(89, 13)
		Me.Label6.TabIndex = 167
		Me.Label6.Text = "Port B (22)"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label6.Visible = False
		'
		'Label3
		'
		Me.Label3.Location = New System.Drawing.Point(315, 171)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(89, 13)
		Me.Label3.TabIndex = 165
		Me.Label3.Text = "Port A (5000)"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label3.Visible = False
		'
		'txtRemoteIPAddress
		'
		Me.txtRemoteIPAddress.Location = New System.Drawing.Point(407, 146)
		Me.txtRemoteIPAddress.Name = "txtRemoteIPAddress"
		Me.txtRemoteIPAddress.Size = New System.Drawing.Size(125, 20)
		Me.txtRemoteIPAddress.TabIndex = 164
		Me.txtRemoteIPAddress.Visible = False
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(283, 148)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(121, 16)
		Me.Label1.TabIndex = 163
		Me.Label1.Text = "Remote IP Address"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label1.Visible = False
		'
		'chkRemoteUpload
		'
		Me.chkRemoteUpload.AutoSize = True
		Me.chkRemoteUpload.Location = New System.Drawing.Point(304, 120)
		Me.chkRemoteUpload.Name = "chkRemoteUpload"
		Me.chkRemoteUpload.Size = New System.Drawing.Size(100, 17)
		Me.chkRemoteUpload.TabIndex = 162
		Me.chkRemoteUpload.Text = "Remote Upload"
		Me.chkRemoteUpload.UseVisualStyleBackColor = True
		'
		'picError
		'
		Me.picError.Image = CType(resources.GetObject("picError.Image"), System.Drawing.Image)
		Me.picError.Location = New System.Drawing.Point(501, 12)
		Me.picError.Name = "picError"
		Me.picError.Size = New System.Drawing.Size(32, 32)
		Me.picError.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picError.TabIndex = 27
		Me.picError.TabStop = False
		Me.picError.Visible = False
		'
		'lblProjectLocation
		'
		Me.lblProjectLocation.AutoSize = True
		Me.lblProjectLocation.Location = New System.Drawing.Point(12, 259)
		Me.lblProjectLocation.Name = "lblProjectLocation"
		Me.lblProjectLocation.Size = New System.Drawing.Size(84, 13)
		Me.lblProjectLocation.TabIndex = 161
		Me.lblProjectLocation.Text = "Project Location"
		Me.lblProjectLocation.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Button2
		'
		Me.Button2.AutoSize = True
		Me.Button2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.Button2.FlatAppearance.BorderSize = 0
		Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
		Me.Button2.Location = New System.Drawing.Point(268, 192)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(22, 22)
		Me.Button2.TabIndex = 160
		Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.ToolTip1.SetToolTip(Me.Button2, "Uploads the images needed for the web browser interface")
		Me.Button2.UseVisualStyleBackColor = True
		'
		'chkUploadWebFiles
		'
		Me.chkUploadWebFiles.AutoSize = True
		Me.chkUploadWebFiles.Location = New System.Drawing.Point(84, 196)
		Me.chkUploadWebFiles.Name = "chkUploadWebFiles"
		Me.chkUploadWebFiles.Size = New System.Drawing.Size(168, 17)
		Me.chkUploadWebFiles.TabIndex = 159
		Me.chkUploadWebFiles.Text = "Upload Web Interface Images"
		Me.chkUploadWebFiles.UseVisualStyleBackColor = True
		'
		'chkEnableCustomBackgrounds
		'
		Me.chkEnableCustomBackgrounds.AutoSize = True
		Me.chkEnableCustomBackgrounds.Location = New System.Drawing.Point(84, 79)
		Me.chkEnableCustomBackgrounds.Name = "chkEnableCustomBackgrounds"
		Me.chkEnableCustomBackgrounds.Size = New System.Drawing.Size(161, 17)
		Me.chkEnableCustomBackgrounds.TabIndex = 158
		Me.chkEnableCustomBackgrounds.Text = "Enable Custom HDMI output"
		Me.chkEnableCustomBackgrounds.UseVisualStyleBackColor = True
		Me.chkEnableCustomBackgrounds.Visible = False
		'
		'Button3
		'
		Me.Button3.AutoSize = True
		Me.Button3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.Button3.FlatAppearance.BorderSize = 0
		Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
		Me.Button3.Location = New System.Drawing.Point(268, 116)
		Me.Button3.Name = "Button3"
		Me.Button3.Size = New System.Drawing.Size(22, 22)
		Me.Button3.TabIndex = 157
		Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.ToolTip1.SetToolTip(Me.Button3, "Allows interaction with the system using a web browser")
		Me.Button3.UseVisualStyleBackColor = True
		'
		'txtPassword
		'
		Me.txtPassword.Enabled = False
		Me.txtPassword.Location = New System.Drawing.Point(145, 170)
		Me.txtPassword.Name = "txtPassword"
		Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtPassword.Size = New System.Drawing.Size(125, 20)
		Me.txtPassword.TabIndex = 156
		'
		'Label5
		'
		Me.Label5.Enabled = False
		Me.Label5.Location = New System.Drawing.Point(54, 172)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(86, 18)
		Me.Label5.TabIndex = 155
		Me.Label5.Text = "Password :"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtUsername
		'
		Me.txtUsername.Enabled = False
		Me.txtUsername.Location = New System.Drawing.Point(145, 144)
		Me.txtUsername.Name = "txtUsername"
		Me.txtUsername.Size = New System.Drawing.Size(125, 20)
		Me.txtUsername.TabIndex = 154
		'
		'Label4
		'
		Me.Label4.Enabled = False
		Me.Label4.Location = New System.Drawing.Point(51, 146)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(91, 15)
		Me.Label4.TabIndex = 153
		Me.Label4.Text = "Username :"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'btnAdditionalFiles
		'
		Me.btnAdditionalFiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnAdditionalFiles.Location = New System.Drawing.Point(361, 56)
		Me.btnAdditionalFiles.Name = "btnAdditionalFiles"
		Me.btnAdditionalFiles.Size = New System.Drawing.Size(129, 30)
		Me.btnAdditionalFiles.TabIndex = 101
		Me.btnAdditionalFiles.Text = "Additional Files"
		Me.btnAdditionalFiles.UseVisualStyleBackColor = True
		'
		'lblProgress
		'
		Me.lblProgress.AutoSize = True
		Me.lblProgress.Location = New System.Drawing.Point(9, 281)
		Me.lblProgress.Name = "lblProgress"
		Me.lblProgress.Size = New System.Drawing.Size(87, 13)
		Me.lblProgress.TabIndex = 100
		Me.lblProgress.Text = "Ready to Upload"
		Me.lblProgress.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'ProgressBar1
		'
		Me.ProgressBar1.Location = New System.Drawing.Point(12, 298)
		Me.ProgressBar1.Name = "ProgressBar1"
		Me.ProgressBar1.Size = New System.Drawing.Size(387, 13)
		Me.ProgressBar1.TabIndex = 99
		Me.ProgressBar1.Visible = False
		'
		'chkTime
		'
		Me.chkTime.AutoSize = True
		Me.chkTime.Checked = True
		Me.chkTime.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkTime.Location = New System.Drawing.Point(84, 56)
		Me.chkTime.Name = "chkTime"
		Me.chkTime.Size = New System.Drawing.Size(149, 17)
		Me.chkTime.TabIndex = 95
		Me.chkTime.Text = "Synchronize Time with PC"
		Me.chkTime.UseVisualStyleBackColor = True
		'
		'chkEnableLogging
		'
		Me.chkEnableLogging.AutoSize = True
		Me.chkEnableLogging.Location = New System.Drawing.Point(84, 219)
		Me.chkEnableLogging.Name = "chkEnableLogging"
		Me.chkEnableLogging.Size = New System.Drawing.Size(194, 17)
		Me.chkEnableLogging.TabIndex = 94
		Me.chkEnableLogging.Text = "Enable Logging (not recommended)"
		Me.chkEnableLogging.UseVisualStyleBackColor = True
		Me.chkEnableLogging.Visible = False
		'
		'chkEnableWebServer
		'
		Me.chkEnableWebServer.AutoSize = True
		Me.chkEnableWebServer.Location = New System.Drawing.Point(84, 120)
		Me.chkEnableWebServer.Name = "chkEnableWebServer"
		Me.chkEnableWebServer.Size = New System.Drawing.Size(157, 17)
		Me.chkEnableWebServer.TabIndex = 93
		Me.chkEnableWebServer.Text = "Enable Internal Web Server"
		Me.chkEnableWebServer.UseVisualStyleBackColor = True
		'
		'cboProcessor
		'
		Me.cboProcessor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboProcessor.DropDownWidth = 300
		Me.cboProcessor.FormattingEnabled = True
		Me.cboProcessor.Location = New System.Drawing.Point(268, 17)
		Me.cboProcessor.Name = "cboProcessor"
		Me.cboProcessor.Size = New System.Drawing.Size(222, 21)
		Me.cboProcessor.TabIndex = 92
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(63, 12)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(199, 24)
		Me.Label2.TabIndex = 33
		Me.Label2.Text = "Upload to Processor"
		'
		'PictureBox1
		'
		Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
		Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
		Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.PictureBox1.TabIndex = 30
		Me.PictureBox1.TabStop = False
		'
		'frmProcessorUpload
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(544, 323)
		Me.Controls.Add(Me.PanelEx1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmProcessorUpload"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Upload to Processor"
		Me.PanelEx1.ResumeLayout(False)
		Me.PanelEx1.PerformLayout()
		CType(Me.numPort22, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.numPort5000, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picError, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents cboProcessor As System.Windows.Forms.ComboBox
	Friend WithEvents chkEnableLogging As System.Windows.Forms.CheckBox
	Friend WithEvents chkEnableWebServer As System.Windows.Forms.CheckBox
	Friend WithEvents chkTime As System.Windows.Forms.CheckBox
	Friend WithEvents lblProgress As System.Windows.Forms.Label
	Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
	Friend WithEvents btnAdditionalFiles As System.Windows.Forms.Button
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents txtPassword As System.Windows.Forms.TextBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents txtUsername As System.Windows.Forms.TextBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Button3 As System.Windows.Forms.Button
	Friend WithEvents chkEnableCustomBackgrounds As System.Windows.Forms.CheckBox
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Friend WithEvents chkUploadWebFiles As System.Windows.Forms.CheckBox
	Friend WithEvents lblProjectLocation As System.Windows.Forms.Label
	Friend WithEvents picError As System.Windows.Forms.PictureBox
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents txtRemoteIPAddress As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents chkRemoteUpload As System.Windows.Forms.CheckBox
	Friend WithEvents numPort22 As System.Windows.Forms.NumericUpDown
	Friend WithEvents numPort5000 As System.Windows.Forms.NumericUpDown
End Class

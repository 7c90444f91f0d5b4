<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewProjectSelection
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewProjectSelection))
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.cboLanguages = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.picOnlinePreview = New System.Windows.Forms.PictureBox()
        Me.chkShowAtStartup = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.btnBlankiPad = New DevComponents.DotNetBar.ButtonItem()
        Me.btnBlankiPhone = New DevComponents.DotNetBar.ButtonItem()
        Me.btnRecent = New DevComponents.DotNetBar.ButtonItem()
        Me.btnOnlineTemplates = New DevComponents.DotNetBar.ButtonItem()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.picPreview = New System.Windows.Forms.PictureBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem3 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem5 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem6 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem7 = New DevComponents.DotNetBar.ButtonItem()
        Me.btniPhone4 = New DevComponents.DotNetBar.ButtonItem()
        Me.btniPhone5 = New DevComponents.DotNetBar.ButtonItem()
        Me.btniPhone6 = New DevComponents.DotNetBar.ButtonItem()
        Me.btniPhone6Plus = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelEx1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOnlinePreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.cboLanguages)
        Me.PanelEx1.Controls.Add(Me.PictureBox1)
        Me.PanelEx1.Controls.Add(Me.Label2)
        Me.PanelEx1.Controls.Add(Me.picOnlinePreview)
        Me.PanelEx1.Controls.Add(Me.chkShowAtStartup)
        Me.PanelEx1.Controls.Add(Me.Label1)
        Me.PanelEx1.Controls.Add(Me.ItemPanel1)
        Me.PanelEx1.Controls.Add(Me.Button2)
        Me.PanelEx1.Controls.Add(Me.lblDescription)
        Me.PanelEx1.Controls.Add(Me.picPreview)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(736, 459)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 0
        '
        'cboLanguages
        '
        Me.cboLanguages.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLanguages.FormattingEnabled = True
        Me.cboLanguages.Items.AddRange(New Object() {"Select Language", "English", "Español", "Français", "Deutsch", "Português", "中國的"})
        Me.cboLanguages.Location = New System.Drawing.Point(558, 10)
        Me.cboLanguages.Name = "cboLanguages"
        Me.cboLanguages.Size = New System.Drawing.Size(131, 21)
        Me.cboLanguages.TabIndex = 31
        Me.cboLanguages.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(695, 7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 30
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(330, 318)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Description"
        '
        'picOnlinePreview
        '
        Me.picOnlinePreview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.picOnlinePreview.BackColor = System.Drawing.Color.White
        Me.picOnlinePreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picOnlinePreview.Image = CType(resources.GetObject("picOnlinePreview.Image"), System.Drawing.Image)
        Me.picOnlinePreview.Location = New System.Drawing.Point(321, 393)
        Me.picOnlinePreview.Name = "picOnlinePreview"
        Me.picOnlinePreview.Size = New System.Drawing.Size(83, 56)
        Me.picOnlinePreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picOnlinePreview.TabIndex = 27
        Me.picOnlinePreview.TabStop = False
        Me.picOnlinePreview.Visible = False
        '
        'chkShowAtStartup
        '
        Me.chkShowAtStartup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkShowAtStartup.AutoSize = True
        Me.chkShowAtStartup.Location = New System.Drawing.Point(436, 432)
        Me.chkShowAtStartup.Name = "chkShowAtStartup"
        Me.chkShowAtStartup.Size = New System.Drawing.Size(154, 17)
        Me.chkShowAtStartup.TabIndex = 26
        Me.chkShowAtStartup.Text = "Show this screen at startup"
        Me.chkShowAtStartup.UseVisualStyleBackColor = True
        Me.chkShowAtStartup.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(330, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Screenshot"
        '
        'ItemPanel1
        '
        Me.ItemPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ItemPanel1.AutoScroll = True
        '
        '
        '
        Me.ItemPanel1.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnBlankiPad, Me.btnBlankiPhone, Me.btnRecent, Me.btnOnlineTemplates})
        Me.ItemPanel1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ItemPanel1.Location = New System.Drawing.Point(12, 10)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(303, 439)
        Me.ItemPanel1.TabIndex = 23
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'btnBlankiPad
        '
        Me.btnBlankiPad.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnBlankiPad.Checked = True
        Me.btnBlankiPad.Image = CType(resources.GetObject("btnBlankiPad.Image"), System.Drawing.Image)
        Me.btnBlankiPad.Name = "btnBlankiPad"
        Me.btnBlankiPad.Text = "Blank iPad Project"
        '
        'btnBlankiPhone
        '
        Me.btnBlankiPhone.AutoExpandOnClick = True
        Me.btnBlankiPhone.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnBlankiPhone.Image = CType(resources.GetObject("btnBlankiPhone.Image"), System.Drawing.Image)
        Me.btnBlankiPhone.Name = "btnBlankiPhone"
        Me.btnBlankiPhone.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btniPhone4, Me.btniPhone5, Me.btniPhone6, Me.btniPhone6Plus})
        Me.btnBlankiPhone.Text = "Blank iPhone Project"
        '
        'btnRecent
        '
        Me.btnRecent.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnRecent.Image = CType(resources.GetObject("btnRecent.Image"), System.Drawing.Image)
        Me.btnRecent.Name = "btnRecent"
        Me.btnRecent.Text = "Open Existing / Recent Project"
        Me.btnRecent.Visible = False
        '
        'btnOnlineTemplates
        '
        Me.btnOnlineTemplates.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnOnlineTemplates.Image = CType(resources.GetObject("btnOnlineTemplates.Image"), System.Drawing.Image)
        Me.btnOnlineTemplates.Name = "btnOnlineTemplates"
        Me.btnOnlineTemplates.Text = "Access Templates / Graphics online"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(589, 406)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(138, 43)
        Me.Button2.TabIndex = 22
        Me.Button2.Text = "Create Project"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(331, 340)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(396, 63)
        Me.lblDescription.TabIndex = 29
        '
        'picPreview
        '
        Me.picPreview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.picPreview.BackColor = System.Drawing.Color.White
        Me.picPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPreview.Location = New System.Drawing.Point(333, 61)
        Me.picPreview.Name = "picPreview"
        Me.picPreview.Size = New System.Drawing.Size(394, 254)
        Me.picPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPreview.TabIndex = 24
        Me.picPreview.TabStop = False
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "pad"
        Me.SaveFileDialog1.Filter = "JalneRo Project Files|*.pad"
        Me.SaveFileDialog1.OverwritePrompt = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Organize-48.png")
        '
        'ButtonItem1
        '
        Me.ButtonItem1.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem2, Me.ButtonItem3, Me.ButtonItem5})
        Me.ButtonItem1.Text = "Blank Project"
        '
        'ButtonItem2
        '
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.Text = "ButtonItem2"
        '
        'ButtonItem3
        '
        Me.ButtonItem3.Name = "ButtonItem3"
        Me.ButtonItem3.Text = "ButtonItem3"
        '
        'ButtonItem5
        '
        Me.ButtonItem5.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem5.Name = "ButtonItem5"
        Me.ButtonItem5.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem6, Me.ButtonItem7})
        Me.ButtonItem5.Text = "Recent Project"
        '
        'ButtonItem6
        '
        Me.ButtonItem6.Name = "ButtonItem6"
        Me.ButtonItem6.Text = "ButtonItem2"
        '
        'ButtonItem7
        '
        Me.ButtonItem7.Name = "ButtonItem7"
        Me.ButtonItem7.Text = "ButtonItem3"
        '
        'btniPhone4
        '
        Me.btniPhone4.Name = "btniPhone4"
        Me.btniPhone4.Text = "iPhone 4"
        '
        'btniPhone5
        '
        Me.btniPhone5.Name = "btniPhone5"
        Me.btniPhone5.Text = "iPhone 5/5s/5c"
        '
        'btniPhone6
        '
        Me.btniPhone6.Name = "btniPhone6"
        Me.btniPhone6.Text = "iPhone 6"
        '
        'btniPhone6Plus
        '
        Me.btniPhone6Plus.Name = "btniPhone6Plus"
        Me.btniPhone6Plus.Text = "iPhone 6 Plus"
        '
        'frmNewProjectSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(736, 459)
        Me.Controls.Add(Me.PanelEx1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(553, 378)
        Me.Name = "frmNewProjectSelection"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Project Creation"
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOnlinePreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem7 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnBlankiPad As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnBlankiPhone As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnRecent As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnOnlineTemplates As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents picPreview As System.Windows.Forms.PictureBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents chkShowAtStartup As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents picOnlinePreview As System.Windows.Forms.PictureBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboLanguages As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents btniPhone4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btniPhone5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btniPhone6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btniPhone6Plus As DevComponents.DotNetBar.ButtonItem
End Class

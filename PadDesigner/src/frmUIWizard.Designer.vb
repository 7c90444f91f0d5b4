<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUIWizard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUIWizard))
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.chkCreateZoneSourceFlags = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCommandPattern = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboTemplate = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.numMaximumSources = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.numCurrentSources = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.numMaximumZones = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.numCurrentZones = New System.Windows.Forms.NumericUpDown()
        Me.label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkIndividualZoneSourceSubpages = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PanelEx1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMaximumSources, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCurrentSources, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMaximumZones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCurrentZones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.chkCreateZoneSourceFlags)
        Me.PanelEx1.Controls.Add(Me.Label9)
        Me.PanelEx1.Controls.Add(Me.txtCommandPattern)
        Me.PanelEx1.Controls.Add(Me.Button2)
        Me.PanelEx1.Controls.Add(Me.PictureBox2)
        Me.PanelEx1.Controls.Add(Me.Label2)
        Me.PanelEx1.Controls.Add(Me.Button1)
        Me.PanelEx1.Controls.Add(Me.Label7)
        Me.PanelEx1.Controls.Add(Me.cboTemplate)
        Me.PanelEx1.Controls.Add(Me.Label4)
        Me.PanelEx1.Controls.Add(Me.numMaximumSources)
        Me.PanelEx1.Controls.Add(Me.Label5)
        Me.PanelEx1.Controls.Add(Me.numCurrentSources)
        Me.PanelEx1.Controls.Add(Me.Label6)
        Me.PanelEx1.Controls.Add(Me.Label3)
        Me.PanelEx1.Controls.Add(Me.numMaximumZones)
        Me.PanelEx1.Controls.Add(Me.Label8)
        Me.PanelEx1.Controls.Add(Me.numCurrentZones)
        Me.PanelEx1.Controls.Add(Me.label10)
        Me.PanelEx1.Controls.Add(Me.Label1)
        Me.PanelEx1.Controls.Add(Me.chkIndividualZoneSourceSubpages)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(565, 431)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 13
        '
        'chkCreateZoneSourceFlags
        '
        Me.chkCreateZoneSourceFlags.Location = New System.Drawing.Point(82, 236)
        Me.chkCreateZoneSourceFlags.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkCreateZoneSourceFlags.Name = "chkCreateZoneSourceFlags"
        Me.chkCreateZoneSourceFlags.Size = New System.Drawing.Size(431, 42)
        Me.chkCreateZoneSourceFlags.TabIndex = 114
        Me.chkCreateZoneSourceFlags.Text = "Create individual flags for each source currently selected in each zone"
        Me.chkCreateZoneSourceFlags.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(10, 366)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(292, 22)
        Me.Label9.TabIndex = 113
        Me.Label9.Text = "Command Name Pattern:"
        Me.Label9.Visible = False
        '
        'txtCommandPattern
        '
        Me.txtCommandPattern.Location = New System.Drawing.Point(14, 390)
        Me.txtCommandPattern.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCommandPattern.Name = "txtCommandPattern"
        Me.txtCommandPattern.Size = New System.Drawing.Size(287, 22)
        Me.txtCommandPattern.TabIndex = 112
        Me.txtCommandPattern.Visible = False
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(363, 365)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(181, 47)
        Me.Button2.TabIndex = 111
        Me.Button2.Text = "Create User Interface"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(7, 4)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 110
        Me.PictureBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(67, 11)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(263, 29)
        Me.Label2.TabIndex = 109
        Me.Label2.Text = "User Interface Wizard"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(82, 296)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(288, 31)
        Me.Button1.TabIndex = 108
        Me.Button1.Text = "Choose Matrix Command Folder"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(78, 331)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(481, 22)
        Me.Label7.TabIndex = 107
        Me.Label7.Text = "None selected"
        '
        'cboTemplate
        '
        Me.cboTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTemplate.FormattingEnabled = True
        Me.cboTemplate.Location = New System.Drawing.Point(84, 59)
        Me.cboTemplate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboTemplate.Name = "cboTemplate"
        Me.cboTemplate.Size = New System.Drawing.Size(436, 24)
        Me.cboTemplate.TabIndex = 106
        Me.cboTemplate.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(419, 150)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 25)
        Me.Label4.TabIndex = 104
        Me.Label4.Text = "Maximum"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numMaximumSources
        '
        Me.numMaximumSources.Location = New System.Drawing.Point(342, 150)
        Me.numMaximumSources.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.numMaximumSources.Maximum = New Decimal(New Integer() {128, 0, 0, 0})
        Me.numMaximumSources.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMaximumSources.Name = "numMaximumSources"
        Me.numMaximumSources.Size = New System.Drawing.Size(69, 22)
        Me.numMaximumSources.TabIndex = 103
        Me.numMaximumSources.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(419, 118)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(125, 25)
        Me.Label5.TabIndex = 102
        Me.Label5.Text = "Minimum"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numCurrentSources
        '
        Me.numCurrentSources.Location = New System.Drawing.Point(342, 118)
        Me.numCurrentSources.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.numCurrentSources.Maximum = New Decimal(New Integer() {128, 0, 0, 0})
        Me.numCurrentSources.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCurrentSources.Name = "numCurrentSources"
        Me.numCurrentSources.Size = New System.Drawing.Size(69, 22)
        Me.numCurrentSources.TabIndex = 101
        Me.numCurrentSources.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(338, 92)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(184, 22)
        Me.Label6.TabIndex = 100
        Me.Label6.Text = "Number of Sources"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(162, 147)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 25)
        Me.Label3.TabIndex = 99
        Me.Label3.Text = "Maximum"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numMaximumZones
        '
        Me.numMaximumZones.Location = New System.Drawing.Point(85, 147)
        Me.numMaximumZones.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.numMaximumZones.Maximum = New Decimal(New Integer() {128, 0, 0, 0})
        Me.numMaximumZones.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMaximumZones.Name = "numMaximumZones"
        Me.numMaximumZones.Size = New System.Drawing.Size(69, 22)
        Me.numMaximumZones.TabIndex = 98
        Me.numMaximumZones.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(162, 115)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 25)
        Me.Label8.TabIndex = 97
        Me.Label8.Text = "Minimum"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numCurrentZones
        '
        Me.numCurrentZones.Location = New System.Drawing.Point(85, 115)
        Me.numCurrentZones.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.numCurrentZones.Maximum = New Decimal(New Integer() {128, 0, 0, 0})
        Me.numCurrentZones.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCurrentZones.Name = "numCurrentZones"
        Me.numCurrentZones.Size = New System.Drawing.Size(69, 22)
        Me.numCurrentZones.TabIndex = 96
        Me.numCurrentZones.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'label10
        '
        Me.label10.Location = New System.Drawing.Point(81, 90)
        Me.label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(184, 22)
        Me.label10.TabIndex = 95
        Me.label10.Text = "Number of Zones"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(79, 39)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 17)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "Wizard Template:"
        Me.Label1.Visible = False
        '
        'chkIndividualZoneSourceSubpages
        '
        Me.chkIndividualZoneSourceSubpages.Location = New System.Drawing.Point(85, 182)
        Me.chkIndividualZoneSourceSubpages.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkIndividualZoneSourceSubpages.Name = "chkIndividualZoneSourceSubpages"
        Me.chkIndividualZoneSourceSubpages.Size = New System.Drawing.Size(431, 47)
        Me.chkIndividualZoneSourceSubpages.TabIndex = 105
        Me.chkIndividualZoneSourceSubpages.Text = "Create individual source selection subpages for each zone (usually not required if" & _
    " using a matrix)"
        Me.chkIndividualZoneSourceSubpages.UseVisualStyleBackColor = True
        '
        'frmUIWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(565, 431)
        Me.Controls.Add(Me.PanelEx1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(691, 525)
        Me.MinimizeBox = False
        Me.Name = "frmUIWizard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "User Interface Wizard"
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMaximumSources, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCurrentSources, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMaximumZones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCurrentZones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents cboTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents numMaximumSources As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents numCurrentSources As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents numMaximumZones As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents numCurrentZones As System.Windows.Forms.NumericUpDown
    Friend WithEvents label10 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkIndividualZoneSourceSubpages As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCommandPattern As System.Windows.Forms.TextBox
    Friend WithEvents chkCreateZoneSourceFlags As System.Windows.Forms.CheckBox
End Class

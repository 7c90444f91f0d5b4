<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectDeviceCommandFolder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectDeviceCommandFolder))
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.cboDependantFlagValue = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkAdvanced = New System.Windows.Forms.CheckBox()
        Me.butDependantFlags = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.delayInput = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkAppendCommands = New System.Windows.Forms.CheckBox()
        Me.cboCommandFolder = New System.Windows.Forms.ComboBox()
        Me.cboCommandDevice = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpAdvanced = New System.Windows.Forms.GroupBox()
        Me.PanelEx1.SuspendLayout()
        CType(Me.delayInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAdvanced.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = CType(7, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.PanelEx1.Controls.Add(Me.grpAdvanced)
        Me.PanelEx1.Controls.Add(Me.chkAdvanced)
        Me.PanelEx1.Controls.Add(Me.cboCommandFolder)
        Me.PanelEx1.Controls.Add(Me.cboCommandDevice)
        Me.PanelEx1.Controls.Add(Me.Button1)
        Me.PanelEx1.Controls.Add(Me.Label3)
        Me.PanelEx1.Controls.Add(Me.Label2)
        Me.PanelEx1.Controls.Add(Me.PictureBox1)
        Me.PanelEx1.Controls.Add(Me.Label5)
        Me.PanelEx1.Controls.Add(Me.btnSave)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(509, 408)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 4
        '
        'cboDependantFlagValue
        '
        Me.cboDependantFlagValue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDependantFlagValue.FormattingEnabled = True
        Me.cboDependantFlagValue.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cboDependantFlagValue.Location = New System.Drawing.Point(390, 119)
        Me.cboDependantFlagValue.Margin = New System.Windows.Forms.Padding(4)
        Me.cboDependantFlagValue.Name = "cboDependantFlagValue"
        Me.cboDependantFlagValue.Size = New System.Drawing.Size(75, 24)
        Me.cboDependantFlagValue.TabIndex = 58
        Me.cboDependantFlagValue.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(324, 119)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 17)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "must be"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label1.Visible = False
        '
        'chkAdvanced
        '
        Me.chkAdvanced.AutoSize = True
        Me.chkAdvanced.Location = New System.Drawing.Point(16, 169)
        Me.chkAdvanced.Name = "chkAdvanced"
        Me.chkAdvanced.Size = New System.Drawing.Size(194, 21)
        Me.chkAdvanced.TabIndex = 56
        Me.chkAdvanced.Text = "Enable Advanced Options"
        Me.chkAdvanced.UseVisualStyleBackColor = True
        Me.chkAdvanced.Visible = False
        '
        'butDependantFlags
        '
        Me.butDependantFlags.Enabled = False
        Me.butDependantFlags.Location = New System.Drawing.Point(138, 82)
        Me.butDependantFlags.Margin = New System.Windows.Forms.Padding(4)
        Me.butDependantFlags.Name = "butDependantFlags"
        Me.butDependantFlags.Size = New System.Drawing.Size(327, 28)
        Me.butDependantFlags.TabIndex = 55
        Me.butDependantFlags.Text = "None"
        Me.butDependantFlags.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butDependantFlags.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Enabled = False
        Me.Label6.Location = New System.Drawing.Point(-6, 84)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(133, 22)
        Me.Label6.TabIndex = 54
        Me.Label6.Text = "Conditional Flag:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'delayInput
        '
        Me.delayInput.DecimalPlaces = 3
        Me.delayInput.Enabled = False
        Me.delayInput.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.delayInput.Location = New System.Drawing.Point(138, 52)
        Me.delayInput.Margin = New System.Windows.Forms.Padding(4)
        Me.delayInput.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.delayInput.Name = "delayInput"
        Me.delayInput.Size = New System.Drawing.Size(75, 22)
        Me.delayInput.TabIndex = 53
        '
        'Label7
        '
        Me.Label7.Enabled = False
        Me.Label7.Location = New System.Drawing.Point(221, 54)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(179, 22)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "seconds (not cumulative)"
        '
        'Label4
        '
        Me.Label4.Enabled = False
        Me.Label4.Location = New System.Drawing.Point(-9, 52)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(133, 22)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "Command Delay:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkAppendCommands
        '
        Me.chkAppendCommands.AutoSize = True
        Me.chkAppendCommands.Enabled = False
        Me.chkAppendCommands.Location = New System.Drawing.Point(18, 21)
        Me.chkAppendCommands.Name = "chkAppendCommands"
        Me.chkAppendCommands.Size = New System.Drawing.Size(364, 21)
        Me.chkAppendCommands.TabIndex = 49
        Me.chkAppendCommands.Text = "Append Commands if existing commands are present"
        Me.chkAppendCommands.UseVisualStyleBackColor = True
        '
        'cboCommandFolder
        '
        Me.cboCommandFolder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCommandFolder.DropDownWidth = 300
        Me.cboCommandFolder.FormattingEnabled = True
        Me.cboCommandFolder.Location = New System.Drawing.Point(152, 123)
        Me.cboCommandFolder.Margin = New System.Windows.Forms.Padding(4)
        Me.cboCommandFolder.Name = "cboCommandFolder"
        Me.cboCommandFolder.Size = New System.Drawing.Size(329, 24)
        Me.cboCommandFolder.TabIndex = 48
        '
        'cboCommandDevice
        '
        Me.cboCommandDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCommandDevice.DropDownWidth = 300
        Me.cboCommandDevice.FormattingEnabled = True
        Me.cboCommandDevice.Location = New System.Drawing.Point(152, 80)
        Me.cboCommandDevice.Margin = New System.Windows.Forms.Padding(4)
        Me.cboCommandDevice.Name = "cboCommandDevice"
        Me.cboCommandDevice.Size = New System.Drawing.Size(329, 24)
        Me.cboCommandDevice.TabIndex = 13
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(209, 357)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(132, 37)
        Me.Button1.TabIndex = 47
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(47, 84)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 22)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "Device"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(93, 20)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(288, 29)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Auto Assign Commands"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 15)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 30
        Me.PictureBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(15, 127)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(133, 22)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Command Folder"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(352, 357)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(132, 37)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "Apply"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'grpAdvanced
        '
        Me.grpAdvanced.Controls.Add(Me.chkAppendCommands)
        Me.grpAdvanced.Controls.Add(Me.cboDependantFlagValue)
        Me.grpAdvanced.Controls.Add(Me.Label1)
        Me.grpAdvanced.Controls.Add(Me.butDependantFlags)
        Me.grpAdvanced.Controls.Add(Me.Label4)
        Me.grpAdvanced.Controls.Add(Me.Label7)
        Me.grpAdvanced.Controls.Add(Me.delayInput)
        Me.grpAdvanced.Controls.Add(Me.Label6)
        Me.grpAdvanced.Location = New System.Drawing.Point(19, 196)
        Me.grpAdvanced.Name = "grpAdvanced"
        Me.grpAdvanced.Size = New System.Drawing.Size(478, 154)
        Me.grpAdvanced.TabIndex = 59
        Me.grpAdvanced.TabStop = False
        Me.grpAdvanced.Visible = False
        '
        'frmSelectDeviceCommandFolder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(509, 408)
        Me.Controls.Add(Me.PanelEx1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(527, 455)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(527, 455)
        Me.Name = "frmSelectDeviceCommandFolder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Device Command Folder"
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        CType(Me.delayInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAdvanced.ResumeLayout(False)
        Me.grpAdvanced.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cboCommandFolder As System.Windows.Forms.ComboBox
    Friend WithEvents cboCommandDevice As System.Windows.Forms.ComboBox
    Friend WithEvents chkAppendCommands As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents delayInput As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkAdvanced As System.Windows.Forms.CheckBox
    Friend WithEvents butDependantFlags As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cboDependantFlagValue As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpAdvanced As System.Windows.Forms.GroupBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigureProcessor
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblIPAddress = New System.Windows.Forms.Label()
        Me.txtIPAddress = New System.Windows.Forms.TextBox()
        Me.lblProcessorKey = New System.Windows.Forms.Label()
        Me.txtProcessorKey = New System.Windows.Forms.TextBox()
        Me.lblSSHPassword = New System.Windows.Forms.Label()
        Me.txtSSHPassword = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblIPAddress
        '
        Me.lblIPAddress.AutoSize = True
        Me.lblIPAddress.Location = New System.Drawing.Point(12, 16)
        Me.lblIPAddress.Name = "lblIPAddress"
        Me.lblIPAddress.Size = New System.Drawing.Size(58, 13)
        Me.lblIPAddress.TabIndex = 0
        Me.lblIPAddress.Text = "IP Address"
        '
        'txtIPAddress
        '
        Me.txtIPAddress.Location = New System.Drawing.Point(130, 13)
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.Size = New System.Drawing.Size(230, 20)
        Me.txtIPAddress.TabIndex = 1
        '
        'lblProcessorKey
        '
        Me.lblProcessorKey.AutoSize = True
        Me.lblProcessorKey.Location = New System.Drawing.Point(12, 42)
        Me.lblProcessorKey.Name = "lblProcessorKey"
        Me.lblProcessorKey.Size = New System.Drawing.Size(74, 13)
        Me.lblProcessorKey.TabIndex = 2
        Me.lblProcessorKey.Text = "Processor Key"
        '
        'txtProcessorKey
        '
        Me.txtProcessorKey.Location = New System.Drawing.Point(130, 39)
        Me.txtProcessorKey.Name = "txtProcessorKey"
        Me.txtProcessorKey.Size = New System.Drawing.Size(230, 20)
        Me.txtProcessorKey.TabIndex = 3
        '
        'lblSSHPassword
        '
        Me.lblSSHPassword.AutoSize = True
        Me.lblSSHPassword.Location = New System.Drawing.Point(12, 68)
        Me.lblSSHPassword.Name = "lblSSHPassword"
        Me.lblSSHPassword.Size = New System.Drawing.Size(77, 13)
        Me.lblSSHPassword.TabIndex = 4
        Me.lblSSHPassword.Text = "SSH Password"
        '
        'txtSSHPassword
        '
        Me.txtSSHPassword.Location = New System.Drawing.Point(130, 65)
        Me.txtSSHPassword.Name = "txtSSHPassword"
        Me.txtSSHPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSSHPassword.Size = New System.Drawing.Size(230, 20)
        Me.txtSSHPassword.TabIndex = 5
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(174, 100)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(90, 30)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(270, 100)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 30)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmConfigureProcessor
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(372, 142)
        Me.Controls.Add(Me.lblIPAddress)
        Me.Controls.Add(Me.txtIPAddress)
        Me.Controls.Add(Me.lblProcessorKey)
        Me.Controls.Add(Me.txtProcessorKey)
        Me.Controls.Add(Me.lblSSHPassword)
        Me.Controls.Add(Me.txtSSHPassword)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfigureProcessor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Processor Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblIPAddress As System.Windows.Forms.Label
    Friend WithEvents txtIPAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblProcessorKey As System.Windows.Forms.Label
    Friend WithEvents txtProcessorKey As System.Windows.Forms.TextBox
    Friend WithEvents lblSSHPassword As System.Windows.Forms.Label
    Friend WithEvents txtSSHPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class

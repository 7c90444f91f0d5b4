<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDisplayAdvanced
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
        Me.lblTime = New System.Windows.Forms.Label()
        Me.numTransitionTime = New System.Windows.Forms.NumericUpDown()
        Me.lblPixels = New System.Windows.Forms.Label()
        Me.numTransitionPixels = New System.Windows.Forms.NumericUpDown()
        Me.chkFadeOut = New System.Windows.Forms.CheckBox()
        Me.chkBringToFront = New System.Windows.Forms.CheckBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.numTransitionTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTransitionPixels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.Location = New System.Drawing.Point(12, 16)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(132, 13)
        Me.lblTime.TabIndex = 0
        Me.lblTime.Text = "Transition time (seconds)"
        '
        'numTransitionTime
        '
        Me.numTransitionTime.DecimalPlaces = 3
        Me.numTransitionTime.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.numTransitionTime.Location = New System.Drawing.Point(170, 14)
        Me.numTransitionTime.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numTransitionTime.Name = "numTransitionTime"
        Me.numTransitionTime.Size = New System.Drawing.Size(90, 20)
        Me.numTransitionTime.TabIndex = 1
        '
        'lblPixels
        '
        Me.lblPixels.AutoSize = True
        Me.lblPixels.Location = New System.Drawing.Point(12, 44)
        Me.lblPixels.Name = "lblPixels"
        Me.lblPixels.Size = New System.Drawing.Size(91, 13)
        Me.lblPixels.TabIndex = 2
        Me.lblPixels.Text = "Transition pixels"
        '
        'numTransitionPixels
        '
        Me.numTransitionPixels.Location = New System.Drawing.Point(170, 42)
        Me.numTransitionPixels.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.numTransitionPixels.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTransitionPixels.Name = "numTransitionPixels"
        Me.numTransitionPixels.Size = New System.Drawing.Size(90, 20)
        Me.numTransitionPixels.TabIndex = 3
        Me.numTransitionPixels.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'chkFadeOut
        '
        Me.chkFadeOut.AutoSize = True
        Me.chkFadeOut.Location = New System.Drawing.Point(15, 72)
        Me.chkFadeOut.Name = "chkFadeOut"
        Me.chkFadeOut.Size = New System.Drawing.Size(68, 17)
        Me.chkFadeOut.TabIndex = 4
        Me.chkFadeOut.Text = "Fade out"
        Me.chkFadeOut.UseVisualStyleBackColor = True
        '
        'chkBringToFront
        '
        Me.chkBringToFront.AutoSize = True
        Me.chkBringToFront.Location = New System.Drawing.Point(15, 96)
        Me.chkBringToFront.Name = "chkBringToFront"
        Me.chkBringToFront.Size = New System.Drawing.Size(160, 17)
        Me.chkBringToFront.TabIndex = 5
        Me.chkBringToFront.Text = "Bring to front when revealed"
        Me.chkBringToFront.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(74, 126)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(90, 30)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "OK"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(170, 126)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 30)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmDisplayAdvanced
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(272, 168)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.numTransitionTime)
        Me.Controls.Add(Me.lblPixels)
        Me.Controls.Add(Me.numTransitionPixels)
        Me.Controls.Add(Me.chkFadeOut)
        Me.Controls.Add(Me.chkBringToFront)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDisplayAdvanced"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Advanced"
        CType(Me.numTransitionTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTransitionPixels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents numTransitionTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPixels As System.Windows.Forms.Label
    Friend WithEvents numTransitionPixels As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkFadeOut As System.Windows.Forms.CheckBox
    Friend WithEvents chkBringToFront As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class

''' <summary>
''' Edits the processor settings the upload reads from theDevice: the address it connects to, the
''' key written to the processor's configuration (the upload stops while it is empty) and the SSH
''' password suffix. p is the project holding the processor. Save stores them and Cancel drops
''' them.
''' </summary>
Public Class frmConfigureProcessor
    Public theDevice As clsDevice
    Public p As clsProject

    Private Sub frmConfigureProcessor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Me.Text & " - " & theDevice.Name
        lblIPAddress.Text = rm.GetString("IPAddress")
        btnSave.Text = rm.GetString("Save")
        txtIPAddress.Text = theDevice.IPAddress
        txtProcessorKey.Text = theDevice.ProcessorKey
        txtSSHPassword.Text = theDevice.ProcessorSSHPassword
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        theDevice.IPAddress = txtIPAddress.Text
        theDevice.ProcessorKey = txtProcessorKey.Text
        theDevice.ProcessorSSHPassword = txtSSHPassword.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class

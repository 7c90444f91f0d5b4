''' <summary>
''' Edits a project's database logging settings. On first activation it copies the values from the
''' clsProject in p into the controls, and Button1 writes them back only when every text field is
''' filled. Escape closes without saving, and p must be set before the form is shown.
''' </summary>
Public Class frmDatabaseSettings
    Public p As clsProject


    ''' <summary>
    ''' Activated fires each time the form regains focus, so this flag stops a later activation from
    ''' overwriting the user's edits.
    ''' </summary>
    Dim FirstTime As Boolean = True
    Private Sub frmDatabaseSettings_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If FirstTime Then
            FirstTime = False

            txtDatabaseName.Text = p.DatabaseName
            txtDatabasePassword.Text = p.DatabasePassword
            txtDatabaseUsername.Text = p.DatabaseUsername
            chkEnable.Checked = p.DatabaseLoggingEnabled
            txtLogScriptLocation.Text = p.DatabaseLogScriptLocation
        End If
    End Sub

    Private Sub frmDatabaseSettings_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmDatabaseSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Undo.Clear()
    End Sub



    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Blank fields block saving even when logging is unchecked.
        If txtLogScriptLocation.Text = "" Or txtDatabaseName.Text = "" Or txtDatabasePassword.Text = "" Or txtDatabaseUsername.Text = "" Then
            MessageBox.Show("You must enter a value for each field", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Reached only after validation, so p never gets partly updated values.
        p.DatabaseLoggingEnabled = chkEnable.Checked
        p.DatabaseName = txtDatabaseName.Text
        p.DatabaseUsername = txtDatabaseUsername.Text
        p.DatabasePassword = txtDatabasePassword.Text
        p.DatabaseLogScriptLocation = txtLogScriptLocation.Text

        Me.Close()
    End Sub
End Class

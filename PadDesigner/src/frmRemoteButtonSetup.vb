''' <summary>
''' A Windows form that draws its buttons once, on first activation, and closes when Escape is
''' pressed.
''' </summary>
Public Class frmRemoteButtonSetup
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Activated fires every time the form regains focus, so this flag limits the redraw to the
    ''' first activation.
    ''' </summary>
    Dim FirstTime As Boolean = True

    Public p As clsProject
    Public d As clsDevice
    Dim MinFilter As Integer = 1
    Dim MaxFilter As Integer = 500

    Private Sub frmRemoteButtonSetup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If FirstTime Then
            ' These bounds match the starting values of MinFilter and MaxFilter.
            ReDrawButtons(1, 500)
            FirstTime = False
        End If
    End Sub

    Public Sub ReDrawButtons(ByVal Min As Integer, ByVal Max As Integer)

    End Sub

    Private Sub frmRemoteButtonSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyData includes modifier keys, so Shift+Escape does not close the form.
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmRemoteButtonSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class

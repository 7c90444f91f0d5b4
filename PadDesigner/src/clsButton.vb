Public Class clsButton
    Inherits System.Windows.Forms.Button

    Public Sub New()
        ' We can create transparent buttons this way.
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)

    End Sub
    'Treat the arrow keys as input keys so the arrow key event works in a page object that is selected
    Protected Overloads Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
        ' Masking with KeyCode drops Shift, Ctrl and Alt. Shift+Left is therefore also treated as
        ' an input key.
        Select Case (keyData And Keys.KeyCode)
            Case Keys.Left, Keys.Up, Keys.Right, Keys.Down
                Return True

            Case Else
                ' Every other key keeps the default Button handling.
                Return MyBase.IsInputKey(keyData)
        End Select
    End Function

End Class

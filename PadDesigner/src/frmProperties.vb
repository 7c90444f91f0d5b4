''' <summary>
''' Form class whose load handler is empty, so it adds no behavior of its own.
''' </summary>
Public Class frmProperties

    Private Sub frmProperties_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class

''' <summary>
''' Only named as the type of a local variable in frmMain; it has no members.
''' </summary>
Public Class clsRegion
End Class

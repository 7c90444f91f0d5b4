''' <summary>
''' Holds a font's name and size as plain strings. Size is text rather than a number, so no parsing
''' or range check happens here.
''' </summary>
Public Class clsFont

#Region "Variables"
    Private _Name As String
    Private _Size As String
#End Region

#Region "Propoerties"

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Public Property Size() As String
        Get
            Return _Size
        End Get
        Set(ByVal value As String)
            _Size = value
        End Set
    End Property

#End Region
End Class

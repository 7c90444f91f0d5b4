''' <summary>
''' Serializable pair of a sound's display name and its file name, both plain strings that start as
''' Nothing and are stored without any check.
''' </summary>
<Serializable()> _
Public Class clsSound
    Private _Name As String
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Private _Filename As String
    Public Property Filename() As String
        Get
            Return _Filename
        End Get
        Set(ByVal value As String)
            _Filename = value
        End Set
    End Property

End Class

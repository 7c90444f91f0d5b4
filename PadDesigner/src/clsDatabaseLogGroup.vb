''' <summary>
''' Holds a database log group's name and comment as plain serializable properties. Neither field
''' has an initializer, so both are Nothing on a new instance.
''' </summary>
<Serializable()> Public Class clsDatabaseLogGroup
    Private _Name As String
    Private _Comment As String
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Public Property Comment() As String
        Get
            Return _Comment
        End Get
        Set(ByVal value As String)
            _Comment = value
        End Set
    End Property
End Class

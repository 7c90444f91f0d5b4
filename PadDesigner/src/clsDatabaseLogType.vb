''' <summary>
''' One database log type, kept in clsProject.DatabaseLogTypes and saved with the project.
''' GroupName names its clsDatabaseLogGroup.
''' </summary>
<Serializable()> Public Class clsDatabaseLogType
    Private _Name As String
    Private _GroupName As String
    Private _Comment As String
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Public Property GroupName() As String
        Get
            Return _GroupName
        End Get
        Set(ByVal value As String)
            _GroupName = value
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

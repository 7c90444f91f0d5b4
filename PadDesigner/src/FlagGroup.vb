''' <summary>
''' Serializable data holders for named flag groups and flag variables, where each property stores
''' and returns its backing field with no validation, so empty text or Nothing passes through
''' unchanged. A clsFlagVariable refers to its group only through the GroupName text, so its link to
''' a clsFlagGroup depends on the two names matching. Renaming a group here does not update any
''' variable that still holds the old name.
''' </summary>
<Serializable()> Public Class clsFlagGroup

#Region "Variables"
    Private _Name As String
    Private _Comment As String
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
    Public Property Comment() As String
        Get
            Return _Comment
        End Get
        Set(ByVal value As String)
            _Comment = value
        End Set
    End Property

#End Region
End Class

''' <summary>
''' One flag variable. ProcessorLink and ProcessorID are separate fields with no check between them,
''' so ProcessorID keeps its value, zero by default, even while ProcessorLink is False.
''' </summary>
<Serializable()> Public Class clsFlagVariable

#Region "Variables"
    Private _Name As String
    Private _GroupName As String
    Private _Comment As String
    Private _ProcessorLink As Boolean
    Private _ProcessorID As Integer
    Private _Graphable As Boolean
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
    Public Property ProcessorLink() As Boolean
        Get
            Return _ProcessorLink
        End Get
        Set(ByVal value As Boolean)
            _ProcessorLink = value
        End Set
    End Property
    Public Property ProcessorID() As Integer
        Get
            Return _ProcessorID
        End Get
        Set(ByVal value As Integer)
            _ProcessorID = value
        End Set
    End Property
    Public Property Graphable() As Boolean
        Get
            Return _Graphable
        End Get
        Set(ByVal value As Boolean)
            _Graphable = value
        End Set
    End Property


#End Region
End Class

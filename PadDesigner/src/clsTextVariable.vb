''' <summary>
''' Serializable definition of a named text variable: its default value, an optional link to a
''' processor by ID, a group name, a comment and a graphable flag. Nothing is checked or derived;
''' each member only stores what is set.
''' </summary>
<Serializable()> _
Public Class clsTextVariable
    Private _Name As String
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Private _DefaultValue As String
    Public Property DefaultValue() As String
        Get
            Return _DefaultValue
        End Get
        Set(ByVal value As String)
            _DefaultValue = value
        End Set
    End Property
    ''' <summary>
    ''' Only a flag; the processor it refers to is given separately by ProcessorID, which stays 0
    ''' until set.
    ''' </summary>
    Private _ProcessorLink As Boolean
    Public Property ProcessorLink() As Boolean
        Get
            Return _ProcessorLink
        End Get
        Set(ByVal value As Boolean)
            _ProcessorLink = value
        End Set
    End Property
    Private _ProcessorID As Integer
    Public Property ProcessorID() As Integer
        Get
            Return _ProcessorID
        End Get
        Set(ByVal value As Integer)
            _ProcessorID = value
        End Set
    End Property
    ''' <summary>
    ''' A plain string, so no reference to a group object is kept, and renaming a group does not
    ''' update this value.
    ''' </summary>
    Private _GroupName As String
    Public Property GroupName() As String
        Get
            Return _GroupName
        End Get
        Set(ByVal value As String)
            _GroupName = value
        End Set
    End Property
    ''' <summary>
    ''' Free text, Nothing until assigned; Graphable below starts False.
    ''' </summary>
    Private _Comment As String
    Public Property Comment() As String
        Get
            Return _Comment
        End Get
        Set(ByVal value As String)
            _Comment = value
        End Set
    End Property
    Private _Graphable As Boolean
    Public Property Graphable() As Boolean
        Get
            Return _Graphable
        End Get
        Set(ByVal value As Boolean)
            _Graphable = value
        End Set
    End Property
End Class

''' <summary>
''' Describes a pending copy or cut. A CopyType says which of the two it is, a Contains value says
''' whether the items are page objects, a page or a device, and the items themselves sit in an
''' untyped ArrayList. The container also records the source project ID, page ID, portrait flag and
''' project file name. Unlike the data classes beside it, it is not marked Serializable.
''' </summary>
Public Class clsCopyContainer

    Public Enum CopyContains
        Blank = 0
        PageObject = 1
        Page = 2
        Device = 3
    End Enum

    ''' <summary>
    ''' The members start at 1, so a zeroed CopyTypes value matches no member. The field initializer
    ''' below sets Copy to avoid that.
    ''' </summary>
    Public Enum CopyTypes
        Copy = 1
        Cut = 2
    End Enum

    Private _CopyType As CopyTypes = CopyTypes.Copy
    ''' <summary>
    ''' A new container reports PageObject, not Blank, before anything is stored in it.
    ''' </summary>
    Private _Contains As CopyContains = CopyContains.PageObject
    Private _Items As New ArrayList
    Private _ProjectID As Integer
    Private _PageID As Integer
    Private _Portrait As Boolean
    ''' <summary>
    ''' This field has no initializer, so Projectfilename is Nothing until it is set. The property's
    ''' spelling differs in case from the field's, but VB names are case-insensitive.
    ''' </summary>
    Private _ProjectFilename As String

    Public Property CopyType() As CopyTypes
        Get
            Return _CopyType
        End Get
        Set(ByVal Value As CopyTypes)
            _CopyType = Value
        End Set
    End Property
    Public Property Contains() As CopyContains
        Get
            Return _Contains
        End Get
        Set(ByVal Value As CopyContains)
            _Contains = Value
        End Set
    End Property
    Public Property Items() As ArrayList
        Get
            Return _Items
        End Get
        Set(ByVal Value As ArrayList)
            _Items = Value
        End Set
    End Property
    Public Property ProjectID() As Integer
        Get
            Return _ProjectID
        End Get
        Set(ByVal Value As Integer)
            _ProjectID = Value
        End Set
    End Property
    Public Property PageID() As Integer
        Get
            Return _PageID
        End Get
        Set(ByVal Value As Integer)
            _PageID = Value
        End Set
    End Property

    Public Property Portrait() As Boolean
        Get
            Return _Portrait
        End Get
        Set(ByVal value As Boolean)
            _Portrait = value
        End Set
    End Property
    Public Property Projectfilename() As String
        Get
            Return _ProjectFilename
        End Get
        Set(ByVal value As String)
            _ProjectFilename = value
        End Set
    End Property

End Class

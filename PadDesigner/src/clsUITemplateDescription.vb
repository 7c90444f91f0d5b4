''' <summary>
''' Serializable description of a UI template, with its size and a Retina flag.
''' </summary>
<Serializable()> _
Public Class clsUITemplateDescription
    ''' <summary>
    ''' With formatters that follow the Serializable attribute, these private fields are what gets
    ''' written, not the properties. Renaming or retyping one stops saved descriptions from loading.
    ''' </summary>
    Private _Name As String
    Private _Width As Integer
    Private _Height As Integer
    Private _Retina As Boolean
    ''' <summary>
    ''' Name is stored as given, with no check here for empty, Nothing or duplicate values.
    ''' </summary>
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    ''' <summary>
    ''' Width and Height are kept exactly as set, with no range check, so zero or negative sizes
    ''' pass through unchanged.
    ''' </summary>
    Public Property Width() As Integer
        Get
            Return _Width
        End Get
        Set(ByVal value As Integer)
            _Width = value
        End Set
    End Property
    Public Property Height() As Integer
        Get
            Return _Height
        End Get
        Set(ByVal value As Integer)
            _Height = value
        End Set
    End Property
    ''' <summary>
    ''' Retina is only a stored flag, and nothing in this class scales Width or Height from it.
    ''' </summary>
    Public Property Retina() As Boolean
        Get
            Return _Retina
        End Get
        Set(ByVal value As Boolean)
            _Retina = value
        End Set
    End Property
    ''' <summary>
    ''' Each of the five sub-page templates gets its own new instance, so none are Nothing and none
    ''' are shared on a new description. A setter can replace one with a shared instance or with
    ''' Nothing.
    ''' </summary>
    Private _ZoneSubpage As New clsUISubpageTemplate
    ''' <summary>
    ''' The getter hands out the live object, so edits made through it change this description and
    ''' are saved with it. A binary formatter restores fields without running the New initializers,
    ''' so after loading each sub-page is whatever was saved, Nothing included.
    ''' </summary>
    Public Property ZoneSubpage() As clsUISubpageTemplate
        Get
            Return _ZoneSubpage
        End Get
        Set(ByVal value As clsUISubpageTemplate)
            _ZoneSubpage = value
        End Set
    End Property
    Private _SourceSubpage As New clsUISubpageTemplate
    Public Property SourceSubpage() As clsUISubpageTemplate
        Get
            Return _SourceSubpage
        End Get
        Set(ByVal value As clsUISubpageTemplate)
            _SourceSubpage = value
        End Set
    End Property
    Private _RemoteSubpage As New clsUISubpageTemplate
    Public Property RemoteSubpage() As clsUISubpageTemplate
        Get
            Return _RemoteSubpage
        End Get
        Set(ByVal value As clsUISubpageTemplate)
            _RemoteSubpage = value
        End Set
    End Property
    Private _MenuSubpage As New clsUISubpageTemplate
    Public Property MenuSubpage() As clsUISubpageTemplate
        Get
            Return _MenuSubpage
        End Get
        Set(ByVal value As clsUISubpageTemplate)
            _MenuSubpage = value
        End Set
    End Property
    Private _ActivitySubpage As New clsUISubpageTemplate
    Public Property ActivitySubpage() As clsUISubpageTemplate
        Get
            Return _ActivitySubpage
        End Get
        Set(ByVal value As clsUISubpageTemplate)
            _ActivitySubpage = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the sub-page image paths, these three strings start as Nothing.
    ''' </summary>
    Private _HomePageLogo As String
    ''' <summary>
    ''' These image values are plain strings, with no check that a file exists or that the value is
    ''' not empty.
    ''' </summary>
    Public Property HomePageLogo() As String
        Get
            Return _HomePageLogo
        End Get
        Set(ByVal value As String)
            _HomePageLogo = value
        End Set
    End Property

    Private _MainPageLandscapeBackground As String
    Public Property MainPageLandscapeBackground() As String
        Get
            Return _MainPageLandscapeBackground
        End Get
        Set(ByVal value As String)
            _MainPageLandscapeBackground = value
        End Set
    End Property

    Private _MainPagePortraitBackground As String
    Public Property MainPagePortraitBackground() As String
        Get
            Return _MainPagePortraitBackground
        End Get
        Set(ByVal value As String)
            _MainPagePortraitBackground = value
        End Set
    End Property
    ''' <summary>
    ''' Starts as False, the Boolean default, until it is set.
    ''' </summary>
    Private _StatusBarWhiteText As Boolean
    Public Property StatusBarWhiteText() As Boolean
        Get
            Return _StatusBarWhiteText
        End Get
        Set(ByVal value As Boolean)
            _StatusBarWhiteText = value
        End Set
    End Property
End Class

''' <summary>
''' Serializable layout template that keeps separate values for landscape and portrait: a position,
''' a size, a background image and a maximum row count for each. It also holds button settings (two
''' image lists, spacing, a text string, a text color) and transition settings. The class only
''' stores values. Defaults come from field initializers, and any member without one starts at 0.
''' </summary>
<Serializable()> _
Public Class clsUISubpageTemplate
    ''' <summary>
    ''' LandscapeX/Y and PortraitX/Y are independent fields, so changing one orientation's position
    ''' leaves the other as it was.
    ''' </summary>
    Private _LandscapeX As Integer
    Public Property LandscapeX() As Integer
        Get
            Return _LandscapeX
        End Get
        Set(ByVal value As Integer)
            _LandscapeX = value
        End Set
    End Property
    Private _LandscapeY As Integer
    Public Property LandscapeY() As Integer
        Get
            Return _LandscapeY
        End Get
        Set(ByVal value As Integer)
            _LandscapeY = value
        End Set
    End Property
    Private _PortraitX As Integer
    Public Property PortraitX() As Integer
        Get
            Return _PortraitX
        End Get
        Set(ByVal value As Integer)
            _PortraitX = value
        End Set
    End Property
    Private _PortraitY As Integer
    Public Property PortraitY() As Integer
        Get
            Return _PortraitY
        End Get
        Set(ByVal value As Integer)
            _PortraitY = value
        End Set
    End Property
    ''' <summary>
    ''' An empty string by default, not Nothing, as is PortraitBackgroundImage.
    ''' </summary>
    Private _LandscapeBackgroundImage As String = ""
    Public Property LandscapeBackgroundImage() As String
        Get
            Return _LandscapeBackgroundImage
        End Get
        Set(ByVal value As String)
            _LandscapeBackgroundImage = value
        End Set
    End Property
    Private _PortraitBackgroundImage As String = ""
    Public Property PortraitBackgroundImage() As String
        Get
            Return _PortraitBackgroundImage
        End Get
        Set(ByVal value As String)
            _PortraitBackgroundImage = value
        End Set
    End Property
    ''' <summary>
    ''' Row limits start at 0, and nothing in this class enforces a range on them.
    ''' </summary>
    Private _MaxLandscapeRows As Integer
    Public Property MaxLandscapeRows() As Integer
        Get
            Return _MaxLandscapeRows
        End Get
        Set(ByVal value As Integer)
            _MaxLandscapeRows = value
        End Set
    End Property
    Private _MaxPortraitRows As Integer
    Public Property MaxPortraitRows() As Integer
        Get
            Return _MaxPortraitRows
        End Get
        Set(ByVal value As Integer)
            _MaxPortraitRows = value
        End Set
    End Property
    ''' <summary>
    ''' Both image lists are created by their initializers, so they are never Nothing on a new
    ''' template; as ArrayLists they accept items of any type.
    ''' </summary>
    Private _ButtonImages As New ArrayList
    Public Property ButtonImages() As ArrayList
        Get
            Return _ButtonImages
        End Get
        Set(ByVal value As ArrayList)
            _ButtonImages = value
        End Set
    End Property
    Private _ButtonHighlightImages As New ArrayList
    Public Property ButtonHighlightImages() As ArrayList
        Get
            Return _ButtonHighlightImages
        End Get
        Set(ByVal value As ArrayList)
            _ButtonHighlightImages = value
        End Set
    End Property
    ''' <summary>
    ''' Width and height are stored per orientation alongside the X and Y values above, and all of
    ''' them start at 0.
    ''' </summary>
    Private _LandscapeWidth As Integer
    Public Property LandscapeWidth() As Integer
        Get
            Return _LandscapeWidth
        End Get
        Set(ByVal value As Integer)
            _LandscapeWidth = value
        End Set
    End Property
    Private _LandscapeHeight As Integer
    Public Property LandscapeHeight() As Integer
        Get
            Return _LandscapeHeight
        End Get
        Set(ByVal value As Integer)
            _LandscapeHeight = value
        End Set
    End Property
    Private _PortraitWidth As Integer
    Public Property PortraitWidth() As Integer
        Get
            Return _PortraitWidth
        End Get
        Set(ByVal value As Integer)
            _PortraitWidth = value
        End Set
    End Property
    Private _PortraitHeight As Integer
    Public Property PortraitHeight() As Integer
        Get
            Return _PortraitHeight
        End Get
        Set(ByVal value As Integer)
            _PortraitHeight = value
        End Set
    End Property
    ''' <summary>
    ''' A single spacing value shared by both orientations.
    ''' </summary>
    Private _ButtonSpacing As Integer
    Public Property ButtonSpacing() As Integer
        Get
            Return _ButtonSpacing
        End Get
        Set(ByVal value As Integer)
            _ButtonSpacing = value
        End Set
    End Property
    ''' <summary>
    ''' An empty string by default.
    ''' </summary>
    Private _ButtonTextWithNumber As String = ""
    Public Property ButtonTextWithNumber() As String
        Get
            Return _ButtonTextWithNumber
        End Get
        Set(ByVal value As String)
            _ButtonTextWithNumber = value
        End Set
    End Property
    ''' <summary>
    ''' An integer with no named values in this class; it starts at 2, as does TransitionPixels.
    ''' </summary>
    Private _TransitionType As Integer = 2
    Public Property TransitionType() As Integer
        Get
            Return _TransitionType
        End Get
        Set(ByVal value As Integer)
            _TransitionType = value
        End Set
    End Property
    Private _TransitionPixels As Integer = 2
     Public Property TransitionPixels() As Integer
        Get
            Return _TransitionPixels
        End Get
        Set(ByVal value As Integer)
            _TransitionPixels = value
        End Set
    End Property
    ''' <summary>
    ''' A Double that starts at 0.002.
    ''' </summary>
    Private _TransitionTime As Double = 0.002
     Public Property TransitionTime() As Double
        Get
            Return _TransitionTime
        End Get
        Set(ByVal value As Double)
            _TransitionTime = value
        End Set
    End Property
    ''' <summary>
    ''' The only Boolean field, and it defaults to True, so fade-out is on for a new template.
    ''' </summary>
    Private _TransitionFadeOut As Boolean = True
    Public Property TransitionFadeOut() As Boolean
        Get
            Return _TransitionFadeOut
        End Get
        Set(ByVal value As Boolean)
            _TransitionFadeOut = value
        End Set
    End Property

    ''' <summary>
    ''' Color is a structure, so the getter returns a copy; to change the color, assign a new value
    ''' through the setter.
    ''' </summary>
    Private _ButtonTextColor As Color = Drawing.Color.DarkGray
    Public Property ButtonTextColor() As Color
        Get
            Return _ButtonTextColor
        End Get
        Set(ByVal value As Color)
            _ButtonTextColor = value
        End Set
    End Property
End Class

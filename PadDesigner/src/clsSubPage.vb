''' <summary>
''' Serializable settings for one subpage: its name, a display flag name, a deleted marker, and how
''' it appears (transition kind, step in pixels, step time, fade-out and bring-to-front). Every
''' field has a default, so a new instance is usable without setting any of them.
''' </summary>
<Serializable()> _
Public Class clsSubPage
    Private _Name As String = ""
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    ''' <summary>
    ''' Defaults to the literal "None" rather than to an empty string or Nothing.
    ''' </summary>
    Private _DisplayFlag As String = "None"
    Public Property DisplayFlag() As String
        Get
            Return _DisplayFlag
        End Get
        Set(ByVal value As String)
            _DisplayFlag = value
        End Set
    End Property

    ''' <summary>
    ''' Only a marker: setting it removes nothing, so the object stays in whatever list holds it.
    ''' </summary>
    Private _Deleted As Boolean = False
    Public Property Deleted() As Boolean
        Get
            Return _Deleted
        End Get
        Set(ByVal value As Boolean)
            _Deleted = value
        End Set
    End Property
    Private _DisplayTransition As Integer = 0
    Public Property DisplayTransition() As Integer
        Get
            Return _DisplayTransition
        End Get
        Set(ByVal value As Integer)
            _DisplayTransition = value
        End Set
    End Property
    ''' <summary>
    ''' These defaults differ from clsUISubpageTemplate's: 0, 25 and 0.005 here against 2, 2 and
    ''' 0.002 there, and fade-out is False here but True there.
    ''' </summary>
    Private _DisplayTransitionPixels As Integer = 25
        Public Property DisplayTransitionPixels() As Integer
        Get
            Return _DisplayTransitionPixels
        End Get
        Set(ByVal value As Integer)
            _DisplayTransitionPixels = value
        End Set
    End Property
    Private _DisplayTransitionTime As Double = 0.005
    Public Property DisplayTransitionTime() As Double
        Get
            Return _DisplayTransitionTime
        End Get
        Set(ByVal value As Double)
            _DisplayTransitionTime = value
        End Set
    End Property
    ''' <summary>
    ''' Has no initializer, so this field and BringToFrontWhenRevealed both start False.
    ''' </summary>
    Private _DisplayTransitionFadeOut As Boolean
        Public Property DisplayTransitionFadeOut() As Boolean
        Get
            Return _DisplayTransitionFadeOut
        End Get
        Set(ByVal value As Boolean)
            _DisplayTransitionFadeOut = value
        End Set
    End Property
    Private _BringToFrontWhenRevealed As Boolean
     Public Property BringToFrontWhenRevealed() As Boolean
        Get
            Return _BringToFrontWhenRevealed
        End Get
        Set(ByVal value As Boolean)
            _BringToFrontWhenRevealed = value
        End Set
    End Property
End Class

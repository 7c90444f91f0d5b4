' Holds the serializable data classes of a page designer's project model: a numeric variable with
' a value range, group, flags and custom actions; a page with its objects, subpage links, startup
' actions, per-orientation sizes, grid settings and preview bitmaps; a small page-info record; and
' a page folder. The Copy methods on clsNumberVariable and clsPage build new instances and
' duplicate child lists by calling each child's own Copy with the same-project flag, so children
' receive that flag too. clsNumberVariable.Copy scans the target project's Numbers to choose a
' free name and a fresh processor ID. clsPage raises NameChanged from its Name setter, and the
' System.ComponentModel attributes on its properties decide what a property grid shows and whether
' it may be edited there.
Imports System.ComponentModel

''' <summary>
''' A numeric variable with a default, a range, grouping and display flags, plus a list of custom
''' actions that Copy duplicates item by item.
''' </summary>
<Serializable()> _
Public Class clsNumberVariable
    Private _Name As String
    Private _DefaultValue As Double
    ''' <summary>
    ''' The range starts as 0 to 100. The setters do not compare MinimumValue, MaximumValue and
    ''' DefaultValue with each other, so any ordering can be stored.
    ''' </summary>
    Private _MinimumValue As Double = 0
    Private _MaximumValue As Double = 100
    ''' <summary>
    ''' Copy treats every item here as a clsNumberCustomAction, so items of any other type would
    ''' fail the loop's cast.
    ''' </summary>
    Private _CustomActions As New ArrayList
    ''' <summary>
    ''' Copy does not take ProcessorLink over, so a copy always starts with False here.
    ''' </summary>
    Private _ProcessorLink As Boolean
    ''' <summary>
    ''' Copy sets this to one more than the highest ProcessorID found among the target project's
    ''' Numbers.
    ''' </summary>
    Private _ProcessorID As Integer
    Private _GroupName As String
    Private _Comment As String
    Private _Graphable As Boolean
    Private _InsertAsHex As Boolean

    ''' <summary>
    ''' Builds a new variable that keeps the range, group, comment and flags but not Name or
    ''' ProcessorLink. The name and ID come from the project p, so p and its Numbers must exist. The
    ''' custom actions are copied through their own Copy.
    ''' </summary>
    Public Function Copy(ByVal sameProject As Boolean, ByVal p As clsProject)
        Dim New_NumberVariable As New clsNumberVariable

        New_NumberVariable.DefaultValue = _DefaultValue
        New_NumberVariable.MinimumValue = _MinimumValue
        New_NumberVariable.MaximumValue = _MaximumValue

        New_NumberVariable.GroupName = _GroupName
        New_NumberVariable.comment = _Comment
        New_NumberVariable.Graphable = _Graphable
        New_NumberVariable.InsertAsHex = _InsertAsHex

        ' newID tracks the highest ID seen plus one, and i is the candidate suffix for "New Number
        ' i". Both start at 1, so an empty Numbers list gives "New Number 1" with ID 1.
        Dim newID As Integer = 1
        Dim i As Integer = 1
        ' Each clash on the candidate name bumps i and restarts the scan from the top, because a
        ' number already passed may hold the new candidate. Example: [ "New Number 2" ID 5, "New
        ' Number 1" ID 3 ] gives newID 6, then i 2, a restart, i 3, another restart, and a clean
        ' pass, so the result is "New Number 3" with ID 6.
        While True
            For Each number In p.Numbers
                ' newID can only grow across restarts. After the last pass it is the maximum
                ' ProcessorID plus one, or 1 when all IDs are below 1.
                If number.ProcessorID >= newID Then
                    newID = number.ProcessorID + 1
                End If
                If number.Name = "New Number " & i.ToString Then
                    i = i + 1
                    Continue While
                End If
            Next
            ' This line is reached only after a full pass with no name clash, which ends the loop.
            Exit While
        End While
        ' The source's own name is never reused. The copy always gets the first free "New Number
        ' n" name.
        New_NumberVariable.Name = "New Number " & i.ToString
        New_NumberVariable.ProcessorID = newID

        Dim a As clsNumberCustomAction
        ' Each action's Copy is passed sameProject, so that action decides what it keeps from the
        ' source project.
        For Each a In _CustomActions
            New_NumberVariable.CustomActions.Add(a.Copy(sameProject))
        Next

        Return New_NumberVariable
    End Function
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property

    Public Property DefaultValue() As Double
        Get
            Return _DefaultValue
        End Get
        Set(ByVal Value As Double)
            _DefaultValue = Value
        End Set
    End Property

    Public Property MinimumValue() As Double
        Get
            Return _MinimumValue
        End Get
        Set(ByVal value As Double)
            _MinimumValue = value
        End Set
    End Property

    Public Property MaximumValue() As Double
        Get
            Return _MaximumValue
        End Get
        Set(ByVal value As Double)
            _MaximumValue = value
        End Set
    End Property

    Public Property CustomActions() As ArrayList
        Get
            Return _CustomActions
        End Get
        Set(ByVal value As ArrayList)
            _CustomActions = value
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

    Public Property Graphable() As Boolean
        Get
            Return _Graphable
        End Get
        Set(ByVal value As Boolean)
            _Graphable = value
        End Set
    End Property

    Public Property InsertAsHex() As Boolean
        Get
            Return _InsertAsHex
        End Get
        Set(ByVal value As Boolean)
            _InsertAsHex = value
        End Set
    End Property

End Class

''' <summary>
''' A plain record pairing a page ID with a project ID and an orientation flag. Unlike the other
''' classes here, it is not marked Serializable.
''' </summary>
Public Class PageInfo
    Private _PageID As Integer
    Private _ProjectID As Integer
    Private _Portrait As Boolean

    Public Property PageID() As Integer
        Get
            Return _PageID
        End Get
        Set(ByVal value As Integer)
            _PageID = value
        End Set
    End Property
    Public Property ProjectID() As Integer
        Get
            Return _ProjectID
        End Get
        Set(ByVal value As Integer)
            _ProjectID = value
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
End Class

''' <summary>
''' A designer page. Its Objects, SubPages and StartupActions lists hold page objects, clsSubPage
''' links and clsAction items, and it keeps separate sizes, images and background colors for
''' portrait and landscape.
''' </summary>
<Serializable()> _
Public Class clsPage
    ''' <summary>
    ''' A new page is called "New Page". The Name setter refuses "None" and the empty string, so
    ''' neither value can replace it.
    ''' </summary>
    Private _Name As String = "New Page"
    Private _Homepage As Boolean = False
    Private _Objects As New ArrayList
    Private _Deleted As Boolean = False
    ''' <summary>
    ''' Image filenames start as empty strings rather than Nothing.
    ''' </summary>
    Private _Portrait_Image_Filename As String = ""
    Private _Landscape_Image_Filename As String = ""
    Private _Portrait_BackgroundColor As Color = Color.White
    Private _Landscape_BackgroundColor As Color = Color.White
    Private _SubPages As New ArrayList
    ''' <summary>
    ''' Copy carries the folder over only within the same project. Otherwise the copy's PageFolder
    ''' stays Nothing.
    ''' </summary>
    Private _PageFolder As String
    Private _StartupActions As New ArrayList
    Private _SubPage As Boolean
    Private _PortraitHeight As Integer
    Private _PortraitWidth As Integer
    Private _LandscapeHeight As Integer
    Private _LandscapeWidth As Integer

    ''' <summary>
    ''' Grid defaults are a size of 10, dark gray lines and snapping off. Copy takes all three over.
    ''' </summary>
    Private _GridSize As Integer = 10
    Private _GridColor As Color = Color.DarkGray
    Private _GridSnap As Boolean = False

    ''' <summary>
    ''' Preview bitmaps stay Nothing until set. Copy clones them, so the two pages never share a
    ''' Bitmap instance.
    ''' </summary>
    Private _PortraitPreviewImage As Bitmap = Nothing
    Private _LandscapePreviewImage As Bitmap = Nothing
    Private _ScrollingSubpage As Boolean
    Private _ScrollingPortraitHeight As Integer
    Private _ScrollingPortraitWidth As Integer
    Private _ScrollingLandscapeHeight As Integer
    Private _ScrollingLandscapeWidth As Integer
    Private _ScrollingShowBars As Boolean
    Private _ScrollingPageAtATime As Boolean

    ''' <summary>
    ''' Receives the name before and after a rename. It is raised only by the Name setter, and only
    ''' when the value really changes.
    ''' </summary>
    Public Delegate Sub NameChangedEventHandler(ByVal OldName As String, ByVal NewName As String)
    Public Event NameChanged As NameChangedEventHandler
    ''' <summary>
    ''' Copies appearance, size, grid and scrolling settings, then the page objects. Homepage and
    ''' Deleted are always False on the copy, whatever the source says. Name passes through the
    ''' setter, so a source named "None" or "" leaves the copy as "New Page".
    ''' </summary>
    Public Function Copy(ByVal SameProject As Boolean)
        Dim NewPage As New clsPage
        NewPage.Name = _Name
        NewPage.Homepage = False
        NewPage.Deleted = False
        NewPage.Portrait_Image_Filename = _Portrait_Image_Filename
        NewPage.Landscape_Image_Filename = _Landscape_Image_Filename
        NewPage.Portrait_BackgroundColor = _Portrait_BackgroundColor
        NewPage.GridSize = _GridSize
        NewPage.GridColor = _GridColor
        NewPage.GridSnap = _GridSnap
        NewPage.Subpage = _SubPage
        NewPage.PortraitHeight = _PortraitHeight
        NewPage.PortraitWidth = _PortraitWidth
        NewPage.LandscapeHeight = _LandscapeHeight
        NewPage.LandscapeWidth = _LandscapeWidth
        NewPage.ScrollingSubpage = _ScrollingSubpage
        NewPage.ScrollingPortraitHeight = _ScrollingPortraitHeight
        NewPage.ScrollingPortraitWidth = _ScrollingPortraitWidth
        NewPage.ScrollingLandscapeHeight = _ScrollingLandscapeHeight
        NewPage.ScrollingLandscapeWidth = _ScrollingLandscapeWidth
        NewPage.ScrollingShowBars = _ScrollingShowBars
        NewPage.ScrollingPageAtATime = _ScrollingPageAtATime
        NewPage.Landscape_BackgroundColor = _Landscape_BackgroundColor
        ' Clone gives the copy its own bitmap, so disposing one page's preview does not affect the
        ' other.
        If Not (_PortraitPreviewImage Is Nothing) Then NewPage.PortraitPreviewImage = _PortraitPreviewImage.Clone
        If Not (_LandscapePreviewImage Is Nothing) Then NewPage.LandscapePreviewImage = _LandscapePreviewImage.Clone

        ' Subpage links, the folder and the startup actions are taken over only when SameProject
        ' is True. In the other case the copy's SubPages and StartupActions stay empty.
        If SameProject Then
            'Copy subpage information over to page that is going to be pasted over top of a page that we are copying
            Dim sp As clsSubPage
            For Each sp In _SubPages
                ' Every setting of each subpage link is taken over.
                Dim spgNew As New clsSubPage
                ' A fresh clsSubPage is filled from sp instead of adding sp itself, so the two
                ' pages' lists do not share link objects.
                spgNew.DisplayFlag = sp.DisplayFlag
                spgNew.Name = sp.Name
                spgNew.Deleted = sp.Deleted
                spgNew.DisplayTransition = sp.DisplayTransition
                spgNew.DisplayTransitionPixels = sp.DisplayTransitionPixels
                spgNew.DisplayTransitionTime = sp.DisplayTransitionTime
                spgNew.DisplayTransitionFadeOut = sp.DisplayTransitionFadeOut
                spgNew.BringToFrontWhenRevealed = sp.BringToFrontWhenRevealed
                NewPage.SubPages.Add(spgNew)
            Next

            NewPage.PageFolder = _PageFolder
            Dim a As clsAction
            For Each a In _StartupActions
                ' Each startup action copies itself, and this branch always passes True.
                NewPage.StartupActions.Add(a.Copy(SameProject))
            Next
        End If
        ' Page objects are copied in both cases. Each one gets the SameProject flag through its
        ' own Copy.
        Dim b As clsPageObject
        For Each b In _Objects
            NewPage.Objects.Add(b.Copy(SameProject))
        Next
        Return NewPage
    End Function
#Region "Properties"

    ''' <summary>
    ''' The grid shows the name read-only, so renames come through code. The field is updated before
    ''' NameChanged is raised, so handlers that read Name see the new value. In VB, Nothing compares
    ''' equal to "", so a Nothing value is ignored like an empty one. Example: setting "Main" to
    ''' "Main" raises nothing, and setting it to "" keeps "Main".
    ''' </summary>
    <Category("General"), _
    Description("Page name"), _
    ReadOnlyAttribute(True), _
    BrowsableAttribute(True)> _
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            If Value <> "None" And Value <> "" Then
                Dim oldname As String = _Name
                _Name = Value
                If oldname <> _Name Then
                    RaiseEvent NameChanged(oldname, _Name)
                End If
            End If

        End Set
    End Property

    ''' <summary>
    ''' Hidden from the property grid. Copy always clears it on the new page.
    ''' </summary>
    <BrowsableAttribute(False)> _
    Public Property Homepage() As Boolean
        Get
            Return _Homepage
        End Get
        Set(ByVal Value As Boolean)
            _Homepage = Value
        End Set
    End Property

    ''' <summary>
    ''' Copy treats every item as a clsPageObject. Replacing the list swaps the reference, and
    ''' nothing copies the items.
    ''' </summary>
    <BrowsableAttribute(False)> _
    Public Property Objects() As ArrayList
        Get
            Return _Objects
        End Get
        Set(ByVal Value As ArrayList)
            _Objects = Value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the grid and reset to False on every copy.
    ''' </summary>
    <BrowsableAttribute(False)> _
    Public Property Deleted() As Boolean
        Get
            Return (_Deleted)
        End Get
        Set(ByVal Value As Boolean)
            _Deleted = Value
        End Set
    End Property


    ''' <summary>
    ''' The image filenames and background colors appear in the grid but are read-only there, so
    ''' they can be changed only through code.
    ''' </summary>
    <CategoryAttribute("Appearance"), _
    ReadOnlyAttribute(True), _
    DescriptionAttribute("Portrait Image filename"), _
    BrowsableAttribute(True)> _
    Public Property Portrait_Image_Filename() As String
        Get
            Return _Portrait_Image_Filename
        End Get
        Set(ByVal Value As String)
            _Portrait_Image_Filename = Value
        End Set
    End Property

    <CategoryAttribute("Appearance"), _
    ReadOnlyAttribute(True), _
    DescriptionAttribute("Landscape Image filename"), _
    BrowsableAttribute(True)> _
    Public Property Landscape_Image_Filename() As String
        Get
            Return _Landscape_Image_Filename
        End Get
        Set(ByVal Value As String)
            _Landscape_Image_Filename = Value
        End Set
    End Property

    <CategoryAttribute("Appearance"), _
    ReadOnlyAttribute(True), _
    DescriptionAttribute("Portrait background color"), _
    BrowsableAttribute(True)> _
    Public Property Portrait_BackgroundColor() As Color
        Get
            Return _Portrait_BackgroundColor
        End Get
        Set(ByVal Value As Color)
            _Portrait_BackgroundColor = Value
        End Set
    End Property

    <CategoryAttribute("Appearance"), _
    ReadOnlyAttribute(True), _
    DescriptionAttribute("Landscape background color"), _
    BrowsableAttribute(True)> _
    Public Property Landscape_BackgroundColor() As Color
        Get
            Return _Landscape_BackgroundColor
        End Get
        Set(ByVal Value As Color)
            _Landscape_BackgroundColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds clsSubPage links. Copy rebuilds them one by one only when the copy stays in the same
    ''' project.
    ''' </summary>
    <Browsable(False)> _
    Public Property SubPages() As ArrayList
        Get
            Return _SubPages
        End Get
        Set(ByVal Value As ArrayList)
            _SubPages = Value
        End Set
    End Property
    <Browsable(False)> _
    Public Property PageFolder() As String
        Get
            Return _PageFolder
        End Get
        Set(ByVal value As String)
            _PageFolder = value
        End Set
    End Property
    ''' <summary>
    ''' Holds clsAction items. Copy duplicates them only within the same project.
    ''' </summary>
    <Browsable(False)> _
    Public Property StartupActions() As ArrayList
        Get
            Return _StartupActions
        End Get
        Set(ByVal value As ArrayList)
            _StartupActions = value
        End Set
    End Property


    ''' <summary>
    ''' Separate from ScrollingSubpage. Copy takes both flags over unchanged.
    ''' </summary>
    <Browsable(False)> _
    Public Property Subpage() As Boolean
        Get
            Return _SubPage
        End Get
        Set(ByVal Value As Boolean)
            _SubPage = Value
        End Set
    End Property


    ''' <summary>
    ''' Portrait and landscape each keep their own width and height. They are shown read-only in the
    ''' grid and copied as they are.
    ''' </summary>
    <Category("Appearance"), _
    ReadOnlyAttribute(True), _
    BrowsableAttribute(True), _
    DescriptionAttribute("Portrait Width")> _
    Public Property PortraitWidth() As Integer
        Get
            Return _PortraitWidth
        End Get
        Set(ByVal Value As Integer)
            _PortraitWidth = Value
        End Set
    End Property

    <Category("Appearance"), _
    ReadOnlyAttribute(True), _
    BrowsableAttribute(True), _
    DescriptionAttribute("Portrait Height")> _
    Public Property PortraitHeight() As Integer
        Get
            Return _PortraitHeight
        End Get
        Set(ByVal Value As Integer)
            _PortraitHeight = Value
        End Set
    End Property
    <Category("Appearance"), _
    ReadOnlyAttribute(True), _
    BrowsableAttribute(True), _
    DescriptionAttribute("Landscape Width")> _
    Public Property LandscapeWidth() As Integer
        Get
            Return _LandscapeWidth
        End Get
        Set(ByVal Value As Integer)
            _LandscapeWidth = Value
        End Set
    End Property

    <Category("Appearance"), _
    ReadOnlyAttribute(True), _
    BrowsableAttribute(True), _
    DescriptionAttribute("Landscape Height")> _
    Public Property LandscapeHeight() As Integer
        Get
            Return _LandscapeHeight
        End Get
        Set(ByVal Value As Integer)
            _LandscapeHeight = Value
        End Set
    End Property

    ''' <summary>
    ''' The grid settings are hidden from the property grid and can be changed only through code.
    ''' </summary>
    <BrowsableAttribute(False)> _
    Public Property GridSize() As Integer
        Get
            Return _GridSize
        End Get
        Set(ByVal Value As Integer)
            _GridSize = Value
        End Set
    End Property

    <BrowsableAttribute(False)> _
    Public Property GridColor() As Color
        Get
            Return _GridColor
        End Get
        Set(ByVal Value As Color)
            _GridColor = Value
        End Set
    End Property

    <BrowsableAttribute(False)> _
    Public Property GridSnap() As Boolean
        Get
            Return _GridSnap
        End Get
        Set(ByVal Value As Boolean)
            _GridSnap = Value
        End Set
    End Property

    ''' <summary>
    ''' Replacing a preview does not dispose the old bitmap. The caller manages its lifetime.
    ''' </summary>
    <BrowsableAttribute(False)> _
    Public Property PortraitPreviewImage() As Bitmap
        Get
            Return _PortraitPreviewImage
        End Get
        Set(ByVal Value As Bitmap)
            _PortraitPreviewImage = Value
        End Set
    End Property


    <BrowsableAttribute(False)> _
    Public Property LandscapePreviewImage() As Bitmap
        Get
            Return _LandscapePreviewImage
        End Get
        Set(ByVal Value As Bitmap)
            _LandscapePreviewImage = Value
        End Set
    End Property
    ''' <summary>
    ''' The scrolling settings and their per-orientation sizes are hidden from the grid. Copy takes
    ''' them over whether or not SameProject is set.
    ''' </summary>
    <Browsable(False)> _
    Public Property ScrollingSubpage As Boolean
        Get
            Return _ScrollingSubpage
        End Get
        Set(ByVal value As Boolean)
            _ScrollingSubpage = value
        End Set
    End Property


    <Browsable(False)> _
    Public Property ScrollingPortraitWidth As Integer
        Get
            Return _ScrollingPortraitWidth
        End Get
        Set(ByVal value As Integer)
            _ScrollingPortraitWidth = value
        End Set
    End Property

    <Browsable(False)> _
    Public Property ScrollingPortraitHeight As Integer
        Get
            Return _ScrollingPortraitHeight
        End Get
        Set(ByVal value As Integer)
            _ScrollingPortraitHeight = value
        End Set
    End Property

    <Browsable(False)> _
    Public Property ScrollingLandscapeWidth As Integer
        Get
            Return _ScrollingLandscapeWidth
        End Get
        Set(ByVal value As Integer)
            _ScrollingLandscapeWidth = value
        End Set
    End Property

    <Browsable(False)> _
    Public Property ScrollingLandscapeHeight As Integer
        Get
            Return _ScrollingLandscapeHeight
        End Get
        Set(ByVal value As Integer)
            _ScrollingLandscapeHeight = value
        End Set
    End Property

    <Browsable(False)> _
    Public Property ScrollingShowBars As Boolean
        Get
            Return _ScrollingShowBars
        End Get
        Set(ByVal value As Boolean)
            _ScrollingShowBars = value
        End Set
    End Property

    <Browsable(False)> _
    Public Property ScrollingPageAtATime As Boolean
        Get
            Return _ScrollingPageAtATime
        End Get
        Set(ByVal value As Boolean)
            _ScrollingPageAtATime = value
        End Set
    End Property
#End Region
End Class

''' <summary>
''' A named folder with a deleted flag. Parent is held as a string rather than as a folder object.
''' </summary>
<Serializable()> _
Public Class clsPageFolder
    Private _Name As String
    Private _Parent As String
    Private _Deleted As Boolean
#Region "Properties"

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property
    Public Property Parent() As String
        Get
            Return _Parent
        End Get
        Set(ByVal Value As String)
            _Parent = Value
        End Set
    End Property
    Public Property Deleted() As Boolean
        Get
            Return (_Deleted)
        End Get
        Set(ByVal Value As Boolean)
            _Deleted = Value
        End Set
    End Property

#End Region
End Class

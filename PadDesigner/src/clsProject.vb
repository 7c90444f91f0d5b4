' Serializable root object of a designer project, holding its settings and every collection the
' project owns as untyped ArrayLists. Most members are plain get/set pairs with no validation.
' Attributes from System.ComponentModel decide what a PropertyGrid shows: only Name, Filename,
' Width and Height are browsable, and each is read-only there. The constructor holds the only
' logic. It creates the lists, seeds each group list with a "General" entry, and sets the default
' page size, the version and a generated UID.
Imports System.ComponentModel

''' <summary>
''' Marked Serializable so a whole project graph can be written out by the runtime's formatters;
''' every object stored in its ArrayLists must also be serializable for that to succeed.
''' </summary>
<Serializable()> _
Public Class clsProject
    Private _Name As String
    ''' <summary>
    ''' ReadOnly(True) only stops editing in a PropertyGrid; code can still assign Name through the
    ''' setter.
    ''' </summary>
    <Description("Enter project name")> _
    <Category("General")> _
   <[ReadOnly](True)> _
    <Browsable(True)> _
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    ''' <summary>
    ''' Starts as an empty string from the constructor until a caller stores the project's file
    ''' location.
    ''' </summary>
    Private _Filename As String
    <[ReadOnly](True)> _
    <Category("General")> _
    <Description("Project file location")> _
    <Browsable(True)> _
    Public Property Filename() As String
        Get
            Return _Filename
        End Get
        Set(ByVal value As String)
            _Filename = value
        End Set
    End Property
    ''' <summary>
    ''' This list and the others below are ArrayLists, so nothing checks element types; each reader
    ''' casts items to the type it expects. Browsable(False) keeps them out of the grid.
    ''' </summary>
    Private _Devices As ArrayList
    <Browsable(False)> _
    Public Property Devices() As ArrayList
        Get
            Return _Devices
        End Get
        Set(ByVal value As ArrayList)
            _Devices = value
        End Set
    End Property
    Private _Flags As ArrayList
    <Browsable(False)> _
    Public Property Flags() As ArrayList
        Get
            Return _Flags
        End Get
        Set(ByVal value As ArrayList)
            _Flags = value
        End Set
    End Property
    Private _Labels As ArrayList
    <Browsable(False)> _
    Public Property Labels() As ArrayList
        Get
            Return _Labels
        End Get
        Set(ByVal value As ArrayList)
            _Labels = value
        End Set
    End Property
    ''' <summary>
    ''' The constructor never sets it, so a new project's ID is 0.
    ''' </summary>
    Private _ID As Integer
    <Browsable(False)> _
    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(ByVal value As Integer)
            _ID = value
        End Set
    End Property
    Private _Pages As ArrayList
    <Browsable(False)> _
    Public Property Pages() As ArrayList
        Get
            Return _Pages
        End Get
        Set(ByVal value As ArrayList)
            _Pages = value
        End Set
    End Property
    ''' <summary>
    ''' Browsable and ReadOnly together show Width under Appearance in the grid without allowing
    ''' edits there; Height is marked the same way.
    ''' </summary>
    Private _Width As Integer
    <Browsable(True)> _
    <Category("Appearance")> _
    <[ReadOnly](True)> _
    <Description("Page Width")> _
      Public Property Width() As Integer
        Get
            Return _Width
        End Get
        Set(ByVal value As Integer)
            _Width = value
        End Set
    End Property
    Private _Height As Integer
    <Browsable(True)> _
    <Category("Appearance")> _
    <Description("Page Height")> _
      <[ReadOnly](True)> _
    Public Property Height() As Integer
        Get
            Return _Height
        End Get
        Set(ByVal value As Integer)
            _Height = value
        End Set
    End Property
    ''' <summary>
    ''' A Double rather than an integer; the constructor sets it to 1.
    ''' </summary>
    Private _Version As Double
    <Browsable(False)> _
    Public Property Version() As Double
        Get
            Return _Version
        End Get
        Set(ByVal value As Double)
            _Version = value
        End Set
    End Property
    ''' <summary>
    ''' Groups is the only list the constructor leaves as Nothing, so it must be assigned before
    ''' anything is added to it.
    ''' </summary>
    Private _Groups As ArrayList
    <Browsable(False)> _
    Public Property Groups() As ArrayList
        Get
            Return _Groups
        End Get
        Set(ByVal value As ArrayList)
            _Groups = value
        End Set
    End Property
    ''' <summary>
    ''' The constructor sets this to an empty string and sets Locked to False.
    ''' </summary>
    Private _Password As String
    <Browsable(False)> _
    Public Property Password() As String
        Get
            Return _Password
        End Get
        Set(ByVal value As String)
            _Password = value
        End Set
    End Property
    Private _Locked As Boolean
    <Browsable(False)> _
    Public Property Locked() As Boolean
        Get
            Return _Locked
        End Get
        Set(ByVal value As Boolean)
            _Locked = value
        End Set
    End Property
    ''' <summary>
    ''' Created near the end of the constructor, after the group seeding, and like the other lists
    ''' it starts empty.
    ''' </summary>
    Private _PageFolders As ArrayList
    <Browsable(False)> _
    Public Property PageFolders() As ArrayList
        Get
            Return _PageFolders
        End Get
        Set(ByVal value As ArrayList)
            _PageFolders = value
        End Set
    End Property
    Private _StartupActions As ArrayList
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
    ''' FlagGroups, LabelGroups and NumberGroups all hold clsFlagGroup objects, and each starts with
    ''' one group named "General".
    ''' </summary>
    Private _FlagGroups As ArrayList
    <Browsable(False)> _
    Public Property FlagGroups() As ArrayList
        Get
            Return _FlagGroups
        End Get
        Set(ByVal value As ArrayList)
            _FlagGroups = value
        End Set
    End Property
    Private _Sounds As ArrayList
    <Browsable(False)> _
    Public Property Sounds() As ArrayList
        Get
            Return _Sounds
        End Get
        Set(ByVal value As ArrayList)
            _Sounds = value
        End Set
    End Property
    Private _Numbers As ArrayList
    <Browsable(False)> _
    Public Property Numbers() As ArrayList
        Get
            Return _Numbers
        End Get
        Set(ByVal value As ArrayList)
            _Numbers = value
        End Set
    End Property
    ''' <summary>
    ''' An integer with no named values in this class; the constructor sets it to 0.
    ''' </summary>
    Private _Orientations As Integer
    <Browsable(False)> _
    Public Property Orientations() As Integer
        Get
            Return _Orientations
        End Get
        Set(ByVal value As Integer)
            _Orientations = value
        End Set
    End Property
    ''' <summary>
    ''' Set once in the constructor from GenerateRandomIDString(10), so each new instance gets a
    ''' freshly generated string; the setter can replace it afterwards.
    ''' </summary>
    Private _UID As String
     <Browsable(False)> _
   Public Property UID() As String
        Get
            Return _UID
        End Get
        Set(ByVal value As String)
            _UID = value
        End Set
    End Property
    Private _WakeUpActions As ArrayList
     <Browsable(False)> _
  Public Property WakeUpActions() As ArrayList
        Get
            Return _WakeUpActions
        End Get
        Set(ByVal value As ArrayList)
            _WakeUpActions = value
        End Set
    End Property
    Private _HideStatusBar As Boolean
    <Browsable(False)> _
 Public Property HideStatusBar() As Boolean
        Get
            Return _HideStatusBar
        End Get
        Set(ByVal value As Boolean)
            _HideStatusBar = value
        End Set
    End Property
    Private _MakeProjectFitScreen As Boolean
     <Browsable(False)> _
    Public Property MakeProjectFitScreen() As Boolean
        Get
            Return _MakeProjectFitScreen
        End Get
        Set(ByVal value As Boolean)
            _MakeProjectFitScreen = value
        End Set
    End Property
    ''' <summary>
    ''' Seeded with one clsDatabaseLogGroup named "General", while DatabaseLogTypes starts empty.
    ''' </summary>
    Private _DatabaseLogTypeGroups As ArrayList
     <Browsable(False)> _
    Public Property DatabaseLogTypeGroups() As ArrayList
        Get
            Return _DatabaseLogTypeGroups
        End Get
        Set(ByVal value As ArrayList)
            _DatabaseLogTypeGroups = value
        End Set
    End Property
    Private _DatabaseLogTypes As ArrayList
     <Browsable(False)> _
    Public Property DatabaseLogTypes() As ArrayList
        Get
            Return _DatabaseLogTypes
        End Get
        Set(ByVal value As ArrayList)
            _DatabaseLogTypes = value
        End Set
    End Property
    ''' <summary>
    ''' DatabaseName, DatabaseUsername and DatabasePassword have no initializer and are not set by
    ''' the constructor, so they are Nothing on a new project. ProcessorLink, by contrast, is set to
    ''' an empty string.
    ''' </summary>
    Private _DatabaseName As String
     <Browsable(False)> _
    Public Property DatabaseName() As String
        Get
            Return _DatabaseName
        End Get
        Set(ByVal value As String)
            _DatabaseName = value
        End Set
    End Property
    Private _DatabaseUsername As String
     <Browsable(False)> _
    Public Property DatabaseUsername() As String
        Get
            Return _DatabaseUsername
        End Get
        Set(ByVal value As String)
            _DatabaseUsername = value
        End Set
    End Property
    Private _DatabasePassword As String
     <Browsable(False)> _
    Public Property DatabasePassword() As String
        Get
            Return _DatabasePassword
        End Get
        Set(ByVal value As String)
            _DatabasePassword = value
        End Set
    End Property
    Private _DatabaseLogScriptLocation As String
     <Browsable(False)> _
    Public Property DatabaseLogScriptLocation() As String
        Get
            Return _DatabaseLogScriptLocation
        End Get
        Set(ByVal value As String)
            _DatabaseLogScriptLocation = value
        End Set
    End Property
    ''' <summary>
    ''' False by default; nothing in this class ties it to the other database fields.
    ''' </summary>
    Private _DatabaseLoggingEnabled As Boolean
     <Browsable(False)> _
    Public Property DatabaseLoggingEnabled() As Boolean
        Get
            Return _DatabaseLoggingEnabled
        End Get
        Set(ByVal value As Boolean)
            _DatabaseLoggingEnabled = value
        End Set
    End Property
    ''' <summary>
    ''' Holds a String here, while clsTextVariable has a Boolean member with the same name.
    ''' </summary>
    Private _ProcessorLink As String
     <Browsable(False)> _
    Public Property ProcessorLink() As String
        Get
            Return _ProcessorLink
        End Get
        Set(ByVal value As String)
            _ProcessorLink = value
        End Set
    End Property
    Private _LabelGroups As ArrayList
     <Browsable(False)> _
    Public Property LabelGroups() As ArrayList
        Get
            Return _LabelGroups
        End Get
        Set(ByVal value As ArrayList)
            _LabelGroups = value
        End Set
    End Property
    Private _NumberGroups As ArrayList
     <Browsable(False)> _
    Public Property NumberGroups() As ArrayList
        Get
            Return _NumberGroups
        End Get
        Set(ByVal value As ArrayList)
            _NumberGroups = value
        End Set
    End Property
    ''' <summary>
    ''' Created empty by the constructor; PebbleEnabled, PebbleAutoLaunch and StatusBarLightContent
    ''' all start False.
    ''' </summary>
    Private _PebbleMenus As ArrayList
    <Browsable(False)> _
    Public Property PebbleMenus() As ArrayList
        Get
            Return _PebbleMenus
        End Get
        Set(ByVal value As ArrayList)
            _PebbleMenus = value
        End Set
    End Property
    Private _PebbleEnabled As Boolean
    <Browsable(False)> _
    Public Property PebbleEnabled() As Boolean
        Get
            Return _PebbleEnabled
        End Get
        Set(ByVal value As Boolean)
            _PebbleEnabled = value
        End Set
    End Property
    Private _PebbleAutoLaunch As Boolean
    <Browsable(False)> _
    Public Property PebbleAutoLaunch() As Boolean
        Get
            Return _PebbleAutoLaunch
        End Get
        Set(ByVal value As Boolean)
            _PebbleAutoLaunch = value
        End Set
    End Property
    Private _StatusBarLightContent As Boolean
    <Browsable(False)> _
    Public Property StatusBarLightContent() As Boolean
        Get
            Return _StatusBarLightContent
        End Get
        Set(ByVal value As Boolean)
            _StatusBarLightContent = value
        End Set
    End Property
    ''' <summary>
    ''' The field initializer gives an empty string instead of Nothing, and it runs before the
    ''' constructor body.
    ''' </summary>
    Private _PebbleVibrateFlag As String = ""
    <Browsable(False)> _
    Public Property PebbleVibrateFlag() As String
        Get
            Return _PebbleVibrateFlag
        End Get
        Set(ByVal value As String)
            _PebbleVibrateFlag = value
        End Set
    End Property

    Private _AppleWatchEnabled As Boolean
    <Browsable(False)> _
    Public Property AppleWatchEnabled() As Boolean
        Get
            Return _AppleWatchEnabled
        End Get
        Set(ByVal value As Boolean)
            _AppleWatchEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' The field initializer sets Blue. Color is a structure, so the getter hands back a copy, and
    ''' changing that copy does not alter the project.
    ''' </summary>
    Private _AppleWatchMenuColor As Drawing.Color = Drawing.Color.Blue
    <Browsable(False)> _
    Public Property AppleWatchMenuColor() As Drawing.Color
        Get
            Return _AppleWatchMenuColor
        End Get
        Set(ByVal value As Drawing.Color)
            _AppleWatchMenuColor = value
        End Set
    End Property

    ''' <summary>
    ''' Builds a ready-to-edit project in which every list except Groups exists, so callers can add
    ''' to them at once.
    ''' </summary>
    Public Sub New()
        Dim f As clsFlagGroup
        _Devices = New ArrayList
        _Pages = New ArrayList
        _Flags = New ArrayList
        _Labels = New ArrayList
        _Numbers = New ArrayList
        _StartupActions = New ArrayList
        _FlagGroups = New ArrayList
        _LabelGroups = New ArrayList
        _NumberGroups = New ArrayList
        _Sounds = New ArrayList
        _WakeUpActions = New ArrayList
        _PebbleMenus = New ArrayList
        ' One variable is reused, but a New object is made before each Add, so the three group
        ' lists never share a group instance; renaming the flag list's "General" leaves the label
        ' and number groups unchanged.
        f = New clsFlagGroup
        f.Name = "General"
        _FlagGroups.Add(f)
        f = New clsFlagGroup
        f.Name = "General"
        _LabelGroups.Add(f)
        f = New clsFlagGroup
        f.Name = "General"
        _NumberGroups.Add(f)
        ' Set to an empty string, so ProcessorLink is never Nothing on a new project.
        _ProcessorLink = ""
        _DatabaseLogTypes = New ArrayList
        _DatabaseLogTypeGroups = New ArrayList
        Dim dl As New clsDatabaseLogGroup
        dl.Name = "General"
        _DatabaseLogTypeGroups.Add(dl)
        _Name = ""
        _Filename = ""
        ' Height 1024 and Width 768 give a default page 768 wide by 1024 high, taller than it is
        ' wide.
        _Height = 1024
        _Width = 768
        _Version = 1
        _Password = ""
        _Locked = False
        _PageFolders = New ArrayList
        ' 0 is also the field's default value; here it is set explicitly.
        _Orientations = 0
        ' Each constructed project gets its own generated UID, so two new projects do not start
        ' out sharing the constructor's value.
        _UID = GenerateRandomIDString(10)
    End Sub
 
End Class

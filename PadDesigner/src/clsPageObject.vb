Imports System.ComponentModel

''' <summary>
''' This class stores one page element as kept in the project. Under the runtime formatters every
''' field is serialized with it, including the clsAction items held in Actions and PushActions, so
''' those must be serializable too. Properties marked Browsable(True) with ReadOnly(True) appear in
''' a PropertyGrid but cannot be edited there, and the Browsable(False) ones are hidden from it.
''' Neither attribute stops code from setting a value.
''' </summary>
<Serializable()> Public Class clsPageObject
    ''' <summary>
    ''' OpusItem values, the positions of cboOpusItem.
    ''' </summary>
    Public Enum OpusItemType
        ''' <summary>
        ''' OpusItem stores a plain Integer rather than this enum, so code moves between the two by
        ''' conversion. The explicit numbers keep Macro, Room and ShadeGroup at 0, 1 and 2 even if
        ''' the members are reordered.
        ''' </summary>
        Macro = 0
        Room = 1
        ShadeGroup = 2
    End Enum
    ''' <summary>
    ''' LegrandMyHomeCategory values as the feedback requests name them: 0 (Light in the setup
    ''' list) asks *#1*, 1 (Motor) asks *#2* and 2 (Temperature) asks *#4*.
    ''' </summary>
    Public Enum MyHomeDeviceCategory
        ''' <summary>
        ''' LegrandMyHomeCategory holds a plain Integer, so these members only matter where code
        ''' converts to or from it. The explicit numbers stay fixed if the members are reordered.
        ''' </summary>
        Automation = 0
        Light = 1
        Alarm = 2
    End Enum
    ''' <summary>
    ''' Sub New sets this to the empty string. A fresh element therefore reports "" rather than
    ''' Nothing, and Copy hands that value on unchanged.
    ''' </summary>
    Private _Image_Filename As String
    ''' <summary>
    ''' All four coordinates start at the -1 that Sub New writes, and Copy passes them on verbatim.
    ''' A copy of an element never placed in one orientation still carries -1 for that orientation.
    ''' </summary>
    Private _Portrait_X As Integer
    Private _Portrait_Y As Integer
    Private _Landscape_X As Integer
    Private _Landscape_Y As Integer
    ''' <summary>
    ''' Width and Height are not set in Sub New, so a fresh element reports 0 by 0 until a caller
    ''' assigns a size. No setter here enforces a minimum.
    ''' </summary>
    Private _Width As Integer
    Private _Height As Integer
    ''' <summary>
    ''' Both orientations are visible by default. Copy carries the source's values over in every
    ''' case.
    ''' </summary>
    Private _PortraitVisible As Boolean = True
    ''' <summary>
    ''' Field initializers like this one run only when the object is constructed. An object restored
    ''' by the runtime formatters takes the stored field value instead.
    ''' </summary>
    Private _LandscapeVisible As Boolean = True
    ''' <summary>
    ''' "None" is the starting value. Copy writes the same literal for copies into another project.
    ''' </summary>
    Private _PageJump As String = "None"
    ''' <summary>
    ''' Sub New sets this to "". Copy carries it over in both branches, so label text survives a
    ''' copy into another project even though TextLabelVariable does not.
    ''' </summary>
    Private _TextLabel As String
    ''' <summary>
    ''' The field initializer creates this list before the body of Sub New runs, so the constructor
    ''' can add its eight lists straight away.
    ''' </summary>
    Private _Actions As New ArrayList
    ''' <summary>
    ''' Sub New never assigns this, so a fresh element holds the zero value of PageObjectType until
    ''' a caller sets it. Copy then passes the type on unchanged.
    ''' </summary>
    Private _ObjectType As PageObjectType
    Private _Autosize As Boolean
    ''' <summary>
    ''' Both colour fields are Drawing.Color structures, so each element holds its own value, not a
    ''' shared reference.
    ''' </summary>
    Private _TextColor As Drawing.Color
    Private _TextFont As Integer
    Private _TextSize As Integer
    ''' <summary>
    ''' These three string fields use literals as their "no flag" markers: "Always Visible" for
    ''' DisplayFlag and "None" for the other two, all set in Sub New.
    ''' </summary>
    Private _DisplayFlag As String
    Private _SelectedFlag As String
    ''' <summary>
    ''' Sub New gives this no value, so it stays Nothing until set. Copy copies Nothing as readily
    ''' as text.
    ''' </summary>
    Private _SelectedText As String
    Private _SelectedImage_Filename As String

    Private _CrestronLink As Boolean
    ''' <summary>
    ''' A fresh element holds Nothing here, but a copy into another project gets "" from the Else
    ''' branch of Copy. VB's = operator treats the two alike, but a call such as Length on Nothing
    ''' throws.
    ''' </summary>
    Private _CrestronDevice As String
    ''' <summary>
    ''' Sub New starts this at 1, not 0. Copy passes it on in both branches.
    ''' </summary>
    Private _CrestronDigitalJoin As Integer
    Private _CrestronButtonHold As Boolean
    Private _TextLabelVariable As String

    Private _ImageLabelVariable As String
    ''' <summary>
    ''' This Double starts at 0 because Sub New does not set it.
    ''' </summary>
    Private _ImageRefreshRate As Double
    Private _ImageRefresh As Boolean

    Private _LutronLink As Boolean
    Private _LutronAddress As String
    Private _LutronDevice As String

    Private _PushHighlight As Boolean
    Private _LutronButton As Integer
    ''' <summary>
    ''' Copy reads this field directly rather than through the PushActions property.
    ''' </summary>
    Private _PushActions As ArrayList
    Private _CrestronSerialJoin As Integer
    Private _ActionEnableFlag As String
    Private _ActionEnableFlagValue As Boolean
    Private _CrestronRequestFeedback As Boolean

    Private _SubpageName As String
    Private _DisplayTransition As Integer
    ''' <summary>
    ''' Sub New starts this at 0.01 and the pixel count below at 25. Copy carries all four
    ''' transition fields in both branches.
    ''' </summary>
    Private _DisplayTransitionTime As Double
    Private _DisplayTransitionPixels As Integer
    Private _DisplayTransitionFadeOut As Boolean
    Private _RakoLink As Boolean
    Private _RakoDevice As String
    Private _RakoRoom As Integer
    Private _RakoSceneChannel As Integer
    Private _RakoSceneSave As Boolean
    Private _RakoFadeUp As Boolean
    Private _RakoFadeDown As Boolean
    Private _KeyClickSupress As Boolean
    Private _MarineMagicEyeLink As Boolean
    Private _MarineMagicEyeDevice As String
    Private _MarineMagicEyeSceneChannel As Integer
    Private _MarineMagicEyeButtonType As Integer
    ''' <summary>
    ''' This is a String, while the similarly named field above it is an Integer. Copy carries both
    ''' regardless of sameProject.
    ''' </summary>
    Private _MarineMagicEyeSceneChannels As String
    Private _WebViewAddress As String
    Private _WebViewPageLoadRefresh As Boolean
    Private _FlipImageVertically As Boolean
    Private _WebViewLabelVariable As String
    ''' <summary>
    ''' Sub New sets this to PageObjectAlignment.Align_Center, so a fresh element is centred, not
    ''' left at the enum's zero member.
    ''' </summary>
    Private _TextAlignment As PageObjectAlignment
    Private _DisableButton As Boolean
    Private _LegoolusLink As Boolean
    Private _LegoolusDevice As String
    Private _LegoolusChannel As Integer
    Private _NuvoLink As Boolean
    Private _NuvoDevice As String
    Private _NuvoZone As Integer
    Private _NuvoSource As Integer
    Private _NuvoCommand As Integer
    ''' <summary>
    ''' The field is Boolean, but the OpusLink property exposes it as Integer. Its starting False
    ''' therefore reads back as 0.
    ''' </summary>
    Private _OpusLink As Boolean
    Private _OpusDevice As String
    Private _OpusZone As Integer
    Private _OpusMCU As Integer
    ''' <summary>
    ''' Holds the same numbers as OpusItemType but is typed Integer.
    ''' </summary>
    Private _OpusItem As Integer
    Private _OpusGaugeMax As Integer
    Private _OpusServerTransmitID As String
    Private _SubPageVisible As Boolean
    Private _SystemlineControllerLink As Boolean
    Private _SystemlineControllerDevice As String
    Private _SystemlineControllerZone As Integer
    Private _SystemlineControllerSource As Integer
    Private _SystemlineControllerFunction As Integer
    Private _SystemlineMusicServerLink As Boolean
    Private _SystemlineMusicServerDevice As String
    Private _SystemlineMusicServerZone As Integer
    Private _SystemlineMusicServerFunction As Integer
    Private _SystemlineMusicServerLineNumber As Integer
    Private _HorizontalGauge As Boolean
    Private _WebViewLocalFile As Boolean
    Private _WebViewDisableUI As Boolean
    Private _NumberVariable As String
    Private _CrestronPressHold As Boolean
    Private _GaugeConstantActions As Boolean
    Private _MaintainAspectRatio As Boolean

    Private _LegrandMyHomeLink As Boolean
    Private _LegrandMyHomeDevice As String
    Private _LegrandMyHomeCategory As Integer
    Private _LegrandMyHomeAreaNumber As Integer
    Private _LegrandMyHomePLNumber As Integer
    Private _LegrandMyHomeGroupNumber As Integer
    Private _LegrandMyHomeInterfaceNumber As Integer
    Private _LegrandMyHomeFunctionNumber As Integer
    Private _LegrandMyHomeAutoFeedback As Boolean
    Private _CBusLightingLink As Boolean
    Private _CBusLightingDevice As String
    Private _CBusLightingFunction As Integer
    Private _CBusLightingGroup As Integer
    ''' <summary>
    ''' The explicit 0 equals the language default. It only documents the starting offset.
    ''' </summary>
    Private _GaugeMinDisplayOffset As Integer = 0
    Private _FontName As String
    ''' <summary>
    ''' Starts as "" and is carried over by Copy in both branches, unlike the device names.
    ''' </summary>
    Private _AutoAssignCommandFilter As String = ""
    Private _TextHighlightColor As Drawing.Color
    Private _BringToFrontWhenRevealed As Boolean
    Private _DisableHighlightDarken As Boolean
    Private _FutronixLink As Boolean
    Private _FutronixDevice As String
    Private _FutronixOperationType As Integer
    Private _FutronixParam1 As Integer
    Private _FutronixParam2 As Integer
    Private _FutronixAddress As Integer
    Private _FutronixParam3 As Integer
    Private _HDLLink As Boolean
    Private _HDLDevice As String
    Private _HDLDestinations As String
    Private _HDLSingleLightingChannel As Integer
    ''' <summary>
    ''' Copy passes every HDL numeric field on whatever sameProject is. Only HDLLink and HDLDevice
    ''' depend on it.
    ''' </summary>
    Private _HDLSingleLightingChannelLevel As Integer
    ''' <summary>
    ''' Copy always overwrites the non-zero defaults here and on HDLHeatingTemperature with the
    ''' source value, so they only matter for newly created elements.
    ''' </summary>
    Private _HDLFunctionType As Integer = 1
    Private _HDLArea As Integer
    Private _HDLScene As Integer
    Private _HDLFadeTime As Integer
    Private _HDLSequenceArea As Integer
    Private _HDLSequence As Integer
    Private _HDLSwitchID As Integer
    Private _HDLSwitchStatus As Integer
    Private _HDLAreaChannel As Integer
    Private _HDLSensorChannel As Integer
    Private _HDLCurtainCommand As Integer

    ''' <summary>
    ''' These start as empty text, so a fresh element never holds Nothing here. Copy assigns them
    ''' only in the same-project branch, so a copy into another project keeps these empty values.
    ''' </summary>
    Private _ColorWheelRedNumber As String = ""
    Private _ColorWheelGreenNumber As String = ""
    Private _ColorWheelBlueNumber As String = ""
    Private _ArtnetLink As Boolean
    ''' <summary>
    ''' The Else branch of Copy never touches ArtnetDevice. A copy into another project therefore
    ''' keeps this initializer's "" and ArtnetLink stays False.
    ''' </summary>
    Private _ArtnetDevice As String = ""
    Private _ArtnetDMXUniverse As Integer
    Private _ArtnetDMXSubnet As Integer
    Private _ArtnetDMXChannel As Integer
    ''' <summary>
    ''' Sub New sets this to "". Copy carries it in both branches, so a cross-project copy keeps its
    ''' DMX action text.
    ''' </summary>
    Private _ArtnetDMXActionString As String
    Private _KeyboardCharacter As String = ""
    ''' <summary>
    ''' Both slide number strings are assigned only in the same-project branch of Copy. A
    ''' cross-project copy keeps these "" values while SlideFlipXY and the flip values are still
    ''' copied.
    ''' </summary>
    Private _SlideNumberX As String = ""
    Private _SlideNumberY As String = ""
    Private _SlideFlipXY As Boolean
    Private _SlideFlipXValue As Boolean
    Private _SlideFlipYValue As Boolean
    Private _HDLHeatingChannel As Integer
    Private _HDLHeatingCommand As Integer
    Private _HDLHeatingTemperature As Integer = 18

    ''' <summary>
    ''' This sets every default a fresh element needs. Copy depends on it too, since the copy is
    ''' created here and then overwritten.
    ''' </summary>
    Sub New()

        ' Initialise the arraylist of actions with 8 (numbered 0 to 7) arraylist's of actions ...
        Dim PressActions As New ArrayList
        ' Each local becomes a separate ArrayList, so no two event kinds share a list. After Sub
        ' New returns they are reachable only through their index in _Actions.
        Dim ReleaseActions As New ArrayList
        Dim PressAndHoldActions As New ArrayList
        Dim HoldActions As New ArrayList
        Dim HoldReleaseActions As New ArrayList
        Dim TapActions As New ArrayList
        Dim DoubleTapActions As New ArrayList
        Dim SwipeLeftActions As New ArrayList


        ' The index order is a contract: an event's actions are reached by number, from 0 for
        ' press to 7 for swipe left. Copy walks indices 0 to 7 only, so a ninth list added here
        ' would not be copied unless that bound changes too.
        _Actions.Add(PressActions)               '0 is press
        ' Adding in this order fixes the index of each event list. Reordering these lines would
        ' move actions between events for every new element and for every copy.
        _Actions.Add(ReleaseActions) '1 is release
        _Actions.Add(PressAndHoldActions) '2 is Press and hold
        _Actions.Add(HoldActions)        '3 is hold
        _Actions.Add(HoldReleaseActions)         '4 is hold release
        _Actions.Add(TapActions)         '5 is tap
        _Actions.Add(DoubleTapActions) '6 is double tap
        _Actions.Add(SwipeLeftActions) '7 is swipe left
        ' PushActions has no field initializer, so this line is what makes it non-Nothing. Copy
        ' iterates it without a check.
        _PushActions = New ArrayList
        ' Both colours start the same, so a fresh element's highlight colour equals its normal
        ' text colour until either is changed.
        _TextColor = Drawing.Color.LightGray
        _TextHighlightColor = Drawing.Color.LightGray
        _TextFont = 0
        ' TextSize starts at 14 and TextFont at 0, and Copy carries both across projects.
        _TextSize = 14
        ' CrestronDigitalJoin and LutronButton start at 1 rather than 0. Copy passes both on in
        ' either branch.
        _CrestronDigitalJoin = 1
        _LutronButton = 1
        ' These literal strings are the markers for no flag, and Copy writes the same literals
        ' when it clears a copy into another project. A change here should be matched in the Else
        ' branch of Copy.
        _DisplayFlag = "Always Visible"
        _SelectedFlag = "None"
        _ActionEnableFlag = "None"
        _NumberVariable = "None"
        _SubpageName = ""
        ' These four defaults give a fresh element transition 0 with 0.01 time and 25 pixels. Copy
        ' overwrites all of them from the source.
        _DisplayTransition = 0
        _DisplayTransitionTime = 0.01
        _DisplayTransitionPixels = 25
        ' RakoRoom starts at 1, not 0. Copy copies the source's room in both branches.
        _RakoRoom = 1
        ' Both orientations start at -1 rather than 0, so an untouched position differs from the
        ' top-left corner.
        _Landscape_X = -1
        _Landscape_Y = -1
        _Portrait_X = -1
        _Portrait_Y = -1
        ' Each string set to "" here is non-Nothing on a fresh element. String fields not named in
        ' Sub New and without an initializer, such as the device names, stay Nothing.
        _WebViewAddress = ""
        _TextAlignment = PageObjectAlignment.Align_Center
        _DisableButton = False
        ' OpusGaugeMax starts at 100 and SubPageVisible at True. Copy copies both in either
        ' branch.
        _OpusGaugeMax = 100
        _SubPageVisible = True
        _Image_Filename = ""
        _SelectedImage_Filename = ""
        _TextLabel = ""
        ' A fresh element holds "" here, while a cross-project copy gets "None" from Copy. Code
        ' that tests for "no variable" has to accept both values.
        _TextLabelVariable = ""
        ' HDLDestinations and ArtnetDMXActionString start as "" and are copied in both branches of
        ' Copy.
        _HDLDestinations = ""
        _ArtnetDMXActionString = ""
    End Sub

    ''' <summary>
    ''' Builds a new clsPageObject field by field. With no As clause the function returns Object, so
    ''' callers cast the result. Strings are immutable and Drawing.Color is a structure, so plain
    ''' assignment leaves those fields independent between the two objects. The two ArrayList fields
    ''' are the only reference data. The copy gets fresh lists from Sub New, which are filled only
    ''' in the same-project branch. A new field is not carried over unless a line is added here.
    ''' </summary>
    Function Copy(sameProject As Boolean)
        ' Sub New already gives the copy eight empty action lists, an empty PushActions list and
        ' all defaults. The Else branch relies on those defaults for every field it does not
        ' touch.
        Dim newPageObject As New clsPageObject
        ' Layout, appearance and the per-system parameters from here down to the If are copied
        ' whatever sameProject is.
        newPageObject.KeyboardCharacter = Me.KeyboardCharacter
        ' String assignment copies the reference. Since strings are immutable, the two elements
        ' cannot affect each other's file name.
        newPageObject.Image_Filename = Me.Image_Filename
        ' Copy applies no offset. A source at Portrait_X 120 and Portrait_Y 40 yields a copy at
        ' 120 and 40, and a source still at -1 passes -1 on.
        newPageObject.Portrait_X = Me.Portrait_X
        newPageObject.Portrait_Y = Me.Portrait_Y
        newPageObject.Landscape_X = Me.Landscape_X
        newPageObject.Landscape_Y = Me.Landscape_Y
        newPageObject.Width = Me.Width
        newPageObject.Height = Me.Height
        newPageObject.PortraitVisible = Me.PortraitVisible
        newPageObject.LandscapeVisible = Me.LandscapeVisible
        ' Transition settings are layout, so they travel even across projects, where flags and
        ' targets are cleared.
        newPageObject.DisplayTransition = Me.DisplayTransition
        newPageObject.DisplayTransitionTime = Me.DisplayTransitionTime
        newPageObject.DisplayTransitionPixels = Me.DisplayTransitionPixels
        newPageObject.DisplayTransitionFadeOut = Me.DisplayTransitionFadeOut
        newPageObject.HDLHeatingChannel = Me.HDLHeatingChannel
        newPageObject.HDLHeatingCommand = Me.HDLHeatingCommand
        newPageObject.HDLHeatingTemperature = Me.HDLHeatingTemperature
        ' The Futronix parameters travel in both cases. Across projects they arrive with
        ' FutronixLink False and FutronixDevice Nothing, because those two are set only in the
        ' same-project branch.
        newPageObject.FutronixParam1 = Me.FutronixParam1
        newPageObject.FutronixParam2 = Me.FutronixParam2
        newPageObject.FutronixParam3 = Me.FutronixParam3
        newPageObject.FutronixAddress = Me.FutronixAddress
        newPageObject.FutronixOperationType = Me.FutronixOperationType
        ' The Artnet numbers and action string travel in both cases. ArtnetLink and ArtnetDevice
        ' do not.
        newPageObject.ArtnetDMXChannel = Me.ArtnetDMXChannel
        newPageObject.ArtnetDMXSubnet = Me.ArtnetDMXSubnet
        newPageObject.ArtnetDMXUniverse = Me.ArtnetDMXUniverse
        newPageObject.ArtnetDMXActionString = Me.ArtnetDMXActionString
        ' The flip settings travel in both cases. SlideNumberX and SlideNumberY are kept only for
        ' a same-project copy.
        newPageObject.SlideFlipXValue = Me.SlideFlipXValue
        newPageObject.SlideFlipYValue = Me.SlideFlipYValue
        newPageObject.SlideFlipXY = Me.SlideFlipXY
        newPageObject.KeyboardCharacter = Me.KeyboardCharacter
        newPageObject.KeyClickSupress = Me.KeyClickSupress
        newPageObject.FlipImageVertically = Me.FlipImageVertically
        newPageObject.TextAlignment = Me.TextAlignment
        newPageObject.DisableButton = Me.DisableButton
        newPageObject.MaintainAspectRatio = Me.MaintainAspectRatio
        ' The gauge offset is a plain number and is copied whatever the destination.
        newPageObject.GaugeMinDisplayOffset = Me.GaugeMinDisplayOffset
        ' This writes the private field directly, which is allowed because the copy is the same
        ' class. Logic added to the FontName setter would therefore not run for copies.
        newPageObject._FontName = Me.FontName
        ' The filter text travels in both branches. A copy into another project keeps it even
        ' though its device names are cleared.
        newPageObject.AutoAssignCommandFilter = Me.AutoAssignCommandFilter
        newPageObject.DisableHighlightDarken = Me.DisableHighlightDarken

        ' The address itself survives a copy into another project. WebViewLabelVariable is still
        ' set to "None" there.
        newPageObject.WebViewAddress = Me.WebViewAddress
        newPageObject.WebViewPageLoadRefresh = Me.WebViewPageLoadRefresh

        newPageObject.WebViewDisableUI = Me.WebViewDisableUI
        ' Static text is kept in both cases. Only the variable that would replace it depends on
        ' sameProject.
        newPageObject.TextLabel = Me.TextLabel
        newPageObject.HDLDestinations = Me.HDLDestinations
        newPageObject.HDLSingleLightingChannel = Me.HDLSingleLightingChannel
        newPageObject.HDLSingleLightingChannelLevel = Me.HDLSingleLightingChannelLevel
        ' Assigning the source value replaces the initializer's 1 in every copy.
        newPageObject.HDLFunctionType = Me.HDLFunctionType
        newPageObject.HDLArea = Me.HDLArea
        newPageObject.HDLAreaChannel = Me.HDLAreaChannel
        newPageObject.HDLScene = Me.HDLScene
        newPageObject.HDLFadeTime = Me.HDLFadeTime
        newPageObject.HDLSequenceArea = Me.HDLSequenceArea
        newPageObject.HDLSequence = Me.HDLSequence
        newPageObject.HDLSwitchID = Me.HDLSwitchID
        newPageObject.HDLSwitchStatus = Me.HDLSwitchStatus
        newPageObject.HDLSensorChannel = Me.HDLSensorChannel
        newPageObject.HDLCurtainCommand = Me.HDLCurtainCommand

        ' Copying ObjectType keeps the copy the same kind of element as its source.
        newPageObject.ObjectType = Me.ObjectType
        newPageObject.Autosize = Me.Autosize
        ' Colour, font index and size are appearance settings and are copied unconditionally.
        newPageObject.TextColor = Me.TextColor
        newPageObject.TextHighlightColor = Me.TextHighlightColor
        newPageObject.TextFont = Me.TextFont
        newPageObject.TextSize = Me.TextSize

        ' Selected text and image travel in both cases. SelectedFlag, which would select them,
        ' becomes "None" across projects.
        newPageObject.SelectedText = Me.SelectedText
        newPageObject.SelectedImage_Filename = Me.SelectedImage_Filename
        ' Join numbers, channels, zones and similar parameters are copied in both cases. Only the
        ' link switches, device names, variables, flags, targets and the Crestron feedback request
        ' depend on sameProject.
        newPageObject.CrestronDigitalJoin = Me.CrestronDigitalJoin
        ' These Crestron join and hold settings are copied in both branches. CrestronLink and
        ' CrestronDevice are reset for another project.
        newPageObject.CrestronButtonHold = Me.CrestronButtonHold
        newPageObject.CrestronPressHold = Me.CrestronPressHold
        newPageObject.CrestronSerialJoin = Me.CrestronSerialJoin
        newPageObject.WebViewLocalFile = Me.WebViewLocalFile

        ' This is copied for both cases here, but the Else branch below sets it back to False for
        ' a copy into another project.
        newPageObject.CrestronRequestFeedback = Me.CrestronRequestFeedback
        ' Refresh settings travel, but across projects ImageLabelVariable is set to "".
        newPageObject.ImageRefreshRate = Me.ImageRefreshRate
        newPageObject.ImageRefresh = Me.ImageRefresh
        ' LutronAddress is copied in both cases, while LutronLink and LutronDevice are reset
        ' across projects.
        newPageObject.LutronAddress = Me.LutronAddress
        newPageObject.PushHighlight = Me.PushHighlight
        newPageObject.LutronButton = Me.LutronButton

        ' Rako room, channel and fade options are copied. Across projects RakoLink becomes False
        ' and RakoDevice "".
        newPageObject.RakoRoom = Me.RakoRoom
        newPageObject.RakoSceneChannel = Me.RakoSceneChannel
        newPageObject.RakoSceneSave = Me.RakoSceneSave
        newPageObject.RakoFadeUp = Me.RakoFadeUp
        newPageObject.RakoFadeDown = Me.RakoFadeDown

        ' Every Legrand number and the auto-feedback switch travel in both cases. Only the link
        ' and device are branch-dependent.
        newPageObject.LegrandMyHomeCategory = Me.LegrandMyHomeCategory
        newPageObject.LegrandMyHomeAreaNumber = Me.LegrandMyHomeAreaNumber
        newPageObject.LegrandMyHomePLNumber = Me.LegrandMyHomePLNumber
        newPageObject.LegrandMyHomeGroupNumber = Me.LegrandMyHomeGroupNumber
        newPageObject.LegrandMyHomeInterfaceNumber = Me.LegrandMyHomeInterfaceNumber
        newPageObject.LegrandMyHomeFunctionNumber = Me.LegrandMyHomeFunctionNumber
        newPageObject.LegrandMyHomeAutoFeedback = Me.LegrandMyHomeAutoFeedback

        ' These MarineMagicEye values travel in both cases. The link and device do not.
        newPageObject.MarineMagicEyeSceneChannel = Me.MarineMagicEyeSceneChannel
        newPageObject.MarineMagicEyeButtonType = Me.MarineMagicEyeButtonType
        newPageObject.MarineMagicEyeSceneChannels = Me.MarineMagicEyeSceneChannels

        newPageObject.LegoolusChannel = Me.LegoolusChannel

        newPageObject.NuvoCommand = Me.NuvoCommand
        newPageObject.NuvoSource = Me.NuvoSource
        newPageObject.NuvoZone = Me.NuvoZone

        ' The Opus numbers travel in both cases. OpusLink, OpusDevice and OpusServerTransmitID are
        ' reset across projects.
        newPageObject.OpusZone = Me.OpusZone
        newPageObject.OpusMCU = Me.OpusMCU
        newPageObject.OpusItem = Me.OpusItem
        newPageObject.OpusGaugeMax = Me.OpusGaugeMax
        ' SubPageVisible travels in both cases, while SubpageName is kept only within the same
        ' project.
        newPageObject.SubPageVisible = Me.SubPageVisible

        newPageObject.GaugeConstantActions = Me.GaugeConstantActions

        ' The Systemline zone, source, function and line numbers travel. Their links and devices
        ' are handled in the branch below.
        newPageObject.SystemlineControllerZone = Me.SystemlineControllerZone
        newPageObject.SystemlineControllerSource = Me.SystemlineControllerSource
        newPageObject.SystemlineControllerFunction = Me.SystemlineControllerFunction

        newPageObject.SystemlineMusicServerZone = Me.SystemlineMusicServerZone
        newPageObject.SystemlineMusicServerFunction = Me.SystemlineMusicServerFunction
        newPageObject.SystemlineMusicServerLineNumber = Me.SystemlineMusicServerLineNumber

        ' CBus function and group travel in both cases. Across projects CBusLightingLink is False
        ' and the device "".
        newPageObject.CBusLightingFunction = Me.CBusLightingFunction
        newPageObject.CBusLightingGroup = Me.CBusLightingGroup

        newPageObject.HorizontalGauge = Me.HorizontalGauge

        newPageObject.BringToFrontWhenRevealed = Me.BringToFrontWhenRevealed

        ' The values in this branch are kept only when sameProject is True. They are the device
        ' names and their link switches, the flags, the variables, the page and subpage targets,
        ' and the actions. The Else branch clears or leaves at default the corresponding values,
        ' so a new field of this kind needs handling in both branches.
        If sameProject Then
            ' A cross-project copy keeps the "" initial values of both slide numbers.
            newPageObject.SlideNumberX = Me.SlideNumberX
            newPageObject.SlideNumberY = Me.SlideNumberY

            newPageObject.ArtnetDevice = Me.ArtnetDevice
            newPageObject.ArtnetLink = Me.ArtnetLink

            newPageObject.ColorWheelBlueNumber = Me.ColorWheelBlueNumber
            newPageObject.ColorWheelGreenNumber = Me.ColorWheelGreenNumber
            newPageObject.ColorWheelRedNumber = Me.ColorWheelRedNumber

            ' PageJump and SubpageName keep their targets only within the same project. Across
            ' projects PageJump goes back to "None" and SubpageName stays the empty string from
            ' Sub New.
            newPageObject.PageJump = Me.PageJump
            newPageObject.SubpageName = Me.SubpageName
            ' Across projects this becomes "None" in the Else branch, the same literal Sub New
            ' uses.
            newPageObject.NumberVariable = Me.NumberVariable
            ' The flag name and its value travel together here. Across projects the name becomes
            ' "None" and the value keeps the False it got in Sub New.
            newPageObject.ActionEnableFlag = Me.ActionEnableFlag
            newPageObject.ActionEnableFlagValue = Me.ActionEnableFlagValue
            ' Both objects must hold at least eight inner lists here. The new object gets them
            ' from Sub New, but Me.Actions can be replaced through its setter, and a shorter list
            ' makes Actions(i) throw ArgumentOutOfRangeException. Every item must be a clsAction,
            ' or the For Each conversion throws InvalidCastException.
            For i As Integer = 0 To 7
                ' Actions keep their event index and order. A source with two press actions and
                ' one tap action gives a copy with two items in Actions(0), one in Actions(5) and
                ' the other six lists empty.
                For Each act As clsAction In Me.Actions(i)
                    ' The target list is one of those Sub New created, so Add needs no setup. Each
                    ' action goes through its own Copy with the same flag rather than being added
                    ' by reference.
                    newPageObject.Actions(i).Add(act.Copy(sameProject))
                Next
            Next

            ' This reads the field directly, so if PushActions was set to Nothing, For Each throws
            ' NullReferenceException. The new object's PushActions is the empty list made in Sub
            ' New.
            For Each act As clsAction In _PushActions
                ' Order is preserved, so three push actions in the source become three copied
                ' actions in the same sequence. An empty source list leaves the copy's list empty.
                newPageObject.PushActions.Add(act.Copy(sameProject))
            Next


            ' These two, like the Futronix, HDL and Artnet pairs below and above, are set only in
            ' this branch. A copy into another project keeps the link at False and the device at
            ' its constructor value.
            newPageObject.MarineMagicEyeLink = Me.MarineMagicEyeLink
            ' Across projects MarineMagicEyeLink stays False and MarineMagicEyeDevice stays
            ' Nothing.
            newPageObject.MarineMagicEyeDevice = Me.MarineMagicEyeDevice


            newPageObject.FutronixDevice = Me.FutronixDevice
            newPageObject.FutronixLink = Me.FutronixLink

            ' Across projects HDLLink stays False and HDLDevice stays Nothing.
            newPageObject.HDLLink = Me.HDLLink
            newPageObject.HDLDevice = Me.HDLDevice

            ' Visibility and selection flags are carried over in the same project only. Across
            ' projects the copy becomes "Always Visible" with "None" as its selected flag.
            newPageObject.DisplayFlag = Me.DisplayFlag
            newPageObject.SelectedFlag = Me.SelectedFlag

            ' Link switches and device names are kept together, so a same-project copy talks to
            ' the same Crestron and Rako devices as its source.
            newPageObject.CrestronLink = Me.CrestronLink
            newPageObject.RakoLink = Me.RakoLink
            newPageObject.RakoDevice = Me.RakoDevice
            newPageObject.CrestronDevice = Me.CrestronDevice

            ' All three label variables are kept here. The Else branch writes "None" for text and
            ' web view but "" for the image variable.
            newPageObject.TextLabelVariable = Me.TextLabelVariable
            newPageObject.WebViewLabelVariable = Me.WebViewLabelVariable
            newPageObject.ImageLabelVariable = Me.ImageLabelVariable

            ' Lutron link and device travel only within the same project.
            newPageObject.LutronLink = Me.LutronLink

            newPageObject.LutronDevice = Me.LutronDevice

            newPageObject.LegoolusLink = Me.LegoolusLink
            newPageObject.LegoolusDevice = Me.LegoolusDevice

            newPageObject.NuvoLink = Me.NuvoLink
            newPageObject.NuvoDevice = Me.NuvoDevice

            newPageObject.OpusLink = Me.OpusLink
            newPageObject.OpusDevice = Me.OpusDevice
            ' The transmit ID is kept together with the Opus link and device, and all three are
            ' blanked together for a copy into another project.
            newPageObject.OpusServerTransmitID = Me.OpusServerTransmitID

            ' Systemline link and device are kept together, so both ends of the pair stay
            ' consistent.
            newPageObject.SystemlineControllerLink = Me.SystemlineControllerLink
            newPageObject.SystemlineControllerDevice = Me.SystemlineControllerDevice

            newPageObject.SystemlineMusicServerLink = Me.SystemlineMusicServerLink
            newPageObject.SystemlineMusicServerDevice = Me.SystemlineMusicServerDevice

            ' Legrand link and device are paired the same way as the other systems.
            newPageObject.LegrandMyHomeLink = Me.LegrandMyHomeLink
            newPageObject.LegrandMyHomeDevice = Me.LegrandMyHomeDevice

            newPageObject.CBusLightingLink = Me.CBusLightingLink
            newPageObject.CBusLightingDevice = Me.CBusLightingDevice
        Else
            ' The copy already holds "None" from the field initializer, so this assignment leaves
            ' it unchanged. Actions and PushActions stay empty in this branch.
            newPageObject.PageJump = "None"
            ' These literals match the ones Sub New writes, so a cross-project copy has a fresh
            ' element's flag state.
            newPageObject.DisplayFlag = "Always Visible"
            newPageObject.SelectedFlag = "None"
            newPageObject.ActionEnableFlag = "None"


            ' Resetting the link ensures the copy does not send Crestron commands to a device name
            ' that is now "".
            newPageObject.CrestronLink = False
            ' This runs after the unconditional copy of CrestronRequestFeedback above, so for a
            ' copy into another project it overrides the copied value. Moving this reset above
            ' that copy would let the source value through.
            newPageObject.CrestronRequestFeedback = False
            ' Writes "", whereas a fresh element holds Nothing here.
            newPageObject.CrestronDevice = ""

            ' Writes "None", whereas Sub New gives a fresh element "" for TextLabelVariable.
            newPageObject.TextLabelVariable = "None"
            ' Unlike the other two label variables, this one is cleared to "" rather than "None".
            newPageObject.ImageLabelVariable = ""

            ' Each pair below clears a link switch and its device name together. Join, zone and
            ' channel numbers copied above stay as they were.
            newPageObject.LutronLink = False
            newPageObject.LutronDevice = ""

            newPageObject.RakoDevice = ""
            newPageObject.RakoLink = False

            newPageObject.LegoolusDevice = ""
            newPageObject.LegoolusLink = False

            newPageObject.NuvoDevice = ""
            newPageObject.NuvoLink = False

            newPageObject.OpusDevice = ""
            newPageObject.OpusServerTransmitID = ""
            ' Assigning 0 passes through the Integer property and stores False in the Boolean
            ' field, the same end state as the False assignments used for the other links.
            newPageObject.OpusLink = 0

            newPageObject.SystemlineControllerLink = False
            newPageObject.SystemlineControllerDevice = ""

            newPageObject.SystemlineMusicServerLink = False
            newPageObject.SystemlineMusicServerDevice = ""
            ' "None" here matches the Sub New default for NumberVariable.
            newPageObject.NumberVariable = "None"

            newPageObject.LegrandMyHomeLink = False
            newPageObject.LegrandMyHomeDevice = ""

            newPageObject.CBusLightingLink = False
            newPageObject.CBusLightingDevice = ""

            ' Writes "None", while a fresh element's WebViewLabelVariable is Nothing because Sub
            ' New never sets it.
            newPageObject.WebViewLabelVariable = "None"

        End If
        ' The return type is Object, so a caller with Option Strict On needs CType or DirectCast
        ' to clsPageObject before using members.
        Return newPageObject
    End Function

    ''' <summary>
    ''' Without an access modifier, VB makes this property Public. ReadOnly(True) only locks the
    ''' PropertyGrid field, and the setter still works from code, which is how Copy assigns
    ''' positions.
    ''' </summary>
    <CategoryAttribute("Position"), [ReadOnly](True), Browsable(True), Description("Portrait X co-ordinate")> Property Portrait_X() As Integer
        Get
            Return _Portrait_X
        End Get
        Set(ByVal value As Integer)
            _Portrait_X = value
        End Set
    End Property
    ''' <summary>
    ''' No setter here checks ranges, so any Integer is stored, including the -1 that marks an
    ''' unplaced element.
    ''' </summary>
    <CategoryAttribute("Position"), [ReadOnly](True), Browsable(True), Description("Portrait Y co-ordinate")> Property Portrait_Y() As Integer
        Get
            Return _Portrait_Y
        End Get
        Set(ByVal value As Integer)
            _Portrait_Y = value
        End Set
    End Property
    ''' <summary>
    ''' Portrait and landscape positions are separate fields. Setting one pair leaves the other
    ''' untouched.
    ''' </summary>
    <CategoryAttribute("Position"), [ReadOnly](True), Browsable(True), Description("Landscape X co-ordinate")> Property Landscape_X() As Integer
        Get
            Return _Landscape_X
        End Get
        Set(ByVal value As Integer)
            _Landscape_X = value
        End Set
    End Property
    <CategoryAttribute("Position"), [ReadOnly](True), Browsable(True), Description("Landscape Y co-ordinate")> Property Landscape_Y() As Integer
        Get
            Return _Landscape_Y
        End Get
        Set(ByVal value As Integer)
            _Landscape_Y = value
        End Set
    End Property
    ''' <summary>
    ''' Stores the name as given with no check that a file exists. A fresh element holds "".
    ''' </summary>
    <CategoryAttribute("Appearance"), [ReadOnly](True), Browsable(True), Description("Image filename")> Public Property Image_Filename() As String
        Get
            Return _Image_Filename
        End Get
        Set(ByVal Value As String)
            _Image_Filename = Value

        End Set

    End Property
    ''' <summary>
    ''' Defaults to True through the field initializer. Copy carries the value in both branches.
    ''' </summary>
    <CategoryAttribute("Appearance"), [ReadOnly](True), Browsable(True), Description("Visible in Portrait")> Public Property PortraitVisible() As Boolean
        Get
            Return _PortraitVisible
        End Get
        Set(ByVal value As Boolean)
            _PortraitVisible = value
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) keeps this property out of the PropertyGrid, but it is still serialized
    ''' with the object and copied by Copy.
    ''' </summary>
    <Browsable(False)> Public Property TextColor() As Drawing.Color
        Get
            Return _TextColor
        End Get
        Set(ByVal value As Drawing.Color)
            _TextColor = value
        End Set
    End Property
    ''' <summary>
    ''' TextFont is an Integer index starting at 0, kept separately from the FontName string.
    ''' </summary>
    <Browsable(False)> Public Property TextFont() As Integer
        Get
            Return _TextFont
        End Get
        Set(ByVal value As Integer)
            _TextFont = value
        End Set
    End Property
    ''' <summary>
    ''' Starts at 14. Any Integer is accepted.
    ''' </summary>
    <Browsable(False)> Public Property TextSize() As Integer
        Get
            Return _TextSize
        End Get
        Set(ByVal value As Integer)
            _TextSize = value
        End Set
    End Property
    <CategoryAttribute("Appearance"), [ReadOnly](True), Browsable(True), Description("Visible in Landscape")> Public Property LandscapeVisible() As Boolean
        Get
            Return _LandscapeVisible
        End Get
        Set(ByVal value As Boolean)
            _LandscapeVisible = value
        End Set
    End Property
    ''' <summary>
    ''' Setting this changes only the flag. Nothing in this class adjusts Width or Height in
    ''' response.
    ''' </summary>
    <CategoryAttribute("Appearance"), [ReadOnly](True), Browsable(True), Description("Auto size to fit image")> Public Property Autosize() As Boolean
        Get
            Return _Autosize
        End Get
        Set(ByVal value As Boolean)
            _Autosize = value
        End Set
    End Property
    <CategoryAttribute("Appearance"), [ReadOnly](True), Browsable(True), Description("Label Text")> Public Property TextLabel() As String
        Get
            Return _TextLabel
        End Get
        Set(ByVal value As String)
            _TextLabel = value
        End Set
    End Property
    ''' <summary>
    ''' Width and Height start at 0 and have no lower bound here.
    ''' </summary>
    <CategoryAttribute("Position"), [ReadOnly](True), Browsable(True), Description("Width")> Public Property Width() As Integer
        Get
            Return _Width
        End Get
        Set(ByVal value As Integer)
            _Width = value
        End Set
    End Property
    <CategoryAttribute("Position"), [ReadOnly](True), Browsable(True), Description("Height")> Public Property Height() As Integer
        Get
            Return _Height
        End Get
        Set(ByVal value As Integer)
            _Height = value
        End Set
    End Property

    ''' <summary>
    ''' "None" is the value that Sub New's initializer and Copy's Else branch both use for no
    ''' target.
    ''' </summary>
    <CategoryAttribute("Actions"), [ReadOnly](True), Browsable(True), Description("Jump to Page")> Public Property PageJump() As String
        Get
            Return _PageJump
        End Get
        Set(ByVal value As String)
            _PageJump = value
        End Set
    End Property
    ''' <summary>
    ''' Assigning the type changes no other field, so defaults suited to one type remain when
    ''' another is chosen.
    ''' </summary>
    <CategoryAttribute("General"), [ReadOnly](True), Browsable(True), Description("Object Type")> Public Property ObjectType() As PageObjectType
        Get
            Return _ObjectType
        End Get
        Set(ByVal value As PageObjectType)
            _ObjectType = value
        End Set
    End Property
    ''' <summary>
    ''' The getter returns the live list, not a copy, so changes made through it change this
    ''' element. A replacement set here must keep the eight inner lists in index order, because Copy
    ''' reads Actions(0) to Actions(7) of the source.
    ''' </summary>
    <Browsable(False)> Public Property Actions() As ArrayList
        Get
            Return _Actions
        End Get
        Set(ByVal value As ArrayList)
            _Actions = value
        End Set
    End Property
    ''' <summary>
    ''' "Always Visible" is the default and the value Copy writes for another project.
    ''' </summary>
    <CategoryAttribute("Position"), [ReadOnly](True), Browsable(True), Description("Display Flag")> Public Property DisplayFlag() As String
        Get
            Return _DisplayFlag
        End Get
        Set(ByVal value As String)
            _DisplayFlag = value
        End Set
    End Property
    ''' <summary>
    ''' "None" means no selection flag. The same literal is used by Sub New and by Copy across
    ''' projects.
    ''' </summary>
    <CategoryAttribute("Appearance"), [ReadOnly](True), Browsable(True), Description("Selected Flag")> Public Property SelectedFlag() As String
        Get
            Return _SelectedFlag
        End Get
        Set(ByVal value As String)
            _SelectedFlag = value
        End Set
    End Property
    <CategoryAttribute("Appearance"), [ReadOnly](True), Browsable(True), Description("Selected Text")> Public Property SelectedText() As String
        Get
            Return _SelectedText
        End Get
        Set(ByVal value As String)
            _SelectedText = value
        End Set
    End Property
    <CategoryAttribute("Appearance"), [ReadOnly](True), Browsable(True), Description("Selected Image filename")> Public Property SelectedImage_Filename() As String
        Get
            Return _SelectedImage_Filename
        End Get
        Set(ByVal Value As String)
            _SelectedImage_Filename = Value
        End Set
    End Property
    <Browsable(False)> Public Property CrestronLink() As Boolean
        Get
            Return _CrestronLink
        End Get
        Set(ByVal Value As Boolean)
            _CrestronLink = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing on a fresh element, "" after a cross-project copy, and the source's name after a
    ''' same-project copy.
    ''' </summary>
    <Browsable(False)> Public Property CrestronDevice() As String
        Get
            Return _CrestronDevice
        End Get
        Set(ByVal Value As String)
            _CrestronDevice = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts at 1 and is copied in both branches of Copy.
    ''' </summary>
    <Browsable(False)> Public Property CrestronDigitalJoin() As Integer
        Get
            Return _CrestronDigitalJoin
        End Get
        Set(ByVal Value As Integer)
            _CrestronDigitalJoin = Value
        End Set
    End Property
    <Browsable(False)> Public Property CrestronButtonHold() As Boolean
        Get
            Return _CrestronButtonHold
        End Get
        Set(ByVal Value As Boolean)
            _CrestronButtonHold = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds "" on a fresh element and "None" after a cross-project copy.
    ''' </summary>
    <Browsable(False)> Public Property TextLabelVariable() As String
        Get
            Return _TextLabelVariable
        End Get
        Set(ByVal Value As String)
            _TextLabelVariable = Value
        End Set
    End Property
    ''' <summary>
    ''' Holds Nothing on a fresh element and "" after a cross-project copy.
    ''' </summary>
    <Browsable(False)> Public Property ImageLabelVariable() As String
        Get
            Return _ImageLabelVariable
        End Get
        Set(ByVal Value As String)
            _ImageLabelVariable = Value
        End Set
    End Property
    <Browsable(False)> Public Property ImageRefresh() As Boolean
        Get
            Return _ImageRefresh
        End Get
        Set(ByVal Value As Boolean)
            _ImageRefresh = Value
        End Set
    End Property

    ''' <summary>
    ''' A Double starting at 0. Copy passes the exact value on.
    ''' </summary>
    <Browsable(False)> Public Property ImageRefreshRate() As Double
        Get
            Return _ImageRefreshRate
        End Get
        Set(ByVal Value As Double)
            _ImageRefreshRate = Value
        End Set
    End Property
    ''' <summary>
    ''' Kept across projects, unlike LutronDevice and LutronLink.
    ''' </summary>
    <Browsable(False)> Public Property LutronAddress() As String
        Get
            Return _LutronAddress
        End Get
        Set(ByVal Value As String)
            _LutronAddress = Value
        End Set
    End Property


    <Browsable(False)> Public Property LutronDevice() As String
        Get
            Return _LutronDevice
        End Get
        Set(ByVal value As String)
            _LutronDevice = value
        End Set
    End Property
    <Browsable(False)> Public Property LutronLink() As Boolean
        Get
            Return _LutronLink
        End Get
        Set(ByVal Value As Boolean)
            _LutronLink = Value
        End Set
    End Property

    <Browsable(False)> Public Property PushHighlight() As Boolean
        Get

            Return _PushHighlight
        End Get
        Set(ByVal Value As Boolean)
            _PushHighlight = Value
        End Set
    End Property
    ''' <summary>
    ''' Starts at 1 and travels in both branches of Copy.
    ''' </summary>
    <Browsable(False)> Public Property LutronButton() As Integer
        Get
            Return _LutronButton
        End Get
        Set(ByVal Value As Integer)
            _LutronButton = Value
        End Set
    End Property

    ''' <summary>
    ''' This list is kept apart from the eight event lists in Actions. Setting it to Nothing makes
    ''' Copy throw when it walks the list.
    ''' </summary>
    <Browsable(False)> Public Property PushActions() As ArrayList
        Get

            Return _PushActions
        End Get
        Set(ByVal Value As ArrayList)

            _PushActions = Value
        End Set
    End Property
    ''' <summary>
    ''' Declared without Public, which in a class still makes the property Public.
    ''' </summary>
    <Browsable(False)> Property CrestronSerialJoin() As Integer
        Get
            Return _CrestronSerialJoin
        End Get
        Set(ByVal Value As Integer)
            _CrestronSerialJoin = Value
        End Set
    End Property
    ''' <summary>
    ''' Pairs with ActionEnableFlagValue. "None" is the no-flag value set by Sub New and by Copy
    ''' across projects.
    ''' </summary>
    <Browsable(False)> Public Property ActionEnableFlag() As String
        Get
            Return _ActionEnableFlag
        End Get
        Set(ByVal Value As String)
            _ActionEnableFlag = Value
        End Set
    End Property
    ''' <summary>
    ''' Not set in Sub New, so it starts False. A cross-project copy leaves it False.
    ''' </summary>
    <Browsable(False)> Public Property ActionEnableFlagValue() As Boolean
        Get
            Return _ActionEnableFlagValue
        End Get
        Set(ByVal Value As Boolean)
            _ActionEnableFlagValue = Value
        End Set
    End Property

    ''' <summary>
    ''' False on a fresh element. Copy keeps the source's value only when sameProject is True.
    ''' </summary>
    <Browsable(False)> Property CrestronRequestFeedback() As Boolean
        Get
            Return _CrestronRequestFeedback
        End Get
        Set(ByVal Value As Boolean)
            _CrestronRequestFeedback = Value
        End Set
    End Property

    ''' <summary>
    ''' "" means no subpage. A cross-project copy keeps this "".
    ''' </summary>
    <Browsable(False)> Public Property SubpageName() As String
        Get
            Return _SubpageName
        End Get
        Set(ByVal Value As String)
            _SubpageName = Value
        End Set
    End Property
    <Browsable(False)> Public Property DisplayTransition() As Integer
        Get
            Return _DisplayTransition
        End Get
        Set(ByVal Value As Integer)
            _DisplayTransition = Value
        End Set
    End Property
    <Browsable(False)> Public Property DisplayTransitionPixels() As Integer
        Get
            Return _DisplayTransitionPixels
        End Get
        Set(ByVal Value As Integer)
            _DisplayTransitionPixels = Value
        End Set
    End Property
    ''' <summary>
    ''' Sub New starts this at 0.01, and any Double is stored as given.
    ''' </summary>
    <Browsable(False)> Public Property DisplayTransitionTime() As Double
        Get
            Return _DisplayTransitionTime
        End Get
        Set(ByVal Value As Double)
            _DisplayTransitionTime = Value
        End Set
    End Property
    <Browsable(False)> Public Property DisplayTransitionFadeOut() As Boolean
        Get
            Return _DisplayTransitionFadeOut
        End Get
        Set(ByVal Value As Boolean)
            _DisplayTransitionFadeOut = Value
        End Set
    End Property

    <Browsable(False)> Public Property RakoLink() As Boolean
        Get
            Return _RakoLink
        End Get
        Set(ByVal Value As Boolean)
            _RakoLink = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts at 1 and travels in both branches of Copy.
    ''' </summary>
    <Browsable(False)> Public Property RakoRoom() As Integer
        Get
            Return _RakoRoom
        End Get
        Set(ByVal Value As Integer)
            _RakoRoom = Value
        End Set
    End Property

    <Browsable(False)> Public Property RakoSceneChannel() As Integer
        Get
            Return _RakoSceneChannel
        End Get
        Set(ByVal Value As Integer)
            _RakoSceneChannel = Value
        End Set
    End Property

    <Browsable(False)> Public Property RakoDevice() As String
        Get
            Return _RakoDevice
        End Get
        Set(ByVal Value As String)
            _RakoDevice = Value
        End Set
    End Property
    <Browsable(False)> Public Property RakoSceneSave() As Boolean
        Get
            Return _RakoSceneSave
        End Get
        Set(ByVal Value As Boolean)
            _RakoSceneSave = Value
        End Set
    End Property
    <Browsable(False)> Public Property RakoFadeUp() As Boolean
        Get
            Return _RakoFadeUp
        End Get
        Set(ByVal Value As Boolean)
            _RakoFadeUp = Value
        End Set
    End Property
    <Browsable(False)> Public Property RakoFadeDown() As Boolean
        Get
            Return _RakoFadeDown
        End Get
        Set(ByVal Value As Boolean)
            _RakoFadeDown = Value
        End Set
    End Property

    ''' <summary>
    ''' The name is used as it stands. Copy reads and writes this exact property.
    ''' </summary>
    <Browsable(False)> Public Property KeyClickSupress() As Boolean
        Get
            Return _KeyClickSupress
        End Get
        Set(ByVal Value As Boolean)
            _KeyClickSupress = Value
        End Set
    End Property
    ''' <summary>
    ''' Kept only in a same-project copy. Otherwise it stays False.
    ''' </summary>
    <Browsable(False)> Public Property MarineMagicEyeLink() As Boolean
        Get
            Return _MarineMagicEyeLink
        End Get
        Set(ByVal Value As Boolean)
            _MarineMagicEyeLink = Value
        End Set
    End Property
    <Browsable(False)> Public Property MarineMagicEyeDevice() As String
        Get
            Return _MarineMagicEyeDevice
        End Get
        Set(ByVal Value As String)
            _MarineMagicEyeDevice = Value
        End Set
    End Property
    <Browsable(False)> Public Property MarineMagicEyeSceneChannel() As Integer
        Get
            Return _MarineMagicEyeSceneChannel
        End Get
        Set(ByVal Value As Integer)
            _MarineMagicEyeSceneChannel = Value
        End Set
    End Property

    <Browsable(False)> Public Property MarineMagicEyeButtonType() As Integer
        Get
            Return _MarineMagicEyeButtonType
        End Get
        Set(ByVal Value As Integer)
            _MarineMagicEyeButtonType = Value
        End Set
    End Property

    ''' <summary>
    ''' Carried by Copy in both branches, alongside the Integer scene channel.
    ''' </summary>
    <Browsable(False)> Public Property MarineMagicEyeSceneChannels() As String
        Get
            Return _MarineMagicEyeSceneChannels
        End Get
        Set(ByVal Value As String)
            _MarineMagicEyeSceneChannels = Value
        End Set
    End Property


    ''' <summary>
    ''' Starts as "" and is copied whatever the destination project.
    ''' </summary>
    <Browsable(False)> Public Property WebViewAddress() As String
        Get
            Return _WebViewAddress
        End Get
        Set(ByVal Value As String)
            _WebViewAddress = Value
        End Set
    End Property

    <Browsable(False)> Public Property WebViewPageLoadRefresh() As Boolean
        Get
            Return _WebViewPageLoadRefresh
        End Get
        Set(ByVal Value As Boolean)
            _WebViewPageLoadRefresh = Value
        End Set
    End Property
    <Browsable(False)> Public Property FlipImageVertically() As Boolean
        Get
            Return _FlipImageVertically
        End Get
        Set(ByVal Value As Boolean)
            _FlipImageVertically = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing on a fresh element, "None" after a cross-project copy.
    ''' </summary>
    <Browsable(False)> Public Property WebViewLabelVariable() As String
        Get
            Return _WebViewLabelVariable
        End Get
        Set(value As String)
            _WebViewLabelVariable = value
        End Set
    End Property

    ''' <summary>
    ''' Align_Center is the default from Sub New.
    ''' </summary>
    <Browsable(False)> Public Property TextAlignment() As PageObjectAlignment
        Get
            Return _TextAlignment
        End Get
        Set(value As PageObjectAlignment)
            _TextAlignment = value
        End Set
    End Property

    <Browsable(False)> Public Property DisableButton() As Boolean
        Get
            Return _DisableButton
        End Get
        Set(value As Boolean)
            _DisableButton = value
        End Set
    End Property

    ''' <summary>
    ''' LegoolusLink and LegoolusDevice are cleared together when copied into another project.
    ''' </summary>
    <Browsable(False)> Public Property LegoolusLink() As Boolean
        Get
            Return _LegoolusLink
        End Get
        Set(value As Boolean)
            _LegoolusLink = value
        End Set
    End Property

    <Browsable(False)> Public Property LegoolusDevice() As String
        Get
            Return _LegoolusDevice
        End Get
        Set(value As String)
            _LegoolusDevice = value
        End Set
    End Property


    <Browsable(False)> Public Property LegoolusChannel() As Integer
        Get
            Return _LegoolusChannel
        End Get
        Set(value As Integer)
            _LegoolusChannel = value
        End Set
    End Property

    ''' <summary>
    ''' NuvoLink and NuvoDevice are cleared together across projects, while zone, source and command
    ''' travel.
    ''' </summary>
    <Browsable(False)> Public Property NuvoLink() As Boolean
        Get
            Return _NuvoLink
        End Get
        Set(value As Boolean)
            _NuvoLink = value
        End Set
    End Property

    <Browsable(False)> Public Property NuvoDevice() As String
        Get
            Return _NuvoDevice
        End Get
        Set(value As String)
            _NuvoDevice = value
        End Set
    End Property

    <Browsable(False)> Public Property NuvoZone() As Integer
        Get
            Return _NuvoZone
        End Get
        Set(value As Integer)
            _NuvoZone = value
        End Set
    End Property

    <Browsable(False)> Public Property NuvoSource() As Integer
        Get
            Return _NuvoSource
        End Get
        Set(value As Integer)
            _NuvoSource = value
        End Set
    End Property
    <Browsable(False)> Public Property NuvoCommand() As Integer
        Get
            Return _NuvoCommand
        End Get
        Set(value As Integer)
            _NuvoCommand = value
        End Set
    End Property

    ''' <summary>
    ''' The property is typed Integer while its field is Boolean, so with Option Strict Off every
    ''' access converts the value. Setting any non-zero value stores True and setting 0 stores
    ''' False. Reading returns -1 for True and 0 for False, so a caller comparing the result with 1
    ''' never matches; test for non-zero instead.
    ''' </summary>
    <Browsable(False)> Public Property OpusLink() As Integer
        Get
            Return _OpusLink
        End Get
        Set(value As Integer)
            _OpusLink = value
        End Set
    End Property
    ''' <summary>
    ''' Blanked to "" together with OpusServerTransmitID for a copy into another project.
    ''' </summary>
    <Browsable(False)> Public Property OpusDevice() As String
        Get
            Return _OpusDevice
        End Get
        Set(value As String)
            _OpusDevice = value
        End Set
    End Property

    <Browsable(False)> Public Property OpusZone() As Integer
        Get
            Return _OpusZone
        End Get
        Set(value As Integer)
            _OpusZone = value
        End Set
    End Property

    <Browsable(False)> Public Property OpusMCU() As Integer
        Get
            Return _OpusMCU
        End Get
        Set(value As Integer)
            _OpusMCU = value
        End Set
    End Property

    <Browsable(False)> Public Property OpusItem() As Integer
        Get
            Return _OpusItem
        End Get
        Set(value As Integer)
            _OpusItem = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 100 from Sub New. No range is enforced.
    ''' </summary>
    <Browsable(False)> Public Property OpusGaugeMax() As Integer
        Get
            Return _OpusGaugeMax
        End Get
        Set(value As Integer)
            _OpusGaugeMax = value
        End Set
    End Property

    <Browsable(False)> Public Property OpusServerTransmitID() As String
        Get
            Return _OpusServerTransmitID
        End Get
        Set(value As String)
            _OpusServerTransmitID = value
        End Set
    End Property

    ''' <summary>
    ''' True by default and copied in both branches.
    ''' </summary>
    <Browsable(False)> Public Property SubPageVisible() As Boolean
        Get
            Return _SubPageVisible
        End Get
        Set(value As Boolean)
            _SubPageVisible = value
        End Set
    End Property

    ''' <summary>
    ''' The link and device are cleared across projects. Zone, source and function are copied in
    ''' both cases.
    ''' </summary>
    <Browsable(False)> Public Property SystemlineControllerLink() As Boolean
        Get
            Return _SystemlineControllerLink
        End Get
        Set(value As Boolean)
            _SystemlineControllerLink = value
        End Set
    End Property

    <Browsable(False)> Public Property SystemlineControllerDevice() As String
        Get
            Return _SystemlineControllerDevice
        End Get
        Set(value As String)
            _SystemlineControllerDevice = value
        End Set
    End Property

    <Browsable(False)> Public Property SystemlineControllerZone() As Integer
        Get
            Return _SystemlineControllerZone
        End Get
        Set(value As Integer)
            _SystemlineControllerZone = value
        End Set
    End Property

    <Browsable(False)> Public Property SystemlineControllerSource() As Integer
        Get
            Return _SystemlineControllerSource
        End Get
        Set(value As Integer)
            _SystemlineControllerSource = value
        End Set
    End Property

    <Browsable(False)> Public Property SystemlineControllerFunction() As Integer
        Get
            Return _SystemlineControllerFunction
        End Get
        Set(value As Integer)
            _SystemlineControllerFunction = value
        End Set
    End Property

    ''' <summary>
    ''' The music server link and device follow the same pairing rule as the controller pair above.
    ''' </summary>
    <Browsable(False)> Public Property SystemlineMusicServerLink() As Boolean
        Get
            Return _SystemlineMusicServerLink
        End Get
        Set(value As Boolean)
            _SystemlineMusicServerLink = value
        End Set
    End Property

    <Browsable(False)> Public Property SystemlineMusicServerDevice() As String
        Get
            Return _SystemlineMusicServerDevice
        End Get
        Set(value As String)
            _SystemlineMusicServerDevice = value
        End Set
    End Property

    <Browsable(False)> Public Property SystemlineMusicServerZone() As Integer
        Get
            Return _SystemlineMusicServerZone
        End Get
        Set(value As Integer)
            _SystemlineMusicServerZone = value
        End Set
    End Property

    <Browsable(False)> Public Property SystemlineMusicServerFunction() As Integer
        Get
            Return _SystemlineMusicServerFunction
        End Get
        Set(value As Integer)
            _SystemlineMusicServerFunction = value
        End Set
    End Property

    <Browsable(False)> Public Property SystemlineMusicServerLineNumber() As Integer
        Get
            Return _SystemlineMusicServerLineNumber
        End Get
        Set(value As Integer)
            _SystemlineMusicServerLineNumber = value
        End Set
    End Property

    ''' <summary>
    ''' A plain switch, copied unconditionally.
    ''' </summary>
    <Browsable(False)> Public Property HorizontalGauge() As Boolean
        Get
            Return _HorizontalGauge
        End Get
        Set(value As Boolean)
            _HorizontalGauge = value
        End Set
    End Property

    <Browsable(False)> Public Property WebViewLocalFile() As Boolean
        Get
            Return _WebViewLocalFile
        End Get
        Set(value As Boolean)
            _WebViewLocalFile = value
        End Set
    End Property

    <Browsable(False)> Public Property WebViewDisableUI() As Boolean
        Get
            Return _WebViewDisableUI
        End Get
        Set(value As Boolean)
            _WebViewDisableUI = value
        End Set
    End Property
    ''' <summary>
    ''' "None" is the no-variable marker from Sub New and from Copy's Else branch.
    ''' </summary>
    <Browsable(False)> Public Property NumberVariable() As String
        Get
            Return _NumberVariable
        End Get
        Set(value As String)
            _NumberVariable = value
        End Set
    End Property

    <Browsable(False)> Public Property CrestronPressHold() As Boolean
        Get
            Return _CrestronPressHold
        End Get
        Set(value As Boolean)
            _CrestronPressHold = value
        End Set
    End Property

    <Browsable(False)> Public Property GaugeConstantActions() As Boolean
        Get
            Return _GaugeConstantActions
        End Get
        Set(value As Boolean)
            _GaugeConstantActions = value
        End Set
    End Property

    <Browsable(False)> Public Property MaintainAspectRatio() As Boolean
        Get
            Return _MaintainAspectRatio
        End Get
        Set(value As Boolean)
            _MaintainAspectRatio = value
        End Set
    End Property

    ''' <summary>
    ''' Cleared to False in a cross-project copy. The Legrand numbers below are copied regardless.
    ''' </summary>
    <Browsable(False)> Public Property LegrandMyHomeLink() As Boolean
        Get
            Return _LegrandMyHomeLink
        End Get
        Set(value As Boolean)
            _LegrandMyHomeLink = value
        End Set
    End Property

    <Browsable(False)> Public Property LegrandMyHomeDevice() As String
        Get
            Return _LegrandMyHomeDevice
        End Get
        Set(value As String)
            _LegrandMyHomeDevice = value
        End Set
    End Property


    ''' <summary>
    ''' Stored as Integer. MyHomeDeviceCategory gives the values names only where code converts
    ''' between the two.
    ''' </summary>
    <Browsable(False)> Public Property LegrandMyHomeCategory() As Integer
        Get
            Return _LegrandMyHomeCategory
        End Get
        Set(value As Integer)
            _LegrandMyHomeCategory = value
        End Set
    End Property

    <Browsable(False)> Public Property LegrandMyHomeAreaNumber() As Integer
        Get
            Return _LegrandMyHomeAreaNumber
        End Get
        Set(value As Integer)
            _LegrandMyHomeAreaNumber = value
        End Set
    End Property

    <Browsable(False)> Public Property LegrandMyHomePLNumber() As Integer
        Get
            Return _LegrandMyHomePLNumber
        End Get
        Set(value As Integer)
            _LegrandMyHomePLNumber = value
        End Set
    End Property

    <Browsable(False)> Public Property LegrandMyHomeGroupNumber() As Integer
        Get
            Return _LegrandMyHomeGroupNumber
        End Get
        Set(value As Integer)
            _LegrandMyHomeGroupNumber = value
        End Set
    End Property

    <Browsable(False)> Public Property LegrandMyHomeInterfaceNumber() As Integer
        Get
            Return _LegrandMyHomeInterfaceNumber
        End Get
        Set(value As Integer)
            _LegrandMyHomeInterfaceNumber = value
        End Set
    End Property

    <Browsable(False)> Public Property LegrandMyHomeFunctionNumber() As Integer
        Get
            Return _LegrandMyHomeFunctionNumber
        End Get
        Set(value As Integer)
            _LegrandMyHomeFunctionNumber = value
        End Set
    End Property

    <Browsable(False)> Public Property LegrandMyHomeAutoFeedback() As Boolean
        Get
            Return _LegrandMyHomeAutoFeedback
        End Get
        Set(value As Boolean)
            _LegrandMyHomeAutoFeedback = value
        End Set
    End Property


    ''' <summary>
    ''' CBusLightingLink and CBusLightingDevice are cleared together when copied into another
    ''' project.
    ''' </summary>
    <Browsable(False)> Public Property CBusLightingLink() As Boolean
        Get
            Return _CBusLightingLink
        End Get
        Set(value As Boolean)
            _CBusLightingLink = value
        End Set
    End Property

    <Browsable(False)> Public Property CBusLightingDevice() As String
        Get
            Return _CBusLightingDevice
        End Get
        Set(value As String)
            _CBusLightingDevice = value
        End Set
    End Property

    <Browsable(False)> Public Property CBusLightingFunction() As Integer
        Get
            Return _CBusLightingFunction
        End Get
        Set(value As Integer)
            _CBusLightingFunction = value
        End Set
    End Property
    <Browsable(False)> Public Property CBusLightingGroup() As Integer
        Get
            Return _CBusLightingGroup
        End Get
        Set(value As Integer)
            _CBusLightingGroup = value
        End Set
    End Property

    ''' <summary>
    ''' Initialised to 0 by its field and copied by Copy.
    ''' </summary>
    <Browsable(False)> Public Property GaugeMinDisplayOffset() As Integer
        Get
            Return _GaugeMinDisplayOffset
        End Get
        Set(value As Integer)
            _GaugeMinDisplayOffset = value
        End Set
    End Property
    ''' <summary>
    ''' Copy assigns the backing field rather than this property, so anything added to this setter
    ''' is skipped when an element is copied.
    ''' </summary>
    <Browsable(False)> Public Property FontName() As String
        Get
            Return _FontName
        End Get
        Set(value As String)
            _FontName = value
        End Set
    End Property
    ''' <summary>
    ''' Starts as "" from its initializer and travels across projects.
    ''' </summary>
    <Browsable(False)> Public Property AutoAssignCommandFilter() As String
        Get
            Return _AutoAssignCommandFilter
        End Get
        Set(value As String)
            _AutoAssignCommandFilter = value
        End Set
    End Property
    ''' <summary>
    ''' Starts as LightGray, the same as TextColor.
    ''' </summary>
    <Browsable(False)> Public Property TextHighlightColor() As Drawing.Color
        Get
            Return _TextHighlightColor
        End Get
        Set(value As Drawing.Color)
            _TextHighlightColor = value
        End Set
    End Property
    <Browsable(False)> Public Property BringToFrontWhenRevealed() As Boolean
        Get
            Return _BringToFrontWhenRevealed
        End Get
        Set(value As Boolean)
            _BringToFrontWhenRevealed = value
        End Set
    End Property
    <Browsable(False)> Public Property DisableHighlightDarken() As Boolean
        Get
            Return _DisableHighlightDarken
        End Get
        Set(value As Boolean)
            _DisableHighlightDarken = value
        End Set
    End Property

    ''' <summary>
    ''' Set only in a same-project copy. Otherwise the copy keeps False.
    ''' </summary>
    <Browsable(False)> Public Property FutronixLink() As Boolean
        Get
            Return _FutronixLink
        End Get
        Set(value As Boolean)
            _FutronixLink = value
        End Set
    End Property

    <Browsable(False)> Public Property FutronixDevice() As String
        Get
            Return _FutronixDevice
        End Get
        Set(value As String)
            _FutronixDevice = value
        End Set
    End Property

    <Browsable(False)> Public Property FutronixOperationType() As Integer
        Get
            Return _FutronixOperationType
        End Get
        Set(value As Integer)
            _FutronixOperationType = value
        End Set
    End Property

    <Browsable(False)> Public Property FutronixParam1() As Integer
        Get
            Return _FutronixParam1
        End Get
        Set(value As Integer)
            _FutronixParam1 = value
        End Set
    End Property

    <Browsable(False)> Public Property FutronixParam2() As Integer
        Get
            Return _FutronixParam2
        End Get
        Set(value As Integer)
            _FutronixParam2 = value
        End Set
    End Property

    <Browsable(False)> Public Property FutronixAddress() As Integer
        Get
            Return _FutronixAddress
        End Get
        Set(value As Integer)
            _FutronixAddress = value
        End Set
    End Property

    <Browsable(False)> Public Property FutronixParam3() As Integer
        Get
            Return _FutronixParam3
        End Get
        Set(value As Integer)
            _FutronixParam3 = value
        End Set
    End Property

    <Browsable(False)> Public Property HDLLink() As Boolean
        Get
            Return _HDLLink
        End Get
        Set(value As Boolean)
            _HDLLink = value
        End Set
    End Property

    <Browsable(False)> Public Property HDLDevice() As String
        Get
            Return _HDLDevice
        End Get
        Set(value As String)
            _HDLDevice = value
        End Set
    End Property

    ''' <summary>
    ''' A single string copied in both branches, starting as "".
    ''' </summary>
    <Browsable(False)> Public Property HDLDestinations() As String
        Get
            Return _HDLDestinations
        End Get
        Set(value As String)
            _HDLDestinations = value
        End Set
    End Property

    <Browsable(False)> Public Property HDLSingleLightingChannel() As Integer
        Get
            Return _HDLSingleLightingChannel
        End Get
        Set(value As Integer)
            _HDLSingleLightingChannel = value
        End Set
    End Property

    <Browsable(False)> Public Property HDLSingleLightingChannelLevel() As Integer
        Get
            Return _HDLSingleLightingChannelLevel
        End Get
        Set(value As Integer)
            _HDLSingleLightingChannelLevel = value
        End Set
    End Property

    ''' <summary>
    ''' The field initializer gives 1 for new elements.
    ''' </summary>
    <Browsable(False)> Public Property HDLFunctionType() As Integer
        Get
            Return _HDLFunctionType
        End Get
        Set(value As Integer)
            _HDLFunctionType = value
        End Set
    End Property

    <Browsable(False)> Public Property HDLArea() As Integer
        Get
            Return _HDLArea
        End Get
        Set(value As Integer)
            _HDLArea = value
        End Set
    End Property

    <Browsable(False)> Public Property HDLScene() As Integer
        Get
            Return _HDLScene
        End Get
        Set(value As Integer)
            _HDLScene = value
        End Set
    End Property

    <Browsable(False)> Public Property HDLFadeTime() As Integer
        Get
            Return _HDLFadeTime
        End Get
        Set(value As Integer)
            _HDLFadeTime = value
        End Set
    End Property

    <Browsable(False)> Public Property HDLSequenceArea() As Integer
        Get
            Return _HDLSequenceArea
        End Get
        Set(value As Integer)
            _HDLSequenceArea = value
        End Set
    End Property

    <Browsable(False)> Public Property HDLSequence() As Integer
        Get
            Return _HDLSequence
        End Get
        Set(value As Integer)
            _HDLSequence = value
        End Set
    End Property

    <Browsable(False)> Public Property HDLSwitchID() As Integer
        Get
            Return _HDLSwitchID
        End Get
        Set(value As Integer)
            _HDLSwitchID = value
        End Set
    End Property

    <Browsable(False)> Public Property HDLSwitchStatus() As Integer
        Get
            Return _HDLSwitchStatus
        End Get
        Set(value As Integer)
            _HDLSwitchStatus = value
        End Set
    End Property

    <Browsable(False)> Public Property HDLAreaChannel() As Integer
        Get
            Return _HDLAreaChannel
        End Get
        Set(value As Integer)
            _HDLAreaChannel = value
        End Set
    End Property

    <Browsable(False)> Public Property HDLSensorChannel() As Integer
        Get
            Return _HDLSensorChannel
        End Get
        Set(value As Integer)
            _HDLSensorChannel = value
        End Set
    End Property

    <Browsable(False)> Public Property HDLCurtainCommand() As Integer
        Get
            Return _HDLCurtainCommand
        End Get
        Set(value As Integer)
            _HDLCurtainCommand = value
        End Set
    End Property

    ''' <summary>
    ''' Each of the three colour wheel numbers is a String starting as "".
    ''' </summary>
    <Browsable(False)> Public Property ColorWheelBlueNumber() As String
        Get
            Return _ColorWheelBlueNumber
        End Get
        Set(value As String)
            _ColorWheelBlueNumber = value
        End Set
    End Property
    <Browsable(False)> Public Property ColorWheelRedNumber() As String
        Get
            Return _ColorWheelRedNumber
        End Get
        Set(value As String)
            _ColorWheelRedNumber = value
        End Set
    End Property

    <Browsable(False)> Public Property ColorWheelGreenNumber() As String
        Get
            Return _ColorWheelGreenNumber
        End Get
        Set(value As String)
            _ColorWheelGreenNumber = value
        End Set
    End Property

    ''' <summary>
    ''' The DMX universe, subnet and channel are copied in both branches of Copy.
    ''' </summary>
    <Browsable(False)> Public Property ArtnetDMXUniverse() As Integer
        Get
            Return _ArtnetDMXUniverse
        End Get
        Set(value As Integer)
            _ArtnetDMXUniverse = value
        End Set
    End Property
    <Browsable(False)> Public Property ArtnetDMXSubnet() As Integer
        Get
            Return _ArtnetDMXSubnet
        End Get
        Set(value As Integer)
            _ArtnetDMXSubnet = value
        End Set
    End Property

    <Browsable(False)> Public Property ArtnetDMXChannel() As Integer
        Get
            Return _ArtnetDMXChannel
        End Get
        Set(value As Integer)
            _ArtnetDMXChannel = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as "" and is set only in a same-project copy.
    ''' </summary>
    <Browsable(False)> Public Property ArtnetDevice() As String
        Get
            Return _ArtnetDevice
        End Get
        Set(value As String)
            _ArtnetDevice = value
        End Set
    End Property

    <Browsable(False)> Public Property ArtnetLink() As Boolean
        Get
            Return _ArtnetLink
        End Get
        Set(value As Boolean)
            _ArtnetLink = value
        End Set
    End Property

    <Browsable(False)> Public Property ArtnetDMXActionString() As String
        Get
            Return _ArtnetDMXActionString
        End Get
        Set(value As String)
            _ArtnetDMXActionString = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as "" from its initializer and travels in both branches.
    ''' </summary>
    <Browsable(False)> Public Property KeyboardCharacter() As String
        Get
            Return _KeyboardCharacter
        End Get
        Set(value As String)
            _KeyboardCharacter = value
        End Set
    End Property


    ''' <summary>
    ''' Kept only within the same project. Otherwise the copy keeps "".
    ''' </summary>
    <Browsable(False)> Public Property SlideNumberX() As String
        Get
            Return _SlideNumberX
        End Get
        Set(value As String)
            _SlideNumberX = value
        End Set
    End Property
    <Browsable(False)> Public Property SlideNumberY() As String
        Get
            Return _SlideNumberY
        End Get
        Set(value As String)
            _SlideNumberY = value
        End Set
    End Property
    ''' <summary>
    ''' Copied in both branches together with both flip values.
    ''' </summary>
    <Browsable(False)> Public Property SlideFlipXY() As Boolean
        Get
            Return _SlideFlipXY
        End Get
        Set(value As Boolean)
            _SlideFlipXY = value
        End Set
    End Property
    <Browsable(False)> Public Property SlideFlipXValue() As Boolean
        Get
            Return _SlideFlipXValue
        End Get
        Set(value As Boolean)
            _SlideFlipXValue = value
        End Set
    End Property

    <Browsable(False)> Public Property SlideFlipYValue() As Boolean
        Get
            Return _SlideFlipYValue
        End Get
        Set(value As Boolean)
            _SlideFlipYValue = value
        End Set
    End Property

    ''' <summary>
    ''' The heating channel and command start at 0 and travel in both branches.
    ''' </summary>
    <Browsable(False)> Public Property HDLHeatingChannel() As Integer
        Get
            Return _HDLHeatingChannel
        End Get
        Set(value As Integer)
            _HDLHeatingChannel = value
        End Set
    End Property
    <Browsable(False)> Public Property HDLHeatingCommand() As Integer
        Get
            Return _HDLHeatingCommand
        End Get
        Set(value As Integer)
            _HDLHeatingCommand = value
        End Set
    End Property
    ''' <summary>
    ''' Starts at 18 from the field initializer.
    ''' </summary>
    <Browsable(False)> Public Property HDLHeatingTemperature() As Integer
        Get
            Return _HDLHeatingTemperature
        End Get
        Set(value As Integer)
            _HDLHeatingTemperature = value
        End Set
    End Property

End Class

Imports System.ComponentModel

''' <summary>
''' Serializable configuration record for one device or processor. The constructor fills in defaults
''' and pre-built child lists, and every other member is a plain field-backed property except Name,
''' which also raises NameChanged. The Category, Description and ReadOnly attributes shape how a
''' PropertyGrid shows the browsable members, while Browsable(False) members are hidden from it and
''' can only be set through code.
''' </summary>
<Serializable()> Public Class clsDevice
    ''' <summary>
    ''' Handlers get both the previous and the new name, which lets a listener find anything still
    ''' keyed by the old name.
    ''' </summary>
    Public Delegate Sub NameChangedEventHandler(ByVal OldName As String, ByVal NewName As String) 'Define the event delegate
    Public Event NameChanged As NameChangedEventHandler 'define the actual event
    Private _Name As String      'Name of device
    Private _IPAddress As String      'IP address of device
    Private _Port As Integer      'Port to connect to
    Private _DeviceType As DeviceTypes      'Device type
    Private _Deleted As Boolean
    Private _UDP As Boolean  'If connection is to be by Ethernet UDP
    Private _Commands As ArrayList
    Private _InitialCommand As String
    Private _RemoteIPAddress As String
    Private _RemotePort As Integer
    Private _CommandSuffix As String
    Private _CommandGroups As ArrayList
    Private _ActionConditions As ArrayList
    Private _DisconnectAfterEachCommand As Boolean
    Private _MaintainConnection As Boolean
    Private _ResponseTerminator As String
    Private _IndirectProcessor As String
    Private _IndirectProcessorRouteCommands As Boolean
    Private _IndirectProcessorFeedback As Boolean
    Private _IndirectProcessorLink As Boolean
    Private _ProcessorSerialNumber As String
    Private _ProcessorKey As String
    Private _ProcessorVariableStore As Boolean
    Private _TimedMacros As ArrayList
    Private _ComPortSettings As ArrayList
    Private _ProcessorInputSettings As ArrayList
    Private _ProcessorRegion As String
    Private _ProcessorCity As String
    Private _ProcessorLatitude As Double
    Private _ProcessorLongitude As Double
    Private _ProcessorSSHPassword As String
    Private _ProcessorGatewayIPAddress As String
    Private _LinkedProcessorActionConditions As ArrayList
    Private _ProcessorWebUsername As String
    Private _ProcessorWebPassword As String
    Private _ProcessorAdditionalFiles As ArrayList
    Private _ProcessorPebbleMenus As ArrayList
    Private _ProcessorEnableWebServer As Boolean
    Private _ProcessorEnableCustomHDMIOutput As Boolean
    Private _ProcessorRemoteSSHPort As Integer
    Private _CentroDriverComponents As ArrayList
    Private _ProcessorNetworkID As Integer
    Private _FeedbackRequestRepeatInterval As Integer
    Private _ProcessorNestIntegration As Boolean
    Private _ProcessorNestKey As String
    Private _RFRemoteIntegration As Boolean
    ''' <summary>
    ''' Sets defaults for a fresh device: no UDP, port 4998 for both the local and the remote
    ''' connection, the generic device type, and empty lists for commands, action conditions, timed
    ''' macros and the other collections. Fields it does not touch keep the language defaults: Name,
    ''' IPAddress, InitialCommand and the other unset strings start as Nothing, unset Booleans start
    ''' as False, and FeedbackRequestRepeatInterval and the coordinates start at zero.
    ''' </summary>
    Public Sub New()
        _ProcessorNestIntegration = False
        _ProcessorNestKey = ""
        _Deleted = False
        _UDP = False
        _Port = 4998
        _RemotePort = 4998
        _DeviceType = DeviceTypes.Generic_Device
        _Commands = New ArrayList
        _ProcessorAdditionalFiles = New ArrayList
        _ProcessorEnableWebServer = False
        _ProcessorEnableCustomHDMIOutput = False
        ' Port 22 is the standard SSH port.
        _ProcessorRemoteSSHPort = 22

        ' Visual Basic string literals do not interpret backslash sequences, so this suffix is
        ' kept as the escape text itself, eight characters here, not as the characters the escapes
        ' denote; the same holds for ResponseTerminator below, which is four characters.
        _CommandSuffix = "\x0D\x0A"
        _CommandGroups = New ArrayList
        ' Every new device starts with one command group named "Commands", so CommandGroups holds
        ' one entry rather than zero until a caller changes or replaces it.
        Dim myCommandsGroup As New clsCommandGroup
        myCommandsGroup.Name = "Commands"
        _CommandGroups.Add(myCommandsGroup)

        _ActionConditions = New ArrayList
        _CentroDriverComponents = New ArrayList
        _ResponseTerminator = "\x0D"
        _IndirectProcessor = ""
        ' IndirectProcessor starts empty, while the route-commands and feedback options start
        ' True. IndirectProcessorLink is not set here and stays False.
        _IndirectProcessorRouteCommands = True
        _IndirectProcessorFeedback = True
        _ProcessorSerialNumber = ""
        _ProcessorKey = ""
        _TimedMacros = New ArrayList
        _ComPortSettings = New ArrayList
        _LinkedProcessorActionConditions = New ArrayList
        _ProcessorWebUsername = "jalnero"
        _ProcessorWebPassword = "password"

        ' Builds four serial port entries at list positions 0 to 3, each at 9600 baud with the
        ' settings text "8,N,1". No port number is stored in them, so the list position is the
        ' only thing that tells the entries apart.
        For i As Integer = 1 To 4
            Dim mycomPortSetting As New clsComPortSettings
            mycomPortSetting.Baudrate = 9600
            mycomPortSetting.Settings = "8,N,1"
            _ComPortSettings.Add(mycomPortSetting)
        Next
        _ProcessorInputSettings = New ArrayList
        _CentroDriverComponents = New ArrayList

        ' Eight processor input entries are created with their class defaults only; as with the
        ' serial ports, each is identified solely by its index, 0 to 7.
        For i As Integer = 1 To 8
            Dim myProcessorInputSetting As New clsProcessorInputSettings
            _ProcessorInputSettings.Add(myProcessorInputSetting)
        Next
        _ProcessorPebbleMenus = New ArrayList
        _ProcessorNetworkID = 1000
    End Sub
    ''' <summary>
    ''' ReadOnly(True) stops edits in a PropertyGrid, but code can still assign Name through the
    ''' setter, which is how the event below gets raised.
    ''' </summary>
    <Category("General"), Browsable(True), Description("Device name"), _
    [ReadOnly](True)> Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            ' The old value is captured before the assignment so that the event can report both
            ' names. On the first assignment it is Nothing, since the constructor leaves Name
            ' unset.
            Dim myOldName As String = _Name
            ' Empty text is ignored, and because Visual Basic compares Nothing as equal to "",
            ' assigning Nothing is ignored too, with no event. Any other value is stored and the
            ' event fires even when it equals the old name. Example: changing "TV" to "Projector"
            ' raises NameChanged("TV", "Projector"); then setting "" leaves "Projector" and raises
            ' nothing.
            If Value <> "" Then
                _Name = Value
                RaiseEvent NameChanged(myOldName, _Name) 'Notify of name change
            End If

        End Set
    End Property

    ''' <summary>
    ''' Like the other ReadOnly(True) members, this is shown but not editable in a PropertyGrid. The
    ''' setter stores any text without checking its format.
    ''' </summary>
    <Category("Comms"), Browsable(True), Description("IP Address"), _
    [ReadOnly](True)> Public Property IPAddress() As String
        Get
            Return _IPAddress
        End Get
        Set(ByVal Value As String)
            _IPAddress = Value
        End Set
    End Property

    <Category("Comms"), Browsable(True), Description("Port"), _
    [ReadOnly](True)> Public Property Port() As Integer
        Get
            Return _Port
        End Get
        Set(ByVal Value As Integer)
            ' Stored as given with no range check, so values outside 0 to 65535 are kept.
            _Port = Value
        End Set
    End Property

    <Category("General"), Browsable(True), Description("Device type"), _
    [ReadOnly](True)> Public Property DeviceType() As DeviceTypes
        Get
            Return _DeviceType
        End Get
        Set(ByVal Value As DeviceTypes)
            _DeviceType = Value
        End Set
    End Property

    <Browsable(False)> Public Property Deleted() As Boolean
        Get
            Return _Deleted
        End Get
        Set(ByVal Value As Boolean)
            _Deleted = Value
        End Set
    End Property

    <Category("Comms"), Browsable(True), Description("Port"), _
    [ReadOnly](True)> Public Property UDP() As Boolean
        Get
            Return _UDP
        End Get
        Set(ByVal value As Boolean)
            _UDP = value
        End Set
    End Property

    ''' <summary>
    ''' This getter and the other ArrayList getters return the field itself, not a copy, so callers
    ''' that add or remove items change this device's data directly. The setters replace the
    ''' reference and accept Nothing, after which the getter returns Nothing.
    ''' </summary>
    <Browsable(False)> Public Property Commands() As ArrayList
        Get
            Return _Commands
        End Get
        Set(ByVal value As ArrayList)
            _Commands = value
        End Set
    End Property

    <Category("Comms"), Browsable(True), Description("Connection Command"), _
   [ReadOnly](True)> Public Property InitialCommand() As String
        Get
            Return _InitialCommand
        End Get
        Set(ByVal value As String)
            _InitialCommand = value
        End Set
    End Property
    <Category("Comms"), Browsable(True), Description("Remote IP Address"), _
    [ReadOnly](True)> Public Property RemoteIPAddress() As String
        Get
            Return _RemoteIPAddress
        End Get
        Set(ByVal value As String)
            _RemoteIPAddress = value
        End Set
    End Property
    <Category("Comms"), Browsable(True), Description("Remote Port"), _
  [ReadOnly](True)> Public Property RemotePort() As Integer
        Get
            Return _RemotePort
        End Get
        Set(ByVal value As Integer)
            _RemotePort = value
        End Set
    End Property
    <Category("Comms"), Browsable(True), Description("Command Suffix"), _
    [ReadOnly](True)> Public Property CommandSuffix() As String
        Get
            Return _CommandSuffix
        End Get
        Set(ByVal value As String)
            _CommandSuffix = value
        End Set
    End Property

    ''' <summary>
    ''' Replacing this list drops the default "Commands" group the constructor adds unless the new
    ''' list contains its own.
    ''' </summary>
    <Browsable(False)> Public Property CommandGroups() As ArrayList
        Get
            Return _CommandGroups
        End Get
        Set(ByVal value As ArrayList)
            _CommandGroups = value
        End Set
    End Property
    <Browsable(False)> Public Property ActionConditions() As ArrayList
        Get
            Return _ActionConditions
        End Get
        Set(ByVal value As ArrayList)
            _ActionConditions = value
        End Set
    End Property
    ''' <summary>
    ''' DisconnectAfterEachCommand and MaintainConnection are independent Booleans with no check
    ''' between them, so both can be True at once; neither is set by the constructor, so both start
    ''' False.
    ''' </summary>
    <Browsable(False)> Public Property DisconnectAfterEachCommand() As Boolean
        Get
            Return _DisconnectAfterEachCommand
        End Get
        Set(ByVal value As Boolean)
            _DisconnectAfterEachCommand = value
        End Set
    End Property
    <Browsable(False)> Public Property MaintainConnection() As Boolean
        Get
            Return _MaintainConnection
        End Get
        Set(ByVal value As Boolean)
            _MaintainConnection = value
        End Set
    End Property
    <Browsable(False)> Public Property ResponseTerminator() As String
        Get
            Return _ResponseTerminator
        End Get
        Set(ByVal value As String)
            _ResponseTerminator = value
        End Set
    End Property
    <Browsable(False)> Public Property IndirectProcessor() As String
        Get
            Return _IndirectProcessor
        End Get
        Set(ByVal value As String)
            _IndirectProcessor = value
        End Set
    End Property
    <Browsable(False)> Public Property IndirectProcessorFeedback() As Boolean
        Get
            Return _IndirectProcessorFeedback
        End Get
        Set(ByVal value As Boolean)
            _IndirectProcessorFeedback = value
        End Set
    End Property
    <Browsable(False)> Public Property IndirectProcessorRouteCommands() As Boolean
        Get
            Return _IndirectProcessorRouteCommands
        End Get
        Set(ByVal value As Boolean)
            _IndirectProcessorRouteCommands = value
        End Set
    End Property
    <Browsable(False)> Public Property IndirectProcessorLink() As Boolean
        Get
            Return _IndirectProcessorLink
        End Get
        Set(ByVal value As Boolean)
            _IndirectProcessorLink = value
        End Set
    End Property

    <Browsable(False)> Public Property ProcessorSerialNumber() As String
        Get
            Return _ProcessorSerialNumber
        End Get
        Set(ByVal value As String)
            _ProcessorSerialNumber = value
        End Set
    End Property
    <Browsable(False)> Public Property ProcessorKey() As String
        Get
            Return _ProcessorKey
        End Get
        Set(ByVal value As String)
            _ProcessorKey = value
        End Set
    End Property
    <Browsable(False)> Public Property ProcessorVariableStore() As Boolean
        Get
            Return _ProcessorVariableStore
        End Get
        Set(ByVal value As Boolean)
            _ProcessorVariableStore = value
        End Set
    End Property

    <Browsable(False)> Public Property TimedMacros() As ArrayList
        Get
            Return _TimedMacros
        End Get
        Set(ByVal value As ArrayList)
            _TimedMacros = value
        End Set
    End Property
    ''' <summary>
    ''' Replacing this list, or ProcessorInputSettings, can change the entry count from the four and
    ''' eight the constructor creates; nothing in this class enforces those counts.
    ''' </summary>
    <Browsable(False)> Public Property ComPortSettings() As ArrayList
        Get
            Return _ComPortSettings
        End Get
        Set(ByVal value As ArrayList)
            _ComPortSettings = value
        End Set
    End Property
    <Browsable(False)> Public Property ProcessorInputSettings() As ArrayList
        Get
            Return _ProcessorInputSettings
        End Get
        Set(ByVal value As ArrayList)
            _ProcessorInputSettings = value
        End Set
    End Property
    <Browsable(False)> Public Property ProcessorRegion() As String
        Get
            Return _ProcessorRegion
        End Get
        Set(ByVal value As String)
            _ProcessorRegion = value
        End Set
    End Property
    <Browsable(False)> Public Property ProcessorCity() As String
        Get
            Return _ProcessorCity
        End Get
        Set(ByVal value As String)
            _ProcessorCity = value
        End Set
    End Property
    ''' <summary>
    ''' Latitude and longitude start at 0 and are stored without any range check.
    ''' </summary>
    <Browsable(False)> Public Property ProcessorLatitude() As Double
        Get
            Return _ProcessorLatitude
        End Get
        Set(ByVal value As Double)
            _ProcessorLatitude = value
        End Set
    End Property
    <Browsable(False)> Public Property ProcessorLongitude() As Double
        Get
            Return _ProcessorLongitude
        End Get
        Set(ByVal value As Double)
            _ProcessorLongitude = value
        End Set
    End Property
    ''' <summary>
    ''' Not set by the constructor, so it starts as Nothing, as does ProcessorGatewayIPAddress
    ''' below.
    ''' </summary>
    <Browsable(False)> Public Property ProcessorSSHPassword() As String
        Get
            Return _ProcessorSSHPassword
        End Get
        Set(ByVal value As String)
            _ProcessorSSHPassword = value
        End Set
    End Property
    <Browsable(False)> Public Property ProcessorGatewayIPAddress() As String
        Get
            Return _ProcessorGatewayIPAddress
        End Get
        Set(ByVal value As String)
            _ProcessorGatewayIPAddress = value
        End Set
    End Property
    <Browsable(False)> Public Property LinkedProcessorActionConditions() As ArrayList
        Get
            Return _LinkedProcessorActionConditions
        End Get
        Set(ByVal value As ArrayList)
            _LinkedProcessorActionConditions = value
        End Set
    End Property
    <Browsable(False)> Public Property ProcessorWebUsername() As String
        Get
            Return _ProcessorWebUsername
        End Get
        Set(ByVal value As String)
            _ProcessorWebUsername = value
        End Set
    End Property
    <Browsable(False)> Public Property ProcessorWebPassword() As String
        Get
            Return _ProcessorWebPassword
        End Get
        Set(ByVal value As String)
            _ProcessorWebPassword = value
        End Set
    End Property
    <Browsable(False)> Public Property ProcessorAdditionalFiles() As ArrayList
        Get
            Return _ProcessorAdditionalFiles
        End Get
        Set(ByVal value As ArrayList)
            _ProcessorAdditionalFiles = value
        End Set
    End Property

    <Browsable(False)> Public Property ProcessorPebbleMenus() As ArrayList
        Get
            Return _ProcessorPebbleMenus
        End Get
        Set(ByVal value As ArrayList)
            _ProcessorPebbleMenus = value
        End Set
    End Property
    ''' <summary>
    ''' Starts False in the constructor, like ProcessorEnableCustomHDMIOutput below.
    ''' </summary>
    <Browsable(False)> Public Property ProcessorEnableWebServer() As Boolean
        Get
            Return _ProcessorEnableWebServer
        End Get
        Set(ByVal value As Boolean)
            _ProcessorEnableWebServer = value
        End Set
    End Property

    <Browsable(False)> Public Property ProcessorEnableCustomHDMIOutput() As Boolean
        Get
            Return _ProcessorEnableCustomHDMIOutput
        End Get
        Set(ByVal value As Boolean)
            _ProcessorEnableCustomHDMIOutput = value
        End Set
    End Property
    ''' <summary>
    ''' Defaults to 22 in the constructor; the setter accepts any Integer, including zero and
    ''' negatives.
    ''' </summary>
    <Browsable(False)> Public Property ProcessorRemoteSSHPort() As Integer
        Get
            Return _ProcessorRemoteSSHPort
        End Get
        Set(ByVal value As Integer)
            _ProcessorRemoteSSHPort = value
        End Set
    End Property

    <Browsable(False)> Public Property CentroDriverComponents() As ArrayList
        Get
            Return _CentroDriverComponents
        End Get
        Set(ByVal value As ArrayList)
            _CentroDriverComponents = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 1000 in the constructor; the setter accepts any Integer.
    ''' </summary>
    <Browsable(False)> Public Property ProcessorNetworkID() As Integer
        Get
            Return _ProcessorNetworkID
        End Get
        Set(ByVal value As Integer)
            _ProcessorNetworkID = value
        End Set
    End Property
    ''' <summary>
    ''' Not set by the constructor, so it starts at 0. Its unit is not defined in this class.
    ''' </summary>
    <Browsable(False)> Public Property FeedbackRequestRepeatInterval() As Integer
        Get
            Return _FeedbackRequestRepeatInterval
        End Get
        Set(ByVal value As Integer)
            _FeedbackRequestRepeatInterval = value
        End Set
    End Property

    ''' <summary>
    ''' The key starts as "" and ProcessorNestIntegration as False. The key is kept unchanged
    ''' whether or not integration is switched on.
    ''' </summary>
    <Browsable(False)> Public Property ProcessorNestKey() As String
        Get
            Return _ProcessorNestKey
        End Get
        Set(ByVal value As String)
            _ProcessorNestKey = value
        End Set
    End Property
    <Browsable(False)> Public Property ProcessorNestIntegration() As Boolean
        Get
            Return _ProcessorNestIntegration
        End Get
        Set(ByVal value As Boolean)
            _ProcessorNestIntegration = value
        End Set
    End Property
    ''' <summary>
    ''' Not set by the constructor, so it starts False.
    ''' </summary>
    <Browsable(False)> Public Property RFRemoteIntegration() As Boolean
        Get
            Return _RFRemoteIntegration
        End Get
        Set(ByVal value As Boolean)
            _RFRemoteIntegration = value
        End Set
    End Property
End Class

''' <summary>
''' Holds one serial port's configuration: the baud rate and line settings as strings, flags for
''' flow control, RTS and DTR, a name, a response terminator and a default command suffix. It also
''' carries two untyped lists, ActionConditions and CentroDriverComponents. Each property only reads
''' or writes its field, and nothing here opens a port or checks the values.
''' </summary>
<Serializable()> Public Class clsComPortSettings
    ''' <summary>
    ''' The baud rate is kept as a String, and nothing here checks that it holds a number.
    ''' </summary>
    Private _Baudrate As String
    Private _Settings As String
    Private _Name As String
    Private _FlowControl As Boolean
    Private _RTS As Boolean
    Private _DTR As Boolean
    ''' <summary>
    ''' Both lists start empty and are handed out by reference, so callers change them in place, and
    ''' assigning through a setter replaces the list without copying it.
    ''' </summary>
    Private _ActionConditions As New ArrayList
    ''' <summary>
    ''' VB string literals do not process backslash escapes, so this default and the suffix below
    ''' hold a backslash, an x and hex digits as ordinary characters. Whatever reads them has to
    ''' interpret that text itself.
    ''' </summary>
    Private _ResponseTerminator As String = "\x0D"
    Private _DefaultCommandSuffix As String = "\x0D\x0A"
    Private _CentroDriverComponents As New ArrayList
    Public Property Baudrate() As String
        Get
            Return _Baudrate
        End Get
        Set(ByVal Value As String)
            _Baudrate = Value
        End Set
    End Property
    Public Property Settings() As String
        Get
            Return _Settings
        End Get
        Set(ByVal Value As String)
            _Settings = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property
    Public Property FlowControl() As Boolean
        Get
            Return _FlowControl
        End Get
        Set(ByVal Value As Boolean)
            _FlowControl = Value
        End Set
    End Property
    Public Property DTR() As Boolean
        Get
            Return _DTR
        End Get
        Set(ByVal Value As Boolean)
            _DTR = Value
        End Set
    End Property
    Public Property RTS() As Boolean
        Get
            Return _RTS
        End Get
        Set(ByVal Value As Boolean)
            _RTS = Value
        End Set
    End Property
    Public Property ActionConditions() As ArrayList
        Get
            Return _ActionConditions
        End Get
        Set(ByVal Value As ArrayList)
            _ActionConditions = Value
        End Set
    End Property
    Public Property ResponseTerminator() As String
        Get
            Return _ResponseTerminator
        End Get
        Set(ByVal Value As String)
            _ResponseTerminator = Value
        End Set
    End Property
    Public Property DefaultCommandSuffix() As String
        Get
            Return _DefaultCommandSuffix
        End Get
        Set(ByVal Value As String)
            _DefaultCommandSuffix = Value
        End Set
    End Property
    Public Property CentroDriverComponents() As ArrayList
        Get
            Return _CentroDriverComponents
        End Get
        Set(ByVal value As ArrayList)
            _CentroDriverComponents = value
        End Set
    End Property
End Class

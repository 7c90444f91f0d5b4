''' <summary>
''' Two serializable data classes live here. clsCentroDriverComponent holds one component's name,
''' type, node and value IDs and an assigned variable name, and clsCentroDriver holds a driver's
''' name, raw-mode flag, Lua file name, device type and an untyped ArrayList exposed as Components.
''' Every property is marked Browsable(False), so a PropertyGrid bound to either object shows none
''' of them. The component's Copy is the only logic, and it lets the caller decide whether the
''' assigned variable name carries over to the copy.
''' </summary>
<Serializable()> Public Class clsCentroDriverComponent
    ''' <summary>
    ''' _Name has no initializer, so it is Nothing on a new component, unlike _AssignedVariable,
    ''' which starts as "".
    ''' </summary>
    Private _Name As String
    Private _Type As VariableType
    Private _NodeID As Integer
    Private _ValueID As Integer
    Private _AssignedVariable As String = ""

    ''' <summary>
    ''' AssignedVariable is first reset to "" and overwritten only when copyAssignedName is True.
    ''' For example, for a component whose AssignedVariable is "x", Copy(False) yields "" and
    ''' Copy(True) keeps "x". Name, NodeID, Type and ValueID are copied in both cases.
    ''' </summary>
    Public Function Copy(ByVal copyAssignedName As Boolean) As Object
        Dim tmp As New clsCentroDriverComponent
        tmp.Name = _Name
        tmp.AssignedVariable = ""
        If copyAssignedName = True Then
            tmp.AssignedVariable = _AssignedVariable
        End If
        tmp.NodeID = _NodeID
        tmp.Type = _Type
        tmp.ValueID = _ValueID

        Return tmp
    End Function

    <System.ComponentModel.Browsable(False)>
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public Property Type() As VariableType
        Get
            Return _Type
        End Get
        Set(ByVal Value As VariableType)
            _Type = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public Property NodeID() As Integer
        Get
            Return _NodeID
        End Get
        Set(ByVal Value As Integer)
            _NodeID = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public Property ValueID() As Integer
        Get
            Return _ValueID
        End Get
        Set(ByVal Value As Integer)
            _ValueID = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public Property AssignedVariable() As String
        Get
            Return _AssignedVariable
        End Get
        Set(ByVal Value As String)
            _AssignedVariable = Value
        End Set
    End Property
End Class

<Serializable()> Public Class clsCentroDriver
    ''' <summary>
    ''' _Name and _LuaFile have no initializer, so they read back Nothing until they are set.
    ''' </summary>
    Private _Name As String
    Private _RawMode As Boolean
    ''' <summary>
    ''' Starts as an empty list. The getter hands out this same instance, so additions go straight
    ''' into the driver, and the setter swaps the reference without copying.
    ''' </summary>
    Private _Components As New ArrayList
    Private _LuaFile As String
    Private _DeviceType As Integer

    <System.ComponentModel.Browsable(False)>
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public Property RawMode() As Boolean
        Get
            Return _RawMode
        End Get
        Set(ByVal Value As Boolean)
            _RawMode = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public Property Components() As ArrayList
        Get
            Return _Components
        End Get
        Set(ByVal Value As ArrayList)
            _Components = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public Property LuaFile() As String
        Get
            Return _LuaFile
        End Get
        Set(ByVal Value As String)
            _LuaFile = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public Property DeviceType() As Integer
        Get
            Return _DeviceType
        End Get
        Set(ByVal Value As Integer)
            _DeviceType = Value
        End Set
    End Property
End Class

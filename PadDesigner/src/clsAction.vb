''' <summary>
''' Holds the settings of one action as plain fields behind get/set properties, and no setter
''' validates or reacts to what it is given. Copy is the only logic. It builds a new clsAction and
''' assigns each of the twelve fields through its property, so any field added later must also be
''' added there or copies will silently drop it. Because the class is marked Serializable, runtime
''' serialization stores these private fields by name, so renaming, retyping or removing one changes
''' the stored shape of an action.
''' </summary>
<Serializable()> Public Class clsAction
    Private _Type As ActionTypes
    ''' <summary>
    ''' The string fields start as empty strings, so a new action reads back "" rather than Nothing
    ''' unless a caller assigns Nothing explicitly.
    ''' </summary>
    Private _Command As String = ""
    ''' <summary>
    ''' Delay and RepeatSeconds start at 0 and have no range check, so any Double, including a
    ''' negative one, is stored as given.
    ''' </summary>
    Private _Delay As Double
    Private _Target As String = ""
    Private _CommandName As String = ""
    Private _DependantFlag As String = ""
    Private _DependantFlagValue As Boolean
    Private _CancelSendRetry As Boolean
    Private _RepeatSeconds As Double
    Private _Comment As String = ""
    Private _ActionClassType As ActionClassTypes
    Private _CommandType As ActionCommandTypes

    Public Const ActionClassTypeCount As Integer = 8

    ''' <summary>
    ''' Returns the copy typed as Object, so callers have to cast it back to clsAction. The string
    ''' fields are shared with the source, which is harmless because .NET strings are immutable.
    ''' </summary>
    Public Function Copy(ByVal sameProject As Boolean) As Object
        Dim tmp As New clsAction
        tmp.Command = _Command
        tmp.CommandName = _CommandName
        tmp.Target = _Target
        tmp.Type = _Type
        tmp.Delay = _Delay
        tmp.DependantFlag = _DependantFlag
        tmp.DependantFlagValue = _DependantFlagValue
        tmp.CancelSendRetry = _CancelSendRetry
        tmp.RepeatSeconds = _RepeatSeconds
        tmp.Comment = _Comment
        tmp.ActionClassType = _ActionClassType
        tmp.CommandType = _CommandType

        Return tmp
    End Function

    Public Property Type() As ActionTypes
        Get
            Return _Type
        End Get
        Set(ByVal Value As ActionTypes)
            _Type = Value
        End Set
    End Property

    Public Property Command() As String
        Get
            Return _Command
        End Get
        Set(ByVal Value As String)
            _Command = Value
        End Set
    End Property

    Public Property Delay() As Double
        Get
            Return _Delay
        End Get
        Set(ByVal Value As Double)
            _Delay = Value
        End Set
    End Property

    Public Property Target() As String
        Get
            Return _Target
        End Get
        Set(ByVal Value As String)
            _Target = Value
        End Set
    End Property


    Public Property CommandName() As String
        Get
            Return _CommandName
        End Get
        Set(ByVal Value As String)
            _CommandName = Value
        End Set
    End Property

    Public Property DependantFlag() As String
        Get
            Return _DependantFlag
        End Get
        Set(ByVal Value As String)
            _DependantFlag = Value
        End Set
    End Property

    Public Property DependantFlagValue() As Boolean
        Get
            Return _DependantFlagValue
        End Get
        Set(ByVal Value As Boolean)
            _DependantFlagValue = Value
        End Set
    End Property

    Public Property CancelSendRetry() As Boolean
        Get
            Return _CancelSendRetry
        End Get
        Set(ByVal Value As Boolean)
            _CancelSendRetry = Value
        End Set
    End Property


    Public Property RepeatSeconds() As Double
        Get
            Return _RepeatSeconds
        End Get
        Set(ByVal Value As Double)
            _RepeatSeconds = Value
        End Set
    End Property

    Public Property Comment() As String
        Get
            Return _Comment
        End Get
        Set(ByVal Value As String)
            _Comment = Value
        End Set
    End Property

    Public Property ActionClassType() As ActionClassTypes
        Get
            Return _ActionClassType
        End Get
        Set(ByVal value As ActionClassTypes)
            _ActionClassType = value
        End Set
    End Property

    Public Property CommandType() As ActionCommandTypes
        Get
            Return _CommandType
        End Get
        Set(ByVal value As ActionCommandTypes)
            _CommandType = value
        End Set
    End Property

End Class

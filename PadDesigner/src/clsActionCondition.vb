''' <summary>
''' Stores one condition as a name, a condition type, data text, a label, a number kept as a string
''' and an auto-assign filter, along with an untyped ArrayList exposed as Actions. Every member is a
''' plain field behind a property, with no checks or side effects.
''' </summary>
<Serializable()> Public Class clsActionCondition
    Private _Name As String = ""
    ''' <summary>
    ''' A new condition starts as SpecificMatch rather than the enum's zero value.
    ''' </summary>
    Private _ConditionType As ActionConditionTypes = ActionConditionTypes.SpecificMatch
    Private _Data As String = ""
    ''' <summary>
    ''' Starts as an empty list. The getter returns this same instance, so callers who add to it
    ''' change the condition directly, and the setter replaces the reference without copying the
    ''' list.
    ''' </summary>
    Private _Actions As New ArrayList
    Private _Label As String = ""
    Private _Number As String = ""
    Private _AutoAssignFilter As String = ""

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property
    Public Property ConditionType() As ActionConditionTypes
        Get
            Return _ConditionType
        End Get
        Set(ByVal Value As ActionConditionTypes)
            _ConditionType = Value
        End Set
    End Property
    Public Property Data() As String
        Get
            Return _Data
        End Get
        Set(ByVal Value As String)
            _Data = Value
        End Set
    End Property
    Public Property Actions() As ArrayList
        Get
            Return _Actions
        End Get
        Set(ByVal Value As ArrayList)
            _Actions = Value
        End Set
    End Property
    Public Property Label() As String
        Get
            Return _Label
        End Get
        Set(ByVal Value As String)
            _Label = Value
        End Set
    End Property
    Public Property Number() As String
        Get
            Return _Number
        End Get
        Set(ByVal Value As String)
            _Number = Value
        End Set
    End Property
    Public Property AutoAssignFilter() As String
        Get
            Return _AutoAssignFilter
        End Get
        Set(ByVal Value As String)
            _AutoAssignFilter = Value
        End Set
    End Property
End Class

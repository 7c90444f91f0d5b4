''' <summary>
''' Serializable description of a macro and its trigger conditions: a macro type and time type, a
''' day and a time, allowed days and months, a flag it depends on, input and COM port numbers, an IR
''' code, and variable conditions, plus the actions to run. The class holds no logic of its own; it
''' only stores these values for whatever evaluates them.
''' </summary>
<Serializable()> _
Public Class clsTimedMacro
    Private _Name As String
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    ''' <summary>
    ''' An enum field with no initializer, so it starts at the MacroTypes member whose value is 0
    ''' (or at 0 itself if no member has that value).
    ''' </summary>
    Private _MacroType As MacroTypes
    Public Property MacroType() As MacroTypes
        Get
            Return _MacroType
        End Get
        Set(ByVal value As MacroTypes)
            _MacroType = value
        End Set
    End Property

    ''' <summary>
    ''' The flag is referred to by name only; DependantFlagValue, the value paired with it, is False
    ''' by default.
    ''' </summary>
    Private _DependantFlag As String
    Public Property DependantFlag() As String
        Get
            Return _DependantFlag
        End Get
        Set(ByVal value As String)
            _DependantFlag = value
        End Set
    End Property
    Private _DependantFlagValue As Boolean
    Public Property DependantFlagValue() As Boolean
        Get
            Return _DependantFlagValue
        End Get
        Set(ByVal value As Boolean)
            _DependantFlagValue = value
        End Set
    End Property

    ''' <summary>
    ''' Actions and VariableConditions are the only fields with initializers, so they are never
    ''' Nothing on a new instance and can be added to straight away.
    ''' </summary>
    Private _Actions As New ArrayList
    Public Property Actions() As ArrayList
        Get
            Return _Actions
        End Get
        Set(ByVal value As ArrayList)
            _Actions = value
        End Set
    End Property
    ''' <summary>
    ''' Strings with no initializer, so they are Nothing until set, and their format is not checked
    ''' here.
    ''' </summary>
    Private _AllowedDays As String
    Public Property AllowedDays() As String
        Get
            Return _AllowedDays
        End Get
        Set(ByVal value As String)
            _AllowedDays = value
        End Set
    End Property
    Private _AllowedMonths As String
    Public Property AllowedMonths() As String
        Get
            Return _AllowedMonths
        End Get
        Set(ByVal value As String)
            _AllowedMonths = value
        End Set
    End Property
    ''' <summary>
    ''' Unset DateTime fields, here and in MacroTime, hold DateTime.MinValue, the structure's
    ''' default.
    ''' </summary>
    Private _MacroDay As DateTime
    Public Property MacroDay() As DateTime
        Get
            Return _MacroDay
        End Get
        Set(ByVal value As DateTime)
            _MacroDay = value
        End Set
    End Property
    Private _MacroTime As DateTime
    Public Property MacroTime() As DateTime
        Get
            Return _MacroTime
        End Get
        Set(ByVal value As DateTime)
            _MacroTime = value
        End Set
    End Property
    ''' <summary>
    ''' Like MacroType, this enum starts at its zero value until assigned.
    ''' </summary>
    Private _MacroTimeType As MacroTimeTypes
    Public Property MacroTimeType() As MacroTimeTypes
        Get
            Return _MacroTimeType
        End Get
        Set(ByVal value As MacroTimeTypes)
            _MacroTimeType = value
        End Set
    End Property
    ''' <summary>
    ''' InputNumber and ComPortNumber both start at 0.
    ''' </summary>
    Private _InputNumber As Integer
    Public Property InputNumber() As Integer
        Get
            Return _InputNumber
        End Get
        Set(ByVal value As Integer)
            _InputNumber = value
        End Set
    End Property
    Private _ComPortNumber As Integer
    Public Property ComPortNumber() As Integer
        Get
            Return _ComPortNumber
        End Get
        Set(ByVal value As Integer)
            _ComPortNumber = value
        End Set
    End Property
    ''' <summary>
    ''' IRCodeEnabled and IRCodeLengthMustMatch start False, and IRCode starts as Nothing.
    ''' </summary>
    Private _IRCodeEnabled As Boolean
    Public Property IRCodeEnabled() As Boolean
        Get
            Return _IRCodeEnabled
        End Get
        Set(ByVal value As Boolean)
            _IRCodeEnabled = value
        End Set
    End Property
    Private _IRCode As String
    Public Property IRCode() As String
        Get
            Return _IRCode
        End Get
        Set(ByVal value As String)
            _IRCode = value
        End Set
    End Property
    Private _IRCodeLengthMustMatch As Boolean
    Public Property IRCodeLengthMustMatch() As Boolean
        Get
            Return _IRCodeLengthMustMatch
        End Get
        Set(ByVal value As Boolean)
            _IRCodeLengthMustMatch = value
        End Set
    End Property
    ''' <summary>
    ''' An untyped list, so each item is cast by whoever reads it.
    ''' </summary>
    Private _VariableConditions As New ArrayList
    Public Property VariableConditions() As ArrayList
        Get
            Return _VariableConditions
        End Get
        Set(ByVal value As ArrayList)
            _VariableConditions = value
        End Set
    End Property

    ''' <summary>
    ''' One Boolean that applies to the whole VariableConditions list rather than to any single
    ''' item; it starts False.
    ''' </summary>
    Private _VariableConditionAllMustMatch As Boolean
    Public Property VariableConditionAllMustMatch() As Boolean
        Get
            Return _VariableConditionAllMustMatch
        End Get
        Set(ByVal value As Boolean)
            _VariableConditionAllMustMatch = value
        End Set
    End Property

End Class

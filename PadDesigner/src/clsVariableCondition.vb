''' <summary>
''' Serializable condition made of a variable type, a variable name and a condition string; Copy
''' gives an independent duplicate of all three.
''' </summary>
<Serializable()> _
Public Class clsVariableCondition
    Private _TypeOfVariable As VariableType
    Public Property TypeOfVariable() As VariableType
        Get
            Return _TypeOfVariable
        End Get
        Set(ByVal value As VariableType)
            _TypeOfVariable = value
        End Set
    End Property
    Private _Name As String
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Private _Condition As String
    Public Property Condition() As String
        Get
            Return _Condition
        End Get
        Set(ByVal value As String)
            _Condition = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Object, so callers must cast. The new instance refers to the same strings, which are
    ''' immutable, and takes the enum by value, so changing the copy never alters the original.
    ''' </summary>
    Public Function Copy() As Object
        Dim out As New clsVariableCondition
        out.Name = _Name
        out.Condition = _Condition
        out.TypeOfVariable = _TypeOfVariable

        Return out
    End Function

End Class

''' <summary>
''' Holds a numeric range with its list of actions, notes, filter text and the names of number
''' variables for the bounds, and is marked Serializable for binary saving. A new instance starts
''' with range 0 to 100, an empty action list and empty notes and filter; nothing enforces Minimum
''' not exceeding Maximum. Copy builds a separate instance and carries the variable names and
''' actions across only within the same project.
''' </summary>
<Serializable()> Public Class clsNumberCustomAction

#Region "Variables"
Private _Minimum As Double
Private _Maximum As Double
''' <summary>
''' Holds clsAction items; Copy casts each entry to clsAction, so an entry of another type makes
''' Copy throw.
''' </summary>
Private _Actions As ArrayList
Private _Notes As String
Private _MinimumNumberVariable As String
Private _MaximumNumberVariable As String
Private _AutoAssignFilter As String
#End Region
    ''' <summary>
    ''' With sameProject False, the copy keeps range, notes and filter but gets an empty action list
    ''' and Nothing variable names. With True, each action is copied through clsAction.Copy into a
    ''' new list, so the two instances never share the ArrayList.
    ''' </summary>
    Public Function Copy(ByVal sameProject As Boolean)
        Dim myReturn As New clsNumberCustomAction

        myReturn.Minimum = _Minimum
        myReturn.Maximum = _Maximum

        myReturn.Actions = New ArrayList
        myReturn.AutoAssignFilter = _AutoAssignFilter
        myReturn.Notes = _Notes

        'Only copy these number variables if the project is the same one (since they won't exist for the new one):
        If sameProject = True Then
            myReturn.MinimumNumberVariable = _MinimumNumberVariable
            myReturn.MaximumNumberVariable = _MaximumNumberVariable
            For Each myAction As clsAction In _Actions
                myReturn.Actions.Add(myAction.Copy(sameProject))
            Next
        End If

        Return myReturn
    End Function

    ''' <summary>
    ''' The defaults leave both variable names Nothing rather than empty, so code reading them must
    ''' allow for Nothing.
    ''' </summary>
    Public Sub New()
        _Actions = New ArrayList
        _Minimum = 0
        _Maximum = 100
        _Notes = ""
        _AutoAssignFilter = ""
    End Sub


#Region "Propoerties"
    Public Property Minimum() As Double
        Get
            Return _Minimum
        End Get
        Set(ByVal value As Double)
            _Minimum = value
        End Set
    End Property

    Public Property Maximum() As Double
        Get
            Return _Maximum
        End Get
        Set(ByVal value As Double)
            _Maximum = value
        End Set
    End Property
    Public Property Actions() As ArrayList
        Get
            Return _Actions
        End Get
        Set(ByVal value As ArrayList)
            _Actions = value
        End Set
    End Property
    Public Property Notes() As String
        Get
            Return _Notes
        End Get
        Set(ByVal value As String)
            _Notes = value
        End Set
    End Property
    Public Property MinimumNumberVariable() As String
        Get
            Return _MinimumNumberVariable
        End Get
        Set(ByVal value As String)
            _MinimumNumberVariable = value
        End Set
    End Property

    Public Property MaximumNumberVariable() As String
        Get
            Return _MaximumNumberVariable
        End Get
        Set(ByVal value As String)
            _MaximumNumberVariable = value
        End Set
    End Property
    Public Property AutoAssignFilter() As String
        Get
            Return _AutoAssignFilter
        End Get
        Set(ByVal value As String)
            _AutoAssignFilter = value
        End Set
    End Property
#End Region
End Class

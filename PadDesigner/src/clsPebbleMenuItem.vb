''' <summary>
''' Serializable menu entry holding a name, a command, extra text, its own ID, a parent ID and a
''' list of actions. Copy builds a new item from these fields and duplicates the actions only when
''' the copy stays in the same project.
''' </summary>
<Serializable()> _
Public Class clsPebbleMenuItem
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
    ''' Has no As clause, so it returns Object and callers must cast. ID and Parent are copied
    ''' unchanged, so the new item keeps the original's identity and sits under the same parent
    ''' until a caller reassigns them.
    ''' </summary>
    Public Function Copy(ByVal sameProject As Boolean, ByVal p As clsProject)
        Dim m As New clsPebbleMenuItem
        m.AdditionalText = _AdditionalText
        m.Parent = _Parent
        m.Name = _Name
        m.Command = _Command
        m.ID = _ID
        ' The copy always gets its own new list, so it never shares the original's ArrayList; when
        ' sameProject is False that list stays empty.
        m.Actions = New ArrayList
        If sameProject = True Then
            ' Each action is duplicated through its own Copy, so edits to the copy's actions leave
            ' the original's alone. _Actions has no initializer, so it must be assigned before
            ' this loop runs, or For Each raises a NullReferenceException.
            For Each a As clsAction In _Actions
                m.Actions.Add(a.Copy(sameProject))
            Next
        End If
        Return m
    End Function
    Private _Parent As Integer
    Public Property Parent() As Integer
        Get
            Return _Parent
        End Get
        Set(ByVal value As Integer)
            _Parent = value
        End Set
    End Property
    Private _Command As String
    Public Property Command() As String
        Get
            Return _Command
        End Get
        Set(ByVal value As String)
            _Command = value
        End Set
    End Property
    Private _AdditionalText As String
    Public Property AdditionalText() As String
        Get
            Return _AdditionalText
        End Get
        Set(ByVal value As String)
            _AdditionalText = value
        End Set
    End Property

    Private _ID As Integer
    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(ByVal value As Integer)
            _ID = value
        End Set
    End Property
    Private _Actions As ArrayList
    Public Property Actions() As ArrayList
        Get
            Return _Actions
        End Get
        Set(ByVal value As ArrayList)
            _Actions = value
        End Set
    End Property
End Class

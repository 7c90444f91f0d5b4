''' <summary>
''' Two serializable data holders: clsCommand stores a command's name, command text, terminator and
''' group name plus a database flag and four database integers, while clsCommandGroup stores only a
''' name. clsCommand's constructor gives every field a starting value, and Copy builds a new
''' instance by assigning each value through the public properties. None of the properties checks or
''' changes what it is given, so any string, including Nothing, and any integer can be stored. Both
''' classes carry the Serializable attribute, so their private fields are what binary serialization
''' writes, and renaming or retyping a field changes that data.
''' </summary>
<Serializable()> Public Class clsCommand
    Private _Name As String = ""
    Private _Command As String = ""
    Private _Terminator As String = ""
    Private _Group As String

    ''' <summary>
    ''' Apart from the constructor defaults, nothing in this class reads or limits these values;
    ''' their meaning is left to callers.
    ''' </summary>
    Private _DatabaseCode As Boolean
    Private _DatabaseFormat As Integer
    Private _DatabaseRepeat As Integer
    Private _DatabaseModule As Integer
    Private _DatabaseToggle As Integer


    ''' <summary>
    ''' Sets every field explicitly. DatabaseRepeat and DatabaseModule start at 1, while the other
    ''' numbers start at 0.
    ''' </summary>
    Public Sub New()
        Me._Name = ""
        Me._Command = ""
        Me._Terminator = ""
        ' Group has no field initializer, so this is what keeps it "" rather than Nothing.
        Me._Group = ""
        Me._DatabaseCode = False
        Me._DatabaseFormat = 0
        Me._DatabaseRepeat = 1
        Me._DatabaseModule = 1
        Me._DatabaseToggle = 0

    End Sub

    ''' <summary>
    ''' Field-by-field copy. All values are immutable, so the result is independent of this command.
    ''' A new field needs a line here too.
    ''' </summary>
    Public Function Copy() As Object
        ' New runs the constructor defaults first, but every field is then overwritten, so no
        ' default survives in the copy. Because the return type is Object, callers must cast the
        ' result back, for example DirectCast(cmd.Copy(), clsCommand).
        Dim tmp As New clsCommand
        tmp.Name = _Name
        tmp.Command = _Command
        tmp.Terminator = _Terminator
        tmp.Group = _Group
        tmp.DatabaseCode = _DatabaseCode
        tmp.DatabaseFormat = _DatabaseFormat
        tmp.DatabaseRepeat = _DatabaseRepeat
        tmp.DatabaseModule = _DatabaseModule
        tmp.DatabaseToggle = _DatabaseToggle
        Return tmp
    End Function


    ''' <summary>
    ''' The setters accept Nothing, so after Name = Nothing the getter returns Nothing even though
    ''' the constructor started it as "".
    ''' </summary>
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(ByVal Value As String)
            Me._Name = Value
        End Set
    End Property

    Public Property Command() As String
        Get
            Return Me._Command
        End Get
        Set(ByVal Value As String)
            Me._Command = Value
        End Set
    End Property

    Public Property Terminator() As String
        Get
            Return Me._Terminator
        End Get
        Set(ByVal Value As String)
            Me._Terminator = Value
        End Set
    End Property

    Public Property Group() As String
        Get
            Return _Group
        End Get
        Set(ByVal Value As String)
            _Group = Value
        End Set
    End Property

    Public Property DatabaseCode() As Boolean
        Get
            Return _DatabaseCode
        End Get
        Set(ByVal Value As Boolean)
            _DatabaseCode = Value
        End Set
    End Property

    Public Property DatabaseFormat() As Integer
        Get
            Return _DatabaseFormat
        End Get
        Set(ByVal Value As Integer)
            _DatabaseFormat = Value
        End Set
    End Property

    ''' <summary>
    ''' Zero or negative values are stored as given; 1 is only the starting value.
    ''' </summary>
    Public Property DatabaseRepeat() As Integer
        Get
            Return _DatabaseRepeat
        End Get
        Set(ByVal Value As Integer)
            _DatabaseRepeat = Value
        End Set
    End Property

    Public Property DatabaseModule() As Integer
        Get
            Return _DatabaseModule
        End Get
        Set(ByVal Value As Integer)
            _DatabaseModule = Value
        End Set
    End Property

    Public Property DatabaseToggle() As Integer
        Get
            Return _DatabaseToggle
        End Get
        Set(ByVal Value As Integer)
            _DatabaseToggle = Value
        End Set
    End Property


End Class

''' <summary>
''' Holds only a name, which is Nothing until set.
''' </summary>
<Serializable()> Public Class clsCommandGroup
    Private _Name As String

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property
End Class

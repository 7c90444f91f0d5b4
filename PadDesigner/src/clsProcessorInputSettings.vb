''' <summary>
''' Serializable named setting that pairs two macro names, one under ClosedMacro and one under
''' OpenedMacro; all three strings are Nothing until assigned.
''' </summary>
<Serializable()> _
Public Class clsProcessorInputSettings
    Private _ClosedMacro As String
    Private _OpenedMacro As String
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
    ''' The setter stores the value as given, with no check that a macro of that name exists.
    ''' </summary>
    Public Property ClosedMacro() As String
        Get
            Return _ClosedMacro
        End Get
        Set(ByVal value As String)
            _ClosedMacro = value
        End Set
    End Property
    Public Property OpenedMacro() As String
        Get
            Return _OpenedMacro
        End Get
        Set(ByVal value As String)
            _OpenedMacro = value
        End Set
    End Property
End Class

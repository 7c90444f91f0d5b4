''' <summary>
''' Undo record holding a type, the affected object, its object and project IDs, a timestamp and a
''' description. Unlike most classes here, it is not marked Serializable. Clear drops only the
''' object reference and keeps every other field.
''' </summary>
Public Class clsUndo
    Private _UndoType As UndoTypes
    Public Property UndoType() As UndoTypes
        Get
            Return _UndoType
        End Get
        Set(ByVal value As UndoTypes)
            _UndoType = value
        End Set
    End Property
    ''' <summary>
    ''' Typed as Object so a record can hold any kind of value; readers must cast it to the type
    ''' they expect.
    ''' </summary>
    Private _UndoObject As Object
    Public Property UndoObject() As Object
        Get
            Return _UndoObject
        End Get
        Set(ByVal value As Object)
            _UndoObject = value
        End Set
    End Property
    Private _UndoObjectID As Integer
    Public Property UndoObjectID() As Integer
        Get
            Return _UndoObjectID
        End Get
        Set(ByVal value As Integer)
            _UndoObjectID = value
        End Set
    End Property
    Private _UndoProjectID As Integer
    Public Property UndoProjectID() As Integer
        Get
            Return _UndoProjectID
        End Get
        Set(ByVal value As Integer)
            _UndoProjectID = value
        End Set
    End Property
    ''' <summary>
    ''' Holds DateTime.MinValue until it is set.
    ''' </summary>
    Private _UndoDateTime As DateTime
    Public Property UndoDateTime() As DateTime
        Get
            Return _UndoDateTime
        End Get
        Set(ByVal value As DateTime)
            _UndoDateTime = value
        End Set
    End Property
    Private _UndoDescription As String
    Public Property UndoDescription() As String
        Get
            Return _UndoDescription
        End Get
        Set(ByVal value As String)
            _UndoDescription = value
        End Set
    End Property
    ''' <summary>
    ''' Afterwards UndoObject returns Nothing, while UndoType, the two IDs, the date and the
    ''' description still read as before.
    ''' </summary>
    Public Sub Clear()
        _UndoObject = Nothing
    End Sub
End Class

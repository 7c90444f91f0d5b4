''' <summary>
''' Plain, non-serializable record that ties one object ID to a page ID and a project ID, plus a
''' Portrait flag; it has no logic, and every field starts at its type's default (0 or False).
''' </summary>
Public Class PageObjectInfo
    Private _PageID As Integer
    Public Property PageID() As Integer
        Get
            Return _PageID
        End Get
        Set(ByVal value As Integer)
            _PageID = value
        End Set
    End Property
    Private _ProjectID As Integer
    Public Property ProjectID() As Integer
        Get
            Return _ProjectID
        End Get
        Set(ByVal value As Integer)
            _ProjectID = value
        End Set
    End Property
    Private _ObjectID As Integer
    Public Property ObjectID() As Integer
        Get
            Return _ObjectID
        End Get
        Set(ByVal value As Integer)
            _ObjectID = value
        End Set
    End Property
    ''' <summary>
    ''' False by default, so a new instance describes the non-portrait case until a caller sets it.
    ''' </summary>
    Private _Portrait As Boolean
    Public Property Portrait() As Boolean
        Get
            Return _Portrait
        End Get
        Set(ByVal value As Boolean)
            _Portrait = value
        End Set

    End Property
End Class

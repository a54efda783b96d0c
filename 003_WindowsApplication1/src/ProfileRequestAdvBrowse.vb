''' <summary>
''' Holds a pair of integer request-type codes, set together by the constructor, plus an optional
''' status string; the properties only store and return their fields, without any checks.
''' </summary>
Friend Class ProfileRequestAdvBrowse
    ''' <summary>
    ''' The constructor takes the DB code first and the Exe code second, so callers must pass them
    ''' in that order.
    ''' </summary>
    Public Sub New(ByVal pRequestTypeInDB As Integer, ByVal pRequestTypeInExe As Integer)
        RequestTypeInExe = pRequestTypeInExe
        RequestTypeInDB = pRequestTypeInDB
    End Sub
    Private _RequestTypeInExe As Integer
    Public Property RequestTypeInExe() As Integer
        Get
            Return _RequestTypeInExe
        End Get
        Set(value As Integer)
            _RequestTypeInExe = value
        End Set
    End Property

    Private _RequestTypeInDB As Integer
    Public Property RequestTypeInDB() As Integer
        Get
            Return _RequestTypeInDB
        End Get
        Set(value As Integer)
            _RequestTypeInDB = value
        End Set
    End Property

    ''' <summary>
    ''' The constructor never sets this field, so it stays Nothing until it is assigned.
    ''' </summary>
    Private _RequestTypeStatus As String
    Public Property RequestTypeStatus() As String
        Get
            Return _RequestTypeStatus
        End Get
        Set(value As String)
            _RequestTypeStatus = value
        End Set
    End Property

End Class

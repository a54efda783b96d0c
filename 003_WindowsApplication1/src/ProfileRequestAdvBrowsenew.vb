' Holds a request type as two integer codes, one labeled for the database and one for the
' executable, plus a status string; the constructor fills both codes, while the status stays
' Nothing until a caller sets it.
Option Compare Text
Option Strict On

Class ProfileRequestAdvBrowsenew
#Region "Constructor"
    ''' <summary>
    ''' The DB code comes first and the Exe code second; both are Integer, so swapped arguments
    ''' still compile and silently exchange the two codes.
    ''' </summary>
    Public Sub New(ByVal pRequestTypeInDB As Integer, pRequestTypeInExe As Integer)

        RequestTypeInExe = pRequestTypeInExe
        RequestTypeInDB = pRequestTypeInDB

    End Sub
#End Region
#Region "Property"
    Private _RequestTypeInExe As Integer
    Public Property RequestTypeInExe As Integer
        Get
            Return _RequestTypeInExe
        End Get
        Set(value As Integer)
            _RequestTypeInExe = value
        End Set
    End Property

    Private _RequestTypeInDB As Integer
    Public Property RequestTypeInDB As Integer
        Get
            Return _RequestTypeInDB
        End Get
        Set(value As Integer)
            _RequestTypeInDB = value
        End Set
    End Property


    Private _RequestTypeStatus As String
    Public Property RequestTypeStatus As String
        Get
            Return _RequestTypeStatus
        End Get
        Set(value As String)
            _RequestTypeStatus = value
        End Set
    End Property

#End Region
End Class

' Holds a user name, a login type, a service URL and a firm name as plain read/write properties,
' with no logic of its own.
Imports System.Xml.Serialization

Public Class LoggedInfo
    Private _UserName As String
    ''' <summary>
    ''' Stores an integer code whose meaning is not defined in this class; it is stored and returned
    ''' unchanged.
    ''' </summary>
    Private _LoginType As Integer
    Private _ServiceUrl As String
    Private _Firmname As String
    Public Property UserName() As String
        Get
            Return Me._UserName
        End Get
        Set(ByVal Value As String)
            Me._UserName = Value
        End Set
    End Property

    Public Property LoginType() As Integer
        Get
            Return Me._LoginType
        End Get
        Set(ByVal Value As Integer)
            Me._LoginType = Value
        End Set
    End Property

    Public Property ServiceUrl() As String
        Get
            Return Me._ServiceUrl
        End Get
        Set(ByVal Value As String)
            Me._ServiceUrl = Value
        End Set
    End Property

    Public Property Firmname() As String
        Get
            Return Me._Firmname
        End Get
        Set(ByVal Value As String)
            Me._Firmname = Value
        End Set
    End Property

End Class

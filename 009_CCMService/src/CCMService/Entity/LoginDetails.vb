' Holds a user's login values and opens or tests logins against the server. CCMConnect replaces
' the process-wide AppPaths.Connection and logs in on it, so LoginConnection, CCMDisConnect and
' the XML writers rely on it having run first. DPConnect only checks credentials on a throwaway
' connection and leaves the shared one as it is.
Imports System.ComponentModel
Imports CCMService.Common.Utility
Imports CCMService.DAL
Imports [Shared]
Namespace CCMService.Entity
Public Class LoginDetails
    Private _userId As String = String.Empty
    Private _password As String = String.Empty
    Private _dataString As String = String.Empty

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Assigns through the properties. DataString stays empty until CCMConnect fills it or a caller
    ''' sets it.
    ''' </summary>
    Public Sub New(ByVal UserId As String, ByVal Password As String)
        Me.UserId = UserId
        Me.Password = Password
    End Sub

    Public Property UserId() As String
        Get
            Return _userId
        End Get
        Set(ByVal value As String)
            _userId = value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return _password
        End Get
        Set(ByVal value As String)
            _password = value
        End Set
    End Property

    Public Property DataString() As String
        Get
            Return _dataString
        End Get
        Set(ByVal value As String)
            _dataString = value
        End Set
    End Property

    ''' <summary>
    ''' Returns whatever AppPaths.Connection holds at call time, so the object returned can differ
    ''' after each CCMConnect.
    ''' </summary>
    Public ReadOnly Property LoginConnection As CCMConnection
        Get
            Return AppPaths.Connection
        End Get
    End Property

    ''' <summary>
    ''' The old connection is disposed before the swap, so a second login releases the first
    ''' connection instead of leaving it open.
    ''' </summary>
    Private Sub ResetConnection()
        If AppPaths.Connection IsNot Nothing Then AppPaths.Connection.Dispose()
        AppPaths.Connection = New CCMConnection
    End Sub

    ''' <summary>
    ''' Connected server
    ''' </summary>
    ''' <param name="poLogin">Login information</param>
    ''' <param name="pcErrorMessage">Return error message</param>
    ''' <returns>True if connected</returns>
    Public Function CCMConnect(ByRef poLogin As LoginDetails, ByRef pcErrorMessage As String) As Boolean
        ' Overwrites any DataString the caller set with the app setting. The caller sees the new
        ' value because poLogin refers to the caller's object.
        poLogin.DataString = GetAppSetting("DataString")
        ' This closes and replaces the shared AppPaths.Connection before connecting. Every later call through
        ' LoginConnection, CCMDisConnect or XMLOperation uses this new connection, even if the
        ' login fails.
        ResetConnection()
        Dim llReturn As Boolean = AppPaths.Connection.LD_Connect(poLogin.UserId, poLogin.Password, poLogin.DataString)
        ' IIf evaluates both branches, so gcMessage is read even on success, but only the chosen
        ' text is returned.
        pcErrorMessage = IIf(llReturn, "Successfully Connected.", AppPaths.Connection.gcMessage)
        Return llReturn
    End Function

    ''' <summary>
    ''' Disconnected server
    ''' </summary>
    Public Function CCMDisConnect() As Boolean
        Return AppPaths.Connection.LD_Disconnect()
    End Function

    ''' <summary>
    ''' Uses poLogin.DataString as it stands, since it is not loaded from settings here. It logs in,
    ''' then always logs out. The connection is disposed when the Using block exits, even though the
    ''' Return is inside it.
    ''' </summary>
    Public Function DPConnect(ByRef poLogin As LoginDetails, ByRef pcErrorMessage As String) As Boolean
        Using loConn As New CCMConnection
            Dim llReturn As Boolean = loConn.LD_Connect(poLogin.UserId, poLogin.Password, poLogin.DataString)
            pcErrorMessage = IIf(llReturn, "Successfully Connected.", loConn.gcMessage)
            loConn.LD_Disconnect()
            Return llReturn
        End Using
    End Function
End Class
End Namespace

Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports CCMService.Common
Imports CCMService.Entity

Namespace Authentication
    ''' <summary>
    ''' The service's view of the caller: the login from the request's user token and who sent it.
    ''' Without a context or token the login is empty.
    ''' </summary>
    Public Class AuthenticateClient
        Public ReadOnly Property LoginRef As LoginDetails
        Public ReadOnly Property RequestDetails As RequestIdentity

        Public Sub New(ByVal poContext As OperationContext)
            Dim loToken As UserToken = Nothing
            RequestDetails = New RequestIdentity
            If poContext IsNot Nothing Then
                Dim lnIndex As Integer = poContext.IncomingMessageHeaders.FindHeader(UserToken.HeaderName, UserToken.HeaderNamespace)
                If lnIndex >= 0 Then loToken = poContext.IncomingMessageHeaders.GetHeader(Of UserToken)(lnIndex)
                Dim loRemote As Object = Nothing
                If poContext.IncomingMessageProperties.TryGetValue(RemoteEndpointMessageProperty.Name, loRemote) Then
                    RequestDetails.MachineIp = CType(loRemote, RemoteEndpointMessageProperty).Address
                End If
            End If
            If loToken Is Nothing Then
                LoginRef = New LoginDetails
            Else
                LoginRef = loToken.ToLoginDetails()
                RequestDetails.UserName = loToken.UserId
                RequestDetails.MachineName = loToken.MachineName
            End If
        End Sub
    End Class
End Namespace

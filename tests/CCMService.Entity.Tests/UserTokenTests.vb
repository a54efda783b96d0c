Imports System.ServiceModel
Imports CCMService.Authentication
Imports CCMService.Entity
Imports Xunit

''' <summary>The login the client's endpoint attaches to a call is the login the service reads.</summary>
Public Class UserTokenTests
    <ServiceContract()>
    Public Interface ILoginEcho
        <OperationContract()> Function Echo() As String
    End Interface

    Public Class LoginEcho
        Implements ILoginEcho
        Public Function Echo() As String Implements ILoginEcho.Echo
            Dim auth As New AuthenticateClient(OperationContext.Current)
            Return String.Join("|", auth.LoginRef.UserId, auth.LoginRef.Password, auth.LoginRef.DataString, auth.RequestDetails.UserName)
        End Function
    End Class

    <Fact>
    Public Sub ServiceReadsTheLoginTheClientEndpointSends()
        Dim address As New Uri("http://127.0.0.1:" & New Random().Next(20000, 40000) & "/LoginEcho")
        Using host As New ServiceHost(GetType(LoginEcho), address)
            host.AddServiceEndpoint(GetType(ILoginEcho), New BasicHttpBinding(), "")
            host.Open()
            Dim factory As New ChannelFactory(Of ILoginEcho)(New BasicHttpBinding(), New EndpointAddress(address))
            Dim login As New LoginDetails("ENCUSER", "ENCPWD") With {.DataString = "ccmdb"}
            factory.Endpoint.EndpointBehaviors.Add(New CustomEndpointBehavior(New UserToken("ZENSATRO", login)))
            Assert.Equal("ENCUSER|ENCPWD|ccmdb|ENCUSER", factory.CreateChannel().Echo())
            factory.Close()
        End Using
    End Sub
End Class

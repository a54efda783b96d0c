Imports System.Runtime.Serialization
Imports CCMService.Entity

Namespace Authentication
    ''' <summary>
    ''' The signed-in user, sent as a SOAP header with every call of the data service client.
    ''' User id and password travel as the client holds them (the service's CCMConnection decrypts them).
    ''' </summary>
    <DataContract([Namespace]:=UserToken.HeaderNamespace)>
    Public Class UserToken
        Public Const HeaderName As String = "UserToken"
        Public Const HeaderNamespace As String = "http://schemas.datacontract.org/2004/07/CCMService.Authentication"

        <DataMember()> Public Property AppName As String
        <DataMember()> Public Property UserId As String
        <DataMember()> Public Property Password As String
        <DataMember()> Public Property DataString As String
        <DataMember()> Public Property MachineName As String

        Public Sub New(ByVal pcAppName As String, ByVal poLogin As LoginDetails)
            AppName = pcAppName
            UserId = poLogin.UserId
            Password = poLogin.Password
            DataString = poLogin.DataString
            MachineName = Environment.MachineName
        End Sub

        Public Function ToLoginDetails() As LoginDetails
            Return New LoginDetails(UserId, Password) With {.DataString = DataString}
        End Function
    End Class
End Namespace

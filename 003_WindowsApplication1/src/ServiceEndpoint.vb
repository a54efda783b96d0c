' Holds WCF client settings in shared fields and builds the shared DataServiceClient. The
' constructor fills the service URL and endpoint configuration name from appSettings only where
' they are still empty. CreateServiceClient can replace the URL, derives the upload URL from it,
' creates the client with the configured endpoint name and address, and attaches a behaviour
' carrying a user token built from the login details. CloseService closes whatever client was last
' created.
Option Compare Text

Imports System.ServiceModel
Imports System.Configuration
Imports CCMService.Entity
Imports CCMService.Authentication


Friend Class ServiceEndpoint
    Public Shared CCMServiceUri As String = String.Empty
    Public Shared CCMServiceFileUploadUri As String = String.Empty
    Public Shared CCMServiceClient As DataProxy.DataServiceClient
    Public Shared EndPointConfigName As String = String.Empty

    Public Sub New()
        ' Values already set, e.g. by an earlier CreateServiceClient call with a URL, are kept.
        CCMServiceUri = IIf(String.IsNullOrEmpty(CCMServiceUri), GetAppSetting("CCMServiceUrl"), CCMServiceUri)
        EndPointConfigName = IIf(String.IsNullOrEmpty(EndPointConfigName), GetAppSetting("EndPointConfigName"), EndPointConfigName)
    End Sub

    Public Shared Function GetAppSetting(name As String) As String
        Return ConfigurationManager.AppSettings(name)
    End Function

    Public Function CreateServiceClient(ByVal LoginDetail As LoginDetails, Optional ByVal UriStr As String = Nothing) As DataProxy.DataServiceClient
        Try


            ' A passed URL replaces the shared one for this and later calls.
            If Not UriStr Is Nothing Then
                CCMServiceUri = UriStr
            End If
            CCMServiceFileUploadUri = GetFileUploadUri()

            Dim ccmServiceUriAddress As New EndpointAddress(New Uri(CCMServiceUri))

            CCMServiceClient = New DataProxy.DataServiceClient(EndPointConfigName, ccmServiceUriAddress)

            Dim loCCMUserToken As New UserToken("ZENSATRO", LoginDetail)
            CCMServiceClient.Endpoint.EndpointBehaviors.Add(New CustomEndpointBehavior(loCCMUserToken))

            Return CCMServiceClient
        Catch ex As Exception
            ' On any failure the error goes to CatchOperations and the function returns Nothing.
            CatchOperations(ex, Nothing)
        End Try

    End Function

    ''' <summary>
    ''' Returns True after closing, or False when no client exists.
    ''' </summary>
    Public Function CloseService() As Boolean
        If Not CCMServiceClient Is Nothing Then
            CCMServiceClient.Close()
            Return True
        End If
    End Function

    Private Function GetFileUploadUri() As String
        ' Replaces the last path segment with Upload.aspx, e.g. "a/b/Data.svc" gives
        ' "a/b/Upload.aspx"; with no service URL the UploadFile setting is used.
        Return If(String.IsNullOrEmpty(CCMServiceUri), GetAppSetting("UploadFile"), CCMServiceUri.Substring(0, CCMServiceUri.LastIndexOf("/")) & "/Upload.aspx")
    End Function

End Class

' Builds WCF clients for the data service, with every URL and the current client kept in Shared
' fields that all instances read and write. The constructor fills ServiceUrl and
' AlternateServiceUrl from app settings only while they are empty. CreateClient or
' CreateClientWithoutToken may then overwrite ServiceUrl, derive three sibling URLs from it, and
' build a BasicHttpBinding that uses transport security when the URL contains a looked-up marker.
' The new client is stored in DataClient and returned, so CloseClient acts on the last one built.
' Builds also change process-wide ServicePointManager settings.
Imports WindowsApplication1
Imports CCMService.Common
Imports CCMService.Entity

Namespace Global.A
Class ServiceClientFactory

#Region "Declarations"
    ''' <summary>
    ''' Each build replaces this shared reference, and CloseClient closes only the current one.
    ''' </summary>
    Public Shared DataClient As WindowsApplication1.DataProxy.DataServiceClient
    Public Shared ServiceUrl As String = String.Empty
    Public Shared FirstServiceUrl As String = String.Empty
    Public Shared SecondServiceUrl As String = String.Empty
    Public Shared AlternateServiceUrl As String = String.Empty
    Public Shared ThirdServiceUrl As String = String.Empty
#End Region

#Region "subs and fucntions"

    ''' <summary>
    ''' Only an instance created while the fields are empty reads app settings; later ones keep the
    ''' existing value, including one set from a serviceAddress argument. IIf evaluates both
    ''' branches, so GetAppSetting runs either way.
    ''' </summary>
    Sub New()
        ServiceUrl = IIf(String.IsNullOrEmpty(ServiceUrl), GetAppSetting(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131547)), ServiceUrl)
        AlternateServiceUrl = IIf(String.IsNullOrEmpty(AlternateServiceUrl), GetAppSetting(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131574)), AlternateServiceUrl)
    End Sub
    Public Shared Function GetAppSetting(ByVal key As String) As String
        Return System.Configuration.ConfigurationManager.AppSettings(key)
    End Function
    Private Function CreateBinding() As ServiceModel.BasicHttpBinding
        Dim binding As New ServiceModel.BasicHttpBinding
        ' Both are Integer.MaxValue and kept equal, as buffered transfer mode requires
        ' MaxBufferSize to match MaxReceivedMessageSize.
        binding.MaxReceivedMessageSize = 2147483647
        binding.MaxBufferSize = 2147483647
        binding.OpenTimeout = New TimeSpan(0, 59, 0)
        binding.CloseTimeout = New TimeSpan(0, 59, 0)
        binding.ReceiveTimeout = New TimeSpan(0, 59, 0)
        binding.SendTimeout = New TimeSpan(0, 59, 0)
        ' Quotas are raised too, since the defaults would still reject large or deeply nested
        ' messages despite the larger message size.
        binding.ReaderQuotas = New Xml.XmlDictionaryReaderQuotas() With {
            .MaxDepth = Integer.MaxValue,
            .MaxStringContentLength = Integer.MaxValue,
            .MaxArrayLength = Integer.MaxValue,
            .MaxBytesPerRead = Integer.MaxValue,
            .MaxNameTableCharCount = Integer.MaxValue
        }
        Return binding
    End Function
    ''' <summary>
    '''     Adds a dNet client as well as invokes the web service for  using the web service URL and token of the Logged in User
    ''' </summary>
    ''' <param name="loginDetails">Token of logged in user</param>
    ''' <param name="serviceAddress">Web Service Url</param>
    ''' <remarks>Any client logic (UI) should invoke this subroutine</remarks>
    Function CreateClient(ByVal loginDetails As LoginDetails, Optional ByVal serviceAddress As String = Nothing) As WindowsApplication1.DataProxy.DataServiceClient

        ' Any exception, such as a UriFormatException from an empty or malformed ServiceUrl, is
        ' reported and yields Nothing, so callers must check the result.
        Try
            Logger.WriteLog(LogCategory.Verbose, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131248))

            ' A supplied address overwrites the shared ServiceUrl and stays in effect for later
            ' builds that pass none; an empty string is not Nothing, so it overwrites too and then
            ' fails at New Uri.
            If serviceAddress IsNot Nothing Then
                ServiceUrl = serviceAddress
            End If

            Logger.WriteLog(LogCategory.Verbose, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131307) & ServiceUrl)
            ' These run after ServiceUrl is final, since each one slices it.
            FirstServiceUrl = BuildFirstServiceUrl()
            SecondServiceUrl = BuildSecondServiceUrl()
            ThirdServiceUrl = BuildThirdServiceUrl()
            Dim endpoint = New ServiceModel.EndpointAddress(New Uri(ServiceUrl))
            ' This mask is replaced with Tls, Tls11 and Tls12 in the marker branch below.
            System.Net.ServicePointManager.SecurityProtocol = CType(3072 + 12288, System.Net.SecurityProtocolType)
            Dim binding = CreateBinding()
            If ServiceUrl.Contains(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131340)) Then
                Logger.WriteLog(LogCategory.Verbose, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131353))
                System.Net.ServicePointManager.SecurityProtocol = _
                    Net.SecurityProtocolType.Tls Or Net.SecurityProtocolType.Tls11 Or _
                    Net.SecurityProtocolType.Tls12
                ' Registered on ServicePointManager, so the callback applies process-wide to later
                ' HTTPS connections as well.
                System.Net.ServicePointManager.ServerCertificateValidationCallback = _
                    New System.Net.Security.RemoteCertificateValidationCallback(AddressOf ValidateServerCertificate)
                binding.Security.Mode = ServiceModel.BasicHttpSecurityMode.Transport
                DataClient = New WindowsApplication1.DataProxy.DataServiceClient(binding, endpoint)
            Else
                DataClient = New WindowsApplication1.DataProxy.DataServiceClient(binding, endpoint)
            End If
            ' The behavior carries the token into every call and is added before the client is
            ' returned unopened, as endpoint behaviors are applied when the channel opens.
            Dim token = New CCMService.Authentication.UserToken(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131420), loginDetails)
            DataClient.Endpoint.EndpointBehaviors.Add(New CCMService.Authentication.CustomEndpointBehavior(token))
            Return DataClient

        Catch ex As Exception
            c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Nothing)
            Return Nothing
        End Try


    End Function
    ''' <summary>
    ''' Accepts only when SslPolicyErrors is None; a name mismatch, chain error or missing
    ''' certificate rejects the connection.
    ''' </summary>
    Public Function ValidateServerCertificate(sender As Object, certificate As System.Security.Cryptography.X509Certificates.X509Certificate, chain As System.Security.Cryptography.X509Certificates.X509Chain, sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        If (System.Net.Security.SslPolicyErrors.None = sslPolicyErrors) Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Adds a dNet client as well as invokes the web service for  using the web service URL
    ''' </summary>
    ''' <remarks>Any client logic (UI) should invoke this subroutine</remarks>
    Public Function CreateClientWithoutToken(Optional ByVal serviceAddress As String = Nothing) As WindowsApplication1.DataProxy.DataServiceClient
        ' Same steps as CreateClient without the token behavior; after an exception the catch has
        ' no Return, so the function yields Nothing by default.
        Try
            Logger.WriteLog(LogCategory.Verbose, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131248))

            If serviceAddress IsNot Nothing Then
                ServiceUrl = serviceAddress
            End If

            Logger.WriteLog(LogCategory.Verbose, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131307) & ServiceUrl)
            FirstServiceUrl = BuildFirstServiceUrl()
            SecondServiceUrl = BuildSecondServiceUrl()
            ThirdServiceUrl = BuildThirdServiceUrl()
            Dim endpoint = New ServiceModel.EndpointAddress(New Uri(ServiceUrl))
            System.Net.ServicePointManager.SecurityProtocol = CType(3072 + 12288, System.Net.SecurityProtocolType)
            Dim binding = CreateBinding()
            If ServiceUrl.Contains(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131340)) Then
                Logger.WriteLog(LogCategory.Verbose, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131353))
                System.Net.ServicePointManager.SecurityProtocol = _
                    Net.SecurityProtocolType.Tls Or Net.SecurityProtocolType.Tls11 Or _
                    Net.SecurityProtocolType.Tls12
                System.Net.ServicePointManager.ServerCertificateValidationCallback = _
                    New System.Net.Security.RemoteCertificateValidationCallback(AddressOf ValidateServerCertificate)
                binding.Security.Mode = ServiceModel.BasicHttpSecurityMode.Transport
                DataClient = New WindowsApplication1.DataProxy.DataServiceClient(binding, endpoint)
            Else
                DataClient = New WindowsApplication1.DataProxy.DataServiceClient(binding, endpoint)
            End If

            Return DataClient
        Catch ex As Exception
            c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Nothing)
        End Try
    End Function
    ''' <summary>
    ''' When DataClient is Nothing this falls through and returns False, the Boolean default; the
    ''' field is not cleared after closing.
    ''' </summary>
    Public Function CloseClient() As Boolean
        If DataClient IsNot Nothing Then
            DataClient.Close()
            Return True
        End If
    End Function
    ''' <summary>
    ''' With ServiceUrl empty or lacking the looked-up separator, falls back to one app setting;
    ''' otherwise keeps the text before the separator's last occurrence and appends this function's
    ''' suffix, so a separator last found at index 25 keeps characters 0 to 24.
    ''' </summary>
    Private Function BuildFirstServiceUrl() As String
        Return If(String.IsNullOrEmpty(ServiceUrl) OrElse ServiceUrl.LastIndexOf(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(63866)) < 0, GetAppSetting(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131431)),
                                 ServiceUrl.Substring(0, ServiceUrl.LastIndexOf(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(63866))) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131452))
    End Function
    ''' <summary>
    ''' Same rule with its own suffix; the fallback key matches the other two, so all three derived
    ''' URLs are equal when ServiceUrl has no separator.
    ''' </summary>
    Private Function BuildSecondServiceUrl() As String
        Return If(String.IsNullOrEmpty(ServiceUrl) OrElse ServiceUrl.LastIndexOf(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(63866)) < 0, GetAppSetting(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131431)),
                                 ServiceUrl.Substring(0, ServiceUrl.LastIndexOf(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(63866))) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131477))
    End Function
    Private Function BuildThirdServiceUrl() As String
        Return If(String.IsNullOrEmpty(ServiceUrl) OrElse ServiceUrl.LastIndexOf(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(63866)) < 0, GetAppSetting(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131431)),
                                 ServiceUrl.Substring(0, ServiceUrl.LastIndexOf(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(63866))) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131514))
    End Function

#End Region

End Class
End Namespace

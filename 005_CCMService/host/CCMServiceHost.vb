Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.Net.Configuration
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Description
Imports System.ServiceModel.Dispatcher
Imports System.Threading
Imports System.Web
Imports System.Web.Hosting

''' <summary>
''' Hosts the data service where IIS held it: System.Web's ApplicationHost makes the site's domain (web root: the
''' folder above this program's, which is its bin), and there DataService answers at
''' http://127.0.0.1:{ServicePort}/DataService.svc over basicHttpBinding, while every other path of that port
''' (Upload.aspx, emailsms.aspx, ...) goes to the pages. Runs until the process is stopped.
''' </summary>
Public Module CCMServiceHost

    Public Sub Main()
        Dim lcBase As String = "http://127.0.0.1:" & ConfigurationManager.AppSettings("ServicePort") & "/"
        Dim loSite As SiteHost = CType(ApplicationHost.CreateApplicationHost(GetType(SiteHost), "/", Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..")) & Path.DirectorySeparatorChar), SiteHost)
        loSite.Run(lcBase)
    End Sub

    ''' <summary>Lives in the site's domain: opens DataService's endpoint and hands every other request to the pages.</summary>
    Public Class SiteHost
        Inherits MarshalByRefObject

        Public Sub Run(pcBase As String)
            Dim loBinding As New BasicHttpBinding() With {.MaxReceivedMessageSize = Integer.MaxValue, .MaxBufferSize = Integer.MaxValue, .HostNameComparisonMode = HostNameComparisonMode.Exact}
            loBinding.ReaderQuotas.MaxArrayLength = Integer.MaxValue
            loBinding.ReaderQuotas.MaxStringContentLength = Integer.MaxValue
            Dim loService As New ServiceHost(GetType(CCMService.DataService), New Uri(pcBase & "DataService.svc"))
            loService.AddServiceEndpoint(GetType(CCMService.IDataService), loBinding, "").EndpointBehaviors.Add(New AspNetCallContext())
            ' One DataService per call, as basicHttpBinding (no session) gives under IIS: each call reads its caller's token.
            loService.Description.Behaviors.Find(Of ServiceBehaviorAttribute)().InstanceContextMode = InstanceContextMode.PerCall
            loService.Open()
            ' Folders that the settings name relatively are the site's: rptfilepath, where FtpDownloadFile writes what a
            ' Branch client then fetches from /Download/, is the upload folder below.
            Directory.SetCurrentDirectory(HttpRuntime.AppDomainAppPath)
            ' The site's upload folder, as the IIS site had it, the folder mail is dropped in and the e-KYC acknowledgements' folder.
            Directory.CreateDirectory(CCMService.Utility.DownloadPath)
            Directory.CreateDirectory(CType(ConfigurationManager.GetSection("system.net/mailSettings/smtp"), SmtpSection).SpecifiedPickupDirectory.PickupDirectoryLocation)
            Directory.CreateDirectory(ConfigurationManager.AppSettings("EKYCexternal"))
            Dim loListener As New HttpListener()
            loListener.Prefixes.Add(pcBase)
            loListener.Start()
            Console.WriteLine("CCMService listening on " & pcBase)
            Do
                Dim loContext As HttpListenerContext = loListener.GetContext()
                ThreadPool.QueueUserWorkItem(Sub() ServePage(loContext))
            Loop
        End Sub

        ''' <summary>Runs one page request and writes its answer back.</summary>
        Private Sub ServePage(poContext As HttpListenerContext)
            Try
                Using loBody As New MemoryStream()
                    poContext.Request.InputStream.CopyTo(loBody)
                    Dim loRequest As New PageRequest(poContext.Request.Url.AbsolutePath.TrimStart("/"c), poContext.Request.Url.Query.TrimStart("?"c),
                                                     poContext.Request.HttpMethod, poContext.Request.ContentType, loBody.ToArray())
                    HttpRuntime.ProcessRequest(loRequest)
                    loRequest.Done.WaitOne()
                    poContext.Response.StatusCode = loRequest.Status
                    loRequest.Answer.WriteTo(poContext.Response.OutputStream)
                End Using
            Catch ex As Exception
                poContext.Response.StatusCode = 500
            Finally
                poContext.Response.Close()
            End Try
        End Sub

        Public Overrides Function InitializeLifetimeService() As Object
            Return Nothing
        End Function
    End Class

    ''' <summary>
    ''' Gives every service call an HttpContext, as IIS's ASP.NET compatibility mode did: DataService reads
    ''' HttpContext.Current.Application; and disposes the call's DataService when its reply (or fault) goes out, as WCF
    ''' under IIS does (Mono's WCF never disposes a per-call instance).
    ''' </summary>
    Private Class AspNetCallContext
        Implements IEndpointBehavior, ICallContextInitializer, IDispatchMessageInspector

        Public Sub ApplyDispatchBehavior(endpoint As ServiceEndpoint, endpointDispatcher As EndpointDispatcher) Implements IEndpointBehavior.ApplyDispatchBehavior
            For Each loOperation As DispatchOperation In endpointDispatcher.DispatchRuntime.Operations
                loOperation.CallContextInitializers.Add(Me)
            Next
            endpointDispatcher.DispatchRuntime.MessageInspectors.Add(Me)
        End Sub
        Public Function BeforeInvoke(instanceContext As InstanceContext, channel As IClientChannel, message As Message) As Object Implements ICallContextInitializer.BeforeInvoke
            HttpContext.Current = New HttpContext(New HttpRequest("", message.Headers.To.ToString(), ""), New HttpResponse(TextWriter.Null))
            Return Nothing
        End Function
        Public Sub AfterInvoke(correlationState As Object) Implements ICallContextInitializer.AfterInvoke
            HttpContext.Current = Nothing
        End Sub
        Public Function AfterReceiveRequest(ByRef request As Message, channel As IClientChannel, instanceContext As InstanceContext) As Object Implements IDispatchMessageInspector.AfterReceiveRequest
            Return instanceContext
        End Function
        Public Sub BeforeSendReply(ByRef reply As Message, correlationState As Object) Implements IDispatchMessageInspector.BeforeSendReply
            CType(CType(correlationState, InstanceContext).GetServiceInstance(), IDisposable).Dispose()
        End Sub
        Public Sub AddBindingParameters(endpoint As ServiceEndpoint, bindingParameters As BindingParameterCollection) Implements IEndpointBehavior.AddBindingParameters
        End Sub
        Public Sub ApplyClientBehavior(endpoint As ServiceEndpoint, clientRuntime As ClientRuntime) Implements IEndpointBehavior.ApplyClientBehavior
        End Sub
        Public Sub Validate(endpoint As ServiceEndpoint) Implements IEndpointBehavior.Validate
        End Sub
    End Class

    ''' <summary>
    ''' A SimpleWorkerRequest that also carries the verb, content type and body (form posts, file uploads), names the whole
    ''' path as the file asked for (SimpleWorkerRequest takes all after a first folder as path info, so that a file of the
    ''' Download folder is not found) and keeps the answer's bytes as the page or file gives them.
    ''' </summary>
    Private Class PageRequest
        Inherits SimpleWorkerRequest
        Private ReadOnly mcPage As String, mcVerb As String, mcContentType As String, maBody() As Byte
        Public ReadOnly Done As New ManualResetEvent(False)
        Public ReadOnly Answer As New MemoryStream()
        Public Status As Integer = 200

        Public Sub New(pcPage As String, pcQuery As String, pcVerb As String, pcContentType As String, paBody() As Byte)
            MyBase.New(pcPage, pcQuery, TextWriter.Null)
            mcPage = pcPage : mcVerb = pcVerb : mcContentType = pcContentType : maBody = paBody
        End Sub

        Public Overrides Function GetFilePath() As String
            Return "/" & mcPage
        End Function
        Public Overrides Function GetUriPath() As String
            Return "/" & mcPage
        End Function
        Public Overrides Function GetPathInfo() As String
            Return ""
        End Function
        Public Overrides Function GetFilePathTranslated() As String
            Return Path.Combine(HttpRuntime.AppDomainAppPath, mcPage)
        End Function
        Public Overrides Sub SendResponseFromMemory(data() As Byte, length As Integer)
            Answer.Write(data, 0, length)
        End Sub
        Public Overrides Sub SendResponseFromFile(filename As String, offset As Long, length As Long)
            Dim laFile() As Byte = File.ReadAllBytes(filename)
            Answer.Write(laFile, CInt(offset), CInt(If(length < 0, laFile.Length - offset, length)))
        End Sub

        Public Overrides Function GetHttpVerbName() As String
            Return mcVerb
        End Function
        Public Overrides Function GetKnownRequestHeader(index As Integer) As String
            If index = HeaderContentType Then Return mcContentType
            If index = HeaderContentLength Then Return maBody.Length.ToString()
            Return MyBase.GetKnownRequestHeader(index)
        End Function
        Public Overrides Function GetPreloadedEntityBody() As Byte()
            Return maBody
        End Function
        Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
            Return True
        End Function
        Public Overrides Sub SendStatus(statusCode As Integer, statusDescription As String)
            Status = statusCode
        End Sub
        Public Overrides Sub EndOfRequest()
            MyBase.EndOfRequest()
            Done.Set()
        End Sub
    End Class

End Module

' Gives the Windows application a client for the remote contract IDataService. Every member hands
' its arguments to the channel that ClientBase opens and returns whatever the service answers.
' Plain operations pass their parameters straight through, and each has a Task-returning twin that
' does the same without blocking. Operations whose contract uses request and response message
' objects come in two layers: an interface member that sends the whole request, and a convenience
' overload that packs loose arguments into the request, calls that member, then copies ByRef
' outputs back from the response. All calls share the one channel of the instance, so its state
' governs every method.
Option Strict On
Option Explicit On


Namespace DataProxy
    
    ''' <summary>
    ''' With debugger step-through on the class, stepping into any proxy call skips these forwarding
    ''' bodies, so breakpoints for service behaviour belong in the caller or on the service side.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class DataServiceClient
        Inherits System.ServiceModel.ClientBase(Of WindowsApplication1.DataProxy.IDataService)
        Implements WindowsApplication1.DataProxy.IDataService
        
        ''' <summary>
        ''' Takes the endpoint for IDataService from the application configuration, since no address
        ''' or binding is given here; a missing endpoint entry surfaces from the base constructor.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks a named endpoint element from configuration, so several endpoints for the same
        ''' contract can coexist and the caller chooses one by name.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the same named configuration, but the address string replaces the configured
        ''' address while the binding still comes from the named entry.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Works like the string form, but the address arrives already built as an EndpointAddress.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Bypasses configuration entirely: the caller builds the binding and the address in code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Each synchronous member blocks the calling thread until the service replies or the
        ''' binding's timeout expires; after a communication failure the ClientBase instance is
        ''' faulted and has to be aborted and replaced rather than reused.
        ''' </summary>
        Public Function TestService() As String Implements IDataService.TestService
            Return MyBase.Channel.TestService
        End Function
        
        ''' <summary>
        ''' The Task comes straight from the channel with no wrapping, so its completion, result and
        ''' any fault are exactly those of the channel's task and show up when it is awaited.
        ''' </summary>
        Public Function TestServiceAsync() As System.Threading.Tasks.Task(Of String) Implements IDataService.TestServiceAsync
            Return MyBase.Channel.TestServiceAsync
        End Function
        
        ''' <summary>
        ''' Hidden from normal member lists and given a distinct name, this member is the actual
        ''' IDataService.CCMLogin implementation and carries the whole request message; callers
        ''' normally use the ByRef overload below.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function DataProxy_IDataService_CCMLogin(ByVal request As WindowsApplication1.DataProxy.CCMLoginRequest) As WindowsApplication1.DataProxy.CCMLoginResponse Implements WindowsApplication1.DataProxy.IDataService.CCMLogin
            Return MyBase.Channel.CCMLogin(request)
        End Function
        
        ''' <summary>
        ''' Round-trips the error text: the value the caller passes in is sent, and on return the
        ''' variable holds the service's value. For example, a caller passing an empty string gets
        ''' back the response's message in that variable plus the Boolean result, so both must be
        ''' read after the call.
        ''' </summary>
        Public Function CCMLogin(ByRef pcErrorMessage As String) As Boolean
            Dim inValue As WindowsApplication1.DataProxy.CCMLoginRequest = New WindowsApplication1.DataProxy.CCMLoginRequest()
            inValue.pcErrorMessage = pcErrorMessage
            ' The cast routes the call through the interface, which reaches the member
            ' implementing IDataService.CCMLogin even though its name differs from this
            ' overload's.
            Dim retVal As WindowsApplication1.DataProxy.CCMLoginResponse = CType(Me,WindowsApplication1.DataProxy.IDataService).CCMLogin(inValue)
            ' Outputs are copied only after the call returns, so if it throws, the caller's
            ' variable keeps the value it had on entry.
            pcErrorMessage = retVal.pcErrorMessage
            Return retVal.CCMLoginResult
        End Function
        
        ''' <summary>
        ''' The async form takes the raw request object and copies nothing back, so a caller wanting
        ''' the error text must read pcErrorMessage from the awaited response.
        ''' </summary>
        Public Function CCMLoginAsync(ByVal request As WindowsApplication1.DataProxy.CCMLoginRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.DataProxy.CCMLoginResponse) Implements WindowsApplication1.DataProxy.IDataService.CCMLoginAsync
            Return MyBase.Channel.CCMLoginAsync(request)
        End Function
        
        Public Function CCMLogOut() As Boolean Implements IDataService.CCMLogOut
            Return MyBase.Channel.CCMLogOut
        End Function
        
        Public Function CCMLogOutAsync() As System.Threading.Tasks.Task(Of Boolean) Implements IDataService.CCMLogOutAsync
            Return MyBase.Channel.CCMLogOutAsync
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function DataProxy_IDataService_TestDPConnect(ByVal request As WindowsApplication1.DataProxy.TestDPConnectRequest) As WindowsApplication1.DataProxy.TestDPConnectResponse Implements WindowsApplication1.DataProxy.IDataService.TestDPConnect
            Return MyBase.Channel.TestDPConnect(request)
        End Function
        
        ''' <summary>
        ''' Follows the same pack, call and unpack order as CCMLogin: the error text goes out in the
        ''' request and is overwritten from the response before the Boolean result is returned.
        ''' </summary>
        Public Function TestDPConnect(ByRef pcErrorMessage As String) As Boolean
            Dim inValue As WindowsApplication1.DataProxy.TestDPConnectRequest = New WindowsApplication1.DataProxy.TestDPConnectRequest()
            inValue.pcErrorMessage = pcErrorMessage
            Dim retVal As WindowsApplication1.DataProxy.TestDPConnectResponse = CType(Me,WindowsApplication1.DataProxy.IDataService).TestDPConnect(inValue)
            pcErrorMessage = retVal.pcErrorMessage
            Return retVal.TestDPConnectResult
        End Function
        
        Public Function TestDPConnectAsync(ByVal request As WindowsApplication1.DataProxy.TestDPConnectRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.DataProxy.TestDPConnectResponse) Implements WindowsApplication1.DataProxy.IDataService.TestDPConnectAsync
            Return MyBase.Channel.TestDPConnectAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns nothing to the caller, so any failure the channel reports can only arrive as an
        ''' exception.
        ''' </summary>
        Public Sub CCMDeleteFile(ByVal pcFileName As String) Implements IDataService.CCMDeleteFile
            MyBase.Channel.CCMDeleteFile(pcFileName)
        End Sub
        
        ''' <summary>
        ''' Returns a plain Task with no result; awaiting it is the only way to see completion or
        ''' failure.
        ''' </summary>
        Public Function CCMDeleteFileAsync(ByVal pcFileName As String) As System.Threading.Tasks.Task Implements IDataService.CCMDeleteFileAsync
            Return MyBase.Channel.CCMDeleteFileAsync(pcFileName)
        End Function
        
        ''' <summary>
        ''' Unlike CCMLogin, the interface member keeps the name GetDataTable and differs from the
        ''' convenience overload only by its single request parameter.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetDataTable(ByVal request As WindowsApplication1.DataProxy.GetDataTableRequest) As WindowsApplication1.DataProxy.GetDataTableResponse Implements WindowsApplication1.DataProxy.IDataService.GetDataTable
            Return MyBase.Channel.GetDataTable(request)
        End Function
        
        ''' <summary>
        ''' Sends the SQL text unchanged and round-trips pcErrorMsg; the returned object is the
        ''' response's GetDataTableResult, of the entity type the contract declares.
        ''' </summary>
        Public Function GetDataTable(ByVal pSql As String, ByRef pcErrorMsg As String) As Global.CCMService.Entity.ZipFileDetail
            Dim inValue As WindowsApplication1.DataProxy.GetDataTableRequest = New WindowsApplication1.DataProxy.GetDataTableRequest()
            inValue.pSql = pSql
            inValue.pcErrorMsg = pcErrorMsg
            ' The interface cast lands the call on the request-parameter overload above, which
            ' forwards to the channel.
            Dim retVal As WindowsApplication1.DataProxy.GetDataTableResponse = CType(Me,WindowsApplication1.DataProxy.IDataService).GetDataTable(inValue)
            pcErrorMsg = retVal.pcErrorMsg
            Return retVal.GetDataTableResult
        End Function
        
        Public Function GetDataTableAsync(ByVal request As WindowsApplication1.DataProxy.GetDataTableRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.DataProxy.GetDataTableResponse) Implements WindowsApplication1.DataProxy.IDataService.GetDataTableAsync
            Return MyBase.Channel.GetDataTableAsync(request)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetDataSet(ByVal request As WindowsApplication1.DataProxy.GetDataSetRequest) As WindowsApplication1.DataProxy.GetDataSetResponse Implements WindowsApplication1.DataProxy.IDataService.GetDataSet
            Return MyBase.Channel.GetDataSet(request)
        End Function
        
        ''' <summary>
        ''' The whole ArrayList of statements goes out in a single request, and the error text comes
        ''' back through pcErrorMsg only after the call succeeds.
        ''' </summary>
        Public Function GetDataSet(ByVal pMultipleSql As System.Collections.ArrayList, ByRef pcErrorMsg As String) As Global.CCMService.Entity.ZipFileDetail
            Dim inValue As WindowsApplication1.DataProxy.GetDataSetRequest = New WindowsApplication1.DataProxy.GetDataSetRequest()
            inValue.pMultipleSql = pMultipleSql
            inValue.pcErrorMsg = pcErrorMsg
            Dim retVal As WindowsApplication1.DataProxy.GetDataSetResponse = CType(Me,WindowsApplication1.DataProxy.IDataService).GetDataSet(inValue)
            pcErrorMsg = retVal.pcErrorMsg
            Return retVal.GetDataSetResult
        End Function
        
        ''' <summary>
        ''' As with the other async request forms, nothing is copied back; the error message stays
        ''' in the awaited response object.
        ''' </summary>
        Public Function GetDataSetAsync(ByVal request As WindowsApplication1.DataProxy.GetDataSetRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.DataProxy.GetDataSetResponse) Implements WindowsApplication1.DataProxy.IDataService.GetDataSetAsync
            Return MyBase.Channel.GetDataSetAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the service's Integer unchanged; nothing here interprets it.
        ''' </summary>
        Public Function ExecuteQuery(ByVal pSQL As String) As Integer Implements IDataService.ExecuteQuery
            Return MyBase.Channel.ExecuteQuery(pSQL)
        End Function
        
        Public Function ExecuteQueryAsync(ByVal pSQL As String) As System.Threading.Tasks.Task(Of Integer) Implements IDataService.ExecuteQueryAsync
            Return MyBase.Channel.ExecuteQueryAsync(pSQL)
        End Function
        
        ''' <summary>
        ''' The three strings are forwarded as they stand; this client opens no file itself.
        ''' </summary>
        Public Function ExecuteQueryBlob(ByVal p_SQL As String, ByVal parameterName As String, ByVal fileName As String) As Integer Implements IDataService.ExecuteQueryBlob
            Return MyBase.Channel.ExecuteQueryBlob(p_SQL, parameterName, fileName)
        End Function
        
        Public Function ExecuteQueryBlobAsync(ByVal p_SQL As String, ByVal parameterName As String, ByVal fileName As String) As System.Threading.Tasks.Task(Of Integer) Implements IDataService.ExecuteQueryBlobAsync
            Return MyBase.Channel.ExecuteQueryBlobAsync(p_SQL, parameterName, fileName)
        End Function
        
        ''' <summary>
        ''' The result always comes back as a String, so turning it into any other type is left to
        ''' the caller.
        ''' </summary>
        Public Function ExecuteScalar(ByVal pSQL As String) As String Implements IDataService.ExecuteScalar
            Return MyBase.Channel.ExecuteScalar(pSQL)
        End Function
        
        Public Function ExecuteScalarAsync(ByVal pSQL As String) As System.Threading.Tasks.Task(Of String) Implements IDataService.ExecuteScalarAsync
            Return MyBase.Channel.ExecuteScalarAsync(pSQL)
        End Function
        
        Public Function ChangePassword(ByVal NewPassword As String) As Boolean Implements IDataService.ChangePassword
            Return MyBase.Channel.ChangePassword(NewPassword)
        End Function
        
        Public Function ChangePasswordAsync(ByVal NewPassword As String) As System.Threading.Tasks.Task(Of Boolean) Implements IDataService.ChangePasswordAsync
            Return MyBase.Channel.ChangePasswordAsync(NewPassword)
        End Function
        
        ''' <summary>
        ''' The ArrayList of parameters travels as a whole, and pcalledFrom is passed through as a
        ''' Long without change.
        ''' </summary>
        Public Function ExecuteProcedure(ByVal spName As String, ByVal paramList As System.Collections.ArrayList, ByVal pcalledFrom As Long) As String Implements IDataService.ExecuteProcedure
            Return MyBase.Channel.ExecuteProcedure(spName, paramList, pcalledFrom)
        End Function
        
        Public Function ExecuteProcedureAsync(ByVal spName As String, ByVal paramList As System.Collections.ArrayList, ByVal pcalledFrom As Long) As System.Threading.Tasks.Task(Of String) Implements IDataService.ExecuteProcedureAsync
            Return MyBase.Channel.ExecuteProcedureAsync(spName, paramList, pcalledFrom)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ExecuteProcedureTemp(ByVal request As WindowsApplication1.DataProxy.ExecuteProcedureTempRequest) As WindowsApplication1.DataProxy.ExecuteProcedureTempResponse Implements WindowsApplication1.DataProxy.IDataService.ExecuteProcedureTemp
            Return MyBase.Channel.ExecuteProcedureTemp(request)
        End Function
        
        ''' <summary>
        ''' Packs all five inputs into one request; only pcErrorMsg travels both ways, being
        ''' overwritten from the response after the call, and then the response's result is
        ''' returned.
        ''' </summary>
        Public Function ExecuteProcedureTemp(ByVal spName As String, ByVal paramList As System.Collections.ArrayList, ByVal pcalledFrom As Long, ByVal pTempTables As System.Collections.ArrayList, ByRef pcErrorMsg As String) As Global.CCMService.Entity.ZipFileDetail
            Dim inValue As WindowsApplication1.DataProxy.ExecuteProcedureTempRequest = New WindowsApplication1.DataProxy.ExecuteProcedureTempRequest()
            inValue.spName = spName
            inValue.paramList = paramList
            inValue.pcalledFrom = pcalledFrom
            inValue.pTempTables = pTempTables
            inValue.pcErrorMsg = pcErrorMsg
            Dim retVal As WindowsApplication1.DataProxy.ExecuteProcedureTempResponse = CType(Me,WindowsApplication1.DataProxy.IDataService).ExecuteProcedureTemp(inValue)
            pcErrorMsg = retVal.pcErrorMsg
            Return retVal.ExecuteProcedureTempResult
        End Function
        
        ''' <summary>
        ''' Returns the full response, so both ExecuteProcedureTempResult and pcErrorMsg are read
        ''' from it after awaiting.
        ''' </summary>
        Public Function ExecuteProcedureTempAsync(ByVal request As WindowsApplication1.DataProxy.ExecuteProcedureTempRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.DataProxy.ExecuteProcedureTempResponse) Implements WindowsApplication1.DataProxy.IDataService.ExecuteProcedureTempAsync
            Return MyBase.Channel.ExecuteProcedureTempAsync(request)
        End Function
        
        ''' <summary>
        ''' The connection values and file names are forwarded unchanged; the transfer runs on the
        ''' service side and only its Boolean outcome comes back.
        ''' </summary>
        Public Function Ftptransfer(ByVal pcHostname As String, ByVal pcFTPUserID As String, ByVal pcFTPUserpassword As String, ByVal pcFTPportnumber As String, ByVal filepath As String, ByVal filename As String) As Boolean Implements IDataService.Ftptransfer
            Return MyBase.Channel.Ftptransfer(pcHostname, pcFTPUserID, pcFTPUserpassword, pcFTPportnumber, filepath, filename)
        End Function
        
        Public Function FtptransferAsync(ByVal pcHostname As String, ByVal pcFTPUserID As String, ByVal pcFTPUserpassword As String, ByVal pcFTPportnumber As String, ByVal filepath As String, ByVal filename As String) As System.Threading.Tasks.Task(Of Boolean) Implements IDataService.FtptransferAsync
            Return MyBase.Channel.FtptransferAsync(pcHostname, pcFTPUserID, pcFTPUserpassword, pcFTPportnumber, filepath, filename)
        End Function
        
        ''' <summary>
        ''' filepath and filename are forwarded unchanged, and the service's Boolean comes back as
        ''' the result.
        ''' </summary>
        Public Function UnzipFile(ByVal filepath As String, ByVal filename As String) As Boolean Implements IDataService.UnzipFile
            Return MyBase.Channel.UnzipFile(filepath, filename)
        End Function
        
        Public Function UnzipFileAsync(ByVal filepath As String, ByVal filename As String) As System.Threading.Tasks.Task(Of Boolean) Implements IDataService.UnzipFileAsync
            Return MyBase.Channel.UnzipFileAsync(filepath, filename)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ZENSATRO_LoginDet(ByVal request As WindowsApplication1.DataProxy.ZENSATRO_LoginDetRequest) As WindowsApplication1.DataProxy.ZENSATRO_LoginDetResponse Implements WindowsApplication1.DataProxy.IDataService.ZENSATRO_LoginDet
            Return MyBase.Channel.ZENSATRO_LoginDet(request)
        End Function
        
        ''' <summary>
        ''' The three login inputs travel one way only, while the three branch values, p_FirmNumber
        ''' and P_Error are round-tripped: each ByRef variable is sent in the request and replaced
        ''' from the response. For example, with p_FirmNumber empty on entry, it holds the
        ''' response's p_FirmNumber on return, alongside the returned String result.
        ''' </summary>
        Public Function ZENSATRO_LoginDet(ByVal p_UserName As String, ByVal p_Password As String, ByVal p_Datastring As String, ByRef p_LDBranch As String, ByRef p_LDCdslBranch As String, ByRef p_ldNsdlBranch As String, ByRef p_FirmNumber As String, ByRef P_Error As String) As String
            Dim inValue As WindowsApplication1.DataProxy.ZENSATRO_LoginDetRequest = New WindowsApplication1.DataProxy.ZENSATRO_LoginDetRequest()
            inValue.p_UserName = p_UserName
            inValue.p_Password = p_Password
            inValue.p_Datastring = p_Datastring
            inValue.p_LDBranch = p_LDBranch
            inValue.p_LDCdslBranch = p_LDCdslBranch
            inValue.p_ldNsdlBranch = p_ldNsdlBranch
            inValue.p_FirmNumber = p_FirmNumber
            inValue.P_Error = P_Error
            Dim retVal As WindowsApplication1.DataProxy.ZENSATRO_LoginDetResponse = CType(Me,WindowsApplication1.DataProxy.IDataService).ZENSATRO_LoginDet(inValue)
            ' Copy-back happens only after the call succeeds, so on an exception all five ByRef
            ' variables keep their entry values.
            p_LDBranch = retVal.p_LDBranch
            p_LDCdslBranch = retVal.p_LDCdslBranch
            p_ldNsdlBranch = retVal.p_ldNsdlBranch
            p_FirmNumber = retVal.p_FirmNumber
            P_Error = retVal.P_Error
            Return retVal.ZENSATRO_LoginDetResult
        End Function
        
        ''' <summary>
        ''' The caller fills the request itself and reads every output field from the awaited
        ''' response; no variables are updated.
        ''' </summary>
        Public Function ZENSATRO_LoginDetAsync(ByVal request As WindowsApplication1.DataProxy.ZENSATRO_LoginDetRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.DataProxy.ZENSATRO_LoginDetResponse) Implements WindowsApplication1.DataProxy.IDataService.ZENSATRO_LoginDetAsync
            Return MyBase.Channel.ZENSATRO_LoginDetAsync(request)
        End Function
        
        ''' <summary>
        ''' The URL string is forwarded as given and the response comes back whole as a String.
        ''' </summary>
        Public Function fngetwebresponse(ByVal lcurl As String) As String Implements IDataService.fngetwebresponse
            Return MyBase.Channel.fngetwebresponse(lcurl)
        End Function
        
        Public Function fngetwebresponseAsync(ByVal lcurl As String) As System.Threading.Tasks.Task(Of String) Implements IDataService.fngetwebresponseAsync
            Return MyBase.Channel.fngetwebresponseAsync(lcurl)
        End Function
        
        ''' <summary>
        ''' The nine arguments follow the contract's order, which differs from Ftptransfer's: file
        ''' path comes first and host second, so code switching between the two calls must reorder
        ''' them.
        ''' </summary>
        Public Function FtpDownloadFile(ByVal filepath As String, ByVal gcHostname As String, ByVal filename As String, ByVal gcFTPportnumber As String, ByVal gcFTPUserID As String, ByVal gcFTPUserpassword As String, ByVal gbUsePassive As Boolean, ByVal gbkeepalive As Boolean, ByVal gcextrapath As String) As Boolean Implements IDataService.FtpDownloadFile
            Return MyBase.Channel.FtpDownloadFile(filepath, gcHostname, filename, gcFTPportnumber, gcFTPUserID, gcFTPUserpassword, gbUsePassive, gbkeepalive, gcextrapath)
        End Function
        
        Public Function FtpDownloadFileAsync(ByVal filepath As String, ByVal gcHostname As String, ByVal filename As String, ByVal gcFTPportnumber As String, ByVal gcFTPUserID As String, ByVal gcFTPUserpassword As String, ByVal gbUsePassive As Boolean, ByVal gbkeepalive As Boolean, ByVal gcextrapath As String) As System.Threading.Tasks.Task(Of Boolean) Implements IDataService.FtpDownloadFileAsync
            Return MyBase.Channel.FtpDownloadFileAsync(filepath, gcHostname, filename, gcFTPportnumber, gcFTPUserID, gcFTPUserpassword, gbUsePassive, gbkeepalive, gcextrapath)
        End Function
        
        ''' <summary>
        ''' The credentials come first here, and the target is given as a URI string rather than as
        ''' host and port; the Integer result is passed back unchanged.
        ''' </summary>
        Public Function FtpFileExistSize(ByVal gcFTPUserID As String, ByVal gcFTPUserpassword As String, ByVal fileUri As String, ByVal lcTargetFile As String) As Integer Implements IDataService.FtpFileExistSize
            Return MyBase.Channel.FtpFileExistSize(gcFTPUserID, gcFTPUserpassword, fileUri, lcTargetFile)
        End Function
        
        Public Function FtpFileExistSizeAsync(ByVal gcFTPUserID As String, ByVal gcFTPUserpassword As String, ByVal fileUri As String, ByVal lcTargetFile As String) As System.Threading.Tasks.Task(Of Integer) Implements IDataService.FtpFileExistSizeAsync
            Return MyBase.Channel.FtpFileExistSizeAsync(gcFTPUserID, gcFTPUserpassword, fileUri, lcTargetFile)
        End Function
        
        ''' <summary>
        ''' Six strings go out and one String comes back; the API address and credentials are
        ''' supplied with each call rather than held by this client.
        ''' </summary>
        Public Function pancheckwithAPI(ByVal gcpanno As String, ByVal gcpanverifyapiurl As String, ByVal gcpanverifyserialno As String, ByVal gcpanverifyuserid As String, ByVal gcpanverifypswd As String, ByVal gcpanAPIVersion As String) As String Implements IDataService.pancheckwithAPI
            Return MyBase.Channel.pancheckwithAPI(gcpanno, gcpanverifyapiurl, gcpanverifyserialno, gcpanverifyuserid, gcpanverifypswd, gcpanAPIVersion)
        End Function
        
        ''' <summary>
        ''' Takes the same arguments as the blocking form, and the Task's result is the service's
        ''' String.
        ''' </summary>
        Public Function pancheckwithAPIAsync(ByVal gcpanno As String, ByVal gcpanverifyapiurl As String, ByVal gcpanverifyserialno As String, ByVal gcpanverifyuserid As String, ByVal gcpanverifypswd As String, ByVal gcpanAPIVersion As String) As System.Threading.Tasks.Task(Of String) Implements IDataService.pancheckwithAPIAsync
            Return MyBase.Channel.pancheckwithAPIAsync(gcpanno, gcpanverifyapiurl, gcpanverifyserialno, gcpanverifyuserid, gcpanverifypswd, gcpanAPIVersion)
        End Function
    End Class
End Namespace

' A client-side proxy for the IDataService contract that lets this application call a remote WCF
' service. Every member passes its work to the channel that ClientBase builds for the contract,
' and returns the reply as it came back. Most operations come as a pair: a blocking call and a
' Task-returning call for the same contract member. For each operation that has a ByRef parameter
' there are two more members: a hidden overload that forwards a whole request message, and a
' convenience overload. The convenience overload packs plain arguments into that message, calls
' the hidden one through the interface, and copies the outputs back into the caller's variables.
' The constructor decides which endpoint is used, and all calls made through one instance then
' share that instance's channel.
Option Strict On
Option Explicit On


Namespace DataProxy
    
    ''' <summary>
    ''' Inheriting ClientBase(Of IDataService) supplies the Channel property and the open, close and
    ''' abort lifecycle that each client instance goes through. Implementing IDataService as well
    ''' means an instance can be handed to any code that expects the contract rather than this
    ''' concrete class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class DataServiceClient
        Inherits System.ServiceModel.ClientBase(Of WindowsApplication1.DataProxy.IDataService)
        Implements WindowsApplication1.DataProxy.IDataService
        
        ''' <summary>
        ''' Reads the endpoint for IDataService from the application's configuration. With no name
        ''' given, ClientBase has to find the client endpoint configured for this contract on its
        ''' own, and it throws if it cannot settle on one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects the client endpoint element with exactly this name from configuration. The name
        ''' must match one configured for the IDataService contract, or construction fails.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes binding and behaviour settings from the named endpoint but overrides its address.
        ''' This lets one configured setup target a different server. The string is turned into an
        ''' EndpointAddress, so it must be a valid absolute URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string form above, but the caller supplies a ready-built EndpointAddress
        ''' instead of a string to be parsed.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client entirely in code from the given binding and address. No configuration
        ''' file entry is consulted, so this form works when none exists.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Blocking pattern used by every non-Task member here: wait on the shared channel for the
        ''' reply and return it untouched. A service fault or transport failure arrives as an
        ''' exception from this call, not as a special return value.
        ''' </summary>
        Public Function TestService() As String Implements WindowsApplication1.DataProxy.IDataService.TestService
            Return MyBase.Channel.TestService
        End Function
        
        ''' <summary>
        ''' Returns the channel's Task without awaiting it. Any fault or transport error is
        ''' therefore seen where the caller awaits the Task or reads its Result, not on this line.
        ''' </summary>
        Public Function TestServiceAsync() As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.DataProxy.IDataService.TestServiceAsync
            Return MyBase.Channel.TestServiceAsync
        End Function
        
        ''' <summary>
        ''' This is the member that actually implements IDataService.CCMLogin, and it forwards the
        ''' whole request message. EditorBrowsable Advanced hides it from ordinary IntelliSense
        ''' lists so the plainer overload below is offered first.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function DataProxy_IDataService_CCMLogin(ByVal request As WindowsApplication1.DataProxy.CCMLoginRequest) As WindowsApplication1.DataProxy.CCMLoginResponse Implements WindowsApplication1.DataProxy.IDataService.CCMLogin
            Return MyBase.Channel.CCMLogin(request)
        End Function
        
        ''' <summary>
        ''' pcErrorMessage is both input and output. Example: a caller passes "old", and the reply
        ''' carries "denied" with CCMLoginResult False. This returns False, and the caller's
        ''' variable now holds "denied". Whatever the caller passed is sent, then replaced by the
        ''' reply's value.
        ''' </summary>
        Public Function CCMLogin(ByRef pcErrorMessage As String) As Boolean
            Dim inValue As WindowsApplication1.DataProxy.CCMLoginRequest = New WindowsApplication1.DataProxy.CCMLoginRequest()
            inValue.pcErrorMessage = pcErrorMessage
            ' The cast is needed because, on the class, the name CCMLogin belongs to this String
            ' overload. Through the interface the call lands on DataProxy_IDataService_CCMLogin,
            ' which sends the message. Option Strict On would not let the request object bind to
            ' the String parameter.
            Dim retVal As WindowsApplication1.DataProxy.CCMLoginResponse = CType(Me,WindowsApplication1.DataProxy.IDataService).CCMLogin(inValue)
            ' The copy-back runs only after the call returns. If the channel throws, the caller's
            ' pcErrorMessage keeps its original value.
            pcErrorMessage = retVal.pcErrorMessage
            Return retVal.CCMLoginResult
        End Function
        
        ''' <summary>
        ''' Takes the raw request message instead of a ByRef string, because a Task cannot write
        ''' back into a caller's variable. After completion, read pcErrorMessage and CCMLoginResult
        ''' from the response object.
        ''' </summary>
        Public Function CCMLoginAsync(ByVal request As WindowsApplication1.DataProxy.CCMLoginRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.DataProxy.CCMLoginResponse) Implements WindowsApplication1.DataProxy.IDataService.CCMLoginAsync
            Return MyBase.Channel.CCMLoginAsync(request)
        End Function
        
        ''' <summary>
        ''' No arguments are sent at all. The Boolean comes straight from the reply, and this proxy
        ''' adds no check of its own.
        ''' </summary>
        Public Function CCMLogOut() As Boolean Implements WindowsApplication1.DataProxy.IDataService.CCMLogOut
            Return MyBase.Channel.CCMLogOut
        End Function
        
        Public Function CCMLogOutAsync() As System.Threading.Tasks.Task(Of Boolean) Implements WindowsApplication1.DataProxy.IDataService.CCMLogOutAsync
            Return MyBase.Channel.CCMLogOutAsync
        End Function
        
        ''' <summary>
        ''' Hidden request-message implementation of IDataService.TestDPConnect. It is reached only
        ''' through the interface cast in the wrapper below.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function DataProxy_IDataService_TestDPConnect(ByVal request As WindowsApplication1.DataProxy.TestDPConnectRequest) As WindowsApplication1.DataProxy.TestDPConnectResponse Implements WindowsApplication1.DataProxy.IDataService.TestDPConnect
            Return MyBase.Channel.TestDPConnect(request)
        End Function
        
        ''' <summary>
        ''' Same pack, call and copy-back order as CCMLogin. pcErrorMessage goes out with the
        ''' caller's value and comes back as the reply's value, and TestDPConnectResult is returned.
        ''' </summary>
        Public Function TestDPConnect(ByRef pcErrorMessage As String) As Boolean
            Dim inValue As WindowsApplication1.DataProxy.TestDPConnectRequest = New WindowsApplication1.DataProxy.TestDPConnectRequest()
            inValue.pcErrorMessage = pcErrorMessage
            ' Routing through the interface keeps this wrapper on the contract member above rather
            ' than binding back to itself by name.
            Dim retVal As WindowsApplication1.DataProxy.TestDPConnectResponse = CType(Me,WindowsApplication1.DataProxy.IDataService).TestDPConnect(inValue)
            pcErrorMessage = retVal.pcErrorMessage
            Return retVal.TestDPConnectResult
        End Function
        
        Public Function TestDPConnectAsync(ByVal request As WindowsApplication1.DataProxy.TestDPConnectRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.DataProxy.TestDPConnectResponse) Implements WindowsApplication1.DataProxy.IDataService.TestDPConnectAsync
            Return MyBase.Channel.TestDPConnectAsync(request)
        End Function
        
        ''' <summary>
        ''' A Sub on the contract, so this proxy gives the caller no result to inspect. The only
        ''' signal it can pass on is an exception raised by the channel.
        ''' </summary>
        Public Sub CCMDeleteFile(ByVal pcFileName As String) Implements WindowsApplication1.DataProxy.IDataService.CCMDeleteFile
            MyBase.Channel.CCMDeleteFile(pcFileName)
        End Sub
        
        ''' <summary>
        ''' Returns a plain Task with no result value, matching the Sub above. Completion means only
        ''' that the channel finished the call.
        ''' </summary>
        Public Function CCMDeleteFileAsync(ByVal pcFileName As String) As System.Threading.Tasks.Task Implements WindowsApplication1.DataProxy.IDataService.CCMDeleteFileAsync
            Return MyBase.Channel.CCMDeleteFileAsync(pcFileName)
        End Function
        
        ''' <summary>
        ''' Shares its name with the convenience GetDataTable below, and the two differ only in
        ''' parameter types. This one carries the whole request message and is the actual interface
        ''' implementation.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function GetDataTable(ByVal request As WindowsApplication1.DataProxy.GetDataTableRequest) As WindowsApplication1.DataProxy.GetDataTableResponse Implements WindowsApplication1.DataProxy.IDataService.GetDataTable
            Return MyBase.Channel.GetDataTable(request)
        End Function
        
        ''' <summary>
        ''' pSql is sent exactly as given; nothing here builds, checks or escapes it. pcErrorMsg
        ''' makes a round trip, going out with the caller's value and being replaced by the reply's.
        ''' The ZipFileDetail returned is whatever object the response holds, passed on without a
        ''' check.
        ''' </summary>
        Public Function GetDataTable(ByVal pSql As String, ByRef pcErrorMsg As String) As Global.CCMService.Entity.ZipFileDetail
            Dim inValue As WindowsApplication1.DataProxy.GetDataTableRequest = New WindowsApplication1.DataProxy.GetDataTableRequest()
            inValue.pSql = pSql
            inValue.pcErrorMsg = pcErrorMsg
            ' The call goes through IDataService, as in every wrapper here, so it always reaches
            ' the contract member that forwards the message.
            Dim retVal As WindowsApplication1.DataProxy.GetDataTableResponse = CType(Me,WindowsApplication1.DataProxy.IDataService).GetDataTable(inValue)
            pcErrorMsg = retVal.pcErrorMsg
            Return retVal.GetDataTableResult
        End Function
        
        Public Function GetDataTableAsync(ByVal request As WindowsApplication1.DataProxy.GetDataTableRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.DataProxy.GetDataTableResponse) Implements WindowsApplication1.DataProxy.IDataService.GetDataTableAsync
            Return MyBase.Channel.GetDataTableAsync(request)
        End Function
        
        ''' <summary>
        ''' Hidden request-message form of GetDirectDataTable, used by the wrapper below through the
        ''' interface.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function GetDirectDataTable(ByVal request As WindowsApplication1.DataProxy.GetDirectDataTableRequest) As WindowsApplication1.DataProxy.GetDirectDataTableResponse Implements WindowsApplication1.DataProxy.IDataService.GetDirectDataTable
            Return MyBase.Channel.GetDirectDataTable(request)
        End Function
        
        ''' <summary>
        ''' Six values are placed in the request, but only pcErrorMsg is read back afterwards.
        ''' username, password, datastring and pConnString travel one way: any change the service
        ''' makes to them is not reported to the caller.
        ''' </summary>
        Public Function GetDirectDataTable(ByVal pSql As String, ByVal username As String, ByVal password As String, ByVal datastring As String, ByRef pcErrorMsg As String, ByVal pConnString As String) As Global.CCMService.Entity.ZipFileDetail
            Dim inValue As WindowsApplication1.DataProxy.GetDirectDataTableRequest = New WindowsApplication1.DataProxy.GetDirectDataTableRequest()
            inValue.pSql = pSql
            inValue.username = username
            inValue.password = password
            inValue.datastring = datastring
            inValue.pcErrorMsg = pcErrorMsg
            inValue.pConnString = pConnString
            ' Same interface routing as the other wrappers. The result and pcErrorMsg are both
            ' taken from this single response object.
            Dim retVal As WindowsApplication1.DataProxy.GetDirectDataTableResponse = CType(Me,WindowsApplication1.DataProxy.IDataService).GetDirectDataTable(inValue)
            pcErrorMsg = retVal.pcErrorMsg
            Return retVal.GetDirectDataTableResult
        End Function
        
        Public Function GetDirectDataTableAsync(ByVal request As WindowsApplication1.DataProxy.GetDirectDataTableRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.DataProxy.GetDirectDataTableResponse) Implements WindowsApplication1.DataProxy.IDataService.GetDirectDataTableAsync
            Return MyBase.Channel.GetDirectDataTableAsync(request)
        End Function
        
        ''' <summary>
        ''' Hidden request-message form of GetDataSet. Like the other hidden overloads, it is the
        ''' real contract implementation.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function GetDataSet(ByVal request As WindowsApplication1.DataProxy.GetDataSetRequest) As WindowsApplication1.DataProxy.GetDataSetResponse Implements WindowsApplication1.DataProxy.IDataService.GetDataSet
            Return MyBase.Channel.GetDataSet(request)
        End Function
        
        ''' <summary>
        ''' pMultipleSql is an untyped ArrayList placed into the request as is. Option Strict On
        ''' does not check its element types, so every item must be a type the message serializer
        ''' can write, or the call fails while the request is being sent.
        ''' </summary>
        Public Function GetDataSet(ByVal pMultipleSql As System.Collections.ArrayList, ByRef pcErrorMsg As String, ByVal pConnString As String) As Global.CCMService.Entity.ZipFileDetail
            Dim inValue As WindowsApplication1.DataProxy.GetDataSetRequest = New WindowsApplication1.DataProxy.GetDataSetRequest()
            inValue.pMultipleSql = pMultipleSql
            inValue.pcErrorMsg = pcErrorMsg
            inValue.pConnString = pConnString
            Dim retVal As WindowsApplication1.DataProxy.GetDataSetResponse = CType(Me,WindowsApplication1.DataProxy.IDataService).GetDataSet(inValue)
            pcErrorMsg = retVal.pcErrorMsg
            Return retVal.GetDataSetResult
        End Function
        
        Public Function GetDataSetAsync(ByVal request As WindowsApplication1.DataProxy.GetDataSetRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.DataProxy.GetDataSetResponse) Implements WindowsApplication1.DataProxy.IDataService.GetDataSetAsync
            Return MyBase.Channel.GetDataSetAsync(request)
        End Function
        
        ''' <summary>
        ''' Both strings are forwarded unchanged, and the Integer comes straight from the reply.
        ''' This proxy neither inspects pSQL nor uses pConnString itself.
        ''' </summary>
        Public Function ExecuteQuery(ByVal pSQL As String, ByVal pConnString As String) As Integer Implements WindowsApplication1.DataProxy.IDataService.ExecuteQuery
            Return MyBase.Channel.ExecuteQuery(pSQL, pConnString)
        End Function
        
        Public Function ExecuteQueryAsync(ByVal pSQL As String, ByVal pConnString As String) As System.Threading.Tasks.Task(Of Integer) Implements WindowsApplication1.DataProxy.IDataService.ExecuteQueryAsync
            Return MyBase.Channel.ExecuteQueryAsync(pSQL, pConnString)
        End Function
        
        ''' <summary>
        ''' All four parameters are Strings passed by position. Swapping two arguments still
        ''' compiles, and the service then receives them in the wrong roles. Keep the order exactly
        ''' as the contract declares it.
        ''' </summary>
        Public Function ExecuteQueryBlob(ByVal p_SQL As String, ByVal parameterName As String, ByVal fileName As String, ByVal pConnString As String) As Integer Implements WindowsApplication1.DataProxy.IDataService.ExecuteQueryBlob
            Return MyBase.Channel.ExecuteQueryBlob(p_SQL, parameterName, fileName, pConnString)
        End Function
        
        Public Function ExecuteQueryBlobAsync(ByVal p_SQL As String, ByVal parameterName As String, ByVal fileName As String, ByVal pConnString As String) As System.Threading.Tasks.Task(Of Integer) Implements WindowsApplication1.DataProxy.IDataService.ExecuteQueryBlobAsync
            Return MyBase.Channel.ExecuteQueryBlobAsync(p_SQL, parameterName, fileName, pConnString)
        End Function
        
        ''' <summary>
        ''' Unlike the Integer result of ExecuteQuery, the reply here is a String, returned without
        ''' conversion.
        ''' </summary>
        Public Function ExecuteScalar(ByVal pSQL As String, ByVal pConnString As String) As String Implements WindowsApplication1.DataProxy.IDataService.ExecuteScalar
            Return MyBase.Channel.ExecuteScalar(pSQL, pConnString)
        End Function
        
        Public Function ExecuteScalarAsync(ByVal pSQL As String, ByVal pConnString As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.DataProxy.IDataService.ExecuteScalarAsync
            Return MyBase.Channel.ExecuteScalarAsync(pSQL, pConnString)
        End Function
        
        ''' <summary>
        ''' Only the new value is sent. No argument here names which account it applies to, so that
        ''' choice is left to the service side.
        ''' </summary>
        Public Function ChangePassword(ByVal NewPassword As String) As Boolean Implements WindowsApplication1.DataProxy.IDataService.ChangePassword
            Return MyBase.Channel.ChangePassword(NewPassword)
        End Function
        
        Public Function ChangePasswordAsync(ByVal NewPassword As String) As System.Threading.Tasks.Task(Of Boolean) Implements WindowsApplication1.DataProxy.IDataService.ChangePasswordAsync
            Return MyBase.Channel.ChangePasswordAsync(NewPassword)
        End Function
        
        ''' <summary>
        ''' Nothing is ByRef, so the single String reply is the whole result. paramList, an
        ''' ArrayList, and pcalledFrom, a Long, go out untouched.
        ''' </summary>
        Public Function ExecuteProcedure(ByVal spName As String, ByVal paramList As System.Collections.ArrayList, ByVal pcalledFrom As Long, ByVal pConnString As String) As String Implements WindowsApplication1.DataProxy.IDataService.ExecuteProcedure
            Return MyBase.Channel.ExecuteProcedure(spName, paramList, pcalledFrom, pConnString)
        End Function
        
        Public Function ExecuteProcedureAsync(ByVal spName As String, ByVal paramList As System.Collections.ArrayList, ByVal pcalledFrom As Long, ByVal pConnString As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.DataProxy.IDataService.ExecuteProcedureAsync
            Return MyBase.Channel.ExecuteProcedureAsync(spName, paramList, pcalledFrom, pConnString)
        End Function
        
        ''' <summary>
        ''' Hidden request-message form of ExecuteProcedureTemp. Like every operation in this class
        ''' with a ByRef parameter, it travels as a request/response message pair.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ExecuteProcedureTemp(ByVal request As WindowsApplication1.DataProxy.ExecuteProcedureTempRequest) As WindowsApplication1.DataProxy.ExecuteProcedureTempResponse Implements WindowsApplication1.DataProxy.IDataService.ExecuteProcedureTemp
            Return MyBase.Channel.ExecuteProcedureTemp(request)
        End Function
        
        ''' <summary>
        ''' Extends ExecuteProcedure with a second ArrayList, pTempTables, and a ByRef pcErrorMsg.
        ''' The result type changes to ZipFileDetail, taken from the response after the call.
        ''' </summary>
        Public Function ExecuteProcedureTemp(ByVal spName As String, ByVal paramList As System.Collections.ArrayList, ByVal pcalledFrom As Long, ByVal pTempTables As System.Collections.ArrayList, ByRef pcErrorMsg As String, ByVal pConnString As String) As Global.CCMService.Entity.ZipFileDetail
            Dim inValue As WindowsApplication1.DataProxy.ExecuteProcedureTempRequest = New WindowsApplication1.DataProxy.ExecuteProcedureTempRequest()
            inValue.spName = spName
            inValue.paramList = paramList
            inValue.pcalledFrom = pcalledFrom
            inValue.pTempTables = pTempTables
            inValue.pcErrorMsg = pcErrorMsg
            inValue.pConnString = pConnString
            ' The six request fields are all set before this call. Only pcErrorMsg and the result
            ' are read back from the response.
            Dim retVal As WindowsApplication1.DataProxy.ExecuteProcedureTempResponse = CType(Me,WindowsApplication1.DataProxy.IDataService).ExecuteProcedureTemp(inValue)
            pcErrorMsg = retVal.pcErrorMsg
            Return retVal.ExecuteProcedureTempResult
        End Function
        
        Public Function ExecuteProcedureTempAsync(ByVal request As WindowsApplication1.DataProxy.ExecuteProcedureTempRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.DataProxy.ExecuteProcedureTempResponse) Implements WindowsApplication1.DataProxy.IDataService.ExecuteProcedureTempAsync
            Return MyBase.Channel.ExecuteProcedureTempAsync(request)
        End Function
        
        ''' <summary>
        ''' The port number travels as a String, and six String parameters are passed by position. A
        ''' swapped host, user or path argument would compile silently.
        ''' </summary>
        Public Function Ftptransfer(ByVal pcHostname As String, ByVal pcFTPUserID As String, ByVal pcFTPUserpassword As String, ByVal pcFTPportnumber As String, ByVal filepath As String, ByVal filename As String) As Boolean Implements WindowsApplication1.DataProxy.IDataService.Ftptransfer
            Return MyBase.Channel.Ftptransfer(pcHostname, pcFTPUserID, pcFTPUserpassword, pcFTPportnumber, filepath, filename)
        End Function
        
        Public Function FtptransferAsync(ByVal pcHostname As String, ByVal pcFTPUserID As String, ByVal pcFTPUserpassword As String, ByVal pcFTPportnumber As String, ByVal filepath As String, ByVal filename As String) As System.Threading.Tasks.Task(Of Boolean) Implements WindowsApplication1.DataProxy.IDataService.FtptransferAsync
            Return MyBase.Channel.FtptransferAsync(pcHostname, pcFTPUserID, pcFTPUserpassword, pcFTPportnumber, filepath, filename)
        End Function
        
        ''' <summary>
        ''' filepath and filename are sent to the service as they are; this proxy performs no local
        ''' file access with them.
        ''' </summary>
        Public Function UnzipFile(ByVal filepath As String, ByVal filename As String) As Boolean Implements WindowsApplication1.DataProxy.IDataService.UnzipFile
            Return MyBase.Channel.UnzipFile(filepath, filename)
        End Function
        
        Public Function UnzipFileAsync(ByVal filepath As String, ByVal filename As String) As System.Threading.Tasks.Task(Of Boolean) Implements WindowsApplication1.DataProxy.IDataService.UnzipFileAsync
            Return MyBase.Channel.UnzipFileAsync(filepath, filename)
        End Function
        
        ''' <summary>
        ''' Hidden request-message form of ZENSATRO_LoginDet. It is the member reached through the
        ''' interface cast in the wrapper below.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ZENSATRO_LoginDet(ByVal request As WindowsApplication1.DataProxy.ZENSATRO_LoginDetRequest) As WindowsApplication1.DataProxy.ZENSATRO_LoginDetResponse Implements WindowsApplication1.DataProxy.IDataService.ZENSATRO_LoginDet
            Return MyBase.Channel.ZENSATRO_LoginDet(request)
        End Function
        
        ''' <summary>
        ''' Three ByVal inputs and five ByRef values. The five ByRef values are sent with the
        ''' caller's current contents and then overwritten by the reply, and the function returns
        ''' ZENSATRO_LoginDetResult.
        ''' </summary>
        Public Function ZENSATRO_LoginDet(ByVal p_UserName As String, ByVal p_Password As String, ByVal p_Datastring As String, ByRef p_LDBranch As String, ByRef p_LDCdslBranch As String _
                    , ByRef p_ldNsdlBranch As String, ByRef p_FirmNumber As String, ByRef P_Error As String) As String
            Dim inValue As WindowsApplication1.DataProxy.ZENSATRO_LoginDetRequest = New WindowsApplication1.DataProxy.ZENSATRO_LoginDetRequest()
            inValue.p_UserName = p_UserName
            inValue.p_Password = p_Password
            inValue.p_Datastring = p_Datastring
            ' The branch, firm and error values are outputs, but they are also copied into the
            ' request. The service therefore receives whatever the caller's variables held
            ' beforehand.
            inValue.p_LDBranch = p_LDBranch
            inValue.p_LDCdslBranch = p_LDCdslBranch
            inValue.p_ldNsdlBranch = p_ldNsdlBranch
            inValue.p_FirmNumber = p_FirmNumber
            inValue.P_Error = P_Error
            ' One round trip covers all eight request fields. There is no partial update: the
            ' outputs are read only from this one response.
            Dim retVal As WindowsApplication1.DataProxy.ZENSATRO_LoginDetResponse = CType(Me,WindowsApplication1.DataProxy.IDataService).ZENSATRO_LoginDet(inValue)
            ' All five ByRef values are overwritten from the response here, in this order.
            ' p_UserName, p_Password and p_Datastring are never written back. If the call above
            ' throws, none of the five changes.
            p_LDBranch = retVal.p_LDBranch
            p_LDCdslBranch = retVal.p_LDCdslBranch
            p_ldNsdlBranch = retVal.p_ldNsdlBranch
            p_FirmNumber = retVal.p_FirmNumber
            P_Error = retVal.P_Error
            Return retVal.ZENSATRO_LoginDetResult
        End Function
        
        ''' <summary>
        ''' The Task form takes the request message, so the five outputs must be read from the
        ''' completed response object rather than from variables.
        ''' </summary>
        Public Function ZENSATRO_LoginDetAsync(ByVal request As WindowsApplication1.DataProxy.ZENSATRO_LoginDetRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.DataProxy.ZENSATRO_LoginDetResponse) Implements WindowsApplication1.DataProxy.IDataService.ZENSATRO_LoginDetAsync
            Return MyBase.Channel.ZENSATRO_LoginDetAsync(request)
        End Function
        
        ''' <summary>
        ''' Only the lcurl string is sent. Any work done with it happens on the service side,
        ''' because this client receives nothing but the reply string.
        ''' </summary>
        Public Function fngetwebresponse(ByVal lcurl As String) As String Implements WindowsApplication1.DataProxy.IDataService.fngetwebresponse
            Return MyBase.Channel.fngetwebresponse(lcurl)
        End Function
        
        Public Function fngetwebresponseAsync(ByVal lcurl As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.DataProxy.IDataService.fngetwebresponseAsync
            Return MyBase.Channel.fngetwebresponseAsync(lcurl)
        End Function
        
        ''' <summary>
        ''' p_usefilepath is Optional and defaults to False on this blocking form only. The Task
        ''' form below requires all ten arguments, so callers moving between the two must supply it
        ''' explicitly.
        ''' </summary>
        Public Function FtpDownloadFile(ByVal filepath As String, ByVal gcHostname As String, ByVal filename As String, ByVal gcFTPportnumber As String, ByVal gcFTPUserID As String, ByVal gcFTPUserpassword As String _
                    , ByVal gbUsePassive As Boolean, ByVal gbkeepalive As Boolean, ByVal gcextrapath As String, Optional ByVal p_usefilepath As Boolean = False) As Boolean Implements WindowsApplication1.DataProxy.IDataService.FtpDownloadFile
            Return MyBase.Channel.FtpDownloadFile(filepath, gcHostname, filename, gcFTPportnumber, gcFTPUserID, gcFTPUserpassword, gbUsePassive, gbkeepalive, gcextrapath, p_usefilepath)
        End Function
        
        Public Function FtpDownloadFileAsync(ByVal filepath As String, ByVal gcHostname As String, ByVal filename As String, ByVal gcFTPportnumber As String, ByVal gcFTPUserID As String, ByVal gcFTPUserpassword As String _
                    , ByVal gbUsePassive As Boolean, ByVal gbkeepalive As Boolean, ByVal gcextrapath As String, ByVal p_usefilepath As Boolean) As System.Threading.Tasks.Task(Of Boolean) Implements WindowsApplication1.DataProxy.IDataService.FtpDownloadFileAsync
            Return MyBase.Channel.FtpDownloadFileAsync(filepath, gcHostname, filename, gcFTPportnumber, gcFTPUserID, gcFTPUserpassword, gbUsePassive, gbkeepalive, gcextrapath, p_usefilepath)
        End Function
        
        ''' <summary>
        ''' Sends four strings, credentials included, and returns the service's Integer unchanged.
        ''' This proxy gives that number no meaning of its own.
        ''' </summary>
        Public Function FtpFileExistSize(ByVal gcFTPUserID As String, ByVal gcFTPUserpassword As String, ByVal fileUri As String, ByVal lcTargetFile As String) As Integer Implements WindowsApplication1.DataProxy.IDataService.FtpFileExistSize
            Return MyBase.Channel.FtpFileExistSize(gcFTPUserID, gcFTPUserpassword, fileUri, lcTargetFile)
        End Function
        
        Public Function FtpFileExistSizeAsync(ByVal gcFTPUserID As String, ByVal gcFTPUserpassword As String, ByVal fileUri As String, ByVal lcTargetFile As String) As System.Threading.Tasks.Task(Of Integer) Implements WindowsApplication1.DataProxy.IDataService.FtpFileExistSizeAsync
            Return MyBase.Channel.FtpFileExistSizeAsync(gcFTPUserID, gcFTPUserpassword, fileUri, lcTargetFile)
        End Function
        
        ''' <summary>
        ''' Nine String arguments, including an API URL and credentials, are forwarded by position.
        ''' Nothing here validates them, and a misordered argument still compiles.
        ''' </summary>
        Public Function pancheckwithAPI(ByVal gcpanno As String, ByVal gcfullname As String, ByVal gcfathername As String, ByVal gcdob As String, ByVal gcpanverifyapiurl As String _
                    , ByVal gcpanverifyserialno As String, ByVal gcpanverifyuserid As String, ByVal gcpanverifypswd As String, ByVal gcpanAPIVersion As String) As String Implements WindowsApplication1.DataProxy.IDataService.pancheckwithAPI
            Return MyBase.Channel.pancheckwithAPI(gcpanno, gcfullname, gcfathername, gcdob, gcpanverifyapiurl, gcpanverifyserialno, gcpanverifyuserid, gcpanverifypswd, gcpanAPIVersion)
        End Function
        
        Public Function pancheckwithAPIAsync(ByVal gcpanno As String, ByVal gcfullname As String, ByVal gcfathername As String, ByVal gcdob As String, ByVal gcpanverifyapiurl As String _
                    , ByVal gcpanverifyserialno As String, ByVal gcpanverifyuserid As String, ByVal gcpanverifypswd As String, ByVal gcpanAPIVersion As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.DataProxy.IDataService.pancheckwithAPIAsync
            Return MyBase.Channel.pancheckwithAPIAsync(gcpanno, gcfullname, gcfathername, gcdob, gcpanverifyapiurl, gcpanverifyserialno, gcpanverifyuserid, gcpanverifypswd, gcpanAPIVersion)
        End Function
        
        ''' <summary>
        ''' Both strings go to the service as they are, and the reply string is returned unchanged.
        ''' </summary>
        Public Function GetIPAddress(ByVal lcUser As String, ByVal lcpswd As String) As String Implements WindowsApplication1.DataProxy.IDataService.GetIPAddress
            Return MyBase.Channel.GetIPAddress(lcUser, lcpswd)
        End Function
        
        Public Function GetIPAddressAsync(ByVal lcUser As String, ByVal lcpswd As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.DataProxy.IDataService.GetIPAddressAsync
            Return MyBase.Channel.GetIPAddressAsync(lcUser, lcpswd)
        End Function
        
        ''' <summary>
        ''' The url is handed to the service; this client only receives the resulting string.
        ''' </summary>
        Public Function getURIdatetime(ByVal url As String) As String Implements WindowsApplication1.DataProxy.IDataService.getURIdatetime
            Return MyBase.Channel.getURIdatetime(url)
        End Function
        
        Public Function getURIdatetimeAsync(ByVal url As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.DataProxy.IDataService.getURIdatetimeAsync
            Return MyBase.Channel.getURIdatetimeAsync(url)
        End Function
        
        ''' <summary>
        ''' Seven Strings are passed by position, dates included. Nothing here parses or checks the
        ''' dates, so their format is only what the caller supplies.
        ''' </summary>
        Public Function generateBcmKsBrokLetter(ByVal ldcode As String, ByVal ldfirm As String, ByVal ldfromdate As String, ByVal ldTodate As String, ByVal defaultfirm As String _
                    , ByVal finantialyear As String, ByVal mclocaloutputfolder As String) As String Implements WindowsApplication1.DataProxy.IDataService.generateBcmKsBrokLetter
            Return MyBase.Channel.generateBcmKsBrokLetter(ldcode, ldfirm, ldfromdate, ldTodate, defaultfirm, finantialyear, mclocaloutputfolder)
        End Function
        
        Public Function generateBcmKsBrokLetterAsync(ByVal ldcode As String, ByVal ldfirm As String, ByVal ldfromdate As String, ByVal ldTodate As String, ByVal defaultfirm As String _
                    , ByVal finantialyear As String, ByVal mclocaloutputfolder As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.DataProxy.IDataService.generateBcmKsBrokLetterAsync
            Return MyBase.Channel.generateBcmKsBrokLetterAsync(ldcode, ldfirm, ldfromdate, ldTodate, defaultfirm, finantialyear, mclocaloutputfolder)
        End Function
        
        ''' <summary>
        ''' Has the same seven parameters as generateBcmKsBrokLetter, in the same order. The two
        ''' differ only in which contract operation they call.
        ''' </summary>
        Public Function generateSpecialBcmKsBrokLetter(ByVal ldcode As String, ByVal ldfirm As String, ByVal ldfromdate As String, ByVal ldTodate As String, ByVal defaultfirm As String _
                    , ByVal finantialyear As String, ByVal mclocaloutputfolder As String) As String Implements WindowsApplication1.DataProxy.IDataService.generateSpecialBcmKsBrokLetter
            Return MyBase.Channel.generateSpecialBcmKsBrokLetter(ldcode, ldfirm, ldfromdate, ldTodate, defaultfirm, finantialyear, mclocaloutputfolder)
        End Function
        
        Public Function generateSpecialBcmKsBrokLetterAsync(ByVal ldcode As String, ByVal ldfirm As String, ByVal ldfromdate As String, ByVal ldTodate As String, ByVal defaultfirm As String _
                    , ByVal finantialyear As String, ByVal mclocaloutputfolder As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.DataProxy.IDataService.generateSpecialBcmKsBrokLetterAsync
            Return MyBase.Channel.generateSpecialBcmKsBrokLetterAsync(ldcode, ldfirm, ldfromdate, ldTodate, defaultfirm, finantialyear, mclocaloutputfolder)
        End Function
        
        ''' <summary>
        ''' Despite the _Async suffix, this is a blocking contract operation. Its Task-returning
        ''' form is GetDataTable_AsyncAsync.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function GetDataTable_Async(ByVal request As WindowsApplication1.DataProxy.GetDataTable_AsyncRequest) As WindowsApplication1.DataProxy.GetDataTable_AsyncResponse Implements WindowsApplication1.DataProxy.IDataService.GetDataTable_Async
            Return MyBase.Channel.GetDataTable_Async(request)
        End Function
        
        ''' <summary>
        ''' Follows the same pattern as GetDataTable, plus a pConnString input. The call blocks
        ''' until the reply arrives, then copies pcErrorMsg back and returns the ZipFileDetail from
        ''' the response.
        ''' </summary>
        Public Function GetDataTable_Async(ByVal pSql As String, ByRef pcErrorMsg As String, ByVal pConnString As String) As Global.CCMService.Entity.ZipFileDetail
            Dim inValue As WindowsApplication1.DataProxy.GetDataTable_AsyncRequest = New WindowsApplication1.DataProxy.GetDataTable_AsyncRequest()
            inValue.pSql = pSql
            inValue.pcErrorMsg = pcErrorMsg
            inValue.pConnString = pConnString
            Dim retVal As WindowsApplication1.DataProxy.GetDataTable_AsyncResponse = CType(Me,WindowsApplication1.DataProxy.IDataService).GetDataTable_Async(inValue)
            pcErrorMsg = retVal.pcErrorMsg
            Return retVal.GetDataTable_AsyncResult
        End Function
        
        ''' <summary>
        ''' This is the non-blocking form of GetDataTable_Async. Its outputs are read from the
        ''' completed response, as with the other request-message Task methods.
        ''' </summary>
        Public Function GetDataTable_AsyncAsync(ByVal request As WindowsApplication1.DataProxy.GetDataTable_AsyncRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.DataProxy.GetDataTable_AsyncResponse) Implements WindowsApplication1.DataProxy.IDataService.GetDataTable_AsyncAsync
            Return MyBase.Channel.GetDataTable_AsyncAsync(request)
        End Function
        
        ''' <summary>
        ''' Blocks like ExecuteQuery, despite the name. It adds a Boolean, pCalledfromaspx, that is
        ''' forwarded unchanged.
        ''' </summary>
        Public Function ExecuteQuery_Async(ByVal pSQL As String, ByVal pConnString As String, ByVal pCalledfromaspx As Boolean) As Integer Implements WindowsApplication1.DataProxy.IDataService.ExecuteQuery_Async
            Return MyBase.Channel.ExecuteQuery_Async(pSQL, pConnString, pCalledfromaspx)
        End Function
        
        Public Function ExecuteQuery_AsyncAsync(ByVal pSQL As String, ByVal pConnString As String, ByVal pCalledfromaspx As Boolean) As System.Threading.Tasks.Task(Of Integer) Implements WindowsApplication1.DataProxy.IDataService.ExecuteQuery_AsyncAsync
            Return MyBase.Channel.ExecuteQuery_AsyncAsync(pSQL, pConnString, pCalledfromaspx)
        End Function
        
        ''' <summary>
        ''' Hidden request-message form of ExecuteProcedureTemp_Async, reached only through the
        ''' interface cast below.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ExecuteProcedureTemp_Async(ByVal request As WindowsApplication1.DataProxy.ExecuteProcedureTemp_AsyncRequest) As WindowsApplication1.DataProxy.ExecuteProcedureTemp_AsyncResponse Implements WindowsApplication1.DataProxy.IDataService.ExecuteProcedureTemp_Async
            Return MyBase.Channel.ExecuteProcedureTemp_Async(request)
        End Function
        
        ''' <summary>
        ''' Mirrors ExecuteProcedureTemp field for field. It blocks until the reply arrives, then
        ''' copies pcErrorMsg back.
        ''' </summary>
        Public Function ExecuteProcedureTemp_Async(ByVal spName As String, ByVal paramList As System.Collections.ArrayList, ByVal pcalledFrom As Long, ByVal pTempTables As System.Collections.ArrayList, ByRef pcErrorMsg As String, ByVal pConnString As String) As Global.CCMService.Entity.ZipFileDetail
            Dim inValue As WindowsApplication1.DataProxy.ExecuteProcedureTemp_AsyncRequest = New WindowsApplication1.DataProxy.ExecuteProcedureTemp_AsyncRequest()
            inValue.spName = spName
            inValue.paramList = paramList
            inValue.pcalledFrom = pcalledFrom
            inValue.pTempTables = pTempTables
            inValue.pcErrorMsg = pcErrorMsg
            inValue.pConnString = pConnString
            Dim retVal As WindowsApplication1.DataProxy.ExecuteProcedureTemp_AsyncResponse = CType(Me,WindowsApplication1.DataProxy.IDataService).ExecuteProcedureTemp_Async(inValue)
            pcErrorMsg = retVal.pcErrorMsg
            Return retVal.ExecuteProcedureTemp_AsyncResult
        End Function
        
        Public Function ExecuteProcedureTemp_AsyncAsync(ByVal request As WindowsApplication1.DataProxy.ExecuteProcedureTemp_AsyncRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.DataProxy.ExecuteProcedureTemp_AsyncResponse) Implements WindowsApplication1.DataProxy.IDataService.ExecuteProcedureTemp_AsyncAsync
            Return MyBase.Channel.ExecuteProcedureTemp_AsyncAsync(request)
        End Function
        
        ''' <summary>
        ''' A blocking call despite the suffix. It takes ExecuteProcedure's four parameters plus
        ''' pCalledfromaspx and returns a single String.
        ''' </summary>
        Public Function ExecuteProcedure_Async(ByVal spName As String, ByVal paramList As System.Collections.ArrayList, ByVal pcalledFrom As Long, ByVal pConnString As String, ByVal pCalledfromaspx As Boolean) As String Implements WindowsApplication1.DataProxy.IDataService.ExecuteProcedure_Async
            Return MyBase.Channel.ExecuteProcedure_Async(spName, paramList, pcalledFrom, pConnString, pCalledfromaspx)
        End Function
        
        Public Function ExecuteProcedure_AsyncAsync(ByVal spName As String, ByVal paramList As System.Collections.ArrayList, ByVal pcalledFrom As Long, ByVal pConnString As String, ByVal pCalledfromaspx As Boolean) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.DataProxy.IDataService.ExecuteProcedure_AsyncAsync
            Return MyBase.Channel.ExecuteProcedure_AsyncAsync(spName, paramList, pcalledFrom, pConnString, pCalledfromaspx)
        End Function
        
        ''' <summary>
        ''' One client code goes out, and the service's String comes back untouched.
        ''' </summary>
        Public Function AutoProcessaccount(ByVal tcClientcode As String) As String Implements WindowsApplication1.DataProxy.IDataService.AutoProcessaccount
            Return MyBase.Channel.AutoProcessaccount(tcClientcode)
        End Function
        
        Public Function AutoProcessaccountAsync(ByVal tcClientcode As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.DataProxy.IDataService.AutoProcessaccountAsync
            Return MyBase.Channel.AutoProcessaccountAsync(tcClientcode)
        End Function
        
        ''' <summary>
        ''' The old and new passwords are sent together in one call. Whatever the String reply
        ''' reports, this proxy passes it through without interpretation.
        ''' </summary>
        Public Function changeBSEPassword(ByVal p_userid As String, ByVal p_oldpassword As String, ByVal p_newpassword As String) As String Implements WindowsApplication1.DataProxy.IDataService.changeBSEPassword
            Return MyBase.Channel.changeBSEPassword(p_userid, p_oldpassword, p_newpassword)
        End Function
        
        Public Function changeBSEPasswordAsync(ByVal p_userid As String, ByVal p_oldpassword As String, ByVal p_newpassword As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.DataProxy.IDataService.changeBSEPasswordAsync
            Return MyBase.Channel.changeBSEPasswordAsync(p_userid, p_oldpassword, p_newpassword)
        End Function
        
        ''' <summary>
        ''' Two strings are forwarded, and the reply string is returned without any local handling.
        ''' </summary>
        Public Function Downloadcdslresponse(ByVal tcDPID As String, ByVal tcsourcefilename As String) As String Implements WindowsApplication1.DataProxy.IDataService.Downloadcdslresponse
            Return MyBase.Channel.Downloadcdslresponse(tcDPID, tcsourcefilename)
        End Function
        
        Public Function DownloadcdslresponseAsync(ByVal tcDPID As String, ByVal tcsourcefilename As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.DataProxy.IDataService.DownloadcdslresponseAsync
            Return MyBase.Channel.DownloadcdslresponseAsync(tcDPID, tcsourcefilename)
        End Function
        
        ''' <summary>
        ''' Same single-argument shape as AutoProcessaccount, but calls a different contract
        ''' operation.
        ''' </summary>
        Public Function AutoCDSLdispin(ByVal tcClientcode As String) As String Implements WindowsApplication1.DataProxy.IDataService.AutoCDSLdispin
            Return MyBase.Channel.AutoCDSLdispin(tcClientcode)
        End Function
        
        Public Function AutoCDSLdispinAsync(ByVal tcClientcode As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.DataProxy.IDataService.AutoCDSLdispinAsync
            Return MyBase.Channel.AutoCDSLdispinAsync(tcClientcode)
        End Function
        
        ''' <summary>
        ''' Returns an untyped ArrayList. With Option Strict On, callers must cast each element
        ''' explicitly before using it.
        ''' </summary>
        Public Function GetFTPFileList(ByVal lcoption As String, ByVal lcfileextension As String, ByVal lcFTPHostname As String, ByVal lcFTPportnumber As String, ByVal lcFTPUserID As String _
                    , ByVal lcFTPpassword As String, ByVal lcpattern As String) As System.Collections.ArrayList Implements WindowsApplication1.DataProxy.IDataService.GetFTPFileList
            Return MyBase.Channel.GetFTPFileList(lcoption, lcfileextension, lcFTPHostname, lcFTPportnumber, lcFTPUserID, lcFTPpassword, lcpattern)
        End Function
        
        Public Function GetFTPFileListAsync(ByVal lcoption As String, ByVal lcfileextension As String, ByVal lcFTPHostname As String, ByVal lcFTPportnumber As String, ByVal lcFTPUserID As String _
                    , ByVal lcFTPpassword As String, ByVal lcpattern As String) As System.Threading.Tasks.Task(Of System.Collections.ArrayList) Implements WindowsApplication1.DataProxy.IDataService.GetFTPFileListAsync
            Return MyBase.Channel.GetFTPFileListAsync(lcoption, lcfileextension, lcFTPHostname, lcFTPportnumber, lcFTPUserID, lcFTPpassword, lcpattern)
        End Function
        
        ''' <summary>
        ''' Only the p_dpid string is sent, and the String reply is returned unchanged.
        ''' </summary>
        Public Function UploadCDSLBatch(ByVal p_dpid As String) As String Implements WindowsApplication1.DataProxy.IDataService.UploadCDSLBatch
            Return MyBase.Channel.UploadCDSLBatch(p_dpid)
        End Function
        
        Public Function UploadCDSLBatchAsync(ByVal p_dpid As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.DataProxy.IDataService.UploadCDSLBatchAsync
            Return MyBase.Channel.UploadCDSLBatchAsync(p_dpid)
        End Function
        
        ''' <summary>
        ''' Fifteen parameters of mixed types are forwarded by position. p_comclno and chkSelectAll
        ''' are Integers, and CallFromEXE is Boolean. Reordering the String arguments still
        ''' compiles, so keep this list aligned with the contract.
        ''' </summary>
        Public Function UploadtoKRAAPI(ByVal lckraoption As String, ByVal p_clientcode As String, ByVal p_comclno As Integer, ByVal p_DateFrom As String, ByVal p_DateTo As String _
                    , ByVal p_ucccategory As String, ByVal lcpanCVL As String, ByVal dtKRAappdt As String, ByVal chkSelectAll As Integer, ByVal cmbckycoption As String _
                    , ByVal cboclientstatus As String, ByVal cmbDateCriteria As String, ByVal lekraupdateFlag As String, ByVal CallFromEXE As Boolean, ByVal ckycoption As String) As String Implements WindowsApplication1.DataProxy.IDataService.UploadtoKRAAPI
            Return MyBase.Channel.UploadtoKRAAPI(lckraoption, p_clientcode, p_comclno, p_DateFrom, p_DateTo, p_ucccategory, lcpanCVL, dtKRAappdt, chkSelectAll, cmbckycoption, cboclientstatus, cmbDateCriteria, lekraupdateFlag, CallFromEXE, ckycoption)
        End Function
        
        Public Function UploadtoKRAAPIAsync(ByVal lckraoption As String, ByVal p_clientcode As String, ByVal p_comclno As Integer, ByVal p_DateFrom As String, ByVal p_DateTo As String _
                    , ByVal p_ucccategory As String, ByVal lcpanCVL As String, ByVal dtKRAappdt As String, ByVal chkSelectAll As Integer, ByVal cmbckycoption As String _
                    , ByVal cboclientstatus As String, ByVal cmbDateCriteria As String, ByVal lekraupdateFlag As String, ByVal CallFromEXE As Boolean, ByVal ckycoption As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.DataProxy.IDataService.UploadtoKRAAPIAsync
            Return MyBase.Channel.UploadtoKRAAPIAsync(lckraoption, p_clientcode, p_comclno, p_DateFrom, p_DateTo, p_ucccategory, lcpanCVL, dtKRAappdt, chkSelectAll, cmbckycoption, cboclientstatus, cmbDateCriteria, lekraupdateFlag, CallFromEXE, ckycoption)
        End Function
        
        ''' <summary>
        ''' Returns a String, not a connection object. Anything opened with ConString exists only on
        ''' the service side; this client holds nothing but the reply string.
        ''' </summary>
        Public Function OpenConnection(ByVal ConString As String) As String Implements WindowsApplication1.DataProxy.IDataService.OpenConnection
            Return MyBase.Channel.OpenConnection(ConString)
        End Function
        
        Public Function OpenConnectionAsync(ByVal ConString As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.DataProxy.IDataService.OpenConnectionAsync
            Return MyBase.Channel.OpenConnectionAsync(ConString)
        End Function
        
        ''' <summary>
        ''' Sends a user and password pair and returns the service's string as is.
        ''' </summary>
        Public Function KSTOTPAuth(ByVal lcUser As String, ByVal lcpswd As String) As String Implements WindowsApplication1.DataProxy.IDataService.KSTOTPAuth
            Return MyBase.Channel.KSTOTPAuth(lcUser, lcpswd)
        End Function
        
        Public Function KSTOTPAuthAsync(ByVal lcUser As String, ByVal lcpswd As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.DataProxy.IDataService.KSTOTPAuthAsync
            Return MyBase.Channel.KSTOTPAuthAsync(lcUser, lcpswd)
        End Function
        
        ''' <summary>
        ''' Keep the name exactly as spelled: the Implements clause ties it to
        ''' IDataService.GetConfigSettig. lcOption is forwarded as the only input.
        ''' </summary>
        Public Function GetConfigSettig(ByVal lcOption As String) As String Implements WindowsApplication1.DataProxy.IDataService.GetConfigSettig
            Return MyBase.Channel.GetConfigSettig(lcOption)
        End Function
        
        Public Function GetConfigSettigAsync(ByVal lcOption As String) As System.Threading.Tasks.Task(Of String) Implements WindowsApplication1.DataProxy.IDataService.GetConfigSettigAsync
            Return MyBase.Channel.GetConfigSettigAsync(lcOption)
        End Function
    End Class
End Namespace

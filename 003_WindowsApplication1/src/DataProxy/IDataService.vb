' Declares the client-side contract for a remote data service reached through Windows
' Communication Foundation (WCF). Each operation is matched to the service by its Action string,
' and replies are matched by their ReplyAction. Nearly every operation comes as a pair: a blocking
' member and a Task-returning twin with the same Action, which WCF treats as one wire operation,
' so the caller picks whichever suits its thread. Some operations take loose arguments while
' others wrap them in request and response types. Most blocking members declare a ServiceError
' fault, and operations that carry an ArrayList also register the concrete types that may travel
' inside it.
Option Strict On
Option Explicit On


Namespace DataProxy
    
    ''' <summary>
    ''' WCF client code finds its endpoint in the application configuration by the ConfigurationName
    ''' given here, so the endpoint's contract setting must read exactly DataProxy.IDataService, or
    ''' creating the proxy fails to find a matching endpoint.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="DataProxy.IDataService")>  _
    Public Interface IDataService
        
        ''' <summary>
        ''' The FaultContract lets a ServiceError sent by the service arrive as a typed
        ''' FaultException(Of ServiceError) rather than a plain fault. Its Name and Namespace must
        ''' match the data contract the service serializes, or the detail will not deserialize into
        ''' ServiceError.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/TestService", ReplyAction:="http://tempuri.org/IDataService/TestServiceResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/TestServiceServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function TestService() As String
        
        ''' <summary>
        ''' Shares its Action and ReplyAction with TestService, so it sends the same message. Only
        ''' the OperationContract is repeated here; the fault declaration sits on the blocking
        ''' member, and awaiting the Task rethrows whatever the call raised.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/TestService", ReplyAction:="http://tempuri.org/IDataService/TestServiceResponse")>  _
        Function TestServiceAsync() As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' The login arguments travel inside a CCMLoginRequest and the result comes back as a
        ''' CCMLoginResponse. Callers therefore build a request object instead of passing values,
        ''' and read fields off the response.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/CCMLogin", ReplyAction:="http://tempuri.org/IDataService/CCMLoginResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/CCMLoginServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function CCMLogin(ByVal request As CCMLoginRequest) As CCMLoginResponse
        
        ''' <summary>
        ''' Awaitable form of CCMLogin over the same Action; the request and response types are
        ''' identical, so code can switch between the two forms without reshaping data.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/CCMLogin", ReplyAction:="http://tempuri.org/IDataService/CCMLoginResponse")>  _
        Function CCMLoginAsync(ByVal request As CCMLoginRequest) As System.Threading.Tasks.Task(Of CCMLoginResponse)
        
        ''' <summary>
        ''' Takes no arguments, so anything it acts on must be known to the service from earlier
        ''' calls on the channel or from its own state. The Boolean is returned as the service sets
        ''' it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/CCMLogOut", ReplyAction:="http://tempuri.org/IDataService/CCMLogOutResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/CCMLogOutServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function CCMLogOut() As Boolean
        
        ''' <summary>
        ''' Task twin of CCMLogOut on the same Action; the Boolean becomes the Task's result when
        ''' the reply arrives.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/CCMLogOut", ReplyAction:="http://tempuri.org/IDataService/CCMLogOutResponse")>  _
        Function CCMLogOutAsync() As System.Threading.Tasks.Task(Of Boolean)
        
        ''' <summary>
        ''' Uses the wrapped request/response style like CCMLogin, with its own TestDPConnectRequest
        ''' and TestDPConnectResponse types and its own ServiceError fault Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/TestDPConnect", ReplyAction:="http://tempuri.org/IDataService/TestDPConnectResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/TestDPConnectServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function TestDPConnect(ByVal request As TestDPConnectRequest) As TestDPConnectResponse
        
        ''' <summary>
        ''' Awaitable form of TestDPConnect; same message types and Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/TestDPConnect", ReplyAction:="http://tempuri.org/IDataService/TestDPConnectResponse")>  _
        Function TestDPConnectAsync(ByVal request As TestDPConnectRequest) As System.Threading.Tasks.Task(Of TestDPConnectResponse)
        
        ''' <summary>
        ''' A Sub, but the contract does not mark it IsOneWay, so the caller still waits for the
        ''' reply named by ReplyAction, and a ServiceError fault or transport error still surfaces
        ''' as an exception.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/CCMDeleteFile", ReplyAction:="http://tempuri.org/IDataService/CCMDeleteFileResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/CCMDeleteFileServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Sub CCMDeleteFile(ByVal pcFileName As String)
        
        ''' <summary>
        ''' Returns a non-generic Task because the blocking form returns nothing. The Task completes
        ''' when the empty reply arrives, or fails with the call's exception.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/CCMDeleteFile", ReplyAction:="http://tempuri.org/IDataService/CCMDeleteFileResponse")>  _
        Function CCMDeleteFileAsync(ByVal pcFileName As String) As System.Threading.Tasks.Task
        
        ''' <summary>
        ''' Wrapped request/response operation; any table returned is carried inside
        ''' GetDataTableResponse.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/GetDataTable", ReplyAction:="http://tempuri.org/IDataService/GetDataTableResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/GetDataTableServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function GetDataTable(ByVal request As GetDataTableRequest) As GetDataTableResponse
        
        ''' <summary>
        ''' Awaitable form of GetDataTable on the same Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/GetDataTable", ReplyAction:="http://tempuri.org/IDataService/GetDataTableResponse")>  _
        Function GetDataTableAsync(ByVal request As GetDataTableRequest) As System.Threading.Tasks.Task(Of GetDataTableResponse)
        
        ''' <summary>
        ''' Kept separate from GetDataTable by its own Action and its own request and response
        ''' types, so the two never share messages even though both are table fetches by name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/GetDirectDataTable", ReplyAction:="http://tempuri.org/IDataService/GetDirectDataTableResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/GetDirectDataTableServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function GetDirectDataTable(ByVal request As GetDirectDataTableRequest) As GetDirectDataTableResponse
        
        ''' <summary>
        ''' Awaitable form of GetDirectDataTable on the same Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/GetDirectDataTable", ReplyAction:="http://tempuri.org/IDataService/GetDirectDataTableResponse")>  _
        Function GetDirectDataTableAsync(ByVal request As GetDirectDataTableRequest) As System.Threading.Tasks.Task(Of GetDirectDataTableResponse)
        
        ''' <summary>
        ''' The ServiceKnownType entries let the serializer rebuild ZipFileDetail, ArrayList and
        ''' ServiceError values wherever this operation's messages hold them as Object, such as
        ''' inside an ArrayList. A runtime type not listed and not otherwise known to the serializer
        ''' can fail during serialization.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/GetDataSet", ReplyAction:="http://tempuri.org/IDataService/GetDataSetResponse"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(CCMService.Entity.ZipFileDetail)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Collections.ArrayList)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiceError)),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/GetDataSetServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function GetDataSet(ByVal request As GetDataSetRequest) As GetDataSetResponse
        
        ''' <summary>
        ''' Awaitable form of GetDataSet. The known-type registrations on the blocking member apply
        ''' because both share one operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/GetDataSet", ReplyAction:="http://tempuri.org/IDataService/GetDataSetResponse")>  _
        Function GetDataSetAsync(ByVal request As GetDataSetRequest) As System.Threading.Tasks.Task(Of GetDataSetResponse)
        
        ''' <summary>
        ''' Both the SQL text and the connection string are plain Strings. Since they share a type,
        ''' swapping the two arguments compiles cleanly and only fails at the service. The Integer
        ''' is returned as the service computes it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteQuery", ReplyAction:="http://tempuri.org/IDataService/ExecuteQueryResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/ExecuteQueryServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function ExecuteQuery(ByVal pSQL As String, ByVal pConnString As String) As Integer
        
        ''' <summary>
        ''' Awaitable form of ExecuteQuery; same argument order of SQL first, then connection
        ''' string.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteQuery", ReplyAction:="http://tempuri.org/IDataService/ExecuteQueryResponse")>  _
        Function ExecuteQueryAsync(ByVal pSQL As String, ByVal pConnString As String) As System.Threading.Tasks.Task(Of Integer)
        
        ''' <summary>
        ''' Takes four Strings in a fixed order: SQL, parameter name, file name, then connection
        ''' string. The compiler cannot catch a reordering among them, so callers must keep this
        ''' order exactly.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteQueryBlob", ReplyAction:="http://tempuri.org/IDataService/ExecuteQueryBlobResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/ExecuteQueryBlobServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function ExecuteQueryBlob(ByVal p_SQL As String, ByVal parameterName As String, ByVal fileName As String, ByVal pConnString As String) As Integer
        
        ''' <summary>
        ''' Awaitable form of ExecuteQueryBlob with the same four-String order.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteQueryBlob", ReplyAction:="http://tempuri.org/IDataService/ExecuteQueryBlobResponse")>  _
        Function ExecuteQueryBlobAsync(ByVal p_SQL As String, ByVal parameterName As String, ByVal fileName As String, ByVal pConnString As String) As System.Threading.Tasks.Task(Of Integer)
        
        ''' <summary>
        ''' The result is typed String on the wire, so a caller that needs a number or date must
        ''' convert it. Under Option Strict that conversion has to be written explicitly.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteScalar", ReplyAction:="http://tempuri.org/IDataService/ExecuteScalarResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/ExecuteScalarServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function ExecuteScalar(ByVal pSQL As String, ByVal pConnString As String) As String
        
        ''' <summary>
        ''' Awaitable form of ExecuteScalar; the Task result is the same String.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteScalar", ReplyAction:="http://tempuri.org/IDataService/ExecuteScalarResponse")>  _
        Function ExecuteScalarAsync(ByVal pSQL As String, ByVal pConnString As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' Only the new value is passed, so the service must take the account from its own context
        ''' rather than from this call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ChangePassword", ReplyAction:="http://tempuri.org/IDataService/ChangePasswordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/ChangePasswordServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function ChangePassword(ByVal NewPassword As String) As Boolean
        
        ''' <summary>
        ''' Awaitable form of ChangePassword on the same Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ChangePassword", ReplyAction:="http://tempuri.org/IDataService/ChangePasswordResponse")>  _
        Function ChangePasswordAsync(ByVal NewPassword As String) As System.Threading.Tasks.Task(Of Boolean)
        
        ''' <summary>
        ''' paramList is an untyped ArrayList, so each element goes out as Object. The known-type
        ''' list covers ZipFileDetail, nested ArrayLists and ServiceError; primitive values need no
        ''' registration. pcalledFrom is a VB Long, which is 64-bit, so the service side must accept
        ''' a 64-bit integer.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteProcedure", ReplyAction:="http://tempuri.org/IDataService/ExecuteProcedureResponse"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(CCMService.Entity.ZipFileDetail)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Collections.ArrayList)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiceError)),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/ExecuteProcedureServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function ExecuteProcedure(ByVal spName As String, ByVal paramList As System.Collections.ArrayList, ByVal pcalledFrom As Long, ByVal pConnString As String) As String
        
        ''' <summary>
        ''' Awaitable form of ExecuteProcedure with the same five-part signature and argument order.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteProcedure", ReplyAction:="http://tempuri.org/IDataService/ExecuteProcedureResponse")>  _
        Function ExecuteProcedureAsync(ByVal spName As String, ByVal paramList As System.Collections.ArrayList, ByVal pcalledFrom As Long, ByVal pConnString As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' Wrapped counterpart of the procedure call. It carries the same known-type list as
        ''' ExecuteProcedure, so ArrayList contents inside ExecuteProcedureTempRequest or its
        ''' response resolve the same way.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteProcedureTemp", ReplyAction:="http://tempuri.org/IDataService/ExecuteProcedureTempResponse"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(CCMService.Entity.ZipFileDetail)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Collections.ArrayList)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiceError)),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/ExecuteProcedureTempServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function ExecuteProcedureTemp(ByVal request As ExecuteProcedureTempRequest) As ExecuteProcedureTempResponse
        
        ''' <summary>
        ''' Awaitable form of ExecuteProcedureTemp on the same Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteProcedureTemp", ReplyAction:="http://tempuri.org/IDataService/ExecuteProcedureTempResponse")>  _
        Function ExecuteProcedureTempAsync(ByVal request As ExecuteProcedureTempRequest) As System.Threading.Tasks.Task(Of ExecuteProcedureTempResponse)
        
        ''' <summary>
        ''' The port number is passed as a String, so the service, not this contract, decides how it
        ''' is parsed. All six arguments are Strings, which makes argument order the only guard
        ''' against mix-ups.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/Ftptransfer", ReplyAction:="http://tempuri.org/IDataService/FtptransferResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/FtptransferServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function Ftptransfer(ByVal pcHostname As String, ByVal pcFTPUserID As String, ByVal pcFTPUserpassword As String, ByVal pcFTPportnumber As String, ByVal filepath As String, ByVal filename As String) As Boolean
        
        ''' <summary>
        ''' Awaitable form of Ftptransfer with the same six Strings in the same order.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/Ftptransfer", ReplyAction:="http://tempuri.org/IDataService/FtptransferResponse")>  _
        Function FtptransferAsync(ByVal pcHostname As String, ByVal pcFTPUserID As String, ByVal pcFTPUserpassword As String, ByVal pcFTPportnumber As String, ByVal filepath As String, ByVal filename As String) As System.Threading.Tasks.Task(Of Boolean)
        
        ''' <summary>
        ''' The path and file name are separate Strings, so callers pass the folder and the name
        ''' apart rather than one combined path.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/UnzipFile", ReplyAction:="http://tempuri.org/IDataService/UnzipFileResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/UnzipFileServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function UnzipFile(ByVal filepath As String, ByVal filename As String) As Boolean
        
        ''' <summary>
        ''' Awaitable form of UnzipFile on the same Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/UnzipFile", ReplyAction:="http://tempuri.org/IDataService/UnzipFileResponse")>  _
        Function UnzipFileAsync(ByVal filepath As String, ByVal filename As String) As System.Threading.Tasks.Task(Of Boolean)
        
        ''' <summary>
        ''' Wrapped request/response operation with its own request and response types and
        ''' ServiceError fault Action; the name is used as it stands.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ZENSATRO_LoginDet", ReplyAction:="http://tempuri.org/IDataService/ZENSATRO_LoginDetResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/ZENSATRO_LoginDetServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function ZENSATRO_LoginDet(ByVal request As ZENSATRO_LoginDetRequest) As ZENSATRO_LoginDetResponse
        
        ''' <summary>
        ''' Awaitable form of ZENSATRO_LoginDet on the same Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ZENSATRO_LoginDet", ReplyAction:="http://tempuri.org/IDataService/ZENSATRO_LoginDetResponse")>  _
        Function ZENSATRO_LoginDetAsync(ByVal request As ZENSATRO_LoginDetRequest) As System.Threading.Tasks.Task(Of ZENSATRO_LoginDetResponse)
        
        ''' <summary>
        ''' Takes one String and returns one String; both are passed through as the service defines
        ''' them.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/fngetwebresponse", ReplyAction:="http://tempuri.org/IDataService/fngetwebresponseResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/fngetwebresponseServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function fngetwebresponse(ByVal lcurl As String) As String
        
        ''' <summary>
        ''' Awaitable form of fngetwebresponse.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/fngetwebresponse", ReplyAction:="http://tempuri.org/IDataService/fngetwebresponseResponse")>  _
        Function fngetwebresponseAsync(ByVal lcurl As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' Declares no FaultContract, so a service fault cannot arrive as a typed ServiceError and
        ''' shows up as an untyped fault instead. p_usefilepath is Optional and defaults to False at
        ''' the call site; the proxy always sends a value.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/FtpDownloadFile", ReplyAction:="http://tempuri.org/IDataService/FtpDownloadFileResponse")>  _
        Function FtpDownloadFile(ByVal filepath As String, ByVal gcHostname As String, ByVal filename As String, ByVal gcFTPportnumber As String, ByVal gcFTPUserID As String, ByVal gcFTPUserpassword As String, ByVal gbUsePassive As Boolean, ByVal gbkeepalive As Boolean, ByVal gcextrapath As String, Optional ByVal p_usefilepath As Boolean = False) As Boolean
        
        ''' <summary>
        ''' Unlike the blocking form, p_usefilepath is required here, so callers switching to this
        ''' twin must pass False explicitly to keep the same behaviour.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/FtpDownloadFile", ReplyAction:="http://tempuri.org/IDataService/FtpDownloadFileResponse")>  _
        Function FtpDownloadFileAsync(ByVal filepath As String, ByVal gcHostname As String, ByVal filename As String, ByVal gcFTPportnumber As String, ByVal gcFTPUserID As String, ByVal gcFTPUserpassword As String, ByVal gbUsePassive As Boolean, ByVal gbkeepalive As Boolean, ByVal gcextrapath As String, ByVal p_usefilepath As Boolean) As System.Threading.Tasks.Task(Of Boolean)
        
        ''' <summary>
        ''' No fault contract is declared, so errors surface as untyped faults. The result is a
        ''' 32-bit Integer, and the credentials come before the URI and target file in the argument
        ''' list.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/FtpFileExistSize", ReplyAction:="http://tempuri.org/IDataService/FtpFileExistSizeResponse")>  _
        Function FtpFileExistSize(ByVal gcFTPUserID As String, ByVal gcFTPUserpassword As String, ByVal fileUri As String, ByVal lcTargetFile As String) As Integer
        
        ''' <summary>
        ''' Awaitable form of FtpFileExistSize with the same argument order.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/FtpFileExistSize", ReplyAction:="http://tempuri.org/IDataService/FtpFileExistSizeResponse")>  _
        Function FtpFileExistSizeAsync(ByVal gcFTPUserID As String, ByVal gcFTPUserpassword As String, ByVal fileUri As String, ByVal lcTargetFile As String) As System.Threading.Tasks.Task(Of Integer)
        
        ''' <summary>
        ''' Nine String arguments in a fixed order with no declared fault. Any two can be swapped
        ''' without a compile error, so callers should match the order exactly, for example the date
        ''' argument fourth and the version argument last.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/pancheckwithAPI", ReplyAction:="http://tempuri.org/IDataService/pancheckwithAPIResponse")>  _
        Function pancheckwithAPI(ByVal gcpanno As String, ByVal gcfullname As String, ByVal gcfathername As String, ByVal gcdob As String, ByVal gcpanverifyapiurl As String, ByVal gcpanverifyserialno As String, ByVal gcpanverifyuserid As String, ByVal gcpanverifypswd As String, ByVal gcpanAPIVersion As String) As String
        
        ''' <summary>
        ''' Awaitable form of pancheckwithAPI with the same nine-String order.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/pancheckwithAPI", ReplyAction:="http://tempuri.org/IDataService/pancheckwithAPIResponse")>  _
        Function pancheckwithAPIAsync(ByVal gcpanno As String, ByVal gcfullname As String, ByVal gcfathername As String, ByVal gcdob As String, ByVal gcpanverifyapiurl As String, ByVal gcpanverifyserialno As String, ByVal gcpanverifyuserid As String, ByVal gcpanverifypswd As String, ByVal gcpanAPIVersion As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' No fault contract is declared, so a service error reaches the caller as an untyped
        ''' fault. The String result is returned unparsed.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/GetIPAddress", ReplyAction:="http://tempuri.org/IDataService/GetIPAddressResponse")>  _
        Function GetIPAddress(ByVal lcUser As String, ByVal lcpswd As String) As String
        
        ''' <summary>
        ''' Awaitable form of GetIPAddress on the same Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/GetIPAddress", ReplyAction:="http://tempuri.org/IDataService/GetIPAddressResponse")>  _
        Function GetIPAddressAsync(ByVal lcUser As String, ByVal lcpswd As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' Returns a String, so any date or time it carries must be parsed by the caller, with the
        ''' format set by the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/getURIdatetime", ReplyAction:="http://tempuri.org/IDataService/getURIdatetimeResponse")>  _
        Function getURIdatetime(ByVal url As String) As String
        
        ''' <summary>
        ''' Awaitable form of getURIdatetime.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/getURIdatetime", ReplyAction:="http://tempuri.org/IDataService/getURIdatetimeResponse")>  _
        Function getURIdatetimeAsync(ByVal url As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' Dates and the financial year travel as Strings, so their format is a matter between
        ''' caller and service, not checked here. The last argument names an output folder as a
        ''' String.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/generateBcmKsBrokLetter", ReplyAction:="http://tempuri.org/IDataService/generateBcmKsBrokLetterResponse")>  _
        Function generateBcmKsBrokLetter(ByVal ldcode As String, ByVal ldfirm As String, ByVal ldfromdate As String, ByVal ldTodate As String, ByVal defaultfirm As String, ByVal finantialyear As String, ByVal mclocaloutputfolder As String) As String
        
        ''' <summary>
        ''' Awaitable form of generateBcmKsBrokLetter with the same seven-String order.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/generateBcmKsBrokLetter", ReplyAction:="http://tempuri.org/IDataService/generateBcmKsBrokLetterResponse")>  _
        Function generateBcmKsBrokLetterAsync(ByVal ldcode As String, ByVal ldfirm As String, ByVal ldfromdate As String, ByVal ldTodate As String, ByVal defaultfirm As String, ByVal finantialyear As String, ByVal mclocaloutputfolder As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' Same seven-String signature as generateBcmKsBrokLetter but a different Action, so the
        ''' service dispatches the two separately even though their arguments are identical.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/generateSpecialBcmKsBrokLetter", ReplyAction:="http://tempuri.org/IDataService/generateSpecialBcmKsBrokLetterResponse")>  _
        Function generateSpecialBcmKsBrokLetter(ByVal ldcode As String, ByVal ldfirm As String, ByVal ldfromdate As String, ByVal ldTodate As String, ByVal defaultfirm As String, ByVal finantialyear As String, ByVal mclocaloutputfolder As String) As String
        
        ''' <summary>
        ''' Awaitable form of generateSpecialBcmKsBrokLetter.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/generateSpecialBcmKsBrokLetter", ReplyAction:="http://tempuri.org/IDataService/generateSpecialBcmKsBrokLetterResponse")>  _
        Function generateSpecialBcmKsBrokLetterAsync(ByVal ldcode As String, ByVal ldfirm As String, ByVal ldfromdate As String, ByVal ldTodate As String, ByVal defaultfirm As String, ByVal finantialyear As String, ByVal mclocaloutputfolder As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' Despite the _Async suffix this member is blocking. It is a distinct service operation
        ''' with its own Action and message types, not the Task twin of GetDataTable.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/GetDataTable_Async", ReplyAction:="http://tempuri.org/IDataService/GetDataTable_AsyncResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/GetDataTable_AsyncServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function GetDataTable_Async(ByVal request As GetDataTable_AsyncRequest) As GetDataTable_AsyncResponse
        
        ''' <summary>
        ''' The Task twin of GetDataTable_Async, which is why the name ends in _AsyncAsync. It
        ''' shares that operation's Action, not GetDataTable's.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/GetDataTable_Async", ReplyAction:="http://tempuri.org/IDataService/GetDataTable_AsyncResponse")>  _
        Function GetDataTable_AsyncAsync(ByVal request As GetDataTable_AsyncRequest) As System.Threading.Tasks.Task(Of GetDataTable_AsyncResponse)
        
        ''' <summary>
        ''' A separate operation from ExecuteQuery, with its own Action, that adds the
        ''' pCalledfromaspx Boolean after the connection string. The call itself still blocks.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteQuery_Async", ReplyAction:="http://tempuri.org/IDataService/ExecuteQuery_AsyncResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/ExecuteQuery_AsyncServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function ExecuteQuery_Async(ByVal pSQL As String, ByVal pConnString As String, ByVal pCalledfromaspx As Boolean) As Integer
        
        ''' <summary>
        ''' Task twin of ExecuteQuery_Async with the same three arguments.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteQuery_Async", ReplyAction:="http://tempuri.org/IDataService/ExecuteQuery_AsyncResponse")>  _
        Function ExecuteQuery_AsyncAsync(ByVal pSQL As String, ByVal pConnString As String, ByVal pCalledfromaspx As Boolean) As System.Threading.Tasks.Task(Of Integer)
        
        ''' <summary>
        ''' Blocking operation distinct from ExecuteProcedureTemp, using its own _Async request and
        ''' response types. It registers the same known types so ArrayList contents deserialize the
        ''' same way.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteProcedureTemp_Async", ReplyAction:="http://tempuri.org/IDataService/ExecuteProcedureTemp_AsyncResponse"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(CCMService.Entity.ZipFileDetail)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Collections.ArrayList)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiceError)),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/ExecuteProcedureTemp_AsyncServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function ExecuteProcedureTemp_Async(ByVal request As ExecuteProcedureTemp_AsyncRequest) As ExecuteProcedureTemp_AsyncResponse
        
        ''' <summary>
        ''' Task twin of ExecuteProcedureTemp_Async on the same Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteProcedureTemp_Async", ReplyAction:="http://tempuri.org/IDataService/ExecuteProcedureTemp_AsyncResponse")>  _
        Function ExecuteProcedureTemp_AsyncAsync(ByVal request As ExecuteProcedureTemp_AsyncRequest) As System.Threading.Tasks.Task(Of ExecuteProcedureTemp_AsyncResponse)
        
        ''' <summary>
        ''' Same argument list as ExecuteProcedure, plus a trailing pCalledfromaspx Boolean. It is
        ''' dispatched under its own Action and keeps the same known-type registrations for
        ''' paramList elements.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteProcedure_Async", ReplyAction:="http://tempuri.org/IDataService/ExecuteProcedure_AsyncResponse"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(CCMService.Entity.ZipFileDetail)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Collections.ArrayList)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiceError)),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/ExecuteProcedure_AsyncServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function ExecuteProcedure_Async(ByVal spName As String, ByVal paramList As System.Collections.ArrayList, ByVal pcalledFrom As Long, ByVal pConnString As String, ByVal pCalledfromaspx As Boolean) As String
        
        ''' <summary>
        ''' Task twin of ExecuteProcedure_Async with the same five arguments in the same order.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteProcedure_Async", ReplyAction:="http://tempuri.org/IDataService/ExecuteProcedure_AsyncResponse")>  _
        Function ExecuteProcedure_AsyncAsync(ByVal spName As String, ByVal paramList As System.Collections.ArrayList, ByVal pcalledFrom As Long, ByVal pConnString As String, ByVal pCalledfromaspx As Boolean) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' Takes a single client code String and returns a String as the service produces it, with
        ''' a ServiceError fault declared.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/AutoProcessaccount", ReplyAction:="http://tempuri.org/IDataService/AutoProcessaccountResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/AutoProcessaccountServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function AutoProcessaccount(ByVal tcClientcode As String) As String
        
        ''' <summary>
        ''' Awaitable form of AutoProcessaccount.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/AutoProcessaccount", ReplyAction:="http://tempuri.org/IDataService/AutoProcessaccountResponse")>  _
        Function AutoProcessaccountAsync(ByVal tcClientcode As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' Takes the user id, then the old value, then the new value, all as Strings. Because the
        ''' last two share a type, swapping them compiles and only the service can notice.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/changeBSEPassword", ReplyAction:="http://tempuri.org/IDataService/changeBSEPasswordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/changeBSEPasswordServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function changeBSEPassword(ByVal p_userid As String, ByVal p_oldpassword As String, ByVal p_newpassword As String) As String
        
        ''' <summary>
        ''' Awaitable form of changeBSEPassword with the same argument order.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/changeBSEPassword", ReplyAction:="http://tempuri.org/IDataService/changeBSEPasswordResponse")>  _
        Function changeBSEPasswordAsync(ByVal p_userid As String, ByVal p_oldpassword As String, ByVal p_newpassword As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' The identifier comes first and the source file name second, both as Strings.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/Downloadcdslresponse", ReplyAction:="http://tempuri.org/IDataService/DownloadcdslresponseResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/DownloadcdslresponseServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function Downloadcdslresponse(ByVal tcDPID As String, ByVal tcsourcefilename As String) As String
        
        ''' <summary>
        ''' Awaitable form of Downloadcdslresponse.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/Downloadcdslresponse", ReplyAction:="http://tempuri.org/IDataService/DownloadcdslresponseResponse")>  _
        Function DownloadcdslresponseAsync(ByVal tcDPID As String, ByVal tcsourcefilename As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' Same shape as AutoProcessaccount, a client code in and a String out, but dispatched
        ''' under its own Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/AutoCDSLdispin", ReplyAction:="http://tempuri.org/IDataService/AutoCDSLdispinResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/AutoCDSLdispinServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function AutoCDSLdispin(ByVal tcClientcode As String) As String
        
        ''' <summary>
        ''' Awaitable form of AutoCDSLdispin.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/AutoCDSLdispin", ReplyAction:="http://tempuri.org/IDataService/AutoCDSLdispinResponse")>  _
        Function AutoCDSLdispinAsync(ByVal tcClientcode As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' Returns an untyped ArrayList, so its elements come back as Object. The known-type list
        ''' tells the serializer it may meet ZipFileDetail, ArrayList or ServiceError inside it, and
        ''' callers must cast each element under Option Strict.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/GetFTPFileList", ReplyAction:="http://tempuri.org/IDataService/GetFTPFileListResponse"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(CCMService.Entity.ZipFileDetail)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Collections.ArrayList)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiceError)),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/GetFTPFileListServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function GetFTPFileList(ByVal lcoption As String, ByVal lcfileextension As String, ByVal lcFTPHostname As String, ByVal lcFTPportnumber As String, ByVal lcFTPUserID As String, ByVal lcFTPpassword As String, ByVal lcpattern As String) As System.Collections.ArrayList
        
        ''' <summary>
        ''' The Task result is the same ArrayList, relying on the same known-type registrations as
        ''' the blocking member.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/GetFTPFileList", ReplyAction:="http://tempuri.org/IDataService/GetFTPFileListResponse")>  _
        Function GetFTPFileListAsync(ByVal lcoption As String, ByVal lcfileextension As String, ByVal lcFTPHostname As String, ByVal lcFTPportnumber As String, ByVal lcFTPUserID As String, ByVal lcFTPpassword As String, ByVal lcpattern As String) As System.Threading.Tasks.Task(Of System.Collections.ArrayList)
        
        ''' <summary>
        ''' One String argument in and one String result out, with a ServiceError fault declared.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/UploadCDSLBatch", ReplyAction:="http://tempuri.org/IDataService/UploadCDSLBatchResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/UploadCDSLBatchServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function UploadCDSLBatch(ByVal p_dpid As String) As String
        
        ''' <summary>
        ''' Awaitable form of UploadCDSLBatch.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/UploadCDSLBatch", ReplyAction:="http://tempuri.org/IDataService/UploadCDSLBatchResponse")>  _
        Function UploadCDSLBatchAsync(ByVal p_dpid As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' Fifteen positional arguments. Note that chkSelectAll is an Integer rather than a Boolean
        ''' while CallFromEXE is a Boolean, and dates such as p_DateFrom, p_DateTo and dtKRAappdt
        ''' travel as Strings. With so many Strings adjacent, argument order is the only safeguard.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/UploadtoKRAAPI", ReplyAction:="http://tempuri.org/IDataService/UploadtoKRAAPIResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/UploadtoKRAAPIServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function UploadtoKRAAPI(ByVal lckraoption As String, ByVal p_clientcode As String, ByVal p_comclno As Integer, ByVal p_DateFrom As String, ByVal p_DateTo As String, ByVal p_ucccategory As String, ByVal lcpanCVL As String, ByVal dtKRAappdt As String, ByVal chkSelectAll As Integer, ByVal cmbckycoption As String, ByVal cboclientstatus As String, ByVal cmbDateCriteria As String, ByVal lekraupdateFlag As String, ByVal CallFromEXE As Boolean, ByVal ckycoption As String) As String
        
        ''' <summary>
        ''' Awaitable form of UploadtoKRAAPI with the same fifteen arguments in the same order.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/UploadtoKRAAPI", ReplyAction:="http://tempuri.org/IDataService/UploadtoKRAAPIResponse")>  _
        Function UploadtoKRAAPIAsync(ByVal lckraoption As String, ByVal p_clientcode As String, ByVal p_comclno As Integer, ByVal p_DateFrom As String, ByVal p_DateTo As String, ByVal p_ucccategory As String, ByVal lcpanCVL As String, ByVal dtKRAappdt As String, ByVal chkSelectAll As Integer, ByVal cmbckycoption As String, ByVal cboclientstatus As String, ByVal cmbDateCriteria As String, ByVal lekraupdateFlag As String, ByVal CallFromEXE As Boolean, ByVal ckycoption As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' The connection string goes to the service as a String, and the result comes back as a
        ''' String rather than a status flag.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/OpenConnection", ReplyAction:="http://tempuri.org/IDataService/OpenConnectionResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/OpenConnectionServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function OpenConnection(ByVal ConString As String) As String
        
        ''' <summary>
        ''' Awaitable form of OpenConnection.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/OpenConnection", ReplyAction:="http://tempuri.org/IDataService/OpenConnectionResponse")>  _
        Function OpenConnectionAsync(ByVal ConString As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' Same argument shape as GetIPAddress, a user and a password String, but a separate Action
        ''' that, unlike GetIPAddress, declares a ServiceError fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/KSTOTPAuth", ReplyAction:="http://tempuri.org/IDataService/KSTOTPAuthResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/KSTOTPAuthServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function KSTOTPAuth(ByVal lcUser As String, ByVal lcpswd As String) As String
        
        ''' <summary>
        ''' Awaitable form of KSTOTPAuth.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/KSTOTPAuth", ReplyAction:="http://tempuri.org/IDataService/KSTOTPAuthResponse")>  _
        Function KSTOTPAuthAsync(ByVal lcUser As String, ByVal lcpswd As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' The Action is fixed explicitly, but the operation name in the message body still comes
        ''' from the member name. Renaming this member without setting OperationContract Name would
        ''' change the message the service receives, so keep the spelling as it stands.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/GetConfigSettig", ReplyAction:="http://tempuri.org/IDataService/GetConfigSettigResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/GetConfigSettigServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function GetConfigSettig(ByVal lcOption As String) As String
        
        ''' <summary>
        ''' Awaitable form of GetConfigSettig; it must keep the same member-name stem for WCF to
        ''' pair it with the blocking form.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/GetConfigSettig", ReplyAction:="http://tempuri.org/IDataService/GetConfigSettigResponse")>  _
        Function GetConfigSettigAsync(ByVal lcOption As String) As System.Threading.Tasks.Task(Of String)
        
    End Interface
    
End Namespace

' Declares the client-side WCF contract for a remote data service, plus completion-handler
' delegates for a separate SOAP web service. Each remote operation appears twice: a blocking
' method and a Task-returning method with the same Action and ReplyAction, so both send the same
' message and the caller chooses between blocking and awaiting. Most blocking members declare a
' ServiceError fault. GetDataSet, ExecuteProcedure and ExecuteProcedureTemp also register known
' types so the serializer can carry the objects they exchange. Option Strict forbids implicit
' narrowing conversions and late binding in this file, and Option Explicit requires every variable
' to be declared.
Option Strict On
Option Explicit On


Namespace DataProxy
    
    ''' <summary>
    ''' ConfigurationName fixes the name that a client endpoint's contract setting in configuration
    ''' must use. If the two differ, a channel or client built from configuration cannot find its
    ''' endpoint. No Name or Namespace is given, so WCF's default contract namespace applies; that
    ''' is why every Action below begins with it, and the service must use the same contract name
    ''' and namespace for messages to be dispatched.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="DataProxy.IDataService")>  _
    Public Interface IDataService
        
        ''' <summary>
        ''' The FaultContract lets the service return a typed ServiceError fault, which the caller
        ''' catches as FaultException(Of ServiceError) and reads from its Detail property. The Name
        ''' and Namespace must equal the data-contract name and namespace of the service's
        ''' ServiceError, or the detail cannot be read back.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/TestService", ReplyAction:="http://tempuri.org/IDataService/TestServiceResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/TestServiceServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function TestService() As String
        
        ''' <summary>
        ''' WCF pairs this member with TestService by operation name and expects the Action and
        ''' ReplyAction to agree, so edit both together. Awaiting the Task yields the string, or
        ''' rethrows the fault or communication error.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/TestService", ReplyAction:="http://tempuri.org/IDataService/TestServiceResponse")>  _
        Function TestServiceAsync() As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' Unlike the operations that take plain arguments, CCMLogin passes one object each way.
        ''' Changing what is sent therefore means changing CCMLoginRequest or CCMLoginResponse, and
        ''' the service must accept the same shape.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/CCMLogin", ReplyAction:="http://tempuri.org/IDataService/CCMLoginResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/CCMLoginServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function CCMLogin(ByVal request As CCMLoginRequest) As CCMLoginResponse
        
        ''' <summary>
        ''' Task form of CCMLogin, sending the same message; the awaited result is the
        ''' CCMLoginResponse object.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/CCMLogin", ReplyAction:="http://tempuri.org/IDataService/CCMLoginResponse")>  _
        Function CCMLoginAsync(ByVal request As CCMLoginRequest) As System.Threading.Tasks.Task(Of CCMLoginResponse)
        
        ''' <summary>
        ''' CCMLogOut takes no arguments, so nothing in the call itself says which login to end. The
        ''' Boolean reply is the only result the caller gets back.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/CCMLogOut", ReplyAction:="http://tempuri.org/IDataService/CCMLogOutResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/CCMLogOutServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function CCMLogOut() As Boolean
        
        ''' <summary>
        ''' Task form of CCMLogOut; awaiting gives the same Boolean or rethrows a fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/CCMLogOut", ReplyAction:="http://tempuri.org/IDataService/CCMLogOutResponse")>  _
        Function CCMLogOutAsync() As System.Threading.Tasks.Task(Of Boolean)
        
        ''' <summary>
        ''' Another wrapper-object operation, like CCMLogin: TestDPConnectRequest goes out and
        ''' TestDPConnectResponse comes back.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/TestDPConnect", ReplyAction:="http://tempuri.org/IDataService/TestDPConnectResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/TestDPConnectServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function TestDPConnect(ByVal request As TestDPConnectRequest) As TestDPConnectResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/TestDPConnect", ReplyAction:="http://tempuri.org/IDataService/TestDPConnectResponse")>  _
        Function TestDPConnectAsync(ByVal request As TestDPConnectRequest) As System.Threading.Tasks.Task(Of TestDPConnectResponse)
        
        ''' <summary>
        ''' CCMDeleteFile is a Sub but is not marked IsOneWay, so it is still request-reply. The
        ''' caller waits for the reply, and a ServiceError fault still surfaces as an exception,
        ''' which is the only way a failed delete shows up since no value is returned.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/CCMDeleteFile", ReplyAction:="http://tempuri.org/IDataService/CCMDeleteFileResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/CCMDeleteFileServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Sub CCMDeleteFile(ByVal pcFileName As String)
        
        ''' <summary>
        ''' With no result the Task is non-generic; it completes when the empty reply arrives and
        ''' rethrows any fault when awaited.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/CCMDeleteFile", ReplyAction:="http://tempuri.org/IDataService/CCMDeleteFileResponse")>  _
        Function CCMDeleteFileAsync(ByVal pcFileName As String) As System.Threading.Tasks.Task
        
        ''' <summary>
        ''' GetDataTable follows the same single-request, single-response shape as CCMLogin.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/GetDataTable", ReplyAction:="http://tempuri.org/IDataService/GetDataTableResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/GetDataTableServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function GetDataTable(ByVal request As GetDataTableRequest) As GetDataTableResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/GetDataTable", ReplyAction:="http://tempuri.org/IDataService/GetDataTableResponse")>  _
        Function GetDataTableAsync(ByVal request As GetDataTableRequest) As System.Threading.Tasks.Task(Of GetDataTableResponse)
        
        ''' <summary>
        ''' ServiceKnownType lists the runtime types the serializer will accept where the declared
        ''' type is Object or a non-generic collection, such as the items inside an ArrayList. Any
        ''' other non-primitive runtime type in such a place makes serialization fail.
        ''' ExecuteProcedure and ExecuteProcedureTemp list the same three types in a different
        ''' order, which has no effect.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/GetDataSet", ReplyAction:="http://tempuri.org/IDataService/GetDataSetResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/GetDataSetServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Collections.ArrayList)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(CCMService.Entity.ZipFileDetail)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiceError))>  _
        Function GetDataSet(ByVal request As GetDataSetRequest) As GetDataSetResponse
        
        ''' <summary>
        ''' Task form of GetDataSet; the awaited value is the GetDataSetResponse object.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/GetDataSet", ReplyAction:="http://tempuri.org/IDataService/GetDataSetResponse")>  _
        Function GetDataSetAsync(ByVal request As GetDataSetRequest) As System.Threading.Tasks.Task(Of GetDataSetResponse)
        
        ''' <summary>
        ''' The SQL statement is sent as a single string, with no separate parameter values, and an
        ''' Integer comes back.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteQuery", ReplyAction:="http://tempuri.org/IDataService/ExecuteQueryResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/ExecuteQueryServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function ExecuteQuery(ByVal pSQL As String) As Integer
        
        ''' <summary>
        ''' Task form of ExecuteQuery with the same Action; the Integer is delivered through the
        ''' Task.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteQuery", ReplyAction:="http://tempuri.org/IDataService/ExecuteQueryResponse")>  _
        Function ExecuteQueryAsync(ByVal pSQL As String) As System.Threading.Tasks.Task(Of Integer)
        
        ''' <summary>
        ''' ExecuteQueryBlob sends only three strings: the SQL text, a parameter name and a file
        ''' name. No file bytes travel with the call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteQueryBlob", ReplyAction:="http://tempuri.org/IDataService/ExecuteQueryBlobResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/ExecuteQueryBlobServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function ExecuteQueryBlob(ByVal p_SQL As String, ByVal parameterName As String, ByVal fileName As String) As Integer
        
        ''' <summary>
        ''' Task form of ExecuteQueryBlob; the arguments and Integer result are the same as in the
        ''' blocking call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteQueryBlob", ReplyAction:="http://tempuri.org/IDataService/ExecuteQueryBlobResponse")>  _
        Function ExecuteQueryBlobAsync(ByVal p_SQL As String, ByVal parameterName As String, ByVal fileName As String) As System.Threading.Tasks.Task(Of Integer)
        
        ''' <summary>
        ''' ExecuteScalar returns a String whatever the value's type, so callers convert it
        ''' themselves. Under Option Strict that conversion must be explicit, for example
        ''' CInt(result) where a number is expected.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteScalar", ReplyAction:="http://tempuri.org/IDataService/ExecuteScalarResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/ExecuteScalarServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function ExecuteScalar(ByVal pSQL As String) As String
        
        ''' <summary>
        ''' Task form of ExecuteScalar; the awaited String needs the same explicit conversion.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteScalar", ReplyAction:="http://tempuri.org/IDataService/ExecuteScalarResponse")>  _
        Function ExecuteScalarAsync(ByVal pSQL As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' Only the new password is sent, with no user name or old password, so the call carries
        ''' nothing that names the account.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ChangePassword", ReplyAction:="http://tempuri.org/IDataService/ChangePasswordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/ChangePasswordServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function ChangePassword(ByVal NewPassword As String) As Boolean
        
        ''' <summary>
        ''' Task form of ChangePassword; the Boolean result comes through the Task.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ChangePassword", ReplyAction:="http://tempuri.org/IDataService/ChangePasswordResponse")>  _
        Function ChangePasswordAsync(ByVal NewPassword As String) As System.Threading.Tasks.Task(Of Boolean)
        
        ''' <summary>
        ''' paramList is a non-generic ArrayList, so every element is serialized as an object.
        ''' Primitives and strings are always accepted; the attributes add ArrayList, ZipFileDetail
        ''' and ServiceError, and any other element type fails. pcalledFrom is a Long, a 64-bit
        ''' integer on the wire.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteProcedure", ReplyAction:="http://tempuri.org/IDataService/ExecuteProcedureResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/ExecuteProcedureServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(CCMService.Entity.ZipFileDetail)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiceError)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Collections.ArrayList))>  _
        Function ExecuteProcedure(ByVal spName As String, ByVal paramList As System.Collections.ArrayList, ByVal pcalledFrom As Long) As String
        
        ''' <summary>
        ''' Task form of ExecuteProcedure; it sends the same three arguments, and the String result
        ''' comes through the Task.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteProcedure", ReplyAction:="http://tempuri.org/IDataService/ExecuteProcedureResponse")>  _
        Function ExecuteProcedureAsync(ByVal spName As String, ByVal paramList As System.Collections.ArrayList, ByVal pcalledFrom As Long) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' ExecuteProcedureTemp wraps its data in request and response objects. It registers the
        ''' same known types as ExecuteProcedure, so those objects may hold the same kinds of
        ''' values.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteProcedureTemp", ReplyAction:="http://tempuri.org/IDataService/ExecuteProcedureTempResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/ExecuteProcedureTempServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ServiceError)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(CCMService.Entity.ZipFileDetail)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Collections.ArrayList))>  _
        Function ExecuteProcedureTemp(ByVal request As ExecuteProcedureTempRequest) As ExecuteProcedureTempResponse
        
        ''' <summary>
        ''' Task form of ExecuteProcedureTemp, returning the response wrapper.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ExecuteProcedureTemp", ReplyAction:="http://tempuri.org/IDataService/ExecuteProcedureTempResponse")>  _
        Function ExecuteProcedureTempAsync(ByVal request As ExecuteProcedureTempRequest) As System.Threading.Tasks.Task(Of ExecuteProcedureTempResponse)
        
        ''' <summary>
        ''' Every FTP setting is supplied by the caller on each call rather than held by the
        ''' contract, and the port travels as a String, not a number.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/Ftptransfer", ReplyAction:="http://tempuri.org/IDataService/FtptransferResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/FtptransferServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function Ftptransfer(ByVal pcHostname As String, ByVal pcFTPUserID As String, ByVal pcFTPUserpassword As String, ByVal pcFTPportnumber As String, ByVal filepath As String, ByVal filename As String) As Boolean
        
        ''' <summary>
        ''' Task form of Ftptransfer; the six strings are sent as in the blocking call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/Ftptransfer", ReplyAction:="http://tempuri.org/IDataService/FtptransferResponse")>  _
        Function FtptransferAsync(ByVal pcHostname As String, ByVal pcFTPUserID As String, ByVal pcFTPUserpassword As String, ByVal pcFTPportnumber As String, ByVal filepath As String, ByVal filename As String) As System.Threading.Tasks.Task(Of Boolean)
        
        ''' <summary>
        ''' The folder and file name are passed separately, as in Ftptransfer, and a Boolean comes
        ''' back.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/UnzipFile", ReplyAction:="http://tempuri.org/IDataService/UnzipFileResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/UnzipFileServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function UnzipFile(ByVal filepath As String, ByVal filename As String) As Boolean
        
        ''' <summary>
        ''' Task form of UnzipFile; the Boolean result comes through the Task.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/UnzipFile", ReplyAction:="http://tempuri.org/IDataService/UnzipFileResponse")>  _
        Function UnzipFileAsync(ByVal filepath As String, ByVal filename As String) As System.Threading.Tasks.Task(Of Boolean)
        
        ''' <summary>
        ''' ZENSATRO_LoginDet uses the single request and response wrapper shape, like CCMLogin.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ZENSATRO_LoginDet", ReplyAction:="http://tempuri.org/IDataService/ZENSATRO_LoginDetResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/ZENSATRO_LoginDetServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function ZENSATRO_LoginDet(ByVal request As ZENSATRO_LoginDetRequest) As ZENSATRO_LoginDetResponse
        
        ''' <summary>
        ''' Task form of ZENSATRO_LoginDet, returning its response wrapper.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/ZENSATRO_LoginDet", ReplyAction:="http://tempuri.org/IDataService/ZENSATRO_LoginDetResponse")>  _
        Function ZENSATRO_LoginDetAsync(ByVal request As ZENSATRO_LoginDetRequest) As System.Threading.Tasks.Task(Of ZENSATRO_LoginDetResponse)
        
        ''' <summary>
        ''' The address goes out as a plain String, and the reply comes back as one String.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/fngetwebresponse", ReplyAction:="http://tempuri.org/IDataService/fngetwebresponseResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ServiceError), Action:="http://tempuri.org/IDataService/fngetwebresponseServiceErrorFault", Name:="ServiceError", [Namespace]:="http://schemas.datacontract.org/2004/07/CCMService.Common")>  _
        Function fngetwebresponse(ByVal lcurl As String) As String
        
        ''' <summary>
        ''' Task form of fngetwebresponse with the same Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/fngetwebresponse", ReplyAction:="http://tempuri.org/IDataService/fngetwebresponseResponse")>  _
        Function fngetwebresponseAsync(ByVal lcurl As String) As System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' From here on the operations declare no FaultContract. A ServiceError fault from them
        ''' reaches the client only as an untyped FaultException with no ServiceError detail, so a
        ''' catch for FaultException(Of ServiceError) will not catch it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/FtpDownloadFile", ReplyAction:="http://tempuri.org/IDataService/FtpDownloadFileResponse")>  _
        Function FtpDownloadFile(ByVal filepath As String, ByVal gcHostname As String, ByVal filename As String, ByVal gcFTPportnumber As String, ByVal gcFTPUserID As String, ByVal gcFTPUserpassword As String, ByVal gbUsePassive As Boolean, ByVal gbkeepalive As Boolean, ByVal gcextrapath As String) As Boolean
        
        ''' <summary>
        ''' Task form of FtpDownloadFile; it passes the same nine arguments, including both Boolean
        ''' flags, in the same order.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/FtpDownloadFile", ReplyAction:="http://tempuri.org/IDataService/FtpDownloadFileResponse")>  _
        Function FtpDownloadFileAsync(ByVal filepath As String, ByVal gcHostname As String, ByVal filename As String, ByVal gcFTPportnumber As String, ByVal gcFTPUserID As String, ByVal gcFTPUserpassword As String, ByVal gbUsePassive As Boolean, ByVal gbkeepalive As Boolean, ByVal gcextrapath As String) As System.Threading.Tasks.Task(Of Boolean)
        
        ''' <summary>
        ''' fileUri is passed as a String rather than a Uri, and the result is an Integer.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/FtpFileExistSize", ReplyAction:="http://tempuri.org/IDataService/FtpFileExistSizeResponse")>  _
        Function FtpFileExistSize(ByVal gcFTPUserID As String, ByVal gcFTPUserpassword As String, ByVal fileUri As String, ByVal lcTargetFile As String) As Integer
        
        ''' <summary>
        ''' Task form of FtpFileExistSize; awaiting gives the Integer, or an untyped FaultException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/FtpFileExistSize", ReplyAction:="http://tempuri.org/IDataService/FtpFileExistSizeResponse")>  _
        Function FtpFileExistSizeAsync(ByVal gcFTPUserID As String, ByVal gcFTPUserpassword As String, ByVal fileUri As String, ByVal lcTargetFile As String) As System.Threading.Tasks.Task(Of Integer)
        
        ''' <summary>
        ''' All six inputs are strings, including the API address, serial number and credentials,
        ''' and the result is one String.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/pancheckwithAPI", ReplyAction:="http://tempuri.org/IDataService/pancheckwithAPIResponse")>  _
        Function pancheckwithAPI(ByVal gcpanno As String, ByVal gcpanverifyapiurl As String, ByVal gcpanverifyserialno As String, ByVal gcpanverifyuserid As String, ByVal gcpanverifypswd As String, ByVal gcpanAPIVersion As String) As String
        
        ''' <summary>
        ''' Task form of pancheckwithAPI; like its blocking pair, it has no typed fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IDataService/pancheckwithAPI", ReplyAction:="http://tempuri.org/IDataService/pancheckwithAPIResponse")>  _
        Function pancheckwithAPIAsync(ByVal gcpanno As String, ByVal gcpanverifyapiurl As String, ByVal gcpanverifyserialno As String, ByVal gcpanverifyuserid As String, ByVal gcpanverifypswd As String, ByVal gcpanAPIVersion As String) As System.Threading.Tasks.Task(Of String)
        
    End Interface
    
End Namespace
Namespace com.cvlkra.www
    
    ''' <summary>
    ''' The delegates in this namespace follow the event-based asynchronous pattern of
    ''' System.Web.Services clients. Each handler receives a sender and an EventArgs object carrying
    ''' the outcome. Each delegate names its own EventArgs type, so a handler written for one
    ''' completion event cannot be attached to another.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.36415")>  _
    Public Delegate Sub GetPanStatusCompletedEventHandler(ByVal sender As Object, ByVal e As GetPanStatusCompletedEventArgs)
    
    ''' <summary>
    ''' Completion handler type for GetPassword; its second argument is
    ''' GetPasswordCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.36415")>  _
    Public Delegate Sub GetPasswordCompletedEventHandler(ByVal sender As Object, ByVal e As GetPasswordCompletedEventArgs)
    
    ''' <summary>
    ''' Completion handler type for InsertUpdateKYCRecord, typed to its own EventArgs class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.36415")>  _
    Public Delegate Sub InsertUpdateKYCRecordCompletedEventHandler(ByVal sender As Object, ByVal e As InsertUpdateKYCRecordCompletedEventArgs)
    
    ''' <summary>
    ''' Completion handler type for InteropBulkInquiry, taking InteropBulkInquiryCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.36415")>  _
    Public Delegate Sub InteropBulkInquiryCompletedEventHandler(ByVal sender As Object, ByVal e As InteropBulkInquiryCompletedEventArgs)
    
    ''' <summary>
    ''' Completion handler type for InteropBulkResponse, taking
    ''' InteropBulkResponseCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.36415")>  _
    Public Delegate Sub InteropBulkResponseCompletedEventHandler(ByVal sender As Object, ByVal e As InteropBulkResponseCompletedEventArgs)
    
    ''' <summary>
    ''' Completion handler type for RTAPANDataDownload. It is kept distinct from the _XMLDoc variant
    ''' below because each takes a different EventArgs type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.36415")>  _
    Public Delegate Sub RTAPANDataDownloadCompletedEventHandler(ByVal sender As Object, ByVal e As RTAPANDataDownloadCompletedEventArgs)
    
    ''' <summary>
    ''' Completion handler type for RTAPANDataDownload_XMLDoc, taking its own EventArgs class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.36415")>  _
    Public Delegate Sub RTAPANDataDownload_XMLDocCompletedEventHandler(ByVal sender As Object, ByVal e As RTAPANDataDownload_XMLDocCompletedEventArgs)
    
    ''' <summary>
    ''' Completion handler type for SolicitPANDetailsFetchALLKRA, taking
    ''' SolicitPANDetailsFetchALLKRACompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.36415")>  _
    Public Delegate Sub SolicitPANDetailsFetchALLKRACompletedEventHandler(ByVal sender As Object, ByVal e As SolicitPANDetailsFetchALLKRACompletedEventArgs)
    
End Namespace

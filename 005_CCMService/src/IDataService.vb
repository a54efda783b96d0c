' Declares the WCF service contract this service exposes. Every member is a two-way operation, and
' the interface holds no logic or state. Most operations declare ServiceError as a typed fault. A
' block of operations from FtpDownloadFile through generateSpecialBcmKsBrokLetter declares none.
' Several operations return an error text through a ByRef parameter, which WCF sends to the
' service and hands back, updated, in the reply. Table-returning operations give a ZipFileDetail,
' commands give a count or a string, and most database operations take the connection string as an
' argument.
Imports System.ServiceModel
Imports CCMService.Common
Imports System.Web
Imports System.ServiceModel.Syndication
Imports System.Collections
Imports CCMService.Entity
Imports CCMService.DBManagerFactory

''' <summary>
''' No Namespace or Name is set, so the contract takes the default XML namespace and the interface
''' name. Renaming the interface therefore changes the contract name that clients and endpoint
''' configuration refer to.
''' </summary>
<ServiceContract()>
Public Interface IDataService

	''' <summary>
	''' Parameter and operation names form the wire contract, so renaming any of them here breaks
	''' callers built against the current contract.
	''' </summary>
	<OperationContract>
	<FaultContract(GetType(ServiceError))>
	Function TestService() As String

	''' <summary>
	''' pcErrorMessage is ByRef, so whatever the service writes to it reaches the caller with the
	''' Boolean result.
	''' </summary>
	<OperationContract>
	<FaultContract(GetType(ServiceError))>
	Function CCMLogin(ByRef pcErrorMessage As String) As Boolean

	<OperationContract>
	<FaultContract(GetType(ServiceError))>
	Function CCMLogOut() As Boolean

	<OperationContract>
	<FaultContract(GetType(ServiceError))>
	Function TestDPConnect(ByRef pcErrorMessage As String) As Boolean

	''' <summary>
	''' This operation returns nothing, but it is not marked IsOneWay. The caller still waits for
	''' the reply and still receives any ServiceError fault.
	''' </summary>
	<OperationContract>
	<FaultContract(GetType(ServiceError))>
	Sub CCMDeleteFile(ByVal pcFileName As String)

	''' <summary>
	''' Unlike GetDataTable_Async, this operation takes no connection string. The service must
	''' choose the database by other means.
	''' </summary>
	<OperationContract>
	<FaultContract(GetType(ServiceError))>
	Function GetDataTable(ByVal pSql As String, ByRef pcErrorMsg As String) As ZipFileDetail

	<OperationContract>
	<FaultContract(GetType(ServiceError))>
	Function GetDirectDataTable(ByVal pSql As String, username As String, password As String, datastring As String, ByRef pcErrorMsg As String, pConnString As String) As ZipFileDetail

	''' <summary>
	''' Attribute order does not matter. FaultContract listed before OperationContract has the same
	''' effect as the reverse order used elsewhere. The ArrayList travels as a list of Object, so
	''' each item's runtime type must be one the serializer knows.
	''' </summary>
	<FaultContract(GetType(ServiceError))>
	<OperationContract>
	Function GetDataSet(ByVal pMultipleSql As ArrayList, ByRef pcErrorMsg As String, pConnString As String) As ZipFileDetail

	<OperationContract>
	<FaultContract(GetType(ServiceError))>
	Function ExecuteQuery(ByVal pSQL As String, pConnString As String) As Integer

	<OperationContract>
	<FaultContract(GetType(ServiceError))>
	Function ExecuteQueryBlob(p_SQL As String, parameterName As String, fileName As String, pConnString As String) As Integer

	<OperationContract>
	<FaultContract(GetType(ServiceError))>
	Function ExecuteScalar(ByVal pSQL As String, pConnString As String) As String

	<OperationContract>
	<FaultContract(GetType(ServiceError))>
	Function ChangePassword(ByVal NewPassword As String) As Boolean

	''' <summary>
	''' The ArrayList parameter is an untyped list. Every element's type must be serializable and
	''' known to WCF, or the call fails before it reaches the service.
	''' </summary>
	<OperationContract>
	<FaultContract(GetType(ServiceError))>
	Function ExecuteProcedure(ByVal spName As String, ByVal paramList As ArrayList, ByVal pcalledFrom As Long, pConnString As String) As String

	''' <summary>
	''' This operation combines the procedure parameters with a second ArrayList and a ByRef error
	''' text. The result comes back as a ZipFileDetail instead of a string.
	''' </summary>
	<OperationContract>
	<FaultContract(GetType(ServiceError))>
	Function ExecuteProcedureTemp(ByVal spName As String, ByVal paramList As ArrayList, ByVal pcalledFrom As Long, ByVal pTempTables As ArrayList, ByRef pcErrorMsg As String, pConnString As String) As ZipFileDetail

	<OperationContract>
	<FaultContract(GetType(ServiceError))>
	Function Ftptransfer(ByVal pcHostname As String, ByVal pcFTPUserID As String, ByVal pcFTPUserpassword As String, ByVal pcFTPportnumber As String, filepath As String, filename As String) As Boolean

	<OperationContract>
	<FaultContract(GetType(ServiceError))>
	Function UnzipFile(ByVal filepath As String, ByVal filename As String) As Boolean

	<OperationContract>
	<FaultContract(GetType(ServiceError))>
	Function ZENSATRO_LoginDet(ByVal p_UserName As String, ByVal p_Password As String, p_Datastring As String, ByRef p_LDBranch As String, ByRef p_LDCdslBranch As String, ByRef p_ldNsdlBranch As String, ByRef p_FirmNumber As String, ByRef P_Error As String) As String

	<OperationContract>
	<FaultContract(GetType(ServiceError))>
	Function fngetwebresponse(lcurl As String) As String

	''' <summary>
	''' This operation has no FaultContract, so a ServiceError raised here does not reach clients as
	''' a typed fault. The default value of the Optional parameter is not part of the service
	''' description, so clients built from it may have to pass the argument explicitly.
	''' </summary>
	<OperationContract()>
	Function FtpDownloadFile(ByVal filepath As String, ByVal gcHostname As String, ByVal filename As String, gcFTPportnumber As String, ByVal gcFTPUserID As String, ByVal gcFTPUserpassword As String, gbUsePassive As Boolean, ByVal gbkeepalive As Boolean, ByVal gcextrapath As String, Optional p_usefilepath As Boolean = False) As Boolean

	''' <summary>
	''' The Optional default is not carried into the service description, so callers from another
	''' language may need to supply lcTargetFile themselves.
	''' </summary>
	<OperationContract()>
	Function FtpFileExistSize(gcFTPUserID As String, gcFTPUserpassword As String, fileUri As String, Optional lcTargetFile As String = Nothing) As Integer

	<OperationContract()>
	Function pancheckwithAPI(ByVal gcpanno As String, ByVal gcfullname As String, ByVal gcfathername As String, ByVal gcdob As String, ByVal gcpanverifyapiurl As String, ByVal gcpanverifyserialno As String, ByVal gcpanverifyuserid As String, ByVal gcpanverifypswd As String, ByVal gcpanAPIVersion As String) As String

	<OperationContract()>
	Function GetIPAddress(ByVal lcUser As String, lcpswd As String) As String

	<OperationContract()>
	Function getURIdatetime(url As String) As String

	<OperationContract()>
	Function generateBcmKsBrokLetter(ByVal ldcode As String, ByVal ldfirm As String, ByVal ldfromdate As String, ByVal ldTodate As String, ByVal defaultfirm As String, ByVal finantialyear As String, mclocaloutputfolder As String) As String

	<OperationContract()>
	Function generateSpecialBcmKsBrokLetter(ByVal ldcode As String, ByVal ldfirm As String, ByVal ldfromdate As String, ByVal ldTodate As String, ByVal defaultfirm As String, ByVal finantialyear As String, mclocaloutputfolder As String) As String

	''' <summary>
	''' The name has the "_Async" suffix, but the operation returns ZipFileDetail rather than a
	''' Task. The name also does not equal GetDataTable plus "Async". WCF therefore treats it as a
	''' separate operation with its own parameters, including pConnString, and not as an
	''' asynchronous form of GetDataTable.
	''' </summary>
	<OperationContract()>
	<FaultContract(GetType(ServiceError))>
	Function GetDataTable_Async(ByVal pSql As String, ByRef pcErrorMsg As String, pConnString As String) As ZipFileDetail

	''' <summary>
	''' This is a separate operation from ExecuteQuery, not its Task form. The Optional flag has no
	''' default on the wire.
	''' </summary>
	<OperationContract()>
	<FaultContract(GetType(ServiceError))>
	Function ExecuteQuery_Async(ByVal pSQL As String, pConnString As String, Optional pCalledfromaspx As Boolean = False) As Integer

	<OperationContract()>
	<FaultContract(GetType(ServiceError))>
	Function ExecuteProcedureTemp_Async(ByVal spName As String, ByVal paramList As ArrayList, ByVal pcalledFrom As Long, ByVal pTempTables As ArrayList, ByRef pcErrorMsg As String, pConnString As String) As ZipFileDetail

	''' <summary>
	''' Like ExecuteQuery_Async, this is a distinct synchronous operation. Its trailing Optional
	''' Boolean must be passed by clients that do not see the default.
	''' </summary>
	<OperationContract()>
	<FaultContract(GetType(ServiceError))>
	Function ExecuteProcedure_Async(ByVal spName As String, ByVal paramList As ArrayList, ByVal pcalledFrom As Long, pConnString As String, Optional pCalledfromaspx As Boolean = False) As String

	<OperationContract()>
	<FaultContract(GetType(ServiceError))>
	Function AutoProcessaccount(ByVal tcClientcode As String, ByVal tcModify As String) As String

	<OperationContract()>
	<FaultContract(GetType(ServiceError))>
	Function changeBSEPassword(ByVal p_userid As String, p_oldpassword As String, p_newpassword As String) As String

	<OperationContract()>
	<FaultContract(GetType(ServiceError))>
	Function Downloadcdslresponse(ByVal tcDPID As String, ByVal tcsourcefilename As String) As String

	<OperationContract()>
	<FaultContract(GetType(ServiceError))>
	Function AutoCDSLdispin(ByVal tcClientcode As String) As String

	''' <summary>
	''' The result is an untyped ArrayList, so callers must know the element type the service puts
	''' in it. The Optional pattern default is not part of the contract.
	''' </summary>
	<OperationContract()>
	<FaultContract(GetType(ServiceError))>
	Function GetFTPFileList(ByVal lcoption As String, ByVal lcfileextension As String, ByVal lcFTPHostname As String, ByVal lcFTPportnumber As String, ByVal lcFTPUserID As String, ByVal lcFTPpassword As String, Optional ByVal lcpattern As String = "") As ArrayList

	<OperationContract()>
	<FaultContract(GetType(ServiceError))>
	Function UploadCDSLBatch(ByVal p_dpid As String) As String

	''' <summary>
	''' This operation takes fifteen arguments. Each one becomes a named element in the request
	''' message, so their names and order must match on both sides.
	''' </summary>
	<OperationContract()>
	<FaultContract(GetType(ServiceError))>
	Function UploadtoKRAAPI(ByVal lckraoption As String, ByVal p_clientcode As String, p_comclno As Integer, ByVal p_DateFrom As String, ByVal p_DateTo As String, ByVal p_ucccategory As String,
			ByVal lcpanCVL As String, ByVal dtKRAappdt As String, chkSelectAll As Integer, ByVal cmbckycoption As String, ByVal cboclientstatus As String, ByVal cmbDateCriteria As String,
			ByVal lekraupdateFlag As String, CallFromEXE As Boolean, ByVal ckycoption As String) As String

	<OperationContract()>
	<FaultContract(GetType(ServiceError))>
	Function OpenConnection(ConString As String) As String

	<OperationContract()>
	<FaultContract(GetType(ServiceError))>
	Function KSTOTPAuth(ByVal lcUser As String, lcpswd As String) As String

	''' <summary>
	''' This operation follows the same pattern as the others: one string in, one string out, with
	''' ServiceError as the declared fault.
	''' </summary>
	<OperationContract()>
	<FaultContract(GetType(ServiceError))>
	Function GetConfigSettig(lcOption As String) As String

End Interface

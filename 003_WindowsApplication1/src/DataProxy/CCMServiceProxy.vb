' Defines request and response message classes that WCF serializes as SOAP bodies for six service
' operations: CCMLogin, TestDPConnect, GetDataTable, GetDataSet, ExecuteProcedureTemp and
' ZENSATRO_LoginDet. A caller fills a request object, and the channel wraps its fields in an
' element named after the operation. The reply is read into the matching response class, whose
' Order 0 member holds the operation's result. Error-message fields sit in both the request and
' the response, so a value goes out and the service's value comes back. The classes share no state
' and hold only public fields plus constructors.
Option Strict Off
Option Explicit On 

Imports System.ServiceModel

Namespace DataProxy

''' <summary>
''' The DebuggerStepThrough attribute makes the debugger step over these constructors. IsWrapped
''' puts every body member inside one element named by WrapperName in the tempuri namespace, so the
''' wrapper name must match what the service expects for this operation.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 MessageContract(WrapperName:="CCMLogin", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class CCMLoginRequest
    
    ''' <summary>
    ''' The error text is sent with the login request and also appears in the response, so callers
    ''' should read the returned message from the response rather than from this field.
    ''' </summary>
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=0)>  _
    Public pcErrorMessage As String
    
    ''' <summary>
    ''' The parameterless constructor leaves the field at Nothing, which is what an empty message
    ''' body deserializes to.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' This convenience constructor only assigns the field and does no validation, so Nothing or an
    ''' empty string is sent as given.
    ''' </summary>
    Public Sub New(ByVal pcErrorMessage As String)
        MyBase.New
        Me.pcErrorMessage = pcErrorMessage
    End Sub
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 MessageContract(WrapperName:="CCMLoginResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class CCMLoginResponse
    
    ''' <summary>
    ''' Order 0 places the Boolean result before the error text on the wire; a missing element
    ''' deserializes as False.
    ''' </summary>
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=0)>  _
    Public CCMLoginResult As Boolean
    
    ''' <summary>
    ''' This is the returned counterpart of the request's pcErrorMessage, with the same name and
    ''' namespace so both directions use one element name.
    ''' </summary>
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=1)>  _
    Public pcErrorMessage As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Fields are copied as given; this constructor is mainly useful for building a response by
    ''' hand, for example in tests.
    ''' </summary>
    Public Sub New(ByVal CCMLoginResult As Boolean, ByVal pcErrorMessage As String)
        MyBase.New
        Me.CCMLoginResult = CCMLoginResult
        Me.pcErrorMessage = pcErrorMessage
    End Sub
End Class

''' <summary>
''' This class has the same shape as CCMLoginRequest, but the wrapper name TestDPConnect sends it to
''' a different operation.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 MessageContract(WrapperName:="TestDPConnect", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class TestDPConnectRequest
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=0)>  _
    Public pcErrorMessage As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal pcErrorMessage As String)
        MyBase.New
        Me.pcErrorMessage = pcErrorMessage
    End Sub
End Class

''' <summary>
''' The result is Boolean, as in the login response, with the error text at Order 1.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 MessageContract(WrapperName:="TestDPConnectResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class TestDPConnectResponse
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=0)>  _
    Public TestDPConnectResult As Boolean
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=1)>  _
    Public pcErrorMessage As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal TestDPConnectResult As Boolean, ByVal pcErrorMessage As String)
        MyBase.New
        Me.TestDPConnectResult = TestDPConnectResult
        Me.pcErrorMessage = pcErrorMessage
    End Sub
End Class

''' <summary>
''' This class carries a single SQL string to the service; any parameters must already be inside the
''' text because the message has no separate parameter list.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 MessageContract(WrapperName:="GetDataTable", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class GetDataTableRequest
    
    ''' <summary>
    ''' pSql is serialized at Order 0, ahead of pcErrorMsg, and changing either Order value changes
    ''' the element sequence the service reads.
    ''' </summary>
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=0)>  _
    Public pSql As String
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=1)>  _
    Public pcErrorMsg As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal pSql As String, ByVal pcErrorMsg As String)
        MyBase.New
        Me.pSql = pSql
        Me.pcErrorMsg = pcErrorMsg
    End Sub
End Class

''' <summary>
''' The result type is CCMService.Entity.ZipFileDetail, so it must stay serializable by the contract
''' serializer on both ends.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 MessageContract(WrapperName:="GetDataTableResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class GetDataTableResponse
    
    ''' <summary>
    ''' A missing result element leaves this field as Nothing, so callers should check it before
    ''' use.
    ''' </summary>
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=0)>  _
    Public GetDataTableResult As CCMService.Entity.ZipFileDetail
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=1)>  _
    Public pcErrorMsg As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal GetDataTableResult As CCMService.Entity.ZipFileDetail, ByVal pcErrorMsg As String)
        MyBase.New
        Me.GetDataTableResult = GetDataTableResult
        Me.pcErrorMsg = pcErrorMsg
    End Sub
End Class

''' <summary>
''' This class is the multi-query counterpart of GetDataTableRequest, holding a list of statements
''' instead of one string.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 MessageContract(WrapperName:="GetDataSet", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class GetDataSetRequest
    
    ''' <summary>
    ''' ArrayList elements are typed as Object, so the runtime type of each element must be one the
    ''' serializer can write and the service can read.
    ''' </summary>
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=0)>  _
    Public pMultipleSql As System.Collections.ArrayList
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=1)>  _
    Public pcErrorMsg As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal pMultipleSql As System.Collections.ArrayList, ByVal pcErrorMsg As String)
        MyBase.New
        Me.pMultipleSql = pMultipleSql
        Me.pcErrorMsg = pcErrorMsg
    End Sub
End Class

''' <summary>
''' This response returns the same ZipFileDetail type as GetDataTableResponse even though the
''' request carries several statements.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 MessageContract(WrapperName:="GetDataSetResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class GetDataSetResponse
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=0)>  _
    Public GetDataSetResult As CCMService.Entity.ZipFileDetail
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=1)>  _
    Public pcErrorMsg As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal GetDataSetResult As CCMService.Entity.ZipFileDetail, ByVal pcErrorMsg As String)
        MyBase.New
        Me.GetDataSetResult = GetDataSetResult
        Me.pcErrorMsg = pcErrorMsg
    End Sub
End Class

''' <summary>
''' The members are serialized in the order name, parameters, caller code, temp tables, then error
''' text; the positional constructor follows the same order.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 MessageContract(WrapperName:="ExecuteProcedureTemp", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class ExecuteProcedureTempRequest
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=0)>  _
    Public spName As String
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=1)>  _
    Public paramList As System.Collections.ArrayList
    
    ''' <summary>
    ''' pcalledFrom is a VB Long, which is 64-bit, and it defaults to 0 when it is not set.
    ''' </summary>
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=2)>  _
    Public pcalledFrom As Long
    
    ''' <summary>
    ''' This is a second untyped list, with the same serializer requirements on its elements as
    ''' paramList.
    ''' </summary>
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=3)>  _
    Public pTempTables As System.Collections.ArrayList
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=4)>  _
    Public pcErrorMsg As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal spName As String, ByVal paramList As System.Collections.ArrayList, ByVal pcalledFrom As Long, ByVal pTempTables As System.Collections.ArrayList, ByVal pcErrorMsg As String)
        MyBase.New
        Me.spName = spName
        Me.paramList = paramList
        Me.pcalledFrom = pcalledFrom
        Me.pTempTables = pTempTables
        Me.pcErrorMsg = pcErrorMsg
    End Sub
End Class

''' <summary>
''' The result is again ZipFileDetail, paired with the returned error text.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 MessageContract(WrapperName:="ExecuteProcedureTempResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class ExecuteProcedureTempResponse
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=0)>  _
    Public ExecuteProcedureTempResult As CCMService.Entity.ZipFileDetail
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=1)>  _
    Public pcErrorMsg As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal ExecuteProcedureTempResult As CCMService.Entity.ZipFileDetail, ByVal pcErrorMsg As String)
        MyBase.New
        Me.ExecuteProcedureTempResult = ExecuteProcedureTempResult
        Me.pcErrorMsg = pcErrorMsg
    End Sub
End Class

''' <summary>
''' Unlike the other requests, this one names its error field P_Error and has eight members, Order 0
''' through 7.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 MessageContract(WrapperName:="ZENSATRO_LoginDet", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class ZENSATRO_LoginDetRequest
    
    ''' <summary>
    ''' The user name and password are sent only in this request; the response does not echo them.
    ''' </summary>
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=0)>  _
    Public p_UserName As String
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=1)>  _
    Public p_Password As String
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=2)>  _
    Public p_Datastring As String
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=3)>  _
    Public p_LDBranch As String
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=4)>  _
    Public p_LDCdslBranch As String
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=5)>  _
    Public p_ldNsdlBranch As String
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=6)>  _
    Public p_FirmNumber As String
    
    ''' <summary>
    ''' P_Error is the last member here, at Order 7, but it sits at Order 5 in the response.
    ''' </summary>
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=7)>  _
    Public P_Error As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal p_UserName As String, ByVal p_Password As String, ByVal p_Datastring As String, ByVal p_LDBranch As String, ByVal p_LDCdslBranch As String, ByVal p_ldNsdlBranch As String, ByVal p_FirmNumber As String, ByVal P_Error As String)
        MyBase.New
        Me.p_UserName = p_UserName
        Me.p_Password = p_Password
        Me.p_Datastring = p_Datastring
        Me.p_LDBranch = p_LDBranch
        Me.p_LDCdslBranch = p_LDCdslBranch
        Me.p_ldNsdlBranch = p_ldNsdlBranch
        Me.p_FirmNumber = p_FirmNumber
        Me.P_Error = P_Error
    End Sub
End Class

''' <summary>
''' The four branch and firm fields plus P_Error appear on both sides, so their outgoing values can
''' be replaced by the service's values.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 MessageContract(WrapperName:="ZENSATRO_LoginDetResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
Public Class ZENSATRO_LoginDetResponse
    
    ''' <summary>
    ''' The result is a String here, not the Boolean or ZipFileDetail used by the other responses.
    ''' </summary>
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=0)>  _
    Public ZENSATRO_LoginDetResult As String
    
    ''' <summary>
    ''' The branch fields keep the request's names, so each reply value maps back onto the member of
    ''' the same name.
    ''' </summary>
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=1)>  _
    Public p_LDBranch As String
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=2)>  _
    Public p_LDCdslBranch As String
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=3)>  _
    Public p_ldNsdlBranch As String
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=4)>  _
    Public p_FirmNumber As String
    
    <MessageBodyMember(Namespace:="http://tempuri.org/", Order:=5)>  _
    Public P_Error As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' The parameter order matches the Order values 0 to 5, with the result first and P_Error last.
    ''' </summary>
    Public Sub New(ByVal ZENSATRO_LoginDetResult As String, ByVal p_LDBranch As String, ByVal p_LDCdslBranch As String, ByVal p_ldNsdlBranch As String, ByVal p_FirmNumber As String, ByVal P_Error As String)
        MyBase.New
        Me.ZENSATRO_LoginDetResult = ZENSATRO_LoginDetResult
        Me.p_LDBranch = p_LDBranch
        Me.p_LDCdslBranch = p_LDCdslBranch
        Me.p_ldNsdlBranch = p_ldNsdlBranch
        Me.p_FirmNumber = p_FirmNumber
        Me.P_Error = P_Error
    End Sub
End Class

End Namespace

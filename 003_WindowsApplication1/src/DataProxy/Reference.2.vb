' Defines the wrapped message contracts for four service operations: a stored-procedure call with
' temporary tables, a login-detail lookup, an asynchronous SQL query and an asynchronous procedure
' call. Each operation has a Request class, whose public fields become the ordered body of the
' outgoing wrapper element, and a Response class, whose fields are read from the reply wrapper.
' Fields with the same name in both classes, such as pcErrorMsg and the branch, firm and error
' fields, are sent out and their service-side values come back in the response. Every class offers
' an empty constructor and a constructor that sets every field.
Option Strict On
Option Explicit On

Imports System
Imports System.ServiceModel

Namespace DataProxy
    
    ''' <summary>
    ''' IsWrapped nests the six body members inside one element named ExecuteProcedureTemp. The
    ''' wrapper name and namespace must match the service's contract for the message to be matched
    ''' to that operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ExecuteProcedureTemp", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class ExecuteProcedureTempRequest
        
        ''' <summary>
        ''' Order fixes each member's position inside the wrapper. Here 0 through 5 means spName is
        ''' written first and pConnString last, so renumbering or reordering changes the message
        ''' layout.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public spName As String
        
        ''' <summary>
        ''' An untyped ArrayList, so the element types of the parameter list are not checked at
        ''' compile time; whatever is added must be serializable by the message serializer.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public paramList As System.Collections.ArrayList
        
        ''' <summary>
        ''' Sent as a 64-bit integer because the field is Long.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public pcalledFrom As Long
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public pTempTables As System.Collections.ArrayList
        
        ''' <summary>
        ''' pcErrorMsg travels both ways. The value set here is sent, and the service's value is
        ''' read back from ExecuteProcedureTempResponse.pcErrorMsg.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public pcErrorMsg As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public pConnString As String
        
        ''' <summary>
        ''' Leaves the strings and lists as Nothing and pcalledFrom as zero, for callers that fill
        ''' the fields one at a time.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies each argument into the field of the same name. Me. is required because the
        ''' parameters shadow the fields.
        ''' </summary>
        Public Sub New(ByVal spName As String, ByVal paramList As System.Collections.ArrayList, ByVal pcalledFrom As Long, ByVal pTempTables As System.Collections.ArrayList, ByVal pcErrorMsg As String, ByVal pConnString As String)
            MyBase.New
            Me.spName = spName
            Me.paramList = paramList
            Me.pcalledFrom = pcalledFrom
            Me.pTempTables = pTempTables
            Me.pcErrorMsg = pcErrorMsg
            Me.pConnString = pConnString
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply wrapper for ExecuteProcedureTemp. Its wrapper name is the request's name with Response
    ''' appended.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ExecuteProcedureTempResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class ExecuteProcedureTempResponse
        
        ''' <summary>
        ''' Holds the operation's return value as a ZipFileDetail. Order 0 places it ahead of the
        ''' returned pcErrorMsg.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public ExecuteProcedureTempResult As CCMService.Entity.ZipFileDetail
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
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
    ''' Carries three input strings plus four branch and firm fields and P_Error. Those last five
    ''' also appear in ZENSATRO_LoginDetResponse, so their values are sent and the service's values
    ''' come back.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ZENSATRO_LoginDet", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class ZENSATRO_LoginDetRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public p_UserName As String
        
        ''' <summary>
        ''' The password is a plain String body member. Any protection in transit comes from the
        ''' binding's transport or message security, not from this class.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public p_Password As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public p_Datastring As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public p_LDBranch As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public p_LDCdslBranch As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public p_ldNsdlBranch As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=6)>  _
        Public p_FirmNumber As String
        
        ''' <summary>
        ''' The capital P differs from the p_ prefix on the other members. Member names become XML
        ''' element names, which are case-sensitive, so the name must stay exactly as written.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=7)>  _
        Public P_Error As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Takes all eight members in the same order as their Order values, including the outgoing
        ''' P_Error.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ZENSATRO_LoginDetResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class ZENSATRO_LoginDetResponse
        
        ''' <summary>
        ''' The operation's String return value, first in the reply. p_UserName, p_Password and
        ''' p_Datastring have no counterpart here, so only the branch, firm and error fields come
        ''' back.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public ZENSATRO_LoginDetResult As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public p_LDBranch As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public p_LDCdslBranch As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public p_ldNsdlBranch As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public p_FirmNumber As String
        
        ''' <summary>
        ''' Returned error text, matched to the request's P_Error by its exact name.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public P_Error As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets the return value and the five returned fields in wire order.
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
    
    ''' <summary>
    ''' Sends pSql, an error-message slot and a connection string. Unlike
    ''' ExecuteProcedureTempRequest, it carries no parameter list, temp-table list or caller code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetDataTable_Async", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetDataTable_AsyncRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public pSql As String
        
        ''' <summary>
        ''' Sent with the request and returned in GetDataTable_AsyncResponse.pcErrorMsg.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public pcErrorMsg As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public pConnString As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal pSql As String, ByVal pcErrorMsg As String, ByVal pConnString As String)
            MyBase.New
            Me.pSql = pSql
            Me.pcErrorMsg = pcErrorMsg
            Me.pConnString = pConnString
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetDataTable_AsyncResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetDataTable_AsyncResponse
        
        ''' <summary>
        ''' The query result comes back as the same ZipFileDetail type used by both procedure
        ''' operations.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetDataTable_AsyncResult As CCMService.Entity.ZipFileDetail
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public pcErrorMsg As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetDataTable_AsyncResult As CCMService.Entity.ZipFileDetail, ByVal pcErrorMsg As String)
            MyBase.New
            Me.GetDataTable_AsyncResult = GetDataTable_AsyncResult
            Me.pcErrorMsg = pcErrorMsg
        End Sub
    End Class
    
    ''' <summary>
    ''' Has the same six members in the same order as ExecuteProcedureTempRequest and differs only
    ''' in wrapper name. The two classes are therefore not interchangeable on the wire, although
    ''' their fields match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ExecuteProcedureTemp_Async", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class ExecuteProcedureTemp_AsyncRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public spName As String
        
        ''' <summary>
        ''' Like the synchronous request, this is an untyped list whose elements must each be
        ''' serializable.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public paramList As System.Collections.ArrayList
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public pcalledFrom As Long
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public pTempTables As System.Collections.ArrayList
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public pcErrorMsg As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public pConnString As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal spName As String, ByVal paramList As System.Collections.ArrayList, ByVal pcalledFrom As Long, ByVal pTempTables As System.Collections.ArrayList, ByVal pcErrorMsg As String, ByVal pConnString As String)
            MyBase.New
            Me.spName = spName
            Me.paramList = paramList
            Me.pcalledFrom = pcalledFrom
            Me.pTempTables = pTempTables
            Me.pcErrorMsg = pcErrorMsg
            Me.pConnString = pConnString
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ExecuteProcedureTemp_AsyncResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class ExecuteProcedureTemp_AsyncResponse
        
        ''' <summary>
        ''' Result member named for the _Async operation. It is distinct from
        ''' ExecuteProcedureTempResult even though both are ZipFileDetail.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public ExecuteProcedureTemp_AsyncResult As CCMService.Entity.ZipFileDetail
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public pcErrorMsg As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets the result and the returned error text, for replies built or tested by hand.
        ''' </summary>
        Public Sub New(ByVal ExecuteProcedureTemp_AsyncResult As CCMService.Entity.ZipFileDetail, ByVal pcErrorMsg As String)
            MyBase.New
            Me.ExecuteProcedureTemp_AsyncResult = ExecuteProcedureTemp_AsyncResult
            Me.pcErrorMsg = pcErrorMsg
        End Sub
    End Class
End Namespace

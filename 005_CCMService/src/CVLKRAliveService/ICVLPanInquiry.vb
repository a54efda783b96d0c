' Declares the client-side WCF contract for a remote SOAP service with four operations, each
' offered both as a blocking call and as a Task-returning call. Each method takes one request
' object and returns one response object, both declared in this namespace. The Action string tells
' the service which operation an outgoing message is for, and the ReplyAction is the value the
' returned message is expected to carry. A client or channel built on this interface finds its
' endpoint settings through the ConfigurationName.
Option Strict On
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports System.ServiceModel

Namespace CVLKRAliveService
    
    ''' <summary>
    ''' ConfigurationName must equal the contract name given on the client endpoint in the
    ''' configuration file, so changing it on one side only leaves the client without a matching
    ''' endpoint. The Namespace sets the XML namespace of every message and must match what the
    ''' remote service expects.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="https://pancheck.www.kracvl.com", ConfigurationName:="CVLKRAliveService.ICVLPanInquiry")>  _
    Public Interface ICVLPanInquiry
        
        ''' <summary>
        ''' Action and ReplyAction must stay character-for-character identical to the values the
        ''' remote service dispatches on, or the request is not routed to this operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPassword", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPasswordResponse")>  _
        Function GetPassword(ByVal request As CCMService.CVLKRAliveService.GetPasswordRequest) As CCMService.CVLKRAliveService.GetPasswordResponse
        
        ''' <summary>
        ''' Uses exactly the same Action and ReplyAction as GetPassword, and its name is GetPassword
        ''' plus "Async". WCF therefore treats the two methods as one operation. Changing either the
        ''' action or the name would make them two operations with one action, which WCF rejects
        ''' when it loads the contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPassword", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPasswordResponse")>  _
        Function GetPasswordAsync(ByVal request As CCMService.CVLKRAliveService.GetPasswordRequest) As System.Threading.Tasks.Task(Of CCMService.CVLKRAliveService.GetPasswordResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPanStatus", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPanStatusResponse")>  _
        Function GetPanStatus(ByVal request As CCMService.CVLKRAliveService.GetPanStatusRequest) As CCMService.CVLKRAliveService.GetPanStatusResponse
        
        ''' <summary>
        ''' This is the Task form of GetPanStatus. It is paired with GetPanStatus by the same
        ''' suffix-and-action rule, so edit the two attributes together.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPanStatus", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPanStatusResponse")>  _
        Function GetPanStatusAsync(ByVal request As CCMService.CVLKRAliveService.GetPanStatusRequest) As System.Threading.Tasks.Task(Of CCMService.CVLKRAliveService.GetPanStatusResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/SolicitPANDetailsFetchALLKRA", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/SolicitPANDetailsFetchALLKRAResponse")>  _
        Function SolicitPANDetailsFetchALLKRA(ByVal request As CCMService.CVLKRAliveService.SolicitPANDetailsFetchALLKRARequest) As CCMService.CVLKRAliveService.SolicitPANDetailsFetchALLKRAResponse
        
        ''' <summary>
        ''' This is the Task form of SolicitPANDetailsFetchALLKRA. Its Action must move in step with
        ''' the blocking method.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/SolicitPANDetailsFetchALLKRA", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/SolicitPANDetailsFetchALLKRAResponse")>  _
        Function SolicitPANDetailsFetchALLKRAAsync(ByVal request As CCMService.CVLKRAliveService.SolicitPANDetailsFetchALLKRARequest) As System.Threading.Tasks.Task(Of CCMService.CVLKRAliveService.SolicitPANDetailsFetchALLKRAResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/InsertUpdateKYCRecord", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/InsertUpdateKYCRecordResponse")>  _
        Function InsertUpdateKYCRecord(ByVal request As CCMService.CVLKRAliveService.InsertUpdateKYCRecordRequest) As CCMService.CVLKRAliveService.InsertUpdateKYCRecordResponse
        
        ''' <summary>
        ''' This is the Task form of InsertUpdateKYCRecord. A caller can await it instead of
        ''' blocking, and the same single remote operation is invoked either way.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/InsertUpdateKYCRecord", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/InsertUpdateKYCRecordResponse")>  _
        Function InsertUpdateKYCRecordAsync(ByVal request As CCMService.CVLKRAliveService.InsertUpdateKYCRecordRequest) As System.Threading.Tasks.Task(Of CCMService.CVLKRAliveService.InsertUpdateKYCRecordResponse)
    End Interface
End Namespace

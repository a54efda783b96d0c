' Declares a WCF client contract with the same four operations and the same blocking/Task pairing
' as the CVLKRAliveService contract. It differs only in its namespace, its ConfigurationName and
' the base of its action strings. Each method sends one request object and receives one response
' object, both typed in the CVLKRAuatService namespace, so these types are not interchangeable
' with the live ones. A client picks between the two services by which interface, and thus which
' configured endpoint, it is built on.
Option Strict On
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports System.ServiceModel

Namespace CVLKRAuatService
    
    ''' <summary>
    ''' The Namespace here is the XML namespace of the messages and must match the remote service.
    ''' ConfigurationName ties this interface to its own endpoint entry in configuration, separate
    ''' from the CVLKRAliveService entry.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="https://krapancheck.cvlindia.com", ConfigurationName:="CVLKRAuatService.ICVLPanInquiry")>  _
    Public Interface ICVLPanInquiry
        
        ''' <summary>
        ''' Each Action is the service namespace followed by the interface name and the operation
        ''' name. The ReplyAction adds "Response" to the end of that value.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://krapancheck.cvlindia.com/ICVLPanInquiry/GetPassword", ReplyAction:="https://krapancheck.cvlindia.com/ICVLPanInquiry/GetPasswordResponse")>  _
        Function GetPassword(ByVal request As CCMService.CVLKRAuatService.GetPasswordRequest) As CCMService.CVLKRAuatService.GetPasswordResponse
        
        ''' <summary>
        ''' This awaitable counterpart of GetPassword carries an identical Action and ReplyAction,
        ''' and its name is GetPassword plus "Async". WCF merges the two into one operation;
        ''' breaking either match would leave two operations sharing one action, which fails when
        ''' the contract loads.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://krapancheck.cvlindia.com/ICVLPanInquiry/GetPassword", ReplyAction:="https://krapancheck.cvlindia.com/ICVLPanInquiry/GetPasswordResponse")>  _
        Function GetPasswordAsync(ByVal request As CCMService.CVLKRAuatService.GetPasswordRequest) As System.Threading.Tasks.Task(Of CCMService.CVLKRAuatService.GetPasswordResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="https://krapancheck.cvlindia.com/ICVLPanInquiry/GetPanStatus", ReplyAction:="https://krapancheck.cvlindia.com/ICVLPanInquiry/GetPanStatusResponse")>  _
        Function GetPanStatus(ByVal request As CCMService.CVLKRAuatService.GetPanStatusRequest) As CCMService.CVLKRAuatService.GetPanStatusResponse
        
        ''' <summary>
        ''' This is the Task form of GetPanStatus. Change its attributes only together with the
        ''' blocking method's.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://krapancheck.cvlindia.com/ICVLPanInquiry/GetPanStatus", ReplyAction:="https://krapancheck.cvlindia.com/ICVLPanInquiry/GetPanStatusResponse")>  _
        Function GetPanStatusAsync(ByVal request As CCMService.CVLKRAuatService.GetPanStatusRequest) As System.Threading.Tasks.Task(Of CCMService.CVLKRAuatService.GetPanStatusResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="https://krapancheck.cvlindia.com/ICVLPanInquiry/SolicitPANDetailsFetchALLKRA", ReplyAction:="https://krapancheck.cvlindia.com/ICVLPanInquiry/SolicitPANDetailsFetchALLKRAResponse")>  _
        Function SolicitPANDetailsFetchALLKRA(ByVal request As CCMService.CVLKRAuatService.SolicitPANDetailsFetchALLKRARequest) As CCMService.CVLKRAuatService.SolicitPANDetailsFetchALLKRAResponse
        
        ''' <summary>
        ''' This is the Task form of SolicitPANDetailsFetchALLKRA. It is bound to the blocking
        ''' method by the matching action and the Async suffix.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://krapancheck.cvlindia.com/ICVLPanInquiry/SolicitPANDetailsFetchALLKRA", ReplyAction:="https://krapancheck.cvlindia.com/ICVLPanInquiry/SolicitPANDetailsFetchALLKRAResponse")>  _
        Function SolicitPANDetailsFetchALLKRAAsync(ByVal request As CCMService.CVLKRAuatService.SolicitPANDetailsFetchALLKRARequest) As System.Threading.Tasks.Task(Of CCMService.CVLKRAuatService.SolicitPANDetailsFetchALLKRAResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="https://krapancheck.cvlindia.com/ICVLPanInquiry/InsertUpdateKYCRecord", ReplyAction:="https://krapancheck.cvlindia.com/ICVLPanInquiry/InsertUpdateKYCRecordResponse")>  _
        Function InsertUpdateKYCRecord(ByVal request As CCMService.CVLKRAuatService.InsertUpdateKYCRecordRequest) As CCMService.CVLKRAuatService.InsertUpdateKYCRecordResponse
        
        ''' <summary>
        ''' This is the Task form of InsertUpdateKYCRecord. Either form sends the same message to
        ''' the same remote operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://krapancheck.cvlindia.com/ICVLPanInquiry/InsertUpdateKYCRecord", ReplyAction:="https://krapancheck.cvlindia.com/ICVLPanInquiry/InsertUpdateKYCRecordResponse")>  _
        Function InsertUpdateKYCRecordAsync(ByVal request As CCMService.CVLKRAuatService.InsertUpdateKYCRecordRequest) As System.Threading.Tasks.Task(Of CCMService.CVLKRAuatService.InsertUpdateKYCRecordResponse)
    End Interface
    
End Namespace

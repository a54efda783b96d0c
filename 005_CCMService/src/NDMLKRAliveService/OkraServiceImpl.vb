' Declares a WCF client contract for a SOAP service with five operations, each exposed as a
' blocking method and a Task-returning method. The blocking methods use XmlSerializer and rename
' their return element with MessageParameter, so request and response types are mapped by XML
' serialization rules. Most actions are bare operation names rather than URIs. Every ReplyAction
' is the wildcard, so replies are not matched against a fixed action value.
Option Strict On
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports System.ServiceModel

Namespace NDMLKRAliveService
    
    ''' <summary>
    ''' Namespace sets the XML namespace for all messages of this contract. ConfigurationName is the
    ''' key that the client endpoint in configuration must use to select this interface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://common.nsdl.com", ConfigurationName:="NDMLKRAliveService.OkraServiceImpl")>  _
    Public Interface OkraServiceImpl
        
        ''' <summary>
        ''' XmlSerializerFormat makes this operation use XmlSerializer instead of the
        ''' DataContractSerializer. SupportFaults:=True extends that to SOAP fault details. The
        ''' MessageParameter on the return value names the result element getPanDetailReturn, which
        ''' must match the element the service sends back, or the response cannot be read.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="getPanDetail", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getPanDetail(ByVal request As CCMService.NDMLKRAliveService.getPanDetailRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="getPanDetailReturn")> CCMService.NDMLKRAliveService.getPanDetailResponse
        
        ''' <summary>
        ''' This is the Task form of getPanDetail, merged with it by WCF because the Action is the
        ''' same and the name adds "Async".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="getPanDetail", ReplyAction:="*")>  _
        Function getPanDetailAsync(ByVal request As CCMService.NDMLKRAliveService.getPanDetailRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLKRAliveService.getPanDetailResponse)
        
        ''' <summary>
        ''' ReplyAction "*" accepts any action on the reply. Only the request Action must match the
        ''' service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="getPassword", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getPassword(ByVal request As CCMService.NDMLKRAliveService.getPasswordRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="getPasswordReturn")> CCMService.NDMLKRAliveService.getPasswordResponse
        
        ''' <summary>
        ''' This is the awaitable twin of getPassword. Both forms result in one remote operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="getPassword", ReplyAction:="*")>  _
        Function getPasswordAsync(ByVal request As CCMService.NDMLKRAliveService.getPasswordRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLKRAliveService.getPasswordResponse)
        
        ''' <summary>
        ''' The return element is named processModificationReturn on the wire. Renaming it here
        ''' without a matching change on the service breaks response parsing.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="processModification", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function processModification(ByVal request As CCMService.NDMLKRAliveService.processModificationRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="processModificationReturn")> CCMService.NDMLKRAliveService.processModificationResponse
        
        ''' <summary>
        ''' This is the Task form of processModification, paired by action and name suffix.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="processModification", ReplyAction:="*")>  _
        Function processModificationAsync(ByVal request As CCMService.NDMLKRAliveService.processModificationRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLKRAliveService.processModificationResponse)
        
        ''' <summary>
        ''' This operation follows the same XmlSerializer and result-naming scheme as the other
        ''' blocking operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="processPanFile", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function processPanFile(ByVal request As CCMService.NDMLKRAliveService.processPanFileRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="processPanFileReturn")> CCMService.NDMLKRAliveService.processPanFileResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="processPanFile", ReplyAction:="*")>  _
        Function processPanFileAsync(ByVal request As CCMService.NDMLKRAliveService.processPanFileRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLKRAliveService.processPanFileResponse)
        
        ''' <summary>
        ''' The result element is registrationReturn. The Action value differs from the pattern used
        ''' by the other operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function registration(ByVal request As CCMService.NDMLKRAliveService.registrationRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="registrationReturn")> CCMService.NDMLKRAliveService.registrationResponse
        
        ''' <summary>
        ''' This is the Task form of registration. It must keep the same Action as the blocking
        ''' method to stay one operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function registrationAsync(ByVal request As CCMService.NDMLKRAliveService.registrationRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLKRAliveService.registrationResponse)
    End Interface
    
End Namespace

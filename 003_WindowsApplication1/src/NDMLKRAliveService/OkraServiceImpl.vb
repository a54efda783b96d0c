' Declares the WCF client contract through which the application calls a remote SOAP service
' offering getPanDetail, getPassword, processModification, processPanFile and registration. Each
' operation is offered both as a blocking call and as a Task-returning call. A channel built on
' this interface puts the operation's Action on the outgoing message and serializes the request
' wrapper with XmlSerializer. It then maps the reply into the matching response wrapper. The
' contract keeps no state and requires no call order.
Option Strict On
Option Explicit On


Namespace NDMLKRAliveService
    
    ''' <summary>
    ''' A client endpoint in the application configuration must name this ConfigurationName as its
    ''' contract. Renaming it without editing that entry leaves WCF unable to find an endpoint for
    ''' the interface. The Namespace attribute sets the XML namespace of the messages.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://common.nsdl.com", ConfigurationName:="NDMLKRAliveService.OkraServiceImpl")>  _
    Public Interface OkraServiceImpl
        
        ''' <summary>
        ''' XmlSerializerFormat with SupportFaults sends requests, replies and fault details through
        ''' XmlSerializer instead of DataContractSerializer, so the wrapper types must stay
        ''' XmlSerializer-compatible. ReplyAction "*" accepts a reply whatever its action header
        ''' says.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="getPanDetail", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getPanDetail(ByVal request As WindowsApplication1.NDMLKRAliveService.getPanDetailRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="getPanDetailReturn")> WindowsApplication1.NDMLKRAliveService.getPanDetailResponse
        
        ''' <summary>
        ''' The Async suffix and the shared Action make WCF merge this method with getPanDetail into
        ''' one operation, so callers can await it without any change to the message.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="getPanDetail", ReplyAction:="*")>  _
        Function getPanDetailAsync(ByVal request As WindowsApplication1.NDMLKRAliveService.getPanDetailRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAliveService.getPanDetailResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="getPassword", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getPassword(ByVal request As WindowsApplication1.NDMLKRAliveService.getPasswordRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="getPasswordReturn")> WindowsApplication1.NDMLKRAliveService.getPasswordResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="getPassword", ReplyAction:="*")>  _
        Function getPasswordAsync(ByVal request As WindowsApplication1.NDMLKRAliveService.getPasswordRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAliveService.getPasswordResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="processModification", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function processModification(ByVal request As WindowsApplication1.NDMLKRAliveService.processModificationRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="processModificationReturn")> WindowsApplication1.NDMLKRAliveService.processModificationResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="processModification", ReplyAction:="*")>  _
        Function processModificationAsync(ByVal request As WindowsApplication1.NDMLKRAliveService.processModificationRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAliveService.processModificationResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="processPanFile", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function processPanFile(ByVal request As WindowsApplication1.NDMLKRAliveService.processPanFileRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="processPanFileReturn")> WindowsApplication1.NDMLKRAliveService.processPanFileResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="processPanFile", ReplyAction:="*")>  _
        Function processPanFileAsync(ByVal request As WindowsApplication1.NDMLKRAliveService.processPanFileRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAliveService.processPanFileResponse)
        
        ''' <summary>
        ''' An empty Action sends registration without an operation name in the action header,
        ''' unlike the other four operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function registration(ByVal request As WindowsApplication1.NDMLKRAliveService.registrationRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="registrationReturn")> WindowsApplication1.NDMLKRAliveService.registrationResponse
        
        ''' <summary>
        ''' This must keep the same Action as registration. If the paired methods disagree, WCF
        ''' rejects the contract when it is loaded.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function registrationAsync(ByVal request As WindowsApplication1.NDMLKRAliveService.registrationRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAliveService.registrationResponse)
        
    End Interface
    
End Namespace

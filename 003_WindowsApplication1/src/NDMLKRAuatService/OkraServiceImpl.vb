' Provides a third WCF client contract, in its own namespace, with operations matching the other
' OkraServiceImpl interfaces in this document. Its request and response wrappers are distinct
' types from those namespaces, so values cannot be passed between the contracts without copying. A
' call sends the request wrapper, serialized by XmlSerializer, under the operation's Action and
' returns the reply wrapped in the matching response type. The synchronous and Task forms of each
' operation produce identical messages.
Option Strict On
Option Explicit On


Namespace NDMLKRAuatService
    
    ''' <summary>
    ''' ConfigurationName ties this interface to an endpoint entry naming
    ''' "NDMLKRAuatService.OkraServiceImpl" as its contract. The Namespace attribute fixes the XML
    ''' namespace that every message element is qualified with.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://common.nsdl.com", ConfigurationName:="NDMLKRAuatService.OkraServiceImpl")>  _
    Public Interface OkraServiceImpl
        
        ''' <summary>
        ''' SupportFaults:=true makes WCF read SOAP fault details with XmlSerializer too, so faults
        ''' declared for this operation deserialize consistently with the response. ReplyAction "*"
        ''' skips checking the reply's action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="getPanDetail", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getPanDetail(ByVal request As WindowsApplication1.NDMLKRAuatService.getPanDetailRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="getPanDetailReturn")> WindowsApplication1.NDMLKRAuatService.getPanDetailResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="getPanDetail", ReplyAction:="*")>  _
        Function getPanDetailAsync(ByVal request As WindowsApplication1.NDMLKRAuatService.getPanDetailRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuatService.getPanDetailResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="getPassword", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getPassword(ByVal request As WindowsApplication1.NDMLKRAuatService.getPasswordRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="getPasswordReturn")> WindowsApplication1.NDMLKRAuatService.getPasswordResponse
        
        ''' <summary>
        ''' getPasswordAsync shares getPassword's Action and so forms one operation with it. A
        ''' caller may await it, and a failed call surfaces as a faulted Task.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="getPassword", ReplyAction:="*")>  _
        Function getPasswordAsync(ByVal request As WindowsApplication1.NDMLKRAuatService.getPasswordRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuatService.getPasswordResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="processModification", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function processModification(ByVal request As WindowsApplication1.NDMLKRAuatService.processModificationRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="processModificationReturn")> WindowsApplication1.NDMLKRAuatService.processModificationResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="processModification", ReplyAction:="*")>  _
        Function processModificationAsync(ByVal request As WindowsApplication1.NDMLKRAuatService.processModificationRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuatService.processModificationResponse)
        
        ''' <summary>
        ''' Renaming the Action of processPanFile or processModification changes the SOAP message
        ''' itself, not just the local method name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="processPanFile", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function processPanFile(ByVal request As WindowsApplication1.NDMLKRAuatService.processPanFileRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="processPanFileReturn")> WindowsApplication1.NDMLKRAuatService.processPanFileResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="processPanFile", ReplyAction:="*")>  _
        Function processPanFileAsync(ByVal request As WindowsApplication1.NDMLKRAuatService.processPanFileRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuatService.processPanFileResponse)
        
        ''' <summary>
        ''' With an empty Action, registration reaches the service without the operation name that
        ''' the other calls carry in their action header.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function registration(ByVal request As WindowsApplication1.NDMLKRAuatService.registrationRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="registrationReturn")> WindowsApplication1.NDMLKRAuatService.registrationResponse
        
        ''' <summary>
        ''' The Action here must stay "" to match registration. Otherwise WCF throws when it builds
        ''' the contract description.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function registrationAsync(ByVal request As WindowsApplication1.NDMLKRAuatService.registrationRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuatService.registrationResponse)
        
    End Interface
    
End Namespace

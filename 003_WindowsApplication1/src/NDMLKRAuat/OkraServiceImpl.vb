' Defines a second WCF client contract with the same five operations as the other OkraServiceImpl
' interfaces. It is a separate type with its own ConfigurationName, so the application can point
' it at its own endpoint in configuration. Each call becomes a SOAP message whose Action selects
' the remote operation. XmlSerializer writes the request wrapper and reads the reply into the
' response wrapper. The operations share no state, and the interface imposes no order on them.
Option Strict On
Option Explicit On


Namespace NDMLKRAuat
    
    ''' <summary>
    ''' Endpoint configuration finds this contract through the ConfigurationName
    ''' "NDMLKRAuat.OkraServiceImpl". Renaming the interface's ConfigurationName without changing
    ''' that text breaks the endpoint lookup.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://common.nsdl.com", ConfigurationName:="NDMLKRAuat.OkraServiceImpl")>  _
    Public Interface OkraServiceImpl
        
        ''' <summary>
        ''' Because the return is bound to the name getPanDetailReturn and the serializer is
        ''' XmlSerializer, the response wrapper must match the XML element names the service
        ''' returns. A mismatch can leave fields empty instead of raising an error.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="getPanDetail", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getPanDetail(ByVal request As WindowsApplication1.NDMLKRAuat.getPanDetailRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="getPanDetailReturn")> WindowsApplication1.NDMLKRAuat.getPanDetailResponse
        
        ''' <summary>
        ''' WCF pairs this Task version with getPanDetail because both carry Action "getPanDetail".
        ''' Each call awaits the same exchange the synchronous method would perform.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="getPanDetail", ReplyAction:="*")>  _
        Function getPanDetailAsync(ByVal request As WindowsApplication1.NDMLKRAuat.getPanDetailRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuat.getPanDetailResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="getPassword", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getPassword(ByVal request As WindowsApplication1.NDMLKRAuat.getPasswordRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="getPasswordReturn")> WindowsApplication1.NDMLKRAuat.getPasswordResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="getPassword", ReplyAction:="*")>  _
        Function getPasswordAsync(ByVal request As WindowsApplication1.NDMLKRAuat.getPasswordRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuat.getPasswordResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="processModification", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function processModification(ByVal request As WindowsApplication1.NDMLKRAuat.processModificationRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="processModificationReturn")> WindowsApplication1.NDMLKRAuat.processModificationResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="processModification", ReplyAction:="*")>  _
        Function processModificationAsync(ByVal request As WindowsApplication1.NDMLKRAuat.processModificationRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuat.processModificationResponse)
        
        ''' <summary>
        ''' processPanFile and processModification differ from getPanDetail only in their Action and
        ''' wrapper types. The Action text has to equal the operation name the service expects.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="processPanFile", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function processPanFile(ByVal request As WindowsApplication1.NDMLKRAuat.processPanFileRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="processPanFileReturn")> WindowsApplication1.NDMLKRAuat.processPanFileResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="processPanFile", ReplyAction:="*")>  _
        Function processPanFileAsync(ByVal request As WindowsApplication1.NDMLKRAuat.processPanFileRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuat.processPanFileResponse)
        
        ''' <summary>
        ''' Action "" makes registration the only operation here that is sent with an empty action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function registration(ByVal request As WindowsApplication1.NDMLKRAuat.registrationRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="registrationReturn")> WindowsApplication1.NDMLKRAuat.registrationResponse
        
        ''' <summary>
        ''' This method stays paired with registration only while both declare Action "". WCF
        ''' refuses to load a contract whose paired methods have different actions.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function registrationAsync(ByVal request As WindowsApplication1.NDMLKRAuat.registrationRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.NDMLKRAuat.registrationResponse)
        
    End Interface
    
End Namespace

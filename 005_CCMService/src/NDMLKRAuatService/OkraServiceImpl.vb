' Only System.ServiceModel is imported because every type reference below is written with its full
' namespace.
Imports System.ServiceModel

Namespace NDMLKRAuatService
    
    ''' <summary>
    ''' Declares a WCF client contract with the same five operations, serializer settings and
    ''' wildcard replies as the NDMLKRAliveService contract. Its request and response types come
    ''' from the NDMLKRAuatService namespace. The XML namespace is shared with the live contract,
    ''' and only the ConfigurationName separates the two. The client therefore picks its endpoint by
    ''' the interface it is built on, not by message content.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://common.nsdl.com", ConfigurationName:="NDMLKRAuatService.OkraServiceImpl")>  _
    Public Interface OkraServiceImpl
        
        ''' <summary>
        ''' XmlSerializer handles this operation's messages and fault details. The MessageParameter
        ''' sets the result element name to getPanDetailReturn, which must agree with what the
        ''' service returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="getPanDetail", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getPanDetail(ByVal request As CCMService.NDMLKRAuatService.getPanDetailRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="getPanDetailReturn")> CCMService.NDMLKRAuatService.getPanDetailResponse
        
        ''' <summary>
        ''' This is the Task form of getPanDetail. WCF merges it with the blocking method because
        ''' the Action matches and the name adds "Async".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="getPanDetail", ReplyAction:="*")>  _
        Function getPanDetailAsync(ByVal request As CCMService.NDMLKRAuatService.getPanDetailRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLKRAuatService.getPanDetailResponse)
        
        ''' <summary>
        ''' With ReplyAction "*", the reply's action header is not compared to any fixed value.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="getPassword", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getPassword(ByVal request As CCMService.NDMLKRAuatService.getPasswordRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="getPasswordReturn")> CCMService.NDMLKRAuatService.getPasswordResponse
        
        ''' <summary>
        ''' This awaitable twin of getPassword maps to the same remote operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="getPassword", ReplyAction:="*")>  _
        Function getPasswordAsync(ByVal request As CCMService.NDMLKRAuatService.getPasswordRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLKRAuatService.getPasswordResponse)
        
        ''' <summary>
        ''' The processModificationReturn element name is part of the wire format. Keep it aligned
        ''' with the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="processModification", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function processModification(ByVal request As CCMService.NDMLKRAuatService.processModificationRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="processModificationReturn")> CCMService.NDMLKRAuatService.processModificationResponse
        
        ''' <summary>
        ''' This is the Task form of processModification, paired by action and name suffix.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="processModification", ReplyAction:="*")>  _
        Function processModificationAsync(ByVal request As CCMService.NDMLKRAuatService.processModificationRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLKRAuatService.processModificationResponse)
        
        ''' <summary>
        ''' This operation uses the same XmlSerializer and named-result scheme as the other blocking
        ''' operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="processPanFile", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function processPanFile(ByVal request As CCMService.NDMLKRAuatService.processPanFileRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="processPanFileReturn")> CCMService.NDMLKRAuatService.processPanFileResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="processPanFile", ReplyAction:="*")>  _
        Function processPanFileAsync(ByVal request As CCMService.NDMLKRAuatService.processPanFileRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLKRAuatService.processPanFileResponse)
        
        ''' <summary>
        ''' The result element is named registrationReturn. Its Action differs from the
        ''' operation-name pattern used by the other operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function registration(ByVal request As CCMService.NDMLKRAuatService.registrationRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="registrationReturn")> CCMService.NDMLKRAuatService.registrationResponse
        
        ''' <summary>
        ''' This is the Task form of registration. Its Action must stay identical to the blocking
        ''' method's.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function registrationAsync(ByVal request As CCMService.NDMLKRAuatService.registrationRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLKRAuatService.registrationResponse)
    End Interface
    
End Namespace

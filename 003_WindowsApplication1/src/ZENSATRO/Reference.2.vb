' Declares two WCF client contracts that live in separate VB namespaces. OkraServiceImpl has five
' operations and ICVLPanInquiry has four. Each operation takes a single request message object and
' returns a single response message object. Each operation appears twice, once blocking and once
' returning a Task of the same response type, and both share one Action so WCF treats the pair as
' one operation. OkraServiceImpl's blocking methods carry XmlSerializerFormat, while
' ICVLPanInquiry declares no serializer attribute and gets the WCF default.
Option Strict On
Option Explicit On


Namespace ZENSATRO
    
    ''' <summary>
    ''' The Namespace set here is the XML namespace of the contract's messages. ConfigurationName is
    ''' the name a configuration endpoint must give as its contract to bind to this interface.
    ''' Neither follows the VB interface name, so renaming the interface changes neither.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://common.nsdl.com", ConfigurationName:="OkraServiceImpl")>  _
    Public Interface OkraServiceImpl
        
        ''' <summary>
        ''' XmlSerializerFormat makes XmlSerializer write the request and response classes, so their
        ''' public members and Xml attributes decide the wire shape. A ReplyAction of * means WCF
        ''' adds no named action to the reply. MessageParameter gives the returned value the name
        ''' getPanDetailReturn instead of one derived from the method.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.OperationContractAttribute(Action:="getPanDetail", ReplyAction:="*")>  _
        Function getPanDetail(ByVal request As getPanDetailRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="getPanDetailReturn")> getPanDetailResponse
        
        ''' <summary>
        ''' The Task twin repeats the Action and ReplyAction of getPanDetail so WCF merges the two.
        ''' If one string is changed without the other, they no longer describe the same operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="getPanDetail", ReplyAction:="*")>  _
        Function getPanDetailAsync(ByVal request As getPanDetailRequest) As System.Threading.Tasks.Task(Of getPanDetailResponse)
        
        ''' <summary>
        ''' getPassword here and GetPassword in ICVLPanInquiry belong to different contracts with
        ''' different Actions and request types, so neither can be called through the other's
        ''' interface.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.OperationContractAttribute(Action:="getPassword", ReplyAction:="*")>  _
        Function getPassword(ByVal request As getPasswordRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="getPasswordReturn")> getPasswordResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="getPassword", ReplyAction:="*")>  _
        Function getPasswordAsync(ByVal request As getPasswordRequest) As System.Threading.Tasks.Task(Of getPasswordResponse)
        
        <System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.OperationContractAttribute(Action:="processModification", ReplyAction:="*")>  _
        Function processModification(ByVal request As processModificationRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="processModificationReturn")> processModificationResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="processModification", ReplyAction:="*")>  _
        Function processModificationAsync(ByVal request As processModificationRequest) As System.Threading.Tasks.Task(Of processModificationResponse)
        
        ''' <summary>
        ''' processModification and processPanFile follow the same pattern: a bare Action name,
        ''' reply action *, and a request object that holds the inputs. New inputs therefore go into
        ''' the request class rather than into this signature.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.OperationContractAttribute(Action:="processPanFile", ReplyAction:="*")>  _
        Function processPanFile(ByVal request As processPanFileRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="processPanFileReturn")> processPanFileResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="processPanFile", ReplyAction:="*")>  _
        Function processPanFileAsync(ByVal request As processPanFileRequest) As System.Threading.Tasks.Task(Of processPanFileResponse)
        
        <System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function registration(ByVal request As registrationRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="registrationReturn")> registrationResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function registrationAsync(ByVal request As registrationRequest) As System.Threading.Tasks.Task(Of registrationResponse)
        
    End Interface
    
End Namespace

Namespace ldccmkracvl
    
    ''' <summary>
    ''' Action and ReplyAction are spelled out in full, so renaming a VB method leaves the wire
    ''' names unchanged. A server-side rename needs both strings edited here. Each reply action is
    ''' the request action with Response appended, for example GetPassword becomes
    ''' GetPasswordResponse. The fully qualified type names keep these types apart from
    ''' ZENSATRO.getPasswordRequest and getPasswordResponse, which differ only in letter case, and
    ''' VB names ignore case.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="https://pancheck.www.kracvl.com", ConfigurationName:="ICVLPanInquiry")>  _
    Public Interface ICVLPanInquiry
        
        ''' <summary>
        ''' With no XmlSerializerFormat here, these request and response types go through the WCF
        ''' default serializer, unlike the ZENSATRO types above, and that serializer's shape rules
        ''' apply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPassword", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPasswordResponse")>  _
        Function GetPassword(ByVal request As WindowsApplication1.ldccmkracvl.GetPasswordRequest) As WindowsApplication1.ldccmkracvl.GetPasswordResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPassword", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPasswordResponse")>  _
        Function GetPasswordAsync(ByVal request As WindowsApplication1.ldccmkracvl.GetPasswordRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.ldccmkracvl.GetPasswordResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPanStatus", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPanStatusResponse")>  _
        Function GetPanStatus(ByVal request As WindowsApplication1.ldccmkracvl.GetPanStatusRequest) As WindowsApplication1.ldccmkracvl.GetPanStatusResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPanStatus", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPanStatusResponse")>  _
        Function GetPanStatusAsync(ByVal request As WindowsApplication1.ldccmkracvl.GetPanStatusRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.ldccmkracvl.GetPanStatusResponse)
        
        ''' <summary>
        ''' Like the two operations before them, SolicitPANDetailsFetchALLKRA and
        ''' InsertUpdateKYCRecord take all input through one request object. Callers fill that
        ''' object and read results only from the returned response.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/SolicitPANDetailsFetchALLKRA", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/SolicitPANDetailsFetchALLKRAResponse")>  _
        Function SolicitPANDetailsFetchALLKRA(ByVal request As WindowsApplication1.ldccmkracvl.SolicitPANDetailsFetchALLKRARequest) As WindowsApplication1.ldccmkracvl.SolicitPANDetailsFetchALLKRAResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/SolicitPANDetailsFetchALLKRA", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/SolicitPANDetailsFetchALLKRAResponse")>  _
        Function SolicitPANDetailsFetchALLKRAAsync(ByVal request As WindowsApplication1.ldccmkracvl.SolicitPANDetailsFetchALLKRARequest) As System.Threading.Tasks.Task(Of WindowsApplication1.ldccmkracvl.SolicitPANDetailsFetchALLKRAResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/InsertUpdateKYCRecord", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/InsertUpdateKYCRecordResponse")>  _
        Function InsertUpdateKYCRecord(ByVal request As WindowsApplication1.ldccmkracvl.InsertUpdateKYCRecordRequest) As WindowsApplication1.ldccmkracvl.InsertUpdateKYCRecordResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/InsertUpdateKYCRecord", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/InsertUpdateKYCRecordResponse")>  _
        Function InsertUpdateKYCRecordAsync(ByVal request As WindowsApplication1.ldccmkracvl.InsertUpdateKYCRecordRequest) As System.Threading.Tasks.Task(Of WindowsApplication1.ldccmkracvl.InsertUpdateKYCRecordResponse)
        
    End Interface
    
End Namespace

' Declares the WCF service contract that a client uses to call a remote inquiry service. It has
' four operations, and each comes as a blocking call and as a Task-returning call. Every method
' takes one CVLKRAWebApi argument and gives back the reply body as a raw XmlNode, so callers must
' read the returned XML themselves. The interface holds no state: a channel or client built over
' it serializes the argument and tags each message with the Action strings in its attributes.
' Option Strict Off lets calling code use late binding and implicit narrowing conversions on the
' returned nodes.
Option Strict Off
Option Explicit On


Namespace CVLKRAliveService
    
    ''' <summary>
    ''' ConfigurationName is the string that an endpoint's contract setting in the application
    ''' config must match. If the interface is renamed or moved and this value is left unchanged, or
    ''' the reverse, no configured endpoint will be found for the contract.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="https://pancheck.www.kracvl.com", ConfigurationName:="CVLKRAliveService.ICVLPanInquiry")>  _
    Public Interface ICVLPanInquiry
        
        ''' <summary>
        ''' SupportFaults:=true makes the XmlSerializer read and write SOAP faults for this
        ''' operation as well as its body, so a fault detail is deserialized the same way as a
        ''' normal reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPassword", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPasswordResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetPassword(ByVal webApi As CVLKRAWebApi) As System.Xml.XmlNode
        
        ''' <summary>
        ''' This method uses the same Action and ReplyAction as GetPassword, so the runtime treats
        ''' the two as one operation with a blocking form and a task-based form. If either string
        ''' changes, change both, or the pairing breaks.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPassword", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPasswordResponse")>  _
        Function GetPasswordAsync(ByVal webApi As CVLKRAWebApi) As System.Threading.Tasks.Task(Of System.Xml.XmlNode)
        
        ''' <summary>
        ''' The status reply arrives as an XmlNode with no typed wrapper, so the meaning of its
        ''' elements depends on the caller's parsing.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPanStatus", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPanStatusResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetPanStatus(ByVal webApi As CVLKRAWebApi) As System.Xml.XmlNode
        
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPanStatus", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/GetPanStatusResponse")>  _
        Function GetPanStatusAsync(ByVal webApi As CVLKRAWebApi) As System.Threading.Tasks.Task(Of System.Xml.XmlNode)
        
        ''' <summary>
        ''' The Action is written as two literals joined with &amp;, which gives a single string
        ''' ending in SolicitPANDetailsFetchALLKRA. The split only keeps the line short, and the
        ''' reply action is written out whole.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/SolicitPANDetailsFetchALLKR" &
            "A", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/SolicitPANDetailsFetchALLKRAResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function SolicitPANDetailsFetchALLKRA(ByVal webApi As CVLKRAWebApi) As System.Xml.XmlNode
        
        ''' <summary>
        ''' This method repeats the joined Action of the blocking method above. Both literals must
        ''' stay the same so the task form maps onto the same operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/SolicitPANDetailsFetchALLKR" &
            "A", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/SolicitPANDetailsFetchALLKRAResponse")>  _
        Function SolicitPANDetailsFetchALLKRAAsync(ByVal webApi As CVLKRAWebApi) As System.Threading.Tasks.Task(Of System.Xml.XmlNode)
        
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/InsertUpdateKYCRecord", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/InsertUpdateKYCRecordResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function InsertUpdateKYCRecord(ByVal webApi As CVLKRAWebApi) As System.Xml.XmlNode
        
        ''' <summary>
        ''' This is the task form of InsertUpdateKYCRecord and shares its action strings. Unlike the
        ''' blocking form, it has no XmlSerializerFormat attribute of its own.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://pancheck.www.kracvl.com/ICVLPanInquiry/InsertUpdateKYCRecord", ReplyAction:="https://pancheck.www.kracvl.com/ICVLPanInquiry/InsertUpdateKYCRecordResponse")>  _
        Function InsertUpdateKYCRecordAsync(ByVal webApi As CVLKRAWebApi) As System.Threading.Tasks.Task(Of System.Xml.XmlNode)
    End Interface
    
End Namespace

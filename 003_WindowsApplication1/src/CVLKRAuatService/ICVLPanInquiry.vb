' Declares a contract with the same four operations and signatures as
' CVLKRAliveService.ICVLPanInquiry. Its contract namespace is different, and every Action and
' ReplyAction string is built on that namespace, so one contract's messages do not match the
' other's actions. Each operation takes one CVLKRAWebApi and returns the reply as an XmlNode, in a
' blocking form and a Task form. No state is kept here, and callers parse the returned XML
' themselves.
Option Strict Off
Option Explicit On

Namespace CVLKRAuatService
    
    ''' <summary>
    ''' The ConfigurationName value includes the CVLKRAuatService namespace. An endpoint in config
    ''' must name this exact string to bind to this interface rather than to the other
    ''' ICVLPanInquiry.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="https://krapancheck.cvlindia.com", ConfigurationName:="CVLKRAuatService.ICVLPanInquiry")>  _
    Public Interface ICVLPanInquiry
        
        ''' <summary>
        ''' SupportFaults:=true sends fault details through the XmlSerializer too, so faults and
        ''' normal replies are read in the same format.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://krapancheck.cvlindia.com/ICVLPanInquiry/GetPassword", ReplyAction:="https://krapancheck.cvlindia.com/ICVLPanInquiry/GetPasswordResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetPassword(ByVal webApi As CVLKRAWebApi) As System.Xml.XmlNode
        
        ''' <summary>
        ''' The Action and ReplyAction copy those of GetPassword so the Task version is treated as
        ''' the same operation. The two must be edited together.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://krapancheck.cvlindia.com/ICVLPanInquiry/GetPassword", ReplyAction:="https://krapancheck.cvlindia.com/ICVLPanInquiry/GetPasswordResponse")>  _
        Function GetPasswordAsync(ByVal webApi As CVLKRAWebApi) As System.Threading.Tasks.Task(Of System.Xml.XmlNode)
        
        ''' <summary>
        ''' The reply comes back as an untyped XmlNode, and the caller interprets the status
        ''' elements it contains.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://krapancheck.cvlindia.com/ICVLPanInquiry/GetPanStatus", ReplyAction:="https://krapancheck.cvlindia.com/ICVLPanInquiry/GetPanStatusResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetPanStatus(ByVal webApi As CVLKRAWebApi) As System.Xml.XmlNode
        
        <System.ServiceModel.OperationContractAttribute(Action:="https://krapancheck.cvlindia.com/ICVLPanInquiry/GetPanStatus", ReplyAction:="https://krapancheck.cvlindia.com/ICVLPanInquiry/GetPanStatusResponse")>  _
        Function GetPanStatusAsync(ByVal webApi As CVLKRAWebApi) As System.Threading.Tasks.Task(Of System.Xml.XmlNode)
        
        ''' <summary>
        ''' The Action is split between two literals at a different point than in the other
        ''' contract. The &amp; join still gives one string ending in SolicitPANDetailsFetchALLKRA,
        ''' matching the method name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://krapancheck.cvlindia.com/ICVLPanInquiry/SolicitPANDetailsFetchALL" &
            "KRA", ReplyAction:="https://krapancheck.cvlindia.com/ICVLPanInquiry/SolicitPANDetailsFetchALLKRAResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function SolicitPANDetailsFetchALLKRA(ByVal webApi As CVLKRAWebApi) As System.Xml.XmlNode
        
        ''' <summary>
        ''' This method repeats the joined Action of the blocking method, which keeps the Task form
        ''' mapped onto the same operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://krapancheck.cvlindia.com/ICVLPanInquiry/SolicitPANDetailsFetchALL" &
            "KRA", ReplyAction:="https://krapancheck.cvlindia.com/ICVLPanInquiry/SolicitPANDetailsFetchALLKRAResponse")>  _
        Function SolicitPANDetailsFetchALLKRAAsync(ByVal webApi As CVLKRAWebApi) As System.Threading.Tasks.Task(Of System.Xml.XmlNode)
        
        ''' <summary>
        ''' The record call sends the whole CVLKRAWebApi object in one argument and returns the
        ''' reply as XML. Nothing here checks or parses the reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://krapancheck.cvlindia.com/ICVLPanInquiry/InsertUpdateKYCRecord", ReplyAction:="https://krapancheck.cvlindia.com/ICVLPanInquiry/InsertUpdateKYCRecordResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function InsertUpdateKYCRecord(ByVal webApi As CVLKRAWebApi) As System.Xml.XmlNode
        
        <System.ServiceModel.OperationContractAttribute(Action:="https://krapancheck.cvlindia.com/ICVLPanInquiry/InsertUpdateKYCRecord", ReplyAction:="https://krapancheck.cvlindia.com/ICVLPanInquiry/InsertUpdateKYCRecordResponse")>  _
        Function InsertUpdateKYCRecordAsync(ByVal webApi As CVLKRAWebApi) As System.Threading.Tasks.Task(Of System.Xml.XmlNode)
    End Interface
    
End Namespace

' Declares a WCF client contract for a SOAP PAN service with seven operations, each offered as a
' blocking method and as a Task-returning method. Every request Action is the service namespace,
' the interface name, the operation name and the suffix "Request". The ReplyAction is the same
' with "Response" instead. Several of these strings are split into two literals joined with &, and
' the joined value is what goes on the wire. Each method sends one request object and receives one
' response object from the NDMLPANliveService namespace.
Option Strict On
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports System.ServiceModel

Namespace NDMLPANliveService

    ''' <summary>
    ''' Namespace fixes the XML namespace of every message. ConfigurationName is the contract name
    ''' the client endpoint in configuration must name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://service.webservice.pan.kra.ndml.com/", ConfigurationName:="NDMLPANliveService.PANServiceImpl")>
    Public Interface PANServiceImpl

        ''' <summary>
        ''' The Action is two literals concatenated at compile time. "…panInquiryDetailsReques"
        ''' followed by "t" gives "…panInquiryDetailsRequest". An edit must keep the halves adjacent
        ''' with no added space or line break inside the quotes, or the action stops matching the
        ''' service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panInquiryDetailsReques" &
            "t", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panInquiryDetailsResponse")>
        Function panInquiryDetails(ByVal request As CCMService.NDMLPANliveService.panInquiryDetailsRequest) As CCMService.NDMLPANliveService.panInquiryDetailsResponse

        ''' <summary>
        ''' This is the Task form of panInquiryDetails. It repeats the same split Action, so the two
        ''' must be edited together to remain one operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panInquiryDetailsReques" &
            "t", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panInquiryDetailsResponse")>
        Function panInquiryDetailsAsync(ByVal request As CCMService.NDMLPANliveService.panInquiryDetailsRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANliveService.panInquiryDetailsResponse)

        ''' <summary>
        ''' The split falls the same way here: "…panDownloadDetailsReques" and "t" join to
        ''' "…panDownloadDetailsRequest".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panDownloadDetailsReques" &
            "t", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panDownloadDetailsResponse")>
        Function panDownloadDetails(ByVal request As CCMService.NDMLPANliveService.panDownloadDetailsRequest) As CCMService.NDMLPANliveService.panDownloadDetailsResponse

        ''' <summary>
        ''' This awaitable twin of panDownloadDetails relies on the identical joined Action and the
        ''' "Async" name suffix.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panDownloadDetailsReques" &
            "t", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panDownloadDetailsResponse")>
        Function panDownloadDetailsAsync(ByVal request As CCMService.NDMLPANliveService.panDownloadDetailsRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANliveService.panDownloadDetailsResponse)

        ''' <summary>
        ''' The break is inside the word "Complete": "…panDownloadDetailsComple" followed by
        ''' "teRequest" yields "…panDownloadDetailsCompleteRequest".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panDownloadDetailsComple" &
            "teRequest", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panDownloadDetailsCompleteResponse")>
        Function panDownloadDetailsComplete(ByVal request As CCMService.NDMLPANliveService.panDownloadDetailsCompleteRequest) As CCMService.NDMLPANliveService.panDownloadDetailsCompleteResponse

        ''' <summary>
        ''' This is the Task form of panDownloadDetailsComplete, with the same two-part Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panDownloadDetailsComple" &
            "teRequest", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panDownloadDetailsCompleteResponse")>
        Function panDownloadDetailsCompleteAsync(ByVal request As CCMService.NDMLPANliveService.panDownloadDetailsCompleteRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANliveService.panDownloadDetailsCompleteResponse)

        ''' <summary>
        ''' This Action fits on one line, so no concatenation is involved. It still follows the
        ''' operation-name-plus-"Request" pattern.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/getPasscodeRequest", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/getPasscodeResponse")>
        Function getPasscode(ByVal request As CCMService.NDMLPANliveService.getPasscodeRequest) As CCMService.NDMLPANliveService.getPasscodeResponse

        ''' <summary>
        ''' This is the awaitable twin of getPasscode. WCF merges the pair because action and suffix
        ''' match.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/getPasscodeRequest", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/getPasscodeResponse")>
        Function getPasscodeAsync(ByVal request As CCMService.NDMLPANliveService.getPasscodeRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANliveService.getPasscodeResponse)

        ''' <summary>
        ''' "…processModificationRequ" and "est" join to "…processModificationRequest". Keep both
        ''' pieces intact.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/processModificationRequ" &
            "est", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/processModificationResponse")>
        Function processModification(ByVal request As CCMService.NDMLPANliveService.processModificationRequest) As CCMService.NDMLPANliveService.processModificationResponse

        ''' <summary>
        ''' This is the Task form of processModification, using the same concatenated Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/processModificationRequ" &
            "est", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/processModificationResponse")>
        Function processModificationAsync(ByVal request As CCMService.NDMLPANliveService.processModificationRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANliveService.processModificationResponse)

        ''' <summary>
        ''' Here the split falls between words: "…processModificationTest" plus "Request" gives
        ''' "…processModificationTestRequest".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/processModificationTest" &
            "Request", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/processModificationTestResponse")>
        Function processModificationTest(ByVal request As CCMService.NDMLPANliveService.processModificationTestRequest) As CCMService.NDMLPANliveService.processModificationTestResponse

        ''' <summary>
        ''' This is the Task form of processModificationTest. Change it only together with the
        ''' blocking method.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/processModificationTest" &
            "Request", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/processModificationTestResponse")>
        Function processModificationTestAsync(ByVal request As CCMService.NDMLPANliveService.processModificationTestRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANliveService.processModificationTestResponse)

        ''' <summary>
        ''' Single-literal Action following the same Request and Response naming pattern as the
        ''' others.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/getPasscodeTestRequest", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/getPasscodeTestResponse")>
        Function getPasscodeTest(ByVal request As CCMService.NDMLPANliveService.getPasscodeTestRequest) As CCMService.NDMLPANliveService.getPasscodeTestResponse

        ''' <summary>
        ''' This is the Task form of getPasscodeTest. Its matching Action and "Async" name keep it
        ''' as one operation with the blocking method.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/getPasscodeTestRequest", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/getPasscodeTestResponse")>
        Function getPasscodeTestAsync(ByVal request As CCMService.NDMLPANliveService.getPasscodeTestRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANliveService.getPasscodeTestResponse)
    End Interface

End Namespace

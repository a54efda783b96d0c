Namespace NDMLPANuatService

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://service.webservice.pan.kra.ndml.com/", ConfigurationName:="NDMLPANuatService.PANServiceImpl")>
    Public Interface PANServiceImpl

        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panInquiryDetailsReques" &
            "t", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panInquiryDetailsResponse")>
        Function panInquiryDetails(ByVal request As CCMService.NDMLPANuatService.panInquiryDetailsRequest) As CCMService.NDMLPANuatService.panInquiryDetailsResponse

        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panInquiryDetailsReques" &
            "t", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panInquiryDetailsResponse")>
        Function panInquiryDetailsAsync(ByVal request As CCMService.NDMLPANuatService.panInquiryDetailsRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.panInquiryDetailsResponse)

        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panDownloadDetailsReques" &
            "t", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panDownloadDetailsResponse")>
        Function panDownloadDetails(ByVal request As CCMService.NDMLPANuatService.panDownloadDetailsRequest) As CCMService.NDMLPANuatService.panDownloadDetailsResponse

        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panDownloadDetailsReques" &
            "t", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panDownloadDetailsResponse")>
        Function panDownloadDetailsAsync(ByVal request As CCMService.NDMLPANuatService.panDownloadDetailsRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.panDownloadDetailsResponse)

        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panDownloadDetailsComple" &
            "teRequest", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panDownloadDetailsCompleteResponse")>
        Function panDownloadDetailsComplete(ByVal request As CCMService.NDMLPANuatService.panDownloadDetailsCompleteRequest) As CCMService.NDMLPANuatService.panDownloadDetailsCompleteResponse

        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panDownloadDetailsComple" &
            "teRequest", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/panDownloadDetailsCompleteResponse")>
        Function panDownloadDetailsCompleteAsync(ByVal request As CCMService.NDMLPANuatService.panDownloadDetailsCompleteRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.panDownloadDetailsCompleteResponse)

        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/getPasscodeRequest", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/getPasscodeResponse")>
        Function getPasscode(ByVal request As CCMService.NDMLPANuatService.getPasscodeRequest) As CCMService.NDMLPANuatService.getPasscodeResponse

        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/getPasscodeRequest", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/getPasscodeResponse")>
        Function getPasscodeAsync(ByVal request As CCMService.NDMLPANuatService.getPasscodeRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.getPasscodeResponse)

        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/processModificationRequ" &
            "est", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/processModificationResponse")>
        Function processModification(ByVal request As CCMService.NDMLPANuatService.processModificationRequest) As CCMService.NDMLPANuatService.processModificationResponse

        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/processModificationRequ" &
            "est", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/processModificationResponse")>
        Function processModificationAsync(ByVal request As CCMService.NDMLPANuatService.processModificationRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.processModificationResponse)

        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/processModificationTest" &
            "Request", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/processModificationTestResponse")>
        Function processModificationTest(ByVal request As CCMService.NDMLPANuatService.processModificationTestRequest) As CCMService.NDMLPANuatService.processModificationTestResponse

        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/processModificationTest" &
            "Request", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/processModificationTestResponse")>
        Function processModificationTestAsync(ByVal request As CCMService.NDMLPANuatService.processModificationTestRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.processModificationTestResponse)

        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/getPasscodeTestRequest", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/getPasscodeTestResponse")>
        Function getPasscodeTest(ByVal request As CCMService.NDMLPANuatService.getPasscodeTestRequest) As CCMService.NDMLPANuatService.getPasscodeTestResponse

        <System.ServiceModel.OperationContractAttribute(Action:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/getPasscodeTestRequest", ReplyAction:="http://service.webservice.pan.kra.ndml.com/PANServiceImpl/getPasscodeTestResponse")>
        Function getPasscodeTestAsync(ByVal request As CCMService.NDMLPANuatService.getPasscodeTestRequest) As System.Threading.Tasks.Task(Of CCMService.NDMLPANuatService.getPasscodeTestResponse)
    End Interface

End Namespace

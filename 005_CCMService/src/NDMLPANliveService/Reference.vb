Namespace NDMLPANliveService
    ' The live service takes and returns the same messages as the test service (NDMLPANuatService).
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class panInquiryDetailsRequest
        Inherits CCMService.NDMLPANuatService.panInquiryDetailsRequest
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class panInquiryDetailsResponse
        Inherits CCMService.NDMLPANuatService.panInquiryDetailsResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class panDownloadDetailsRequest
        Inherits CCMService.NDMLPANuatService.panDownloadDetailsRequest
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class panDownloadDetailsResponse
        Inherits CCMService.NDMLPANuatService.panDownloadDetailsResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class panDownloadDetailsCompleteRequest
        Inherits CCMService.NDMLPANuatService.panDownloadDetailsCompleteRequest
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class panDownloadDetailsCompleteResponse
        Inherits CCMService.NDMLPANuatService.panDownloadDetailsCompleteResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class getPasscodeRequest
        Inherits CCMService.NDMLPANuatService.getPasscodeRequest
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class getPasscodeResponse
        Inherits CCMService.NDMLPANuatService.getPasscodeResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class processModificationRequest
        Inherits CCMService.NDMLPANuatService.processModificationRequest
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class processModificationResponse
        Inherits CCMService.NDMLPANuatService.processModificationResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class processModificationTestRequest
        Inherits CCMService.NDMLPANuatService.processModificationTestRequest
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class processModificationTestResponse
        Inherits CCMService.NDMLPANuatService.processModificationTestResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class getPasscodeTestRequest
        Inherits CCMService.NDMLPANuatService.getPasscodeTestRequest
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Public Class getPasscodeTestResponse
        Inherits CCMService.NDMLPANuatService.getPasscodeTestResponse
    End Class
End Namespace

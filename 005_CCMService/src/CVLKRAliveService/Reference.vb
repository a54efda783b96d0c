Namespace CVLKRAliveService
    ' Messages of ICVLPanInquiry. Nothing in the service builds or reads them, so they carry no body members.
    <System.ServiceModel.MessageContractAttribute(WrapperName:="GetPassword", WrapperNamespace:="https://pancheck.www.kracvl.com", IsWrapped:=true)> _
    Public Class GetPasswordRequest
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="GetPasswordResponse", WrapperNamespace:="https://pancheck.www.kracvl.com", IsWrapped:=true)> _
    Public Class GetPasswordResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="GetPanStatus", WrapperNamespace:="https://pancheck.www.kracvl.com", IsWrapped:=true)> _
    Public Class GetPanStatusRequest
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="GetPanStatusResponse", WrapperNamespace:="https://pancheck.www.kracvl.com", IsWrapped:=true)> _
    Public Class GetPanStatusResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="SolicitPANDetailsFetchALLKRA", WrapperNamespace:="https://pancheck.www.kracvl.com", IsWrapped:=true)> _
    Public Class SolicitPANDetailsFetchALLKRARequest
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="SolicitPANDetailsFetchALLKRAResponse", WrapperNamespace:="https://pancheck.www.kracvl.com", IsWrapped:=true)> _
    Public Class SolicitPANDetailsFetchALLKRAResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="InsertUpdateKYCRecord", WrapperNamespace:="https://pancheck.www.kracvl.com", IsWrapped:=true)> _
    Public Class InsertUpdateKYCRecordRequest
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="InsertUpdateKYCRecordResponse", WrapperNamespace:="https://pancheck.www.kracvl.com", IsWrapped:=true)> _
    Public Class InsertUpdateKYCRecordResponse
    End Class
End Namespace

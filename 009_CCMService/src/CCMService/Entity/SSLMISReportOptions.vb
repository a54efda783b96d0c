Namespace CCMService.Entity
''' <summary>
''' REF_CODEs of the MIS report options the client's SSL MIS report screen lists and matches by text.
''' </summary>
Public NotInheritable Class SSLMISReportOptions
    Private Sub New()
    End Sub

    Public Const ACCOUNTACTIVATION As String = "ACCOUNTACTIVATION"
    Public Const ACCOUNTACTIVATIONFINANCIAL As String = "ACCOUNTACTIVATIONFINANCIAL"
    Public Const SIPDETAILS As String = "SIPDETAILS"
    Public Const OTHERMIS As String = "OTHERMIS"
End Class
End Namespace

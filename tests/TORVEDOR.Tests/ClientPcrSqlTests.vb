Imports Xunit

' SQL that clsClientPCR builds for the PCR audit report (FrmPCRAuditReport).
Public Class ClientPcrSqlTests
    <Fact>
    Public Sub AuditReportIsBuiltWithoutABackOfficeCode()
        Dim pcr As New TORVEDOR.clsClientPCR
        Assert.NotNull(pcr.getpcrauditreportuery(3, "", "N"))
        Assert.NotNull(pcr.getpcrauditreportuery(4, "", "N"))
    End Sub
End Class

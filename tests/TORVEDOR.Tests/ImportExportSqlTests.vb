Imports Xunit

' SQL that clsImportExport builds for the export screens.
Public Class ImportExportSqlTests
    <Fact>
    Public Sub SmsWiseExportJoinsItsOptionAndDateFilters()
        Dim sql As String = New TORVEDOR.clsImportExport().getExportESMSFILE(New TORVEDOR.clsconnection, 1, "SMS WISE", "01-Jan-2024", "31-Jan-2024", "", "N")
        Assert.Contains(" from comm_info where loption=1 and to_date(", sql)
    End Sub

    <Fact>
    Public Sub PoaModificationExportWithoutDatesOrdersAfterASpace()
        Dim sql As String = New TORVEDOR.clsImportExport().getExportnsdlPOAMOD(New TORVEDOR.clsconnection, 1, "N", "Y", "", "", "N")
        Assert.EndsWith("and b.shareholder_code=d.shareholder_code order by b.shareholder_code", sql)
    End Sub

    <Fact>
    Public Sub CkycDocumentCheckDoublesTheQuoteInTheClientCode()
        Dim sql As String = New TORVEDOR.clsImportExport().getkradocexportCKYC(New TORVEDOR.clsconnection, 2, "", "", "O'BRIEN", "", "", "N")
        Assert.Contains("O''BRIEN", sql)
    End Sub
End Class

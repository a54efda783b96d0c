Imports Xunit

' SQL that clsClientReports builds for the client reports.
Public Class ClientReportsSqlTests
    <Fact>
    Public Sub PmlaReportKeepsToTheChosenFirm()
        Dim sql As String = New TORVEDOR.clsClientReports().getpmlareports(New TORVEDOR.clsconnection, "F1", "01-Jan-2026", "31-Jan-2026")
        Assert.Contains("SUBSTR(FIRM.FILENO,1,2) = DECODE('F1', NULL, '00', 'F1'))", sql)
    End Sub

    <Fact>
    Public Sub SpecialBrokerageViewTwoOpensItsInnerSubquery()
        Dim sql As String = New TORVEDOR.clsClientReports().getKsSpecialBrokDetails(New TORVEDOR.clsconnection, 2, "F1", 1, "01/01/2026", "31/01/2026", "", "", "")
        Assert.Contains(" from  (  select maxlot_=", sql)
        Assert.Equal(sql.Split("("c).Length, sql.Split(")"c).Length)
    End Sub

    <Fact>
    Public Sub FatcaDetailsKeepTheClientRange()
        Dim sql As String = New TORVEDOR.clsClientReports().getComRptutiFATCA(New TORVEDOR.clsconnection, 1, "", 0, "", "", "01/01/2026", "31/01/2026", 0, "C", "A1", "Z9", "", "", "", "", "", "", "", "")
        Assert.Contains("A1' ", sql)
        Assert.Contains("Z9", sql)
    End Sub
End Class

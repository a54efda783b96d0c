Imports System.Data
Imports CCMService
Imports Xunit

Partial Public Class DataServiceTests
    <Fact>
    Public Sub KsSpecialBrokerageReportBindsTheClientsRowsWhenTheFirstTablesHoldOtherClientsOnly()
        ' The currency and equity tables hold another client's rows only; the client's own currency rows still get their subreport.
        Dim loDs As New DataSet()
        For liTable As Integer = 0 To 9
            loDs.Tables.Add("t" & liTable).Columns.Add("ACNo")
        Next
        loDs.Tables(1).Columns.Add("BalType")
        loDs.Tables(0).Rows.Add("C0002")
        loDs.Tables(1).Rows.Add("C0002", "L")
        loDs.Tables(7).Rows.Add("C0001")
        Dim loReport As New RptKsSpecialBrokDet("F001", "01/01/2026", "31/01/2026", "", "C0001", loDs, "CCMADMIN", "Ccm12345", "ccm", "")
        Dim loSubreport = CType(GetType(RptKsSpecialBrokDet).GetProperty("XrSubreport2", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(loReport), DevExpress.XtraReports.UI.XRSubreport)
        Assert.NotNull(loSubreport.ReportSource)
    End Sub
End Class

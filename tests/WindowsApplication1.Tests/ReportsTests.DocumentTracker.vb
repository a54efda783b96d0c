Imports Xunit

' The document tracker, whose SQL clsReport.5.2.vb writes, run for the seeded user
' after the HO login on rows the test makes.
Partial Public Class ReportsTests
    ''' <summary>The outward document tracker (ComRpttracker, menu index 22) for a client range by code lists the documents
    ''' of the clients in that range only.</summary>
    <Fact>
    Public Sub DocumentTrackerListsOnlyTheClientsOfTheCodeRange()
        Using menu = LoggedInMenu()
            Try
                Execute("insert into tblinoutdocs (ntransaction, nsubtransaction, ncommonclientnumber, ddocumentdate, drecgivdate, cbranchcode, cremarks, ccouriercode, creference, cinoutflag, nnumberofdocs) values (9951, 1, 1, date '2026-01-15', date '2026-01-15', 'BR01', 'TRACKER', '1401', 'REF9951', 'O', 1)")
                Execute("insert into tblinoutdocs (ntransaction, nsubtransaction, ncommonclientnumber, ddocumentdate, drecgivdate, cbranchcode, cremarks, ccouriercode, creference, cinoutflag, nnumberofdocs) values (9952, 1, 2, date '2026-01-15', date '2026-01-15', 'BR01', 'TRACKER', '1401', 'REF9952', 'O', 1)")
                Dim report As New WindowsApplication1.clsReport()
                Dim data As DataTable = Nothing
                Assert.Empty(LoginTests.Answering(Sub() data = report.ComRpttracker("", 22, "", "", "01/01/2026", Date.Today.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture), 0, "Code", "C0001", "C0001", "", "", "|", "", "", "", "", "")))
                Assert.Equal({"C0001"}, data.Rows.Cast(Of DataRow)().Where(Function(r) CStr(r("Remarks")) = "TRACKER").Select(Function(r) CStr(r("ClientCode"))))
            Finally
                Execute("delete from tblinoutdocs where ntransaction in (9951, 9952)")
            End Try
        End Using
    End Sub
End Class

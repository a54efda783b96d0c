Imports System.Windows.Forms
Imports Xunit

' The report screens beside the common report and the criteria screen (db/129_reports_other.sql).
Partial Public Class ReportsTests
    Private Shared Function Edit(screen As Form, name As String) As DevExpress.XtraEditors.BaseEdit
        Return CType(Member(screen, name), DevExpress.XtraEditors.BaseEdit)
    End Function

    ''' <summary>The account summary counts, for the zone of firm 1 the user ticks, the clients punched, opened and rejected
    ''' and the inward forms of the days typed (db/164's client of branch RB1), with no user ticked, and exports the counts
    ''' to the spreadsheet window.</summary>
    <Fact>
    Public Sub AccountSummaryCountsTheClientsOfTheZoneAndExportsThem()
        Using menu = LoggedInMenu()
            Dim screen = Open(Of WindowsApplication1.frmRptAccountSummary)(menu, "mnuRptAccountSummary")
            ' The report zone ticked after another zone of the firm still lists its region (a code after a comma kept its space).
            Assert.Empty(LoginTests.Answering(Sub() Edit(screen, "cboFirmNumber").EditValue = "1"))
            Dim before = CType(Member(screen, "cboZone"), DevExpress.XtraEditors.CheckedComboBoxEdit).Properties.Items.Select(Function(i) CStr(i.Value)).TakeWhile(Function(c) c <> "RZ1").First()
            Assert.Empty(LoginTests.Answering(Sub() Edit(screen, "cboZone").EditValue = before & ", RZ1"))
            Assert.Contains("RR1", CType(CType(Member(screen, "cboRegion"), DevExpress.XtraEditors.CheckedComboBoxEdit).Properties.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("RegionCode"))))
            ' The user ticks firm 1 (its zones, regions, branches and users fill in), the report zone, its region and branch,
            ' and the Zone Wise option, and types the dates.
            Assert.Empty(LoginTests.Answering(Sub()
                                                  Edit(screen, "cboFirmNumber").EditValue = "1"
                                                  Edit(screen, "cboZone").EditValue = "RZ1"
                                                  Edit(screen, "cboRegion").EditValue = "RR1"
                                                  Edit(screen, "cboBranch").EditValue = "RB1"
                                                  Edit(screen, "cboReportOption").EditValue = "Zone Wise"
                                                  Edit(screen, "dtpFromdate").Text = "15/01/2025"
                                                  Edit(screen, "dtpToDate").Text = "15/01/2025"
                                              End Sub))
            Assert.Empty(LoginTests.Answering(Sub() CType(Member(screen, "cmdRefresh"), DevExpress.XtraEditors.SimpleButton).PerformClick()))
            Dim grid = CType(Member(screen, "grvAccountSummary"), DevExpress.XtraGrid.Views.Grid.GridView)
            Dim zone = Enumerable.Range(0, grid.RowCount).Single(Function(r) CStr(grid.GetRowCellValue(r, "ZoneCode")) = "RZ1")
            Assert.Equal({1, 1, 1, 1}, {"AccountPunched", "AccountOpened", "AccountRejected", "InwardCount"}.Select(Function(c) CInt(grid.GetRowCellValue(zone, c))))
            Assert.Contains(ShownRows(Sub() CType(Member(screen, "cmdExcel"), DevExpress.XtraEditors.SimpleButton).PerformClick()), Function(l) l.Contains("RZ1") AndAlso l.Contains("REPORT ZONE"))
        End Using
    End Sub
    ''' <summary>The client master audit trail's verify reports compare the client's settings here with the back office's
    ''' (over @cmldlink): the jobbing brokerage verify lists the transmitted client whose jobbing brokerage code differs,
    ''' prints and exports it.</summary>
    <Fact>
    Public Sub AuditTrailVerifyListsTheClientWhoseJobbingBrokerageDiffersFromTheBackOffice()
        Using menu = LoggedInMenu()
            Try
                Execute("insert into tblclmast (ncommonclientnumber, cclientcode, cclientname, naccounttype, cclientstatus, dmodifieddate) values (9932, 'RPT932', 'JOBBING CLIENT', 1, 'T', current_date)")
                Execute("insert into tblldcldetails (ncommonclientnumber, cfirmnumber, cterminalid, cowncode) values (9932, 'F09', 'T932', 'OWN932')")
                Execute("insert into tblldcljobbingbrok (ncommonclientnumber, cjobbingbrokcode, cfirmnumber, cexchcode, cgroupcode, dvalidupto, nprouctcode) values (9932, 'JB02', 'F09', 'NSE', 'EQ', date '2030-12-31', 1)")
                Execute("insert into ldbo.ldfibs (firmnumber, code, ctermcode) values ('F09', 'L932', 'T932')")
                Execute("insert into ldbo.clientjob (firmnumber, code, exchange, bookcode, brokcode, dvalidupto, nproductcode) values ('F09', 'L932', 'NSE', 'EQ', 'JB01', date '2030-12-31', 1)")
                Dim screen = Open(Of WindowsApplication1.frmAuditLDReports)(menu, "RptClientMasterAudittrail")
                ' The user picks CCM's details (its report types follow as the box is left) and the jobbing brokerage verify.
                CType(Member(screen, "ccboShowDetails"), DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex = 0
                Run(screen, "ccboShowDetails_LostFocus", screen, EventArgs.Empty)
                CType(Member(screen, "ccboReportType"), DevExpress.XtraEditors.ComboBoxEdit).Text = "JOBBING BROK DETAILS VERIFY"
                Edit(screen, "dteDateFrom").EditValue = New Date(2000, 1, 1)
                Edit(screen, "dteDateTo").EditValue = Date.Today
                Assert.Empty(LoginTests.Answering(Sub() CType(Member(screen, "cmdRefresh"), DevExpress.XtraEditors.SimpleButton).PerformClick()))
                Dim grid = CType(Member(screen, "grvwAuditBankDetails"), DevExpress.XtraGrid.Views.Grid.GridView)
                Dim client = Enumerable.Range(0, grid.RowCount).Single(Function(r) CStr(grid.GetRowCellValue(r, "LD Client Code")) = "OWN932")
                Assert.Equal("JB01", grid.GetRowCellValue(client, "LdBrokCode"))
                Assert.Equal("JB02", grid.GetRowCellValue(client, "CcmBrokCode"))
                Assert.Contains(ShownRows(Sub() Run(screen, "cmdPrint_Click", screen, EventArgs.Empty)), Function(l) l.Contains("OWN932") AndAlso l.Contains("JB02"))
                Assert.Contains(ShownRows(Sub() CType(Member(screen, "cmdExcel"), DevExpress.XtraEditors.SimpleButton).PerformClick()), Function(l) l.Contains("OWN932") AndAlso l.Contains("JB01"))
            Finally
                Execute("delete from ldbo.clientjob where code = 'L932'")
                Execute("delete from ldbo.ldfibs where code = 'L932'")
                Execute("delete from tblldcljobbingbrok where ncommonclientnumber = 9932")
                Execute("delete from tblldcldetails where ncommonclientnumber = 9932")
                Execute("delete from tblclmast where ncommonclientnumber = 9932")
            End Try
        End Using
    End Sub
End Class

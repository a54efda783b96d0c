Imports System.Windows.Forms
Imports Xunit

' The report screens of group C-reports beside the common report and the criteria screen (db/129_reports_other.sql).
Partial Public Class ReportsTests
    Private Shared Function Edit(screen As Form, name As String) As DevExpress.XtraEditors.BaseEdit
        Return CType(Member(screen, name), DevExpress.XtraEditors.BaseEdit)
    End Function

    ''' <summary>The account summary counts, for the zone of firm 1 the user ticks, the clients punched, opened and rejected
    ''' and the inward forms of the day, and exports the counts to the spreadsheet window.</summary>
    <Fact>
    Public Sub AccountSummaryCountsTheClientsOfTheZoneAndExportsThem()
        Using menu = LoggedInMenu()
            Try
                ' A client of the report branch RB1 (zone RZ1) punched and transmitted today, rejected today, and its inward
                ' form; its maker is CCMADMIN as the report reads it, padded to ten characters (a CHAR(10) column).
                Execute("insert into tblclmast (ncommonclientnumber, cclientcode, cclientname, naccounttype, cclientstatus, daccountopendon, dfirsttransmitdate, cmaker) values (9931, 'RPT931', 'ZONE CLIENT', 1, 'T', current_date, current_date, 'CCMADMIN  ')")
                Execute("insert into tblldcldpbank (ncommonclientnumber, cfirmnumber, cbranchcode) values (9931, '1', 'RB1')")
                Execute("insert into tblauditclmast (ncommonclientnumber, dmoddate, coldformstatus, cnewformstatus) values (9931, current_date, 'P', 'R')")
                Execute("insert into tblclientinward (cclientcode, naccounttype, cbranchcode, cmaker, cdoctype, dentrydate) values ('RPT931', 1, 'RB1', 'CCMADMIN  ', 1, current_date)")
                Dim screen = Open(Of WindowsApplication1.frmRptAccountSummary)(menu, "mnuRptAccountSummary")
                ' The user ticks firm 1 (its zones, regions, branches and users fill in), the report zone, its region, branch
                ' and user, and the Zone Wise option.
                Assert.Empty(LoginTests.Answering(Sub()
                                                      Edit(screen, "cboFirmNumber").EditValue = "1"
                                                      Edit(screen, "cboZone").EditValue = "RZ1"
                                                      Edit(screen, "cboRegion").EditValue = "RR1"
                                                      Edit(screen, "cboBranch").EditValue = "RB1"
                                                      Edit(screen, "cboUser").EditValue = "CCMADMIN"
                                                      Edit(screen, "cboReportOption").EditValue = "Zone Wise"
                                                  End Sub))
                Assert.Empty(LoginTests.Answering(Sub() Run(screen, "cmdRefresh_Click", screen, EventArgs.Empty)))
                Dim grid = CType(Member(screen, "grvAccountSummary"), DevExpress.XtraGrid.Views.Grid.GridView)
                Dim zone = Enumerable.Range(0, grid.RowCount).Single(Function(r) CStr(grid.GetRowCellValue(r, "ZoneCode")) = "RZ1")
                Assert.Equal({1, 1, 1, 1}, {"AccountPunched", "AccountOpened", "AccountRejected", "InwardCount"}.Select(Function(c) CInt(grid.GetRowCellValue(zone, c))))
                Assert.Contains(ShownRows(Sub() Run(screen, "cmdExcel_Click", screen, EventArgs.Empty)), Function(l) l.Contains("RZ1") AndAlso l.Contains("REPORT ZONE"))
            Finally
                Execute("delete from tblclientinward where cclientcode = 'RPT931'")
                Execute("delete from tblauditclmast where ncommonclientnumber = 9931")
                Execute("delete from tblldcldpbank where ncommonclientnumber = 9931")
                Execute("delete from tblclmast where ncommonclientnumber = 9931")
            End Try
        End Using
    End Sub
End Class

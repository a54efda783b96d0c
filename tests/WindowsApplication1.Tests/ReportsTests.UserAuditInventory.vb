Imports Xunit

' The report routines of clsReport.6.2, .9 and .10, as the menu's common report screen and
' the report class run them for the seeded user after the HO login (db/129).
Partial Public Class ReportsTests
    ''' <summary>Opens the common report screen of the item over the whole date range and gives the grid after Preview.</summary>
    Private Shared Function PreviewedGrid(menu As WindowsApplication1.frmMenu, item As String) As DevExpress.XtraGrid.Views.Grid.GridView
        Dim screen = Open(Of WindowsApplication1.frmRptAll)(menu, item)
        CType(Member(screen, "ddpFromDate"), DevExpress.XtraEditors.DateEdit).EditValue = New Date(2000, 1, 1)
        CType(Member(screen, "ddpTodate"), DevExpress.XtraEditors.DateEdit).EditValue = Date.Today
        Assert.Empty(LoginTests.Answering(Sub() Toolbar(screen, "Preview", "BarManagerRptAll")))
        Return CType(Member(screen, "grvwmain"), DevExpress.XtraGrid.Views.Grid.GridView)
    End Function

    ''' <summary>The user listing shows an afternoon creation time with its hours and minutes (not the month in the
    ''' minutes' place, nor a 12-hour clock).</summary>
    <Fact>
    Public Sub UserListingShowsTheCreationTimeInHoursAndMinutes()
        Using menu = LoggedInMenu(company:=OtherMastersTests.CompanyShowing("mnuUserlistReport"))
            Execute("insert into tblutiuser (cuserid, cusername, cuseridstatus, dcreateddate) values ('RPTUSR', 'LISTED USER', 'A', to_timestamp('2025-03-04 15:25:30', 'yyyy-mm-dd hh24:mi:ss'))")
            Try
                Dim grid = PreviewedGrid(menu, "mnuUserlistReport")
                Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(r) CStr(grid.GetRowCellValue(r, "UserID")) = "RPTUSR")
                Assert.Equal("04/03/2025 15:25:30", CStr(grid.GetRowCellValue(row, "Created Date")))
            Finally
                Execute("delete from tblutiuser where cuserid = 'RPTUSR'")
            End Try
        End Using
    End Sub

    ''' <summary>The Oracle audit report lists its newest change first across months (not by the day of the month) and
    ''' shows an afternoon time on the 24-hour clock.</summary>
    <Fact>
    Public Sub OracleAuditListsTheNewestChangeFirstAcrossMonths()
        Using menu = LoggedInMenu(company:=OtherMastersTests.CompanyShowing("mnuUserOracleAudit"))
            Execute("insert into tblutiuseraudit (cuserid, cusername, cmachineip, dmoddate) values ('OLDAUD', 'CCMADMIN', '127.0.0.9', to_timestamp('2025-01-28 15:10:00', 'yyyy-mm-dd hh24:mi:ss'))")
            Execute("insert into tblutiuseraudit (cuserid, cusername, cmachineip, dmoddate) values ('NEWAUD', 'CCMADMIN', '127.0.0.9', to_timestamp('2025-02-03 09:20:00', 'yyyy-mm-dd hh24:mi:ss'))")
            Try
                Dim grid = PreviewedGrid(menu, "mnuUserOracleAudit")
                Dim rowOf = Function(user As String) Enumerable.Range(0, grid.RowCount).Single(Function(r) CStr(grid.GetRowCellValue(r, "ObjectName")) = user)
                Assert.True(rowOf("NEWAUD") < rowOf("OLDAUD"))
                Assert.Equal("28/01/2025 15:10:00", CStr(grid.GetRowCellValue(rowOf("OLDAUD"), "TimeStamp")))
            Finally
                Execute("delete from tblutiuseraudit where cuserid in ('OLDAUD', 'NEWAUD')")
            End Try
        End Using
    End Sub

    ''' <summary>The inventory report for a range of client codes lists the forms those clients used: the query for the
    ''' unused forms names the client master that the range filters on.</summary>
    <Fact>
    Public Sub InventoryReportForAClientCodeRangeListsTheFormsTheyUsed()
        Using menu = LoggedInMenu()
            Execute("insert into tblinventory (nserialno, dentrydate, naccounttype, cdoctype, cformseries, cformnumber, cbranchcode, cformstatus, cmaker) values (9932, to_date('05/01/2020', 'dd/mm/yyyy'), 1, 'KYC', 'RPT', 'C0001', 'HO', 'USED', 'CCMADMIN')")
            Try
                Dim report As New WindowsApplication1.clsReport()
                Dim rows As DataTable = Nothing
                Dim shown = LoginTests.Answering(Sub() rows = report.ComRptInventory("", 26, "", "Screen", "01/01/2000", "31/12/2099", 0, "Code", "C0001", "C0002", "", "", "", "", "", "", "", ""))
                Assert.Empty(shown)
                Assert.NotNull(rows)
                Assert.Contains("C0001", rows.Rows.Cast(Of DataRow)().Select(Function(r) Convert.ToString(r("Form Number"))))
            Finally
                Execute("delete from tblinventory where nserialno = 9932")
            End Try
        End Using
    End Sub
End Class

Imports Xunit

' The client information reports, as frmRptAll lists them for the seeded user after the HO login (db/129).
Partial Public Class ReportsTests
    ''' <summary>The UTI bank status report gives the CDSL client, who has no NSDL bank details row, its demat account
    ''' and dividend bank (clsReport.17's tbldpbankdet joins the NSDL bank details outer).</summary>
    <Fact>
    Public Sub UtiBankStatusReportGivesTheCdslClientItsDematAccount()
        Using menu = LoggedInMenu()
            Dim grid = PreviewedGrid(menu, "mnuRptUTIBankStatus")
            Dim cdsl = Enumerable.Range(0, grid.RowCount).Single(Function(r) CInt(grid.GetRowCellValue(r, "NCOMMONCLIENTNUMBER")) = 2901)
            Assert.Equal("12033500", Convert.ToString(grid.GetRowCellValue(cdsl, "Demat ID")))
            Assert.Equal("50100012901", Convert.ToString(grid.GetRowCellValue(cdsl, "Dividend Bank ACC No")))
        End Using
    End Sub

    ''' <summary>The modification audit report (clsReport.16), its range ending on the day of transaction 102's only audit
    ''' entry, made that morning, lists the transaction.</summary>
    <Fact>
    Public Sub ModificationAuditReportListsTheEntriesOfItsLastDay()
        Using menu = LoggedInMenu()
            Dim screen = Open(Of WindowsApplication1.frmRptAll)(menu, "mnuRptCALTENEXUcc")
            Dim made = CDate(OtherMastersTests.Rows("select max(dmoddate) from tblclupdateaudit where ntrannumber = :a", 102).Rows(0)(0))
            Assert.NotEqual(made.Date, made)
            CType(Member(screen, "ddpFromDate"), DevExpress.XtraEditors.DateEdit).EditValue = New Date(2000, 1, 1)
            CType(Member(screen, "ddpTodate"), DevExpress.XtraEditors.DateEdit).EditValue = made.Date
            CType(Member(screen, "CboReport"), DevExpress.XtraEditors.ComboBoxEdit).Text = "Modification Audit Report"
            Assert.Empty(LoginTests.Answering(Sub() Toolbar(screen, "Preview", "BarManagerRptAll")))
            Dim grid = CType(Member(screen, "grvwmain"), DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Contains("102", Enumerable.Range(0, grid.RowCount).Select(Function(r) Convert.ToString(grid.GetRowCellValue(r, "TranNumber"))))
        End Using
    End Sub
End Class

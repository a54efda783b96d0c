Imports System.Windows.Forms
Imports Xunit

' Daily data verify as frmMenu opens it for the seeded user after the HO login (db/129).
Partial Public Class ReportsTests
    ''' <summary>Daily data verify puts db/129's compared rows in the second grid only; moving to the second grid's next
    ''' record looks for it in the first grid, which has no data, without failing.</summary>
    <Fact>
    Public Sub DailyDataVerifyMovesThroughTheSecondGridWhileTheFirstHasNoData()
        Using menu = LoggedInMenu()
            Dim screen = Open(Of WindowsApplication1.FrmDailyDataVerify)(menu, "mnudailyDataVerify")
            CType(Member(screen, "dtxtDatefrom"), DevExpress.XtraEditors.DateEdit).EditValue = New Date(2000, 1, 1)
            CType(Member(screen, "dtxtDateTo"), DevExpress.XtraEditors.DateEdit).EditValue = Date.Today
            Dim second = CType(Member(screen, "VgrConDataVerify2"), DevExpress.XtraVerticalGrid.VGridControl)
            Run(screen, "VgrConDataVerify1_Enter", second, EventArgs.Empty)
            CType(Member(screen, "chkcboOwnCode"), DevExpress.XtraEditors.CheckedComboBoxEdit).EditValue = ""
            Assert.Empty(LoginTests.Answering(Sub() CType(Member(screen, "cmdRefresh"), DevExpress.XtraEditors.SimpleButton).PerformClick()))
            Assert.Null(CType(Member(screen, "VgrConDataVerify1"), DevExpress.XtraVerticalGrid.VGridControl).DataSource)
            Assert.True(second.RecordCount > 1)
            Assert.Null(Record.Exception(Sub() second.LeftVisibleRecord = 1))
            Assert.Equal(1, second.LeftVisibleRecord)
        End Using
    End Sub

    ''' <summary>Daily data verify lists, among its own codes, db/129's OWN0002, whose one row holds another mobile number
    ''' in the back office than here, though each side has one row of it.</summary>
    <Fact>
    Public Sub DailyDataVerifyListsTheOwnCodeOfARowThatDiffers()
        Using menu = LoggedInMenu()
            Dim screen = Open(Of WindowsApplication1.FrmDailyDataVerify)(menu, "mnudailyDataVerify")
            Dim codes = CType(Member(screen, "chkcboOwnCode"), DevExpress.XtraEditors.CheckedComboBoxEdit)
            Assert.Empty(LoginTests.Answering(Sub() Run(screen, "FillOwnCode")))
            Assert.Contains("OWN0002", CType(codes.Properties.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
        End Using
    End Sub
End Class

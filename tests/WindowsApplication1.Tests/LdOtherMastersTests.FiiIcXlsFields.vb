Imports System.Windows.Forms
Imports Xunit

' The FII/IC XLS field master's blank row.
Partial Public Class LdOtherMastersTests
    ''' <summary>The FII/IC XLS field master: Enter in the selection grid on its first of two rows adds a blank row and
    ''' moves to it, not to the second row.</summary>
    <Fact>
    Public Sub FiiIcXlsFieldMasterEnterMovesToTheBlankRowItAdds()
        Dim menu = LoggedInMenu()
        Try
            Dim screen = Open(menu, "mnuLdFiiIcXlsFieldMaster", Nothing)
            Dim bar As DevExpress.XtraBars.BarManager = Member(Member(screen, "mnuBarAutomate"), "brMainMenu")
            Toolbar(bar, "Add")
            Member(screen, "chkCboEditFirmNo").EditValue = "1"
            Member(screen, "ctxtClientCode").Text = "CL02"
            Answering(Sub() Member(screen, "cboEditSegment").Text = "Cash Segment")
            Dim rows = CType(Member(screen, "beAddRemRow"), DevExpress.XtraEditors.ButtonEdit)
            For Each selection In {"Trade Date", "Quantity"}
                Member(screen, "leSelection").EditValue = selection
                Member(screen, "ctxtCaptionHeader").Text = selection.ToUpper()
                Answering(Sub() rows.PerformClick(rows.Properties.Buttons(0)), "Yes")
            Next
            Dim selections As DevExpress.XtraGrid.Views.Grid.GridView = Member(screen, "grVwSelectionCriteria")
            selections.FocusedRowHandle = 0
            selections.GridControl.Focus()
            Application.DoEvents()
            Answering(Sub() GetType(Control).GetMethod("OnKeyDown", Hidden).Invoke(screen, {New KeyEventArgs(Keys.Enter)}), "Yes")
            Assert.Equal(3, selections.RowCount)
            Assert.Equal(2, selections.FocusedRowHandle)
            Assert.Equal("Quantity", CStr(selections.GetRowCellValue(1, "Selection")))
        Finally
            CloseAll(menu)
        End Try
    End Sub
End Class

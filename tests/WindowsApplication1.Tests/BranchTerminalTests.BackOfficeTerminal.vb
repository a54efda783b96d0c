Imports System.Windows.Forms
Imports Xunit

' The back office terminal master's delete (FrmLdBackOfficeTerminal.5.2).
Partial Public Class BranchTerminalTests
    ''' <summary>With the firm grid sorted by firm name, Delete takes the firm whose row is ticked, not the firm at that
    ''' row's place in the unsorted list.</summary>
    <Fact>
    Public Sub BackOfficeTerminalDeletesTheFirmTickedInASortedFirmGrid()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim firstShown As String = ""
        Try
            Dim shown = AnsweringYes(Sub()
                                         menu.Show()
                                         Dim screen = OpenFromMenu(menu, "mnuLdBackOfficeTerminal")
                                         Toolbar(screen, "Add")
                                         Field(Of DevExpress.XtraEditors.CheckedComboBoxEdit)(screen, "CmbFirmNumber").EditValue = "1, 2"
                                         Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leexchangeCode").EditValue = "NSE"
                                         Field(Of Control)(screen, "cTxtTerminalNo").Text = "T0003"
                                         Field(Of Control)(screen, "cTxtIncludeExcludeCode").Text = "INC01"
                                         Field(Of Control)(screen, "cTxtJobbingClient").Text = "C0001"
                                         Field(Of Control)(screen, "cTxtDeliveryCode").Text = "D0001"
                                         Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "LeProductCategory").EditValue = 1D
                                         Field(Of Control)(screen, "cTxtdelCharInCode").Text = "X"
                                         Toolbar(screen, "Save")
                                         Dim firms = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "GrVwFirmNumber")
                                         firms.Columns("Firm").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
                                         firstShown = CStr(firms.GetDataRow(0)("FirmNumber"))
                                         ' Firm 1 is unticked; firm 2, now the first row, stays ticked.
                                         firms.SetRowCellValue(1, "Select", 0)
                                         Toolbar(screen, "Delete")
                                         screen.Dispose()
                                         menu.Hide()
                                     End Sub)
            Assert.Equal("2", firstShown)
            Dim left = OtherMastersTests.Rows("select firmnumber from termin where termin = :p0 order by firmnumber", "T0003")
            Assert.True({"1"}.SequenceEqual(left.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0)).Trim())), String.Join(vbLf, shown))
        Finally
            OtherMastersTests.Rows("delete from termin where termin = :p0", "T0003")
            menu.Dispose()
        End Try
    End Sub
End Class

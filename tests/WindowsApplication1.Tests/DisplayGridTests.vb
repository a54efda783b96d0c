Imports System.Windows.Forms
Imports Xunit

' The DevExpress stand-in under a real screen of the program: frmdisplaygrid, the window that lists rows (duplicate
' mobile numbers, e-mail ids) in its grid, shown with a table as its callers give it one. Needs an X display.
Public Class DisplayGridTests
    <Fact>
    Public Sub GridShowsTheRowsItIsGiven()
        Dim dt As New DataTable()
        dt.Columns.Add("CCLIENTCODE")
        dt.Columns.Add("CMOBILE")
        dt.Rows.Add("C0001", "9800000001")
        dt.Rows.Add("C0002", "9800000002")
        Using fc As New WindowsApplication1.frmdisplaygrid()
            Dim grid = CType(fc.Controls.Find("grConClient", True).Single(), DevExpress.XtraGrid.GridControl)
            Dim view = CType(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            fc.Text = "Mobile Number for Multiple Clients"
            grid.DataSource = dt
            fc.Show()
            Application.DoEvents()
            Assert.Equal(2, view.RowCount)
            Assert.Equal("C0002", view.GetRowCellValue(1, "CCLIENTCODE"))
            ' What the window shows: the cells of the grid on screen; its Load turned the auto width off.
            Dim shown = grid.Controls.OfType(Of DataGridView)().Single()
            Assert.Equal("9800000001", shown.Rows(0).Cells(1).FormattedValue)
            Assert.False(view.OptionsView.ColumnAutoWidth)
        End Using
    End Sub
End Class

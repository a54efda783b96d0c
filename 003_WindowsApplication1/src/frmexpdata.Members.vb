' The two routines that the export screen's Escape handler (frmexpdata.3.vb) names and no file declares, written
' from that caller: Cleardatagrid empties the grid and the record counts, ExceptionMsg hands the error on to this
' program's CatchOperations.
Partial Public Class frmexpdata
    Private Sub Cleardatagrid()
        grConMain.DataSource = Nothing
        lblTrec.Text = ""
        lblSrec.Text = ""
        lblUrec.Text = ""
        For Each point In ChartBar.Series(0).Points
            point.Values(0) = 0
        Next
        ChartBar.RefreshData()
    End Sub

    Private Sub ExceptionMsg(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
End Class

' On load, the client grid view gets the shared grid settings, then columns are sized to their
' contents.
Imports DevExpress.XtraGrid.Views.Grid

Public Class frmdisplaygrid
    Private Sub frmdisplaygrid_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Auto width is turned off first so the column widths set by the later best fit stay as
        ' computed.
        grViewClient.OptionsView.ColumnAutoWidth = False
        Call generalmodule.SetGridFeatures(grViewClient)
        Me.grViewClient.BestFitColumns()
    End Sub
End Class

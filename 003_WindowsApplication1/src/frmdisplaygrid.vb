' Sizes the client grid's columns to their content when the form loads, and adds a print/export
' entry to the grid's right-click menu that passes this grid and form to frmDesignExport.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Public Class frmdisplaygrid
    Private Sub frmdisplaygrid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Auto width must be off before BestFitColumns, or columns stay squeezed into the view's
        ' width.
        Me.grViewClient.OptionsView.ColumnAutoWidth = False
        GridRowAutoHeight(Me.grViewClient)
        Me.grViewClient.BestFitColumns()
    End Sub
    Private Sub GridView_PopupMenuShowing(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles grViewClient.PopupMenuShowing
        ' Adds the entry only for clicks on a data cell or a column header.
        If e.HitInfo.HitTest = GridHitTest.RowCell Or e.HitInfo.HitTest = GridHitTest.Column Then
            e.Menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem("In ấn/Xuất excel...", AddressOf menuExporterClick))
        End If
    End Sub
    Private Sub menuExporterClick()
        frmDesignExport(Me.grViewClient, Me, True, Nothing, Nothing, False, False, False)
    End Sub
End Class

Partial Class frmexpdata
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents grVwMain As DevExpress.XtraGrid.Views.Grid.GridView
End Class

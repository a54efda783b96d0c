' Designer-marked partial declaration of a DevExpress user control, holding a lookup editor, two
' grid columns and a grid view as WithEvents fields for Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UsrStockHolding
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ctxtBankAccNumber As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents CCHEQUESTATUS As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GrVwBankChgDet As DevExpress.XtraGrid.Views.Grid.GridView

    ''' <summary>
    ''' No initializer, so this stays Nothing until assigned.
    ''' </summary>
    Dim ValidateEntry As clsValidate

End Class

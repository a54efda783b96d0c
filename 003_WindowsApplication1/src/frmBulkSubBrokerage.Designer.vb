Partial Class frmBulkSubBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFromClient As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ntxtToClient As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblToClient As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ntxtFromClient As DevExpress.XtraEditors.TextEdit
    Friend WithEvents nchkEntireClient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtFamilyCodeTo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtldoptiontrades As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldfuturestrades As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldcashsegment As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents nchkBusinessRule As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grConExchange As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwExchange As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblldsubcode4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtldsubcode4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldsubcode3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtsubcode1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldsubcode1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtxtsubbrokvaliddate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtxtsubbrokolddate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl37 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl38 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl39 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ntxtoptions4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtfutures4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtdelivery4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtjobbing4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl40 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl41 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl42 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl43 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl44 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl27 As DevExpress.XtraEditors.LabelControl
End Class

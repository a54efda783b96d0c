Partial Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents tbPage As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents tabgeneralinfo As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtGencorreline2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGencorreline1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGencorrecountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGenpermline1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcorreline2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcorreline1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcorrecountry As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents ctxtGenmiddlename As DevExpress.XtraEditors.TextEdit

    Friend WithEvents StyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents ctxtGenisdstdno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGenlastname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGenpan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGenmothermaidenname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGenfathername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGenpermline2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGencorreemail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGenpermcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGenpermline3 As DevExpress.XtraEditors.TextEdit
End Class

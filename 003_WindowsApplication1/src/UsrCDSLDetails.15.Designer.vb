Partial Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents LayoutControlGroup12 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem363 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RadioGroup1 As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LayoutControlItem364 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup13 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem365 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem366 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkCDSLSMSTrust As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem368 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grconcdslexchCMID As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwcdslexchCMID As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup14 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem370 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents rdgcdslDISFlag As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents rdgincludeexclude As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LayoutControlItem371 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlIteminclude As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl136 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem369 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem142 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LabelControl137 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem373 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslEmailforSMS As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GridColumn351 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn352 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn353 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn354 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repoctxtcdslexch As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repoctxtcdslCMID As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents RepositoryItemDateEdit10 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepositoryItemDateEdit11 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents ctxtcdslnomineePhone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnomineeEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem376 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem377 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem80 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lecdslcategory As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem527 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkcdslEmailStatement As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem532 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslCASMode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem534 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslCASFlag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem535 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslPreferredDP As DevExpress.XtraEditors.LookUpEdit

End Class

Partial Class FrmLDCompanyMaster
    Inherits FrmLdBase

    Public WithEvents RepChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit
    Public WithEvents grconFirmDetails As DevExpress.XtraGrid.GridControl
    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
End Class

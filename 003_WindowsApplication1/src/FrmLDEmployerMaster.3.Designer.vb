Partial Class FrmLDEmployerMaster
    Inherits WindowsApplication1.FrmLdBase

    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents grconFirmDetails As DevExpress.XtraGrid.GridControl
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit
    Public WithEvents RepChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
End Class

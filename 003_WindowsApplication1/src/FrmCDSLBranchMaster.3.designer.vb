Partial Public Class FrmCDSLBranchMaster
    Inherits FrmCDSLBase

    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit
    Public WithEvents grconDPDetails As DevExpress.XtraGrid.GridControl
    Public WithEvents grConFirmDetails As DevExpress.XtraGrid.GridControl
    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents RepChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
End Class

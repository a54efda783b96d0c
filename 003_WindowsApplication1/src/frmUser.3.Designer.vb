Partial Class frmUser
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents ctxtSetRolesUserID As DevExpress.XtraEditors.TextEdit
    Private WithEvents ctxtReEnterPassword As DevExpress.XtraEditors.TextEdit
    Private WithEvents ctxtPassword As DevExpress.XtraEditors.TextEdit
    ' Joined from frmUser.Designer.vb, the other version: the designer's component container and control fields.
    Private components As System.ComponentModel.IContainer
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents stccCheckController As DevExpress.XtraEditors.StyleController
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents imgCreateUser As DevExpress.Utils.ImageCollection
    Friend WithEvents grConUser As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwUser As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CROLEDESCRIPTION As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NSELECTED As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repochkuserrole As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents pnlHeader As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GrpUserInformation As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblRolesProfile As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ccboUserLevel As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents pnlRolesProfile As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdSetRoles As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblUserID As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkCCMAdminRole As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkResetPassword As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblReEnterPassword As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblUserLevel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPassword As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblUserName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtUserName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents pnlFooter As DevExpress.XtraEditors.PanelControl
    Friend WithEvents CROLECODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents chkLockUnlock As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtuseremail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtDesignation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkunmaskeddata As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkBranchLoginAsHO As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtMobileNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
End Class

Imports DevExpress.XtraEditors

Partial Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ctxtnsdl2ndnmdrivinglic As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem242 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdl3rdnmpassportno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl3rdnmDrivinglic As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdl2ndnmpassportno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem243 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem244 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem247 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RepositoryItemCheckEdit270 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit271 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit272 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit273 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents grconcdslnominee As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwcdslnominee As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grconcdslnmguardian As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwcdslnmguardian As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCheckEdit274 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit275 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit276 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit277 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit278 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit279 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit280 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit281 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit282 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit283 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit284 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit285 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit286 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit287 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit288 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit289 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit290 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit291 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit292 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit293 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit294 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit295 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit296 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit297 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit298 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit299 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit300 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit301 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit302 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit303 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit304 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ctxtidproofno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem250 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtidprof2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem251 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtidproof3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem252 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RepositoryItemCheckEdit305 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit306 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
End Class

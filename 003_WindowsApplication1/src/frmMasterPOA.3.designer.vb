Partial Class frmMasterPOA
    Inherits DevExpress.XtraEditors.XtraForm

    Private Event MasterPOANotify1 As MasterPOANotify1Handler
    Private Event MasterPOANotify2 As MasterPOANotify2Handler
    Private Event MasterPOANotify3 As MasterPOANotify3Handler
    Private Event MasterPOANotify4 As MasterPOANotify4Handler
    Private Event MasterPOANotify5 As MasterPOANotify5Handler
    Private Event MasterPOANotify6 As MasterPOANotify6Handler
End Class

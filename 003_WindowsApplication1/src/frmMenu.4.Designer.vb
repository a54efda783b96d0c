Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents mnuutirpt11 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuutirpt10 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuutirpt9 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuutirpt8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuutireport11 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuutireport13 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem7 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuutirpt20 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuexportidbi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuidbiclientdetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnCompany As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnUser As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnulabel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnucompparameter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnumandatory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuResetDisplay As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuprofile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuInitBatch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuChgPassword As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents menuexitt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Master As DevExpress.XtraBars.BarSubItem
    Friend WithEvents settings As DevExpress.XtraBars.BarSubItem
    Friend WithEvents poasetup As DevExpress.XtraBars.BarSubItem
    Friend WithEvents clientsetting As DevExpress.XtraBars.BarSubItem
    Friend WithEvents scanning As DevExpress.XtraBars.BarSubItem
    Friend WithEvents OtherMaster As DevExpress.XtraBars.BarSubItem
    Friend WithEvents Franking As DevExpress.XtraBars.BarSubItem
    Friend WithEvents menuMasterSpecific As DevExpress.XtraBars.BarSubItem
    Friend WithEvents ProfileInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DisplayInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents cdslpoa As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents nsdlpoa As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MastInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents VerifyInfi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents unVerify As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Transmit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuScan As DevExpress.XtraBars.BarButtonItem
End Class

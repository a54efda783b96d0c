Partial Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LayoutControlItem43 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LayoutControl3 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cTxtAddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtContactPerson As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtDesignation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtEmailID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtFaxNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtTelephone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtAddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtPinCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtAddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem29 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem44 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LayoutControl4 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cTxtAPSCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtAPDPermanentAdd1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtAPSAdderess1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtAPSAddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtAPSResidential As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtAPSFatherName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtAPSName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtAPDPermCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
End Class

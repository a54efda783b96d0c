Partial Class frmRemisierDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LabelControl29 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl31 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl32 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtStartdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtRemisierRef1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBranchRef3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtRemisierRef2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtRemisiernumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtBranchRegion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBranchZone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtifscrtgscd As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtbankmicrcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBankACNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl39 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl38 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl37 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl36 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl35 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl34 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl33 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmbBranchStampDuty As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbBranchBackOffice As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents leHoliday1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leHoliday2 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leStateName As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leBankName As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents imgRemisierbranchdetails As DevExpress.Utils.ImageCollection
    Friend WithEvents LabelControl40 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leFirm As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton

    Private Event DetailsEvent1 As DetailsEventHandler1
    Private Event DetailsEvent2 As DetailsEventHandler2
    Private Event DetailsEvent3 As DetailsEventHandler3
    Private Event DetailsEvent4 As DetailsEventHandler4
End Class

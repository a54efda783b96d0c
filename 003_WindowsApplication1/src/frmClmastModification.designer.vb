<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer

    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stbarstatus As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem2 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barStaticItemfrmInwardDate As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem3 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stbarMaker As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ctxtClientName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFormNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtLdBackoffCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPcrNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leactype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkClientDetails As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkMarginTrading As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkSegmentdetails As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkOtherDetails As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkNomineeDetails As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkProxyDetails As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkContactDetails As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkDpDetails As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkbankdetails As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkAddressDetails As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents tabpageMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabpageClientdetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabpageAddressdetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpageContactdetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpageDpdetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpageBankdetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpageNomineedetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpageProxydetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpageOtherdetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpagesegmentdetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabpagecheckentry As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents panelBranchUpload As DevExpress.XtraEditors.PanelControl
    Friend WithEvents tabCtrlUploadDoc As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnLoadDoc As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents grConClientList As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwClientList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BarDockControl5 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl4 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl6 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl3 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl7 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl8 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl9 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl10 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl11 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents leoption As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lbloption As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pcDocument As DevExpress.XtraEditors.PopupContainerEdit
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdchangedata As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblrejectremark As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtRejectionRemark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkOnlineDiet As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkpromotional As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkAnnualIncome As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkSebiretain As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkclstatus As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkauthorequest As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkSchemecode As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkODINdiet As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkMobileTrading As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkCheckEntry As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkUserDefined As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents tabpageUserDefined As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents ImageCollection2 As DevExpress.Utils.ImageCollection
    Friend WithEvents ImgBankMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents chkkraCoparcener As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkCategoryChange As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkInternetTrading As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkAdharUpdate As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents tbpageOtherdetails2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents chkLocationChange As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents repotxtkraname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraadd1 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraadd2 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraadd3 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkrapin As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkracity As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraotherstate As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkradesignation As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkramobileno As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraemailid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkranameasperpan As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkrapan As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkrauid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraeid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

    Private mdtTable1 As System.Data.DataTable
    Private mdtTable2 As System.Data.DataTable
    Private mbFlag1 As Boolean
    Private mbFlag2 As Boolean
    Private mbFlag3 As Boolean
    Private mbFlag4 As Boolean
    Private mbFlag5 As Boolean
    Private mbFlag6 As Boolean
    Private mbFlag7 As Boolean
    Private mbFlag8 As Boolean
    Private mbFlag9 As Boolean
    Private mbFlag10 As Boolean
    Private mbFlag11 As Boolean
    Private mbFlag12 As Boolean
    Private mbFlag13 As Boolean
    Private mbFlag14 As Boolean
    Private mbFlag15 As Boolean
    Private mbFlag16 As Boolean
    Private mbFlag17 As Boolean
    Private mbFlag18 As Boolean
    Private mbFlag19 As Boolean
    Private mbFlag20 As Boolean
    Private mbFlag21 As Boolean
    Private mbFlag22 As Boolean
    Private mbFlag23 As Boolean
    Private mbFlag24 As Boolean
    Private msValue3 As String
    Private msValue4 As String
    Private msValue5 As String
    Private msValue6 As String
    Private msValue7 As String
    Private msValue8 As String
    Private msValue9 As String
    Private msValue10 As String
    Private msValue11 As String
    Private msValue12 As String
    Private mbFlag25 As Boolean
    Private mbFlag26 As Boolean
    Private mbFlag27 As Boolean
    Private msValue13 As String
    Private msValue14 As String
    Friend mbInternalFlag1 As Boolean
    Friend mbInternalFlag2 As Boolean
    Friend msInternalValue As String
    Private msValue15 As String
    Private msValue16 As String
    Private msValue17 As String
    Private msValue18 As String
    Private PopupContainerControl1 As DevExpress.XtraEditors.PopupContainerControl
    Private PdfViewer1 As DevExpress.XtraPdfViewer.PdfViewer
    Private PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Private msValue19 As String
    Private msValue20 As String
    Public moaddressconDataTable As System.Data.DataTable
    Private mdtTable3 As System.Data.DataTable
    Private mdtTable4 As System.Data.DataTable
    Private mdtTable5 As System.Data.DataTable
    Private mdtTable6 As System.Data.DataTable
    Private mdtTable7 As System.Data.DataTable
    Private mdtTable8 As System.Data.DataTable
    Private mdtTable9 As System.Data.DataTable
    Private mdtTable10 As System.Data.DataTable
    Private mdtTable11 As System.Data.DataTable
    Private msbBuilder As System.Text.StringBuilder
    Public dst As System.Data.DataSet
    Private msValue21 As String

    Public loUsrcontactDetails As usrContactDetails
    Public lousraddressDetails As usrAddressDetails
    Public lousrNomineeDetails As usrNomineeDetails
    Public lousrClientDetails As usrClientDetails
    Public lousrDpDetails As usrDpDetails
    Public lousrBankDetails As usrBankDetails
    Public lousrOtherDetails As usrOtherDetails
    Public lousrproxyDetails As usrProxyDetails
    Public lousrsegmentdetails As usrSegmentDetails
    Public lousrcheckentry As usrCheckEntry
    Public lousruserdefined As UsrUserDefined
    Public lousrOtherDetails2 As UsrOtherDetails2
    Private mdsData As System.Data.DataSet
    Private mdtTable12 As System.Data.DataTable
    Private mdtTable13 As System.Data.DataTable
    Private moBankDetailsdatatable As DataTable
    Friend repoKraCombo1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend repoKraCombo2 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend repoKraGridLookUp1 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repoKraText1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

    Friend repoKraGridLookUp2 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repoKraGridLookUp3 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repoKraGridLookUp4 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit

    Friend repoKraText2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend repoKraGridLookUp5 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repoKraGridLookUp6 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit

    Private moStateObject As Object
End Class

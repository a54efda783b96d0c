' InitializeComponent of frmBulkSubBrokerage (bulk sub-brokerage variation), which no designer file held: it makes every
' control, column and layout group that its four designer pieces declare and places them on the two tab pages the pieces
' name: the firm, branch, family and client range with the buttons, the exchange and client grids (each with the check
' column "Client" that the save and the select-all boxes read), the four sub-broker slots, the dates and L&D codes; and
' the bulk import page with its firm, buttons and main grid. Captions, sizes and pictures were in the lost designer code:
' the buttons, tabs and the labels whose names say what they show take captions from those names, the rest stay unset.
Partial Class frmBulkSubBrokerage

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ntxtoptions3 = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtfutures3 = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtdelivery3 = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtjobbing3 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl33 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl34 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl35 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl36 = New DevExpress.XtraEditors.LabelControl()
        Me.lblldsubcode3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.ntxtoptions2 = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtfutures2 = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtdelivery2 = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtjobbing2 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.grpldsubbrokerdetailes1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.grpldsubbrokerdetailes2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.grpldsubbrokerdetailes3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.grpldsubbrokerdetailes4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblldsubcode2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.ntxtoptions1 = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtfutures1 = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtdelivery1 = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtjobbing1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl30 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl31 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl32 = New DevExpress.XtraEditors.LabelControl()
        Me.lejobbing1per = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.leoptions4per = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lefutures4per = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ledelivery4per = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lejobbing4per = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.leoptions3per = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lefutures3per = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl51 = New DevExpress.XtraEditors.LabelControl()
        Me.ntxtslbm4 = New DevExpress.XtraEditors.TextEdit()
        Me.leslbm3per = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl50 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl49 = New DevExpress.XtraEditors.LabelControl()
        Me.ntxtslbm3 = New DevExpress.XtraEditors.TextEdit()
        Me.leslbm2per = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl48 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl47 = New DevExpress.XtraEditors.LabelControl()
        Me.ntxtslbm2 = New DevExpress.XtraEditors.TextEdit()
        Me.leslbm1per = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl46 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl45 = New DevExpress.XtraEditors.LabelControl()
        Me.ntxtslbm1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblFromClient = New DevExpress.XtraEditors.LabelControl()
        Me.ntxtToClient = New DevExpress.XtraEditors.TextEdit()
        Me.lblToClient = New DevExpress.XtraEditors.LabelControl()
        Me.ntxtFromClient = New DevExpress.XtraEditors.TextEdit()
        Me.nchkEntireClient = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtFamilyCodeTo = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtldoptiontrades = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtldfuturestrades = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtldcashsegment = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.nchkBusinessRule = New DevExpress.XtraEditors.CheckEdit()
        Me.grConExchange = New DevExpress.XtraGrid.GridControl()
        Me.grVwExchange = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblldsubcode4 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtldsubcode4 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtldsubcode3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtsubcode1 = New DevExpress.XtraEditors.TextEdit()
        Me.lblldsubcode1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.dtxtsubbrokvaliddate = New DevExpress.XtraEditors.DateEdit()
        Me.dtxtsubbrokolddate = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl37 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl38 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl39 = New DevExpress.XtraEditors.LabelControl()
        Me.ntxtoptions4 = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtfutures4 = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtdelivery4 = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtjobbing4 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl40 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl41 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl42 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl43 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl44 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.ledelivery3per = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lejobbing3per = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.leoptions1per = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lefutures1per = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ledelivery1per = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.leoptions2per = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lefutures2per = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ledelivery2per = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lejobbing2per = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ctxtsubcode2 = New DevExpress.XtraEditors.TextEdit()
        Me.lblldfirmname = New DevExpress.XtraEditors.LabelControl()
        Me.leldfirmname = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtFamilyCodeFrom = New DevExpress.XtraEditors.TextEdit()
        Me.nchkFamilyCode = New DevExpress.XtraEditors.CheckEdit()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.imgcollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdexit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdsave = New DevExpress.XtraEditors.SimpleButton()
        Me.btnTransmitInLD = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.nchkSelectAllExch = New DevExpress.XtraEditors.CheckEdit()
        Me.cmdImportClientList = New DevExpress.XtraEditors.SimpleButton()
        Me.chkDefaultExchange = New DevExpress.XtraEditors.CheckEdit()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ccboBranch = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.chksubrokflag4 = New DevExpress.XtraEditors.CheckEdit()
        Me.chksubrokflag3 = New DevExpress.XtraEditors.CheckEdit()
        Me.chksubrokflag1 = New DevExpress.XtraEditors.CheckEdit()
        Me.chksubrokflag2 = New DevExpress.XtraEditors.CheckEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.grConClientList = New DevExpress.XtraGrid.GridControl()
        Me.grVwClientList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repochkld = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl12 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl11 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl10 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl8 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl9 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl7 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.lblsubbroker1name = New DevExpress.XtraEditors.LabelControl()
        Me.lblsubbroker4name = New DevExpress.XtraEditors.LabelControl()
        Me.lblsubbroker3name = New DevExpress.XtraEditors.LabelControl()
        Me.lblsubbroker2name = New DevExpress.XtraEditors.LabelControl()
        Me.nchkSelectAllClient = New DevExpress.XtraEditors.CheckEdit()
        Me.GroupControl13 = New DevExpress.XtraEditors.GroupControl()
        Me.btnBulkSelectFile = New DevExpress.XtraEditors.SimpleButton()
        Me.btnBulkExit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnBulkImportFile = New DevExpress.XtraEditors.SimpleButton()
        Me.grConMain = New DevExpress.XtraGrid.GridControl()
        Me.grVwMain = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.BarMainMenu = New DevExpress.XtraBars.Bar()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.lblFirm = New DevExpress.XtraEditors.LabelControl()
        Me.leBulkfirm = New DevExpress.XtraEditors.LookUpEdit()
        Me.picedit = New DevExpress.XtraEditors.PictureEdit()
        Me.hylnkSampleFile = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.ctxtLDStocktrades = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtldBankTrades = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtldNIFTYTrades = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtvolbrokerage4 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtvolbrokerage3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtvolbrokerage2 = New DevExpress.XtraEditors.TextEdit()
        Me.lblldvolbrokerage1 = New System.Windows.Forms.Label()
        Me.ctxtvolbrokerage1 = New DevExpress.XtraEditors.TextEdit()
        Me.lblldvolbrokerage4 = New System.Windows.Forms.Label()
        Me.lblldvolbrokerage3 = New System.Windows.Forms.Label()
        Me.lblldvolbrokerage2 = New System.Windows.Forms.Label()
        Me.ctxtldslbmtrade = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.leslbm4per = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl52 = New DevExpress.XtraEditors.LabelControl()
        Me.ntxtoptions3.Name = "ntxtoptions3"
        Me.ntxtfutures3.Name = "ntxtfutures3"
        Me.ntxtdelivery3.Name = "ntxtdelivery3"
        Me.ntxtjobbing3.Name = "ntxtjobbing3"
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl33.Name = "LabelControl33"
        Me.LabelControl34.Name = "LabelControl34"
        Me.LabelControl35.Name = "LabelControl35"
        Me.LabelControl36.Name = "LabelControl36"
        Me.lblldsubcode3.Name = "lblldsubcode3"
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl19.Name = "LabelControl19"
        Me.ntxtoptions2.Name = "ntxtoptions2"
        Me.ntxtfutures2.Name = "ntxtfutures2"
        Me.ntxtdelivery2.Name = "ntxtdelivery2"
        Me.ntxtjobbing2.Name = "ntxtjobbing2"
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl24.Name = "LabelControl24"
        Me.grpldsubbrokerdetailes1.Name = "grpldsubbrokerdetailes1"
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.grpldsubbrokerdetailes2.Name = "grpldsubbrokerdetailes2"
        Me.grpldsubbrokerdetailes3.Name = "grpldsubbrokerdetailes3"
        Me.grpldsubbrokerdetailes4.Name = "grpldsubbrokerdetailes4"
        Me.lblldsubcode2.Name = "lblldsubcode2"
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl15.Name = "LabelControl15"
        Me.ntxtoptions1.Name = "ntxtoptions1"
        Me.ntxtfutures1.Name = "ntxtfutures1"
        Me.ntxtdelivery1.Name = "ntxtdelivery1"
        Me.ntxtjobbing1.Name = "ntxtjobbing1"
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl32.Name = "LabelControl32"
        Me.lejobbing1per.Name = "lejobbing1per"
        Me.leoptions4per.Name = "leoptions4per"
        Me.lefutures4per.Name = "lefutures4per"
        Me.ledelivery4per.Name = "ledelivery4per"
        Me.lejobbing4per.Name = "lejobbing4per"
        Me.leoptions3per.Name = "leoptions3per"
        Me.lefutures3per.Name = "lefutures3per"
        Me.LabelControl51.Name = "LabelControl51"
        Me.ntxtslbm4.Name = "ntxtslbm4"
        Me.leslbm3per.Name = "leslbm3per"
        Me.LabelControl50.Name = "LabelControl50"
        Me.LabelControl49.Name = "LabelControl49"
        Me.ntxtslbm3.Name = "ntxtslbm3"
        Me.leslbm2per.Name = "leslbm2per"
        Me.LabelControl48.Name = "LabelControl48"
        Me.LabelControl47.Name = "LabelControl47"
        Me.ntxtslbm2.Name = "ntxtslbm2"
        Me.leslbm1per.Name = "leslbm1per"
        Me.LabelControl46.Name = "LabelControl46"
        Me.LabelControl45.Name = "LabelControl45"
        Me.ntxtslbm1.Name = "ntxtslbm1"
        Me.LabelControl1.Name = "LabelControl1"
        Me.lblFromClient.Name = "lblFromClient"
        Me.ntxtToClient.Name = "ntxtToClient"
        Me.lblToClient.Name = "lblToClient"
        Me.ntxtFromClient.Name = "ntxtFromClient"
        Me.nchkEntireClient.Name = "nchkEntireClient"
        Me.ctxtFamilyCodeTo.Name = "ctxtFamilyCodeTo"
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl2.Name = "LabelControl2"
        Me.ctxtldoptiontrades.Name = "ctxtldoptiontrades"
        Me.ctxtldfuturestrades.Name = "ctxtldfuturestrades"
        Me.ctxtldcashsegment.Name = "ctxtldcashsegment"
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl4.Name = "LabelControl4"
        Me.nchkBusinessRule.Name = "nchkBusinessRule"
        Me.grConExchange.Name = "grConExchange"
        Me.grVwExchange.Name = "grVwExchange"
        Me.lblldsubcode4.Name = "lblldsubcode4"
        Me.ctxtldsubcode4.Name = "ctxtldsubcode4"
        Me.ctxtldsubcode3.Name = "ctxtldsubcode3"
        Me.ctxtsubcode1.Name = "ctxtsubcode1"
        Me.lblldsubcode1.Name = "lblldsubcode1"
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl7.Name = "LabelControl7"
        Me.dtxtsubbrokvaliddate.Name = "dtxtsubbrokvaliddate"
        Me.dtxtsubbrokolddate.Name = "dtxtsubbrokolddate"
        Me.LabelControl37.Name = "LabelControl37"
        Me.LabelControl38.Name = "LabelControl38"
        Me.LabelControl39.Name = "LabelControl39"
        Me.ntxtoptions4.Name = "ntxtoptions4"
        Me.ntxtfutures4.Name = "ntxtfutures4"
        Me.ntxtdelivery4.Name = "ntxtdelivery4"
        Me.ntxtjobbing4.Name = "ntxtjobbing4"
        Me.LabelControl40.Name = "LabelControl40"
        Me.LabelControl41.Name = "LabelControl41"
        Me.LabelControl42.Name = "LabelControl42"
        Me.LabelControl43.Name = "LabelControl43"
        Me.LabelControl44.Name = "LabelControl44"
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl27.Name = "LabelControl27"
        Me.ledelivery3per.Name = "ledelivery3per"
        Me.lejobbing3per.Name = "lejobbing3per"
        Me.leoptions1per.Name = "leoptions1per"
        Me.lefutures1per.Name = "lefutures1per"
        Me.ledelivery1per.Name = "ledelivery1per"
        Me.leoptions2per.Name = "leoptions2per"
        Me.lefutures2per.Name = "lefutures2per"
        Me.ledelivery2per.Name = "ledelivery2per"
        Me.lejobbing2per.Name = "lejobbing2per"
        Me.ctxtsubcode2.Name = "ctxtsubcode2"
        Me.lblldfirmname.Name = "lblldfirmname"
        Me.leldfirmname.Name = "leldfirmname"
        Me.ctxtFamilyCodeFrom.Name = "ctxtFamilyCodeFrom"
        Me.nchkFamilyCode.Name = "nchkFamilyCode"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn2.Name = "GridColumn2"
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdexit.Name = "cmdexit"
        Me.cmdsave.Name = "cmdsave"
        Me.btnTransmitInLD.Name = "btnTransmitInLD"
        Me.cmdEdit.Name = "cmdEdit"
        Me.nchkSelectAllExch.Name = "nchkSelectAllExch"
        Me.cmdImportClientList.Name = "cmdImportClientList"
        Me.chkDefaultExchange.Name = "chkDefaultExchange"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.ccboBranch.Name = "ccboBranch"
        Me.chksubrokflag4.Name = "chksubrokflag4"
        Me.chksubrokflag3.Name = "chksubrokflag3"
        Me.chksubrokflag1.Name = "chksubrokflag1"
        Me.chksubrokflag2.Name = "chksubrokflag2"
        Me.GroupControl1.Name = "GroupControl1"
        Me.grConClientList.Name = "grConClientList"
        Me.grVwClientList.Name = "grVwClientList"
        Me.GridColumn3.Name = "GridColumn3"
        Me.Repochkld.Name = "Repochkld"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn5.Name = "GridColumn5"
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.GroupControl12.Name = "GroupControl12"
        Me.GroupControl11.Name = "GroupControl11"
        Me.GroupControl10.Name = "GroupControl10"
        Me.GroupControl8.Name = "GroupControl8"
        Me.GroupControl9.Name = "GroupControl9"
        Me.GroupControl7.Name = "GroupControl7"
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl2.Name = "GroupControl2"
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.lblsubbroker1name.Name = "lblsubbroker1name"
        Me.lblsubbroker4name.Name = "lblsubbroker4name"
        Me.lblsubbroker3name.Name = "lblsubbroker3name"
        Me.lblsubbroker2name.Name = "lblsubbroker2name"
        Me.nchkSelectAllClient.Name = "nchkSelectAllClient"
        Me.GroupControl13.Name = "GroupControl13"
        Me.btnBulkSelectFile.Name = "btnBulkSelectFile"
        Me.btnBulkExit.Name = "btnBulkExit"
        Me.btnBulkImportFile.Name = "btnBulkImportFile"
        Me.grConMain.Name = "grConMain"
        Me.grVwMain.Name = "grVwMain"
        Me.lblFirm.Name = "lblFirm"
        Me.leBulkfirm.Name = "leBulkfirm"
        Me.picedit.Name = "picedit"
        Me.hylnkSampleFile.Name = "hylnkSampleFile"
        Me.ctxtLDStocktrades.Name = "ctxtLDStocktrades"
        Me.ctxtldBankTrades.Name = "ctxtldBankTrades"
        Me.LabelControl9.Name = "LabelControl9"
        Me.ctxtldNIFTYTrades.Name = "ctxtldNIFTYTrades"
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl11.Name = "LabelControl11"
        Me.ctxtvolbrokerage4.Name = "ctxtvolbrokerage4"
        Me.ctxtvolbrokerage3.Name = "ctxtvolbrokerage3"
        Me.ctxtvolbrokerage2.Name = "ctxtvolbrokerage2"
        Me.lblldvolbrokerage1.Name = "lblldvolbrokerage1"
        Me.ctxtvolbrokerage1.Name = "ctxtvolbrokerage1"
        Me.lblldvolbrokerage4.Name = "lblldvolbrokerage4"
        Me.lblldvolbrokerage3.Name = "lblldvolbrokerage3"
        Me.lblldvolbrokerage2.Name = "lblldvolbrokerage2"
        Me.ctxtldslbmtrade.Name = "ctxtldslbmtrade"
        Me.LabelControl12.Name = "LabelControl12"
        Me.leslbm4per.Name = "leslbm4per"
        Me.LabelControl52.Name = "LabelControl52"
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2})
        Me.GroupControl1.Location = New System.Drawing.Point(4, 4)
        Me.GroupControl1.Size = New System.Drawing.Size(560, 150)
        Me.XtraTabPage1.Controls.Add(Me.GroupControl1)
        Me.lblldfirmname.Location = New System.Drawing.Point(10, 26)
        Me.lblldfirmname.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl1.Controls.Add(Me.lblldfirmname)
        Me.leldfirmname.Location = New System.Drawing.Point(86, 26)
        Me.leldfirmname.Size = New System.Drawing.Size(180, 22)
        Me.GroupControl1.Controls.Add(Me.leldfirmname)
        Me.LabelControl1.Location = New System.Drawing.Point(272, 26)
        Me.LabelControl1.Size = New System.Drawing.Size(60, 22)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.ccboBranch.Location = New System.Drawing.Point(338, 26)
        Me.ccboBranch.Size = New System.Drawing.Size(150, 22)
        Me.GroupControl1.Controls.Add(Me.ccboBranch)
        Me.nchkFamilyCode.Location = New System.Drawing.Point(10, 52)
        Me.nchkFamilyCode.Size = New System.Drawing.Size(20, 22)
        Me.GroupControl1.Controls.Add(Me.nchkFamilyCode)
        Me.ctxtFamilyCodeFrom.Location = New System.Drawing.Point(36, 52)
        Me.ctxtFamilyCodeFrom.Size = New System.Drawing.Size(120, 22)
        Me.GroupControl1.Controls.Add(Me.ctxtFamilyCodeFrom)
        Me.LabelControl2.Location = New System.Drawing.Point(162, 52)
        Me.LabelControl2.Size = New System.Drawing.Size(30, 22)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.ctxtFamilyCodeTo.Location = New System.Drawing.Point(198, 52)
        Me.ctxtFamilyCodeTo.Size = New System.Drawing.Size(120, 22)
        Me.GroupControl1.Controls.Add(Me.ctxtFamilyCodeTo)
        Me.nchkEntireClient.Location = New System.Drawing.Point(10, 78)
        Me.nchkEntireClient.Size = New System.Drawing.Size(20, 22)
        Me.GroupControl1.Controls.Add(Me.nchkEntireClient)
        Me.lblFromClient.Location = New System.Drawing.Point(36, 78)
        Me.lblFromClient.Size = New System.Drawing.Size(60, 22)
        Me.GroupControl1.Controls.Add(Me.lblFromClient)
        Me.ntxtFromClient.Location = New System.Drawing.Point(102, 78)
        Me.ntxtFromClient.Size = New System.Drawing.Size(120, 22)
        Me.GroupControl1.Controls.Add(Me.ntxtFromClient)
        Me.lblToClient.Location = New System.Drawing.Point(228, 78)
        Me.lblToClient.Size = New System.Drawing.Size(30, 22)
        Me.GroupControl1.Controls.Add(Me.lblToClient)
        Me.ntxtToClient.Location = New System.Drawing.Point(264, 78)
        Me.ntxtToClient.Size = New System.Drawing.Size(120, 22)
        Me.GroupControl1.Controls.Add(Me.ntxtToClient)
        Me.cmdRefresh.Location = New System.Drawing.Point(10, 112)
        Me.cmdRefresh.Size = New System.Drawing.Size(80, 22)
        Me.GroupControl1.Controls.Add(Me.cmdRefresh)
        Me.cmdEdit.Location = New System.Drawing.Point(94, 112)
        Me.cmdEdit.Size = New System.Drawing.Size(80, 22)
        Me.GroupControl1.Controls.Add(Me.cmdEdit)
        Me.cmdImportClientList.Location = New System.Drawing.Point(178, 112)
        Me.cmdImportClientList.Size = New System.Drawing.Size(110, 22)
        Me.GroupControl1.Controls.Add(Me.cmdImportClientList)
        Me.cmdsave.Location = New System.Drawing.Point(292, 112)
        Me.cmdsave.Size = New System.Drawing.Size(80, 22)
        Me.GroupControl1.Controls.Add(Me.cmdsave)
        Me.btnTransmitInLD.Location = New System.Drawing.Point(376, 112)
        Me.btnTransmitInLD.Size = New System.Drawing.Size(100, 22)
        Me.GroupControl1.Controls.Add(Me.btnTransmitInLD)
        Me.cmdexit.Location = New System.Drawing.Point(480, 112)
        Me.cmdexit.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl1.Controls.Add(Me.cmdexit)
        Me.GroupControl2.Location = New System.Drawing.Point(570, 4)
        Me.GroupControl2.Size = New System.Drawing.Size(260, 150)
        Me.XtraTabPage1.Controls.Add(Me.GroupControl2)
        Me.nchkSelectAllExch.Location = New System.Drawing.Point(10, 24)
        Me.nchkSelectAllExch.Size = New System.Drawing.Size(110, 22)
        Me.GroupControl2.Controls.Add(Me.nchkSelectAllExch)
        Me.chkDefaultExchange.Location = New System.Drawing.Point(126, 24)
        Me.chkDefaultExchange.Size = New System.Drawing.Size(120, 22)
        Me.GroupControl2.Controls.Add(Me.chkDefaultExchange)
        Me.grConExchange.Location = New System.Drawing.Point(6, 50)
        Me.grConExchange.Size = New System.Drawing.Size(248, 94)
        Me.GroupControl2.Controls.Add(Me.grConExchange)
        Me.GroupControl3.Location = New System.Drawing.Point(836, 4)
        Me.GroupControl3.Size = New System.Drawing.Size(340, 300)
        Me.XtraTabPage1.Controls.Add(Me.GroupControl3)
        Me.nchkSelectAllClient.Location = New System.Drawing.Point(10, 24)
        Me.nchkSelectAllClient.Size = New System.Drawing.Size(120, 22)
        Me.GroupControl3.Controls.Add(Me.nchkSelectAllClient)
        Me.grConClientList.Location = New System.Drawing.Point(6, 50)
        Me.grConClientList.Size = New System.Drawing.Size(328, 244)
        Me.GroupControl3.Controls.Add(Me.grConClientList)
        Me.GroupControl8.Location = New System.Drawing.Point(4, 158)
        Me.GroupControl8.Size = New System.Drawing.Size(826, 146)
        Me.XtraTabPage1.Controls.Add(Me.GroupControl8)
        Me.LabelControl7.Location = New System.Drawing.Point(10, 26)
        Me.LabelControl7.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl8.Controls.Add(Me.LabelControl7)
        Me.dtxtsubbrokolddate.Location = New System.Drawing.Point(106, 26)
        Me.dtxtsubbrokolddate.Size = New System.Drawing.Size(110, 22)
        Me.GroupControl8.Controls.Add(Me.dtxtsubbrokolddate)
        Me.LabelControl8.Location = New System.Drawing.Point(222, 26)
        Me.LabelControl8.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl8.Controls.Add(Me.LabelControl8)
        Me.dtxtsubbrokvaliddate.Location = New System.Drawing.Point(318, 26)
        Me.dtxtsubbrokvaliddate.Size = New System.Drawing.Size(110, 22)
        Me.GroupControl8.Controls.Add(Me.dtxtsubbrokvaliddate)
        Me.nchkBusinessRule.Location = New System.Drawing.Point(434, 26)
        Me.nchkBusinessRule.Size = New System.Drawing.Size(160, 22)
        Me.GroupControl8.Controls.Add(Me.nchkBusinessRule)
        Me.LabelControl3.Location = New System.Drawing.Point(10, 56)
        Me.LabelControl3.Size = New System.Drawing.Size(60, 22)
        Me.GroupControl8.Controls.Add(Me.LabelControl3)
        Me.ctxtldcashsegment.Location = New System.Drawing.Point(76, 56)
        Me.ctxtldcashsegment.Size = New System.Drawing.Size(110, 22)
        Me.GroupControl8.Controls.Add(Me.ctxtldcashsegment)
        Me.LabelControl4.Location = New System.Drawing.Point(192, 56)
        Me.LabelControl4.Size = New System.Drawing.Size(60, 22)
        Me.GroupControl8.Controls.Add(Me.LabelControl4)
        Me.ctxtldfuturestrades.Location = New System.Drawing.Point(258, 56)
        Me.ctxtldfuturestrades.Size = New System.Drawing.Size(110, 22)
        Me.GroupControl8.Controls.Add(Me.ctxtldfuturestrades)
        Me.LabelControl5.Location = New System.Drawing.Point(374, 56)
        Me.LabelControl5.Size = New System.Drawing.Size(60, 22)
        Me.GroupControl8.Controls.Add(Me.LabelControl5)
        Me.ctxtldoptiontrades.Location = New System.Drawing.Point(440, 56)
        Me.ctxtldoptiontrades.Size = New System.Drawing.Size(110, 22)
        Me.GroupControl8.Controls.Add(Me.ctxtldoptiontrades)
        Me.LabelControl6.Location = New System.Drawing.Point(556, 56)
        Me.LabelControl6.Size = New System.Drawing.Size(60, 22)
        Me.GroupControl8.Controls.Add(Me.LabelControl6)
        Me.ctxtldslbmtrade.Location = New System.Drawing.Point(622, 56)
        Me.ctxtldslbmtrade.Size = New System.Drawing.Size(110, 22)
        Me.GroupControl8.Controls.Add(Me.ctxtldslbmtrade)
        Me.LabelControl9.Location = New System.Drawing.Point(10, 86)
        Me.LabelControl9.Size = New System.Drawing.Size(60, 22)
        Me.GroupControl8.Controls.Add(Me.LabelControl9)
        Me.ctxtldNIFTYTrades.Location = New System.Drawing.Point(76, 86)
        Me.ctxtldNIFTYTrades.Size = New System.Drawing.Size(110, 22)
        Me.GroupControl8.Controls.Add(Me.ctxtldNIFTYTrades)
        Me.LabelControl10.Location = New System.Drawing.Point(192, 86)
        Me.LabelControl10.Size = New System.Drawing.Size(60, 22)
        Me.GroupControl8.Controls.Add(Me.LabelControl10)
        Me.ctxtldBankTrades.Location = New System.Drawing.Point(258, 86)
        Me.ctxtldBankTrades.Size = New System.Drawing.Size(110, 22)
        Me.GroupControl8.Controls.Add(Me.ctxtldBankTrades)
        Me.LabelControl11.Location = New System.Drawing.Point(374, 86)
        Me.LabelControl11.Size = New System.Drawing.Size(60, 22)
        Me.GroupControl8.Controls.Add(Me.LabelControl11)
        Me.ctxtLDStocktrades.Location = New System.Drawing.Point(440, 86)
        Me.ctxtLDStocktrades.Size = New System.Drawing.Size(110, 22)
        Me.GroupControl8.Controls.Add(Me.ctxtLDStocktrades)
        Me.LabelControl12.Location = New System.Drawing.Point(556, 86)
        Me.LabelControl12.Size = New System.Drawing.Size(60, 22)
        Me.GroupControl8.Controls.Add(Me.LabelControl12)
        Me.GroupControl4.Location = New System.Drawing.Point(4, 310)
        Me.GroupControl4.Size = New System.Drawing.Size(290, 230)
        Me.XtraTabPage1.Controls.Add(Me.GroupControl4)
        Me.chksubrokflag1.Location = New System.Drawing.Point(10, 24)
        Me.chksubrokflag1.Size = New System.Drawing.Size(20, 22)
        Me.GroupControl4.Controls.Add(Me.chksubrokflag1)
        Me.lblldsubcode1.Location = New System.Drawing.Point(36, 24)
        Me.lblldsubcode1.Size = New System.Drawing.Size(60, 22)
        Me.GroupControl4.Controls.Add(Me.lblldsubcode1)
        Me.ctxtsubcode1.Location = New System.Drawing.Point(102, 24)
        Me.ctxtsubcode1.Size = New System.Drawing.Size(80, 22)
        Me.GroupControl4.Controls.Add(Me.ctxtsubcode1)
        Me.lblsubbroker1name.Location = New System.Drawing.Point(188, 24)
        Me.lblsubbroker1name.Size = New System.Drawing.Size(100, 22)
        Me.GroupControl4.Controls.Add(Me.lblsubbroker1name)
        Me.ntxtjobbing1.Location = New System.Drawing.Point(102, 52)
        Me.ntxtjobbing1.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl4.Controls.Add(Me.ntxtjobbing1)
        Me.lejobbing1per.Location = New System.Drawing.Point(198, 52)
        Me.lejobbing1per.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl4.Controls.Add(Me.lejobbing1per)
        Me.ntxtdelivery1.Location = New System.Drawing.Point(102, 80)
        Me.ntxtdelivery1.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl4.Controls.Add(Me.ntxtdelivery1)
        Me.ledelivery1per.Location = New System.Drawing.Point(198, 80)
        Me.ledelivery1per.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl4.Controls.Add(Me.ledelivery1per)
        Me.ntxtfutures1.Location = New System.Drawing.Point(102, 108)
        Me.ntxtfutures1.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl4.Controls.Add(Me.ntxtfutures1)
        Me.lefutures1per.Location = New System.Drawing.Point(198, 108)
        Me.lefutures1per.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl4.Controls.Add(Me.lefutures1per)
        Me.ntxtoptions1.Location = New System.Drawing.Point(102, 136)
        Me.ntxtoptions1.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl4.Controls.Add(Me.ntxtoptions1)
        Me.leoptions1per.Location = New System.Drawing.Point(198, 136)
        Me.leoptions1per.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl4.Controls.Add(Me.leoptions1per)
        Me.ntxtslbm1.Location = New System.Drawing.Point(102, 164)
        Me.ntxtslbm1.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl4.Controls.Add(Me.ntxtslbm1)
        Me.leslbm1per.Location = New System.Drawing.Point(198, 164)
        Me.leslbm1per.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl4.Controls.Add(Me.leslbm1per)
        Me.lblldvolbrokerage1.Location = New System.Drawing.Point(10, 192)
        Me.lblldvolbrokerage1.Size = New System.Drawing.Size(80, 22)
        Me.GroupControl4.Controls.Add(Me.lblldvolbrokerage1)
        Me.ctxtvolbrokerage1.Location = New System.Drawing.Point(102, 192)
        Me.ctxtvolbrokerage1.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl4.Controls.Add(Me.ctxtvolbrokerage1)
        Me.GroupControl5.Location = New System.Drawing.Point(298, 310)
        Me.GroupControl5.Size = New System.Drawing.Size(290, 230)
        Me.XtraTabPage1.Controls.Add(Me.GroupControl5)
        Me.chksubrokflag2.Location = New System.Drawing.Point(10, 24)
        Me.chksubrokflag2.Size = New System.Drawing.Size(20, 22)
        Me.GroupControl5.Controls.Add(Me.chksubrokflag2)
        Me.lblldsubcode2.Location = New System.Drawing.Point(36, 24)
        Me.lblldsubcode2.Size = New System.Drawing.Size(60, 22)
        Me.GroupControl5.Controls.Add(Me.lblldsubcode2)
        Me.ctxtsubcode2.Location = New System.Drawing.Point(102, 24)
        Me.ctxtsubcode2.Size = New System.Drawing.Size(80, 22)
        Me.GroupControl5.Controls.Add(Me.ctxtsubcode2)
        Me.lblsubbroker2name.Location = New System.Drawing.Point(188, 24)
        Me.lblsubbroker2name.Size = New System.Drawing.Size(100, 22)
        Me.GroupControl5.Controls.Add(Me.lblsubbroker2name)
        Me.ntxtjobbing2.Location = New System.Drawing.Point(102, 52)
        Me.ntxtjobbing2.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl5.Controls.Add(Me.ntxtjobbing2)
        Me.lejobbing2per.Location = New System.Drawing.Point(198, 52)
        Me.lejobbing2per.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl5.Controls.Add(Me.lejobbing2per)
        Me.ntxtdelivery2.Location = New System.Drawing.Point(102, 80)
        Me.ntxtdelivery2.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl5.Controls.Add(Me.ntxtdelivery2)
        Me.ledelivery2per.Location = New System.Drawing.Point(198, 80)
        Me.ledelivery2per.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl5.Controls.Add(Me.ledelivery2per)
        Me.ntxtfutures2.Location = New System.Drawing.Point(102, 108)
        Me.ntxtfutures2.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl5.Controls.Add(Me.ntxtfutures2)
        Me.lefutures2per.Location = New System.Drawing.Point(198, 108)
        Me.lefutures2per.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl5.Controls.Add(Me.lefutures2per)
        Me.ntxtoptions2.Location = New System.Drawing.Point(102, 136)
        Me.ntxtoptions2.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl5.Controls.Add(Me.ntxtoptions2)
        Me.leoptions2per.Location = New System.Drawing.Point(198, 136)
        Me.leoptions2per.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl5.Controls.Add(Me.leoptions2per)
        Me.ntxtslbm2.Location = New System.Drawing.Point(102, 164)
        Me.ntxtslbm2.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl5.Controls.Add(Me.ntxtslbm2)
        Me.leslbm2per.Location = New System.Drawing.Point(198, 164)
        Me.leslbm2per.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl5.Controls.Add(Me.leslbm2per)
        Me.lblldvolbrokerage2.Location = New System.Drawing.Point(10, 192)
        Me.lblldvolbrokerage2.Size = New System.Drawing.Size(80, 22)
        Me.GroupControl5.Controls.Add(Me.lblldvolbrokerage2)
        Me.ctxtvolbrokerage2.Location = New System.Drawing.Point(102, 192)
        Me.ctxtvolbrokerage2.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl5.Controls.Add(Me.ctxtvolbrokerage2)
        Me.GroupControl6.Location = New System.Drawing.Point(592, 310)
        Me.GroupControl6.Size = New System.Drawing.Size(290, 230)
        Me.XtraTabPage1.Controls.Add(Me.GroupControl6)
        Me.chksubrokflag3.Location = New System.Drawing.Point(10, 24)
        Me.chksubrokflag3.Size = New System.Drawing.Size(20, 22)
        Me.GroupControl6.Controls.Add(Me.chksubrokflag3)
        Me.lblldsubcode3.Location = New System.Drawing.Point(36, 24)
        Me.lblldsubcode3.Size = New System.Drawing.Size(60, 22)
        Me.GroupControl6.Controls.Add(Me.lblldsubcode3)
        Me.ctxtldsubcode3.Location = New System.Drawing.Point(102, 24)
        Me.ctxtldsubcode3.Size = New System.Drawing.Size(80, 22)
        Me.GroupControl6.Controls.Add(Me.ctxtldsubcode3)
        Me.lblsubbroker3name.Location = New System.Drawing.Point(188, 24)
        Me.lblsubbroker3name.Size = New System.Drawing.Size(100, 22)
        Me.GroupControl6.Controls.Add(Me.lblsubbroker3name)
        Me.ntxtjobbing3.Location = New System.Drawing.Point(102, 52)
        Me.ntxtjobbing3.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl6.Controls.Add(Me.ntxtjobbing3)
        Me.lejobbing3per.Location = New System.Drawing.Point(198, 52)
        Me.lejobbing3per.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl6.Controls.Add(Me.lejobbing3per)
        Me.ntxtdelivery3.Location = New System.Drawing.Point(102, 80)
        Me.ntxtdelivery3.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl6.Controls.Add(Me.ntxtdelivery3)
        Me.ledelivery3per.Location = New System.Drawing.Point(198, 80)
        Me.ledelivery3per.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl6.Controls.Add(Me.ledelivery3per)
        Me.ntxtfutures3.Location = New System.Drawing.Point(102, 108)
        Me.ntxtfutures3.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl6.Controls.Add(Me.ntxtfutures3)
        Me.lefutures3per.Location = New System.Drawing.Point(198, 108)
        Me.lefutures3per.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl6.Controls.Add(Me.lefutures3per)
        Me.ntxtoptions3.Location = New System.Drawing.Point(102, 136)
        Me.ntxtoptions3.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl6.Controls.Add(Me.ntxtoptions3)
        Me.leoptions3per.Location = New System.Drawing.Point(198, 136)
        Me.leoptions3per.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl6.Controls.Add(Me.leoptions3per)
        Me.ntxtslbm3.Location = New System.Drawing.Point(102, 164)
        Me.ntxtslbm3.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl6.Controls.Add(Me.ntxtslbm3)
        Me.leslbm3per.Location = New System.Drawing.Point(198, 164)
        Me.leslbm3per.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl6.Controls.Add(Me.leslbm3per)
        Me.lblldvolbrokerage3.Location = New System.Drawing.Point(10, 192)
        Me.lblldvolbrokerage3.Size = New System.Drawing.Size(80, 22)
        Me.GroupControl6.Controls.Add(Me.lblldvolbrokerage3)
        Me.ctxtvolbrokerage3.Location = New System.Drawing.Point(102, 192)
        Me.ctxtvolbrokerage3.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl6.Controls.Add(Me.ctxtvolbrokerage3)
        Me.GroupControl7.Location = New System.Drawing.Point(886, 310)
        Me.GroupControl7.Size = New System.Drawing.Size(290, 230)
        Me.XtraTabPage1.Controls.Add(Me.GroupControl7)
        Me.chksubrokflag4.Location = New System.Drawing.Point(10, 24)
        Me.chksubrokflag4.Size = New System.Drawing.Size(20, 22)
        Me.GroupControl7.Controls.Add(Me.chksubrokflag4)
        Me.lblldsubcode4.Location = New System.Drawing.Point(36, 24)
        Me.lblldsubcode4.Size = New System.Drawing.Size(60, 22)
        Me.GroupControl7.Controls.Add(Me.lblldsubcode4)
        Me.ctxtldsubcode4.Location = New System.Drawing.Point(102, 24)
        Me.ctxtldsubcode4.Size = New System.Drawing.Size(80, 22)
        Me.GroupControl7.Controls.Add(Me.ctxtldsubcode4)
        Me.lblsubbroker4name.Location = New System.Drawing.Point(188, 24)
        Me.lblsubbroker4name.Size = New System.Drawing.Size(100, 22)
        Me.GroupControl7.Controls.Add(Me.lblsubbroker4name)
        Me.ntxtjobbing4.Location = New System.Drawing.Point(102, 52)
        Me.ntxtjobbing4.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl7.Controls.Add(Me.ntxtjobbing4)
        Me.lejobbing4per.Location = New System.Drawing.Point(198, 52)
        Me.lejobbing4per.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl7.Controls.Add(Me.lejobbing4per)
        Me.ntxtdelivery4.Location = New System.Drawing.Point(102, 80)
        Me.ntxtdelivery4.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl7.Controls.Add(Me.ntxtdelivery4)
        Me.ledelivery4per.Location = New System.Drawing.Point(198, 80)
        Me.ledelivery4per.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl7.Controls.Add(Me.ledelivery4per)
        Me.ntxtfutures4.Location = New System.Drawing.Point(102, 108)
        Me.ntxtfutures4.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl7.Controls.Add(Me.ntxtfutures4)
        Me.lefutures4per.Location = New System.Drawing.Point(198, 108)
        Me.lefutures4per.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl7.Controls.Add(Me.lefutures4per)
        Me.ntxtoptions4.Location = New System.Drawing.Point(102, 136)
        Me.ntxtoptions4.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl7.Controls.Add(Me.ntxtoptions4)
        Me.leoptions4per.Location = New System.Drawing.Point(198, 136)
        Me.leoptions4per.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl7.Controls.Add(Me.leoptions4per)
        Me.ntxtslbm4.Location = New System.Drawing.Point(102, 164)
        Me.ntxtslbm4.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl7.Controls.Add(Me.ntxtslbm4)
        Me.leslbm4per.Location = New System.Drawing.Point(198, 164)
        Me.leslbm4per.Size = New System.Drawing.Size(70, 22)
        Me.GroupControl7.Controls.Add(Me.leslbm4per)
        Me.lblldvolbrokerage4.Location = New System.Drawing.Point(10, 192)
        Me.lblldvolbrokerage4.Size = New System.Drawing.Size(80, 22)
        Me.GroupControl7.Controls.Add(Me.lblldvolbrokerage4)
        Me.ctxtvolbrokerage4.Location = New System.Drawing.Point(102, 192)
        Me.ctxtvolbrokerage4.Size = New System.Drawing.Size(90, 22)
        Me.GroupControl7.Controls.Add(Me.ctxtvolbrokerage4)
        Me.GroupControl13.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl13.Size = New System.Drawing.Size(1180, 64)
        Me.lblFirm.Location = New System.Drawing.Point(10, 28)
        Me.lblFirm.Size = New System.Drawing.Size(50, 22)
        Me.GroupControl13.Controls.Add(Me.lblFirm)
        Me.leBulkfirm.Location = New System.Drawing.Point(66, 28)
        Me.leBulkfirm.Size = New System.Drawing.Size(200, 22)
        Me.GroupControl13.Controls.Add(Me.leBulkfirm)
        Me.btnBulkSelectFile.Location = New System.Drawing.Point(272, 28)
        Me.btnBulkSelectFile.Size = New System.Drawing.Size(100, 22)
        Me.GroupControl13.Controls.Add(Me.btnBulkSelectFile)
        Me.btnBulkImportFile.Location = New System.Drawing.Point(378, 28)
        Me.btnBulkImportFile.Size = New System.Drawing.Size(100, 22)
        Me.GroupControl13.Controls.Add(Me.btnBulkImportFile)
        Me.btnBulkExit.Location = New System.Drawing.Point(484, 28)
        Me.btnBulkExit.Size = New System.Drawing.Size(80, 22)
        Me.GroupControl13.Controls.Add(Me.btnBulkExit)
        Me.hylnkSampleFile.Location = New System.Drawing.Point(570, 28)
        Me.hylnkSampleFile.Size = New System.Drawing.Size(140, 22)
        Me.GroupControl13.Controls.Add(Me.hylnkSampleFile)
        Me.picedit.Location = New System.Drawing.Point(716, 28)
        Me.picedit.Size = New System.Drawing.Size(30, 22)
        Me.GroupControl13.Controls.Add(Me.picedit)
        Me.grConMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabPage2.Controls.Add(Me.grConMain)
        Me.XtraTabPage2.Controls.Add(Me.GroupControl13)
        ' The grids and their views; the exchange and client views each start with the unbound check column "Client".
        Me.grConExchange.MainView = Me.grVwExchange
        Me.grConExchange.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.grConExchange.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwExchange})
        Me.grVwExchange.GridControl = Me.grConExchange
        Me.grVwExchange.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2})
        Me.GridColumn1.FieldName = "Client"
        Me.GridColumn1.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn1.UnboundType = DevExpress.Data.UnboundColumnType.Integer
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn2.FieldName = "exchange_code"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.RepositoryItemCheckEdit1.ValueChecked = 1
        Me.RepositoryItemCheckEdit1.ValueUnchecked = 0
        Me.grConClientList.MainView = Me.grVwClientList
        Me.grConClientList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repochkld})
        Me.grConClientList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwClientList})
        Me.grVwClientList.GridControl = Me.grConClientList
        Me.grVwClientList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn3, Me.GridColumn4, Me.GridColumn5})
        Me.GridColumn3.FieldName = "Client"
        Me.GridColumn3.ColumnEdit = Me.Repochkld
        Me.GridColumn3.UnboundType = DevExpress.Data.UnboundColumnType.Integer
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 0
        Me.GridColumn4.FieldName = "clientcode"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 1
        Me.GridColumn5.FieldName = "clientname"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 2
        Me.Repochkld.ValueChecked = 1
        Me.Repochkld.ValueUnchecked = 0
        Me.grConMain.MainView = Me.grVwMain
        Me.grConMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwMain})
        Me.grVwMain.GridControl = Me.grConMain
        ' The family and client range boxes open with their boxes ticked, as Escape's reset leaves them.
        Me.nchkFamilyCode.Checked = True
        Me.nchkEntireClient.Checked = True
        ' The buttons, with the captions their Ctrl shortcuts name.
        Me.cmdRefresh.Text = "&Refresh"
        Me.cmdEdit.Text = "&Edit"
        Me.cmdsave.Text = "&Save"
        Me.cmdImportClientList.Text = "&Import"
        Me.cmdexit.Text = "E&xit"
        ' and the others the captions their names and messages give.
        Me.btnTransmitInLD.Text = "Transmit in LD"
        Me.btnBulkSelectFile.Text = "Select File"
        Me.btnBulkImportFile.Text = "Import File"
        Me.btnBulkExit.Text = "Exit"
        Me.XtraTabPage1.Text = "Sub Brokerage"
        Me.XtraTabPage2.Text = "Import Bulk Ledger"
        Me.lblldfirmname.Text = "Firm Name"
        Me.lblFirm.Text = "Firm"
        Me.lblFromClient.Text = "From Client"
        Me.lblToClient.Text = "To Client"
        Me.lblldsubcode1.Text = "Sub Broker 1"
        Me.lblldsubcode2.Text = "Sub Broker 2"
        Me.lblldsubcode3.Text = "Sub Broker 3"
        Me.lblldsubcode4.Text = "Sub Broker 4"
        ' The tool and status bars.
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.BarMainMenu, Me.Bar3})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.MainMenu = Me.BarMainMenu
        Me.BarManager1.StatusBar = Me.Bar3
        Me.BarMainMenu.BarName = "Main menu"
        Me.BarMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar3.BarName = "Status bar"
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        ' The form.
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1184, 600)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.KeyPreview = True
        Me.Name = "frmBulkSubBrokerage"
        Me.Text = "Sub Brokerage Variation"
    End Sub

End Class

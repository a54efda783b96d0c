Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Common

' Members that the UCC registration FrmRalsaRioRegistration calls and no file declares:
' its pieces come from other programs and name their globals, constants and helpers; each is here in its smallest
' working form, handing on to this program's own helpers (LD_DataTable, ShowMessage, CatchOperations, ...).
Partial Public Class FrmRalsaRioRegistration

    ''' <summary>
    ''' The designer pieces declare the screen's controls and no piece makes them: this makes each one and lays them
    ''' out (the criteria on the left, the toolbar's bar, the client list, export and rejection grids on their tabs).
    ''' </summary>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Bar4 = New DevExpress.XtraBars.Bar()
        Me.BarDockControl10 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl11 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl3 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl4 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl5 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl6 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl7 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl8 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl9 = New DevExpress.XtraBars.BarDockControl()
        Me.CcmSearchLookupEditView1 = New CCMSearchLookupEditView()
        Me.CcmSearchLookupEditView2 = New CCMSearchLookupEditView()
        Me.CcmSearchLookupEditView3 = New CCMSearchLookupEditView()
        Me.ChkAccClosoure = New DevExpress.XtraEditors.CheckEdit()
        Me.ChkSegmentClosoure = New DevExpress.XtraEditors.CheckEdit()
        Me.CmbBulkUccOption = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ColRejExchange = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColRejFirmNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.ImageCollectionNewM = New DevExpress.Utils.ImageCollection()
        Me.ImageListSuccess = New System.Windows.Forms.ImageList(Me.components)
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RepPopupContedit = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.SearchLookupEditView = New CCMSearchLookupEditView()
        Me.Stylelbl = New DevExpress.XtraEditors.StyleController()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barMgrUcc = New DevExpress.XtraBars.BarManager(Me.components)
        Me.cboDtCriteriaType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.chkCommodityItems = New DevExpress.XtraEditors.CheckEdit()
        Me.chkEditEntireBranch = New DevExpress.XtraEditors.CheckEdit()
        Me.chkEditEntireClient = New DevExpress.XtraEditors.CheckEdit()
        Me.chkEditEntireDt = New DevExpress.XtraEditors.CheckEdit()
        Me.chkNofile = New DevExpress.XtraEditors.CheckEdit()
        Me.chkSelectAll = New DevExpress.XtraEditors.CheckEdit()
        Me.chkSendCompulBankDetails = New DevExpress.XtraEditors.CheckEdit()
        Me.chkSingleFile = New DevExpress.XtraEditors.CheckEdit()
        Me.chkbkbraddrepla = New DevExpress.XtraEditors.CheckEdit()
        Me.chkclearexpclients = New DevExpress.XtraEditors.CheckEdit()
        Me.chkexportPAN = New DevExpress.XtraEditors.CheckEdit()
        Me.chkignoreinactivecl = New DevExpress.XtraEditors.CheckEdit()
        Me.chkmodifieddata = New DevExpress.XtraEditors.CheckEdit()
        Me.chkonlyunexpclient = New DevExpress.XtraEditors.CheckEdit()
        Me.chkselectedclient = New DevExpress.XtraEditors.CheckEdit()
        Me.cmbOption = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.colCopyLocal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colExchange1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFailedCnt = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFileName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMessage = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSuccessCnt = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSucess = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.dteditEndOpening = New DevExpress.XtraEditors.DateEdit()
        Me.dteditStartOpening = New DevExpress.XtraEditors.DateEdit()
        Me.grConAPIStatus = New DevExpress.XtraGrid.GridControl()
        Me.grConExportDetail = New DevExpress.XtraGrid.GridControl()
        Me.grConRejection = New DevExpress.XtraGrid.GridControl()
        Me.grVwExportDetail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grVwRejection = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grconClientList = New DevExpress.XtraGrid.GridControl()
        Me.grpCtrlBranch = New DevExpress.XtraEditors.GroupControl()
        Me.grpCtrlClient = New DevExpress.XtraEditors.GroupControl()
        Me.grpCtrlDate = New DevExpress.XtraEditors.GroupControl()
        Me.grpCtrlExch = New DevExpress.XtraEditors.GroupControl()
        Me.grpCtrlExpCriteria = New DevExpress.XtraEditors.GroupControl()
        Me.grpctrlclstatus = New DevExpress.XtraEditors.GroupControl()
        Me.grvwAPIStatus = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grvwClientList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblOption = New DevExpress.XtraEditors.LabelControl()
        Me.lblSelectedCount = New System.Windows.Forms.LinkLabel()
        Me.leBranch = New CCMSearchLookupEdit()
        Me.leClient = New CCMSearchLookupEdit()
        Me.leExchange = New CCMSearchLookupEdit()
        Me.leFirmname = New CCMSearchLookupEdit()
        Me.leldatuthoclientstatus = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.leucccategory = New DevExpress.XtraEditors.LookUpEdit()
        Me.meMsg = New DevExpress.XtraEditors.MemoEdit()
        Me.ntxtBatchno = New DevExpress.XtraEditors.TextEdit()
        Me.pnlGrid = New DevExpress.XtraEditors.PanelControl()
        Me.pnlSelectAll = New DevExpress.XtraEditors.PanelControl()
        Me.popUpContainerCtrlMsg = New DevExpress.XtraEditors.PopupContainerControl()
        Me.repButEditCopyLocal = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.repButEditShowRejData = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.repImgCboSuccess = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.splitCtrlUcc = New DevExpress.XtraEditors.SplitContainerControl()
        Me.tabCtrlGrid = New DevExpress.XtraTab.XtraTabControl()
        Me.tabpgAPIUploadstatus = New DevExpress.XtraTab.XtraTabPage()
        Me.tabpgClDetail = New DevExpress.XtraTab.XtraTabPage()
        Me.tabpgExpDetail = New DevExpress.XtraTab.XtraTabPage()
        Me.tabpgRejectionDtl = New DevExpress.XtraTab.XtraTabPage()
        Me.Repochkld = New RepositoryItemCheckEdit()
        Me.SuspendLayout()
        Me.barMgrUcc.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar4})
        Me.barMgrUcc.DockControls.Add(Me.barDockControlTop)
        Me.barMgrUcc.DockControls.Add(Me.barDockControlBottom)
        Me.barMgrUcc.DockControls.Add(Me.barDockControlLeft)
        Me.barMgrUcc.DockControls.Add(Me.barDockControlRight)
        Me.barMgrUcc.Form = Me
        Me.Bar4.BarName = "Tools"
        Me.Bar4.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar4.Text = "Tools"
        ' The toolbar's buttons, which its click handler (OnBarItemClick) tells apart by name.
        For Each lcButton In {"BtnRefresh|Refresh", "BtnExportcsv|Export", "BtnAPIUpload|API Upload", "BtnImport|Import", "BtnExcel|Excel", "BtnClose|Close"}
            Dim loButton As New DevExpress.XtraBars.BarButtonItem With {.Name = lcButton.Split("|"c)(0), .Caption = lcButton.Split("|"c)(1)}
            Me.barMgrUcc.Items.Add(loButton)
            Me.Bar4.AddItem(loButton)
        Next
        ' The criteria: firm and exchange, the date range and its criteria, branch, client and the export options.
        Me.grpCtrlExch.Controls.AddRange(New Control() {Me.LabelControl1, Me.leFirmname, Me.LabelControl2, Me.leExchange, Me.LabelControl3, Me.ntxtBatchno, Me.lblOption, Me.cmbOption})
        Me.grpCtrlDate.Controls.AddRange(New Control() {Me.LabelControl4, Me.cboDtCriteriaType, Me.LabelControl5, Me.dteditStartOpening, Me.LabelControl6, Me.dteditEndOpening, Me.chkEditEntireDt})
        Me.grpCtrlBranch.Controls.AddRange(New Control() {Me.chkEditEntireBranch, Me.leBranch})
        Me.grpCtrlClient.Controls.AddRange(New Control() {Me.chkEditEntireClient, Me.leClient})
        Me.grpctrlclstatus.Controls.AddRange(New Control() {Me.LabelControl11, Me.leldatuthoclientstatus})
        Me.GroupControl2.Controls.AddRange(New Control() {Me.LabelControl7, Me.CmbBulkUccOption, Me.LabelControl8, Me.leucccategory})
        Me.grpCtrlExpCriteria.Controls.AddRange(New Control() {Me.chkignoreinactivecl, Me.chkselectedclient, Me.chkexportPAN, Me.chkSendCompulBankDetails, Me.chkbkbraddrepla,
                                                               Me.chkclearexpclients, Me.chkonlyunexpclient, Me.chkmodifieddata, Me.chkCommodityItems, Me.ChkAccClosoure,
                                                               Me.ChkSegmentClosoure, Me.chkNofile, Me.chkSingleFile})
        Dim lnTop As Integer = 0
        For Each loGroup As GroupControl In {Me.grpCtrlExch, Me.grpCtrlDate, Me.grpCtrlBranch, Me.grpCtrlClient, Me.grpctrlclstatus, Me.GroupControl2, Me.grpCtrlExpCriteria}
            Dim lnY As Integer = 22
            For Each loControl As Control In loGroup.Controls
                loControl.SetBounds(8, lnY, 220, 20)
                lnY += 24
            Next
            loGroup.SetBounds(0, lnTop, 240, lnY + 4)
            lnTop += lnY + 8
            Me.Panel1.Controls.Add(loGroup)
        Next
        Me.Panel1.AutoScroll = True
        Me.Panel1.Dock = DockStyle.Left
        Me.Panel1.Width = 260
        ' The grids: the clients to register, the export's files, the exchange's rejections and the API's status.
        Me.grconClientList.MainView = Me.grvwClientList
        Me.grConExportDetail.MainView = Me.grVwExportDetail
        Me.grConRejection.MainView = Me.grVwRejection
        Me.grConAPIStatus.MainView = Me.grvwAPIStatus
        Me.grVwExportDetail.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colExchange1, Me.colFileName, Me.colSucess, Me.colSuccessCnt, Me.colFailedCnt, Me.colMessage, Me.colCopyLocal})
        ' The client list's columns, as its pieces read them: the tick, the client, its segment, transfer and check.
        Me.grvwClientList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5})
        Me.GridColumn1.FieldName = "IsSelected"
        Me.GridColumn2.FieldName = "CLIENT_CD"
        Me.GridColumn3.FieldName = "SEGMENT"
        Me.GridColumn4.FieldName = "TRANSFER_NUMBER"
        Me.GridColumn5.FieldName = "CHECKED_YN"
        Me.grVwRejection.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ColRejFirmNo, Me.ColRejExchange})
        Me.tabpgClDetail.Text = "Client Details"
        Me.tabpgExpDetail.Text = "Export Details"
        Me.tabpgRejectionDtl.Text = "Rejection Details"
        Me.tabpgAPIUploadstatus.Text = "API Upload Status"
        Dim loPages As New Dictionary(Of DevExpress.XtraTab.XtraTabPage, Control) From {
            {Me.tabpgClDetail, Me.grconClientList}, {Me.tabpgExpDetail, Me.grConExportDetail},
            {Me.tabpgRejectionDtl, Me.grConRejection}, {Me.tabpgAPIUploadstatus, Me.grConAPIStatus}}
        For Each loPage In loPages
            loPage.Value.Dock = DockStyle.Fill
            loPage.Key.Controls.Add(loPage.Value)
            Me.tabCtrlGrid.TabPages.Add(loPage.Key)
        Next
        Me.pnlSelectAll.Controls.AddRange(New Control() {Me.chkSelectAll, Me.lblSelectedCount})
        Me.chkSelectAll.SetBounds(4, 4, 100, 20)
        Me.lblSelectedCount.SetBounds(110, 4, 200, 20)
        Me.pnlSelectAll.Dock = DockStyle.Top
        Me.pnlSelectAll.Height = 28
        Me.tabCtrlGrid.Dock = DockStyle.Fill
        Me.pnlGrid.Controls.Add(Me.tabCtrlGrid)
        Me.pnlGrid.Controls.Add(Me.pnlSelectAll)
        Me.pnlGrid.Dock = DockStyle.Fill
        Me.popUpContainerCtrlMsg.Controls.Add(Me.meMsg)
        Me.meMsg.Dock = DockStyle.Fill
        Me.RepPopupContedit.PopupControl = Me.popUpContainerCtrlMsg
        Me.cboDtCriteriaType.Properties.Items.AddRange(New Object() {"", "By Last Modified Date", "By Activity Date", "By Trading Date", "By UCC Updated Date"})
        Me.cmbOption.Properties.Items.AddRange(New Object() {"EXCHANGE WISE", "FIRM WISE"})
        Me.chkEditEntireDt.Text = "Entire Date"
        Me.chkEditEntireBranch.Text = "Entire Branch"
        Me.chkEditEntireClient.Text = "Entire Client"
        Me.chkSelectAll.Text = "Select All"
        Me.Controls.Add(Me.pnlGrid)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.ClientSize = New Size(1000, 640)
        Me.KeyPreview = True
        Me.Name = "FrmRalsaRioRegistration"
        Me.Text = "UCC Registration"
        Me.ResumeLayout(False)
    End Sub

    Private mcsourcefile As String = String.Empty
    Private mctargetfile As String = String.Empty

    ''' <summary>The menu item that opens the screen; its pieces name it as frmMenu's.</summary>
    Private ReadOnly Property mnulduccregistration As DevExpress.XtraBars.BarButtonItem
        Get
            Return frmMenu.mnulduccregistration
        End Get
    End Property
End Class

Partial Public Class FrmRalsaRioRegistration
    ' The other programs' constants that the pieces read: parameter prefixes of their server calls ("name=" values),
    ' the separators of their code lists and the texts of their messages.
    Private Const ConstVBSemiColon As String = ";"
    Private Const ConstFieldDelimiter As String = ","
    Private Const ConstReplaceDelimiter As String = ";"
    Private Const ConstWhere As String = " -- "
    Private Const ConstRefSecretKey As String = ""
    Private Const ConstLcArrayListValue As String = "SQL: "
    Private Const ConstLcEncryptedArrayListValue As String = "Encrypted SQL: "
    Private Const ConstProcessBar As String = "StartProcess"
    Private Const ConstNumberCalulation As String = "StartProcess"
    Private Const ConstSQLTrailRecFound As String = "2B"
    Private Const ConstCustomCL As String = "CL"
    Private Const ConstLoginId As String = "LoginId="
    Private Const ConstOperationCode As String = "OperationCode="
    Private Const ConstBatchNoExchange As String = "Exchange="
    Private Const ConstBatchNo As String = "BatchNo="
    Private Const ConstBranchCode As String = "BranchCode="
    Private Const ConstClientCode As String = "ClientCode="
    Private Const ConstEditEntireBranch As String = "EntireBranch="
    Private Const ConstEditEntireClient As String = "EntireClient="
    Private Const ConstIgnoreClientStatus As String = "IgnoreClientStatus="
    Private Const ConstBulkOperationCode As String = "BulkOperation="
    Private Const ConstFirmCode As String = "FirmCode="
    Private Const ConstExchangeCode As String = "ExchangeCode="
    Private Const ConstclientStatus As String = "ClientStatus="
    Private Const ConstStartDate As String = "StartDate="
    Private Const ConstEndDate As String = "EndDate="
    Private Const ConstRefreshYN As String = "RefreshYN="
    Private Const ConstprocessBulkUccRegCode As String = "ProcessCode=BULKUCCREG"
    Private Const ConstBulkUccOption8 As String = "Actvt-LTP-Deactivated"
    Private Const ConstBulkUccOption9 As String = "Deactivate-LTP"
    Private Const ConstBulkUccOption10 As String = "Change Client Category"
    Private Const ConstEnableModifyCheck As String = "Please tick Modified Data for the bulk option"
    Private Const ConstNodataretieve As String = "No data to retrieve"
    ' The other program's SQL and server procedures: its texts are not in these files, so they stay empty.
    Private Const ConstSelectSQL As String = ""
    Private Const ConstExchangeFetch As String = ""
    Private Const ConstBranchSelectSQL As String = ""
    Private Const ConstBranchFetch As String = ""
    Private Const ConstClientSelectSQL As String = ""
    Private Const ConstClientFetch As String = ""
    Private Const ConstSelectField As String = ""
    Private Const ConstSelectField1 As String = ""
    Private Const ConstSelectField2 As String = ""
    Private Const ConstSelectField5 As String = ""
    Private Const ConstSelectField6 As String = ""
    Private Const ConstUpdGetBatchNumber As String = ""
    Private Const ConstprcBulkUccReg As String = ""
    Private Const ConstCallStoredstoredProcBulkReg As String = ""
    Private Const QUOTE As String = "'"
    Private Const COMMA_Renamed As String = ","
    Private Const BASE_DELAY_MS As Integer = 1000
    Private Const gcVldtnFirmNo As String = "Firm Number "
    Private Const gcVldtnBlank As String = " cannot be blank"
    Private Const glStrFirstValue As String = ","
    Private Const gStrSecondValue As String = "','"
    Private Const cPrint As String = "&Print"
    Private Const cPreviewReport As String = "Pre&view"
    Private Const vbText As CompareMethod = CompareMethod.Text

    ' The other programs' settings: encryption of SQL, their servers and folders; off or empty here, so the screen's
    ' SQL goes to this program's own database as written.
    Private gConEncryptionLogicOn As Integer = 0
    Private activesysnooflogin As Integer = 0
    Private strAllowCCMMenuCryptURL As Integer = 0
    Private pbProClientCCM As Integer = 0
    Private gConConnectionString As String = String.Empty
    Private gConEncryptionKey As String = String.Empty
    Private gConServerNames As String() = {String.Empty}
    Private strConstr As String = String.Empty
    Private ObjSysHash As String = String.Empty
    Private SysBaseProvider As String() = {String.Empty}
    Private MasterDataCon As String = String.Empty
    Private MasterDataCon_Table As String = String.Empty
    Private publicKey As String = String.Empty
    Private pbProcessFilePath As String = IO.Path.GetTempPath()
    Private pbFtpFolder As String = String.Empty
    Private pbFtpUrl As String = String.Empty
    Private pbUserId As String = String.Empty
    Private pbsubTranCodeMnG As String = String.Empty
    Private pbComplianceApiKey As String = String.Empty
    Private pbComplianceToken As String = String.Empty
    Private pbComplianceUrls As String() = {String.Empty}
    Private UccDumpSubFolder As String = "LOCAL"
    Private WebSerUccFileDumpPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "UccDump") & IO.Path.DirectorySeparatorChar
    Private UCCFileDirectory As String = IO.Path.GetTempPath()
    Private CMDFOLDER As String = IO.Path.GetTempPath()
    Private LCMCXADDURL As String = String.Empty
    Private LCMCXUPDATEURL As String = String.Empty
    Private LCMCXSEARCHURL As String = String.Empty
    Private LCMCXTOKEN As String = String.Empty
    Private LCMCXTOKENISSUETIME As String = String.Empty
    Private LCMCXEXPIRETIME As String = String.Empty
    Private lcBSEuploadversion As String = String.Empty
    Private CopyCodes As String() = {String.Empty}
    Private UserModuleAccess As String() = New String(20) {}
    Private cLoggedUserTypeId As String = String.Empty

    ''' <summary>The logged-in user's details as the pieces index them (16: the user's type).</summary>
    Private ReadOnly Property gEnLoginInfo(ByVal pnIndex As Integer) As String
        Get
            Return If(pnIndex = 16, gcUserId, String.Empty)
        End Get
    End Property
    Private ReadOnly Property ulogin(ByVal pnIndex As Integer) As String
        Get
            Return gEnLoginInfo(pnIndex)
        End Get
    End Property
    Private ReadOnly Property LoginName As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property GblCompCode As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property CompanyCde As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property GblExchCode As String
        Get
            Return leExchange.EditValue
        End Get
    End Property
    Private ReadOnly Property PresentYYYYMMDD As String
        Get
            Return Now.ToString("yyyyMMdd")
        End Get
    End Property

    ''' <summary>The text shown on the Excel export's title.</summary>
    Private NotInheritable Class Constants
        Public Const UCC_TEXT As String = "UCC Registration "
    End Class

    ''' <summary>The exchanges' codes as the upload compares them.</summary>
    Private NotInheritable Class eModule
        Public Const NSE As String = "NSE"
        Public Const NSEFO As String = "NSEFO"
        Public Const NSECDS As String = "NSECDS"
        Public Const BSE As String = "BSE"
        Public Const CDS As String = "CDS"
        Public Const MCD As String = "MCD"
        Public Const MFSS As String = "MFSS"
        Public Const LCMCX As String = "LCMCX"
        Public Const LCMCXCDS As String = "LCMCXCDS"
    End Class
    Private NotInheritable Class exchopcode
        Public Const NSEEQ As String = "NSEEQ"
        Public Const NSEFO As String = "NSEFO"
        Public Const NSECDS As String = "NSECDS"
        Public Const BSEEQ As String = "BSEEQ"
        Public Const BSEFO As String = "BSEFO"
        Public Const BSECDS As String = "BSECDS"
        Public Const MCX As String = "MCX"
    End Class
    Private NotInheritable Class exchange
        Public Const MCX As String = "MCX"
    End Class
    Private NotInheritable Class gEnRequestTypeCodes
        Public Const Branch As String = "B"
    End Class
    Private NotInheritable Class gEnClientRequestStatus
        Public Const Pending As String = "P"
    End Class
    Private NotInheritable Class gEnClientUploadCategory
        Public Const Open As String = "O"
    End Class
    Private NotInheritable Class GlobalVariables
        Public Const gc_USERTYPE_1 As String = "1"
        Public Const GC_AUTOMATIONSERVICES As String = "AUTOMATION"
    End Class
    Private NotInheritable Class CIPLCONFIGURATION
        Public Const MGR_POOL As Integer = 0
    End Class
    Private NotInheritable Class NMENUAPPDETAILS
        Public Shared ReadOnly Property mnulduccregistration As DevExpress.XtraBars.BarButtonItem
            Get
                Return frmMenu.mnulduccregistration
            End Get
        End Property
    End Class

    ''' <summary>The messages the upload shows.</summary>
    Private NotInheritable Class Messages
        Public Const ConfirmClearScr As String = "Clear the screen?"
        Public Const MsgConfirmExit As String = "Do you want to exit?"
        Public Const MsgFailedToCpyUccFileFromServer As String = "Failed to copy the UCC file from the server"
        Public Const MsgFailedToLoadUCCfile As String = "Failed to load the UCC file"
        Public Const MsgSuccessUCCFileTransfer As String = "UCC file transferred"
        Public Const MsgUCCFileSentLogin As String = "UCC file sent by "
        Public Const MsgUCCFilename As String = "UCC file name: "
        Public Const MsgUCCLoginDetails As String = "UCC login details"
        Public Const MsgUCCfileNotAvlbleInSvr As String = "The UCC file is not on the server"
        Public Const MsgexeceededLimt As String = "The number of records exceeds the limit"
    End Class

    ''' <summary>The other programs' data and message helpers, handed on to this program's own.</summary>
    Private NotInheritable Class cnCommon
        Public Shared Function FillData(ByVal pcSql As String, ByVal pnFlag As Integer) As DataTable
            Return FillDataTable(pcSql, pnFlag)
        End Function
        Public Shared Function GetDbValue(Of T)(ByVal poValue As Object) As T
            If poValue Is Nothing OrElse TypeOf poValue Is DBNull Then Return Nothing
            Return CType(poValue, T)
        End Function
        Public Shared Function ShowMessage(ByVal pcMsg As String, ByVal pcCaption As String, ByVal poButtons As MessageBoxButtons, ByVal poIcon As MessageBoxIcon, ByVal poForm As XtraForm) As DialogResult
            Return ZensatroShowMessage(pcMsg, pcCaption, poButtons, poIcon, poForm)
        End Function
        Public Shared Sub ErrorMsg(ByVal poError As Object, ByVal poForm As Object)
            CatchOperations(If(TypeOf poError Is Exception, poError, New Exception(CStr(poError))), poForm)
        End Sub
        ''' <summary>Whether the file is there and its size (the exchange's FTP folder is a path here).</summary>
        Public Shared Function CheckFtpFile(ByVal pcPath As String, ByVal pcFileName As String, ByVal poOwner As Object) As Tuple(Of Boolean, Integer)
            Return FileState(pcPath)
        End Function
    End Class
    Private NotInheritable Class mcGlobal
        Public Shared otherdb As Integer = 0
        Public Shared Function AccessAnotherDbase(ByVal pcSql As String, ByVal pnOtherDb As Integer) As DataTable
            Return FillDataTable(pcSql, pnOtherDb)
        End Function
        Public Shared Sub ErrorMessage(ByVal ex As Exception, ByVal poForm As Object)
            CatchOperations(ex, poForm)
        End Sub
    End Class
    Private NotInheritable Class clsExceptionHandler
        Public Shared Sub ExceptionMoveNext(ByVal ex As Exception, ByVal poForm As Object)
            CatchOperations(ex, poForm)
        End Sub
    End Class
    Private NotInheritable Class ObjDAL
        Public Shared Function GetTable(ByVal pcSql As String, ByVal poHash As Object, ByVal pcConnection As String, ByVal pcProvider As String, ByVal pcKey As String, ByVal pnFlag As Integer) As DataTable
            Return FillDataTable(pcSql, pnFlag)
        End Function
    End Class
    ''' <summary>The other program's server calls: each runs the named procedure of this database with the
    ''' "name=value" items as its parameters and gives back its reply.</summary>
    Private NotInheritable Class ObjclsGeneral
        Public Shared Function GetDataString(ByVal pcProcName As String, ByVal paItems As ArrayList, ByVal pcConnection As String, ByVal pcKey As String, ByVal pcServer As String, ByVal pnFlag As Integer) As Object
            If String.IsNullOrEmpty(pcProcName) Then Return ConstCustomCL
            Return LD_ExecProcedure(pcProcName, paItems, gcUserId, gcUserPass, gcDataString(0), pnFlag)
        End Function
        Public Shared Function GetDataSet(ByVal pcProcName As String, ByVal paItems As ArrayList, ByVal pnFlag As Integer, ByVal paQueries As ArrayList, ByRef pcResult As String) As DataSet
            Dim lcError As String = String.Empty
            pcResult = If(String.IsNullOrEmpty(pcProcName), String.Empty, CStr(LD_ExecProcedure(pcProcName, paItems, gcUserId, gcUserPass, gcDataString(0), pnFlag)))
            Return LD_DataSet(paQueries, lcError)
        End Function
    End Class
    Private NotInheritable Class LdWinClientUccRegistration
        Public Shared Function DeleteFTPFile(ByVal pcFileName As String) As Boolean
            If Not IO.File.Exists(pcFileName) Then Return False
            IO.File.Delete(pcFileName)
            Return True
        End Function
    End Class

    ''' <summary>Runs the SQL on this program's database (the flag chose another program's encryption); LD_DataTable
    ''' shows its own error and gives Nothing.</summary>
    Private Shared Function FillDataTable(ByVal pcSql As String, ByVal pnFlag As Integer) As DataTable
        Return LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), String.Empty)
    End Function
    Private Function GetDataBySQL(ByVal pcSql As String, ByVal pnPool As Integer) As DataTable
        Return FillDataTable(pcSql, pnPool)
    End Function
    Private Function GetDataTableParam(ByVal pcSql As String, ByVal pcConnection As String) As DataTable
        Return FillDataTable(pcSql, 0)
    End Function
    Private Function EncryptSql(ByVal pcSql As String, ByVal pcKey As String) As String
        Return CCMService.Common.CommonCryptoEngine.EncryptSql(pcSql, pcKey)
    End Function
    Private Function GetAppSettings(ByVal pcKey As String) As String
        Return If(Configuration.ConfigurationManager.AppSettings(pcKey), "0")
    End Function
    Private ReadOnly Property AppSettings(ByVal pcKey As String) As String
        Get
            Return Configuration.ConfigurationManager.AppSettings(pcKey)
        End Get
    End Property
    Private Sub InitGridView(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView)
        SetGridViewDefaults(grv)
    End Sub
    Private Sub ExceptionMessage(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub XHandleException(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    ''' <summary>Traces a server procedure's call and its parameters.</summary>
    Private Sub GenGBoxFun(ByVal pcProcName As String, ByVal paParams As ArrayList)
        Logger.WriteLog(LogCategory.DebugInfo, pcProcName & " " & String.Join(", ", paParams.ToArray()))
    End Sub
    Private Function ValidateCertificate(ByVal sender As Object, ByVal certificate As Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As Security.Cryptography.X509Certificates.X509Chain, ByVal sslPolicyErrors As Net.Security.SslPolicyErrors) As Boolean
        Return ValidateServerCertificate(sender, certificate, chain, sslPolicyErrors)
    End Function

    ''' <summary>Whether a file is there and its size.</summary>
    Private Shared Function FileState(ByVal pcPath As String) As Tuple(Of Boolean, Integer)
        Dim loFile As New IO.FileInfo(pcPath)
        Return Tuple.Create(loFile.Exists, If(loFile.Exists, CInt(loFile.Length), 0))
    End Function
    ''' <summary>The server's dump folder is a path here: the UCC file is copied from it into UCCFileDirectory.</summary>
    Private Function TransferServerFile(ByVal pcServerFile As String, ByVal pcFileName As String, ByVal poOwner As Object) As Tuple(Of Boolean, Integer)
        Dim loState = FileState(pcServerFile)
        If loState.Item1 Then IO.File.Copy(pcServerFile, IO.Path.Combine(UCCFileDirectory, pcFileName), True)
        Return loState
    End Function
    ''' <summary>Copies the file into the folder (the exchange's upload folder is a path here).</summary>
    Private Function UploadFiles(ByVal pcFolder As String, ByVal pcFile As String) As Boolean
        If Not IO.File.Exists(pcFile) Then Return False
        IO.File.Copy(pcFile, IO.Path.Combine(pcFolder, IO.Path.GetFileName(pcFile)), True)
        Return True
    End Function
    ''' <summary>Moves the exchange's reply file out of the folder into UCCFileDirectory.</summary>
    Private Function MoveFTPFile(ByVal pcFolder As String, ByVal pcFileName As String) As Boolean
        Dim lcSource As String = IO.Path.Combine(pcFolder, pcFileName)
        If Not IO.File.Exists(lcSource) Then Return False
        IO.File.Copy(lcSource, IO.Path.Combine(UCCFileDirectory, IO.Path.GetFileName(pcFileName)), True)
        IO.File.Delete(lcSource)
        Return True
    End Function
    ''' <summary>Copies the UCC file from UCCFileDirectory into the folder chosen.</summary>
    Private Function FolderTransferToAdvantageFB(ByVal pcFolder As String, ByVal pcFileName As String) As Boolean
        Return UploadFiles(pcFolder, IO.Path.Combine(UCCFileDirectory, pcFileName))
    End Function
    ''' <summary>Copies the file chosen in the folder into the server's UCC dump folder.</summary>
    Private Function FolderTransferToServerFB(ByVal pcFolder As String, ByVal pcFileName As String) As Boolean
        IO.Directory.CreateDirectory(WebSerUccFileDumpPath)
        Return UploadFiles(WebSerUccFileDumpPath, IO.Path.Combine(pcFolder, pcFileName))
    End Function
    ''' <summary>The exchange's upload service: an outside host that is not here, so it answers that nothing was sent.</summary>
    Private Function processupload(ByVal pcName As String, ByVal paItems As ArrayList, ByVal pcApiKey As String, ByVal pcToken As String, ByVal pcUrl As String, ByVal pnFlag As Integer) As String
        Return "ERThe exchange's upload service is not available"
    End Function
    ''' <summary>Runs the procedure with the parameters and then the queries; its reply comes back in pcMessage.</summary>
    Private Function ExecuteProcedure(ByVal pcProcName As String, ByVal paParams As ArrayList, ByVal pnFlag As Integer, ByVal paQueries As ArrayList, ByRef pcMessage As String) As DataSet
        Dim lcError As String = String.Empty
        pcMessage = CStr(LD_ExecProcedure(pcProcName, paParams, gcUserId, gcUserPass, gcDataString(0), pnFlag))
        Return LD_DataSet(paQueries, lcError)
    End Function
    ''' <summary>Runs the procedure with the values in their order (after its reply, the first argument) and gives
    ''' its reply.</summary>
    Private Function CallProcedureNotReturningDS(ByVal pcProcName As String, ByVal paParams As ArrayList, ByVal pcUser As String, ByVal pcCompany As String, ByVal pcCode As String, ByVal pnFlag As Integer) As String
        Dim laParams As New ArrayList From {"oresult¥O¥C¥"}
        For lnIndex As Integer = 0 To paParams.Count - 1
            laParams.Add("ic" & lnIndex & "¥I¥C¥" & CStr(paParams(lnIndex)))
        Next
        Return CStr(LD_ExecProcedure(pcProcName, laParams, gcUserId, gcUserPass, gcDataString(0), pnFlag))
    End Function
    ''' <summary>The rows (of a table or of a grid view) to the spreadsheet, as the report screens export them.</summary>
    Private Sub CreateExcel(ByVal poSource As Object, ByVal poOwner As Form, ByVal pbCompanyHeader As Boolean, ByVal poFileName As Object, ByVal poFormName As Object, ByVal pbExportToPdf As Boolean, ByVal pbAddHeader As Boolean, ByVal pbHideExport As Boolean)
        Dim ldt As DataTable = If(TypeOf poSource Is DataTable, poSource, CType(poSource, DevExpress.XtraGrid.Views.Grid.GridView).GridControl.DataSource)
        frmExcelsheet(ldt, poOwner, pbCompanyHeader, poFileName, poFormName, pbExportToPdf, pbAddHeader, pbHideExport)
    End Sub
    Private Function ExportGridToXls(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView, ByVal pcFile As String, ByVal pcSeparator As String) As Boolean
        grv.ExportToXls(pcFile)
        Return True
    End Function

    ''' <summary>The lookup's ticked codes as a quoted list for an IN (...), with a trailing comma the callers cut.</summary>
    Private Function GetClientSearchString(ByVal pcCodes As String) As String
        Return String.Concat(pcCodes.Split(","c).Select(Function(c) "'" & c.Trim().Replace("'", "''") & "',"))
    End Function
    ''' <summary>The lookup's ticked codes, each followed by the delimiter (the callers cut the last).</summary>
    Private Function GetDelimitedText(ByVal pcCodes As String) As String
        Return String.Concat(pcCodes.Split(","c).Select(Function(c) c.Trim() & ConstVBSemiColon))
    End Function
    ''' <summary>The grid's rows with the columns it shows, under their captions.</summary>
    Private Function CheckGridCaptionExists(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView) As DataTable
        Dim ldt As DataTable = CType(grv.GridControl.DataSource, DataTable).Copy()
        For Each loColumn As DevExpress.XtraGrid.Columns.GridColumn In grv.Columns
            If ldt.Columns.Contains(loColumn.FieldName) AndAlso Not String.IsNullOrEmpty(loColumn.Caption) Then ldt.Columns(loColumn.FieldName).Caption = loColumn.Caption
        Next
        Return ldt
    End Function
End Class

Partial Public Class CCMSearchLookupEdit
    ' What the UCC registration calls on its lookups under other names: the ticked keys, the text shown, the popup.
    Friend ReadOnly Property SelectedCode As String
        Get
            Return EditValue
        End Get
    End Property
    Friend ReadOnly Property EditValueString As String
        Get
            Return EditValue
        End Get
    End Property
    Friend ReadOnly Property LookupText As String
        Get
            Return Text
        End Get
    End Property
    Friend Sub CallPopup()
        ShowPopup()
    End Sub
    Friend Sub clearlookup()
        ClearText()
        EditValue = String.Empty
        Text = String.Empty
    End Sub
End Class

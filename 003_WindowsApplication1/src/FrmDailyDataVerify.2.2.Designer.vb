Partial Class FrmDailyDataVerify
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDailyDataVerify))
        Me.pnlTop = New DevExpress.XtraEditors.PanelControl()
        Me.vGrExportAlldata = New DevExpress.XtraVerticalGrid.VGridControl()
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.EditorRow41 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.CategoryRow5 = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.EditorRow42 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow43 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow44 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.CategoryRow6 = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.EditorRow45 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow46 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow47 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow48 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow49 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow50 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow51 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow52 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow53 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow54 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow55 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.CategoryRow7 = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.EditorRow56 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow57 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow58 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow59 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow60 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow61 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow62 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow63 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow64 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow65 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow66 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow67 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow68 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow69 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.CategoryRow8 = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.EditorRow70 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow71 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow72 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow73 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow74 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow75 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow76 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow77 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow78 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow79 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow80 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.pnlCmd = New DevExpress.XtraEditors.PanelControl()
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.imgAuditLdBankDetailsEdit = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdExport = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cboViewmode = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CboExport = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cboStyleFormats = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkcboOwnCode = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.gbDateCriteria = New System.Windows.Forms.GroupBox()
        Me.dtxtDateTo = New DevExpress.XtraEditors.DateEdit()
        Me.dtxtDatefrom = New DevExpress.XtraEditors.DateEdit()
        Me.lblDateTo = New DevExpress.XtraEditors.LabelControl()
        Me.lblDateFrom = New DevExpress.XtraEditors.LabelControl()
        Me.pnlMain = New DevExpress.XtraEditors.PanelControl()
        Me.pnlRight = New DevExpress.XtraEditors.PanelControl()
        Me.VgrConDataVerify2 = New DevExpress.XtraVerticalGrid.VGridControl()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.EditorRow1 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.CategoryRow1 = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.EditorRow2 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow3 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow4 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.CategoryRow2 = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.EditorRow5 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow6 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow7 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow8 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow9 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow10 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow11 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow12 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow13 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow14 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow15 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.CategoryRow3 = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.EditorRow16 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow17 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow18 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow19 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow20 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow21 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow22 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow23 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow24 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow25 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow26 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow27 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow28 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow29 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.CategoryRow4 = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.EditorRow30 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow31 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow32 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow33 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow34 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow35 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow36 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow37 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow38 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow39 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow40 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.CategoryRow9 = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.EditorRow81 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow82 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow83 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow84 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow85 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow86 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow87 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow88 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow89 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow90 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.CategoryRow10 = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.EditorRow91 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow92 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow93 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow94 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow95 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow96 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow97 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow98 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow99 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow100 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow101 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.CategoryRow11 = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.EditorRow102 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow103 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow104 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow105 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow106 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow107 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow108 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow109 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow110 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow111 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow112 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow113 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow114 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow115 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow116 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow117 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow118 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow119 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow120 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow121 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow122 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow123 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow124 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.lblLD = New DevExpress.XtraEditors.LabelControl()
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        Me.pnlLeft = New DevExpress.XtraEditors.PanelControl()
        Me.VgrConDataVerify1 = New DevExpress.XtraVerticalGrid.VGridControl()
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.selectRow = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.primaryRow = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rwOwnCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwTerminalId = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwFirmNumber = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.mainRow = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rwFirstName = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwMiddleName = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwLastname = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwFatherName = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwStdIsdCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwMobileNo = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwResidenceNo = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwFaxNo = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwPanNo = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwEmailId = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwDOB = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.addressRow = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rwPermAddress1 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwPermAddress2 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwPermAddress3 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwPermCountry = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwPermState = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwPermCity = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwPermPinCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCorrAddress1 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCorrAddress2 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCorrAddress3 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCorrCountry = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCorrState = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCorrCity = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCorrPinCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.otherRow = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rwPrefix = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwOfficeNo = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwDtOfAggrement = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwTelephoneNo1 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwTelephoneNo2 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwTelephoneNo3 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwPagerNo = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwSebiRegNo = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwReferredBy = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwActiveClient = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwMicrCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.DpRow = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rwDpCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwDpId = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwBenAcc = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwExchCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwIsBenAcc = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwIsPoaGiven = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwIsRestrict = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwProductCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwIsMarginbenefit = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwIsDefault = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.ClientbankRow = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rwBankCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwBankName = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwBankAccNo = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwBankAccType = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwBankBranchCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwBankMicrCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwIsBankPoaGiven = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwBankRtgsName = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwBankIfscCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwBankProductCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwBankDefaultMode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.DpBankRow = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rwDpBankClientLevelPwd = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwDpBankConfirmClientPwd = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwUccCategory = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCashSegment = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwFutureTrade = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwOptionTrade = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwDpbankBranchCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwFamilyCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwDpBankDpCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwDpBankDpId = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwDpBankBenAcc = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwDpBankCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwDpBankName = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwDpBankAccNo = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwDpBankAccType = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwDpBankBankBranchCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwDpBankMicrCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwDpBankIsPoaGiven = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwDpBankClientIsMinor = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwDpBankClientAccess = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwDpBankBankCode6a7a = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwDpBankProductCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwDpBankDefaultMode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.lblCCM = New DevExpress.XtraEditors.LabelControl()
        Me.category = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.BarMgrDailyData = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.mnuExport = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuBestFit = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuExportAlldata = New DevExpress.XtraBars.BarButtonItem()
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.mnuPopUpgrid = New DevExpress.XtraBars.PopupMenu(Me.components)
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.vGrExportAlldata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlCmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCmd.SuspendLayout()
        CType(Me.imgAuditLdBankDetailsEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.cboViewmode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.CboExport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.cboStyleFormats.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.chkcboOwnCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDateCriteria.SuspendLayout()
        CType(Me.dtxtDateTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtDateTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtDatefrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtDatefrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        CType(Me.pnlRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRight.SuspendLayout()
        CType(Me.VgrConDataVerify2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.pnlLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLeft.SuspendLayout()
        CType(Me.VgrConDataVerify1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.BarMgrDailyData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuPopUpgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.vGrExportAlldata)
        Me.pnlTop.Controls.Add(Me.pnlCmd)
        Me.pnlTop.Controls.Add(Me.GroupBox5)
        Me.pnlTop.Controls.Add(Me.GroupBox3)
        Me.pnlTop.Controls.Add(Me.GroupBox2)
        Me.pnlTop.Controls.Add(Me.GroupBox4)
        Me.pnlTop.Controls.Add(Me.gbDateCriteria)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1058, 46)
        Me.pnlTop.TabIndex = 0
        '
        'vGrExportAlldata
        '
        Me.vGrExportAlldata.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vGrExportAlldata.Appearance.FocusedRow.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vGrExportAlldata.Appearance.FocusedRow.Options.UseBackColor = True
        Me.vGrExportAlldata.Appearance.FocusedRow.Options.UseFont = True
        Me.vGrExportAlldata.Appearance.RowHeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vGrExportAlldata.Appearance.RowHeaderPanel.Options.UseFont = True
        Me.vGrExportAlldata.ImageList = Me.imageCollection1
        Me.vGrExportAlldata.Location = New System.Drawing.Point(829, 10)
        Me.vGrExportAlldata.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.vGrExportAlldata.Name = "vGrExportAlldata"
        Me.vGrExportAlldata.RecordWidth = 196
        Me.vGrExportAlldata.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit2})
        Me.vGrExportAlldata.RowHeaderWidth = 182
        Me.vGrExportAlldata.Rows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.EditorRow41, Me.CategoryRow5, Me.CategoryRow6, Me.CategoryRow7, Me.CategoryRow8})
        Me.vGrExportAlldata.Size = New System.Drawing.Size(36, 28)
        Me.vGrExportAlldata.TabIndex = 9
        Me.vGrExportAlldata.Visible = False
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "chk - Copy.jpg")
        Me.imageCollection1.Images.SetKeyName(6, "key.jpg")
        Me.imageCollection1.Images.SetKeyName(7, "1.png")
        Me.imageCollection1.Images.SetKeyName(8, "2.jpg")
        Me.imageCollection1.Images.SetKeyName(9, "3.png")
        Me.imageCollection1.Images.SetKeyName(10, "7.jpg")
        '
        'RepositoryItemCheckEdit2
        '
        Me.RepositoryItemCheckEdit2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepositoryItemCheckEdit2.Appearance.Options.UseFont = True
        Me.RepositoryItemCheckEdit2.AutoHeight = False
        Me.RepositoryItemCheckEdit2.Caption = "Check"
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        Me.RepositoryItemCheckEdit2.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Inactive
        Me.RepositoryItemCheckEdit2.ValueGrayed = False
        '
        'EditorRow41
        '
        Me.EditorRow41.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditorRow41.Appearance.Options.UseFont = True
        Me.EditorRow41.Appearance.Options.UseTextOptions = True
        Me.EditorRow41.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.EditorRow41.Height = 18
        Me.EditorRow41.Name = "EditorRow41"
        Me.EditorRow41.Properties.Caption = "Select"
        Me.EditorRow41.Properties.FieldName = "Select"
        Me.EditorRow41.Properties.ImageIndex = 5
        Me.EditorRow41.Properties.RowEdit = Me.RepositoryItemCheckEdit2
        Me.EditorRow41.Visible = False
        '
        'CategoryRow5
        '
        Me.CategoryRow5.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryRow5.Appearance.Options.UseFont = True
        Me.CategoryRow5.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.EditorRow42, Me.EditorRow43, Me.EditorRow44})
        Me.CategoryRow5.Fixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.CategoryRow5.Height = 18
        Me.CategoryRow5.InternalFixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.CategoryRow5.Name = "CategoryRow5"
        Me.CategoryRow5.Properties.Caption = "Primary Details"
        Me.CategoryRow5.Properties.ImageIndex = 6
        '
        'EditorRow42
        '
        Me.EditorRow42.Fixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.EditorRow42.InternalFixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.EditorRow42.Name = "EditorRow42"
        Me.EditorRow42.Properties.Caption = "OwnCode"
        Me.EditorRow42.Properties.FieldName = "OwnCode"
        '
        'EditorRow43
        '
        Me.EditorRow43.Fixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.EditorRow43.InternalFixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.EditorRow43.Name = "EditorRow43"
        Me.EditorRow43.Properties.Caption = "Terminal Id"
        Me.EditorRow43.Properties.FieldName = "TerminalId"
        '
        'EditorRow44
        '
        Me.EditorRow44.Fixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.EditorRow44.InternalFixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.EditorRow44.Name = "EditorRow44"
        Me.EditorRow44.Properties.Caption = "FirmNumber"
        Me.EditorRow44.Properties.FieldName = "FirmNumber"
        '
        'CategoryRow6
        '
        Me.CategoryRow6.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.CategoryRow6.Appearance.Options.UseFont = True
        Me.CategoryRow6.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.EditorRow45, Me.EditorRow46, Me.EditorRow47, Me.EditorRow48, Me.EditorRow49, Me.EditorRow50, Me.EditorRow51, Me.EditorRow52, Me.EditorRow53, Me.EditorRow54, Me.EditorRow55})
        Me.CategoryRow6.Name = "CategoryRow6"
        Me.CategoryRow6.Properties.Caption = "Main Details"
        Me.CategoryRow6.Properties.ImageIndex = 3
        '
        'EditorRow45
        '
        Me.EditorRow45.Name = "EditorRow45"
        Me.EditorRow45.Properties.Caption = "First Name"
        Me.EditorRow45.Properties.FieldName = "FirstName"
        '
        'EditorRow46
        '
        Me.EditorRow46.Name = "EditorRow46"
        Me.EditorRow46.Properties.Caption = "Middle Name"
        Me.EditorRow46.Properties.FieldName = "MiddleName"
        '
        'EditorRow47
        '
        Me.EditorRow47.Name = "EditorRow47"
        Me.EditorRow47.Properties.Caption = "Last Name"
        Me.EditorRow47.Properties.FieldName = "Lastname"
        '
        'EditorRow48
        '
        Me.EditorRow48.Name = "EditorRow48"
        Me.EditorRow48.Properties.Caption = "Father Name"
        Me.EditorRow48.Properties.FieldName = "FatherName"
        '
        'EditorRow49
        '
        Me.EditorRow49.Name = "EditorRow49"
        Me.EditorRow49.Properties.Caption = "Std/Isd Code"
        Me.EditorRow49.Properties.FieldName = "StdIsdCode"
        '
        'EditorRow50
        '
        Me.EditorRow50.Name = "EditorRow50"
        Me.EditorRow50.Properties.Caption = "MobileNo"
        Me.EditorRow50.Properties.FieldName = "MobileNo"
        '
        'EditorRow51
        '
        Me.EditorRow51.Name = "EditorRow51"
        Me.EditorRow51.Properties.Caption = "ResidenceNo"
        Me.EditorRow51.Properties.FieldName = "ResidenceNo"
        '
        'EditorRow52
        '
        Me.EditorRow52.Name = "EditorRow52"
        Me.EditorRow52.Properties.Caption = "FaxNo"
        Me.EditorRow52.Properties.FieldName = "FaxNo"
        '
        'EditorRow53
        '
        Me.EditorRow53.Name = "EditorRow53"
        Me.EditorRow53.Properties.Caption = "PanNo"
        Me.EditorRow53.Properties.FieldName = "PanNo"
        '
        'EditorRow54
        '
        Me.EditorRow54.Name = "EditorRow54"
        Me.EditorRow54.Properties.Caption = "EmailId"
        Me.EditorRow54.Properties.FieldName = "EmailId"
        '
        'EditorRow55
        '
        Me.EditorRow55.Name = "EditorRow55"
        Me.EditorRow55.Properties.Caption = "DOB"
        Me.EditorRow55.Properties.FieldName = "DateofBirth"
        '
        'CategoryRow7
        '
        Me.CategoryRow7.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.CategoryRow7.Appearance.Options.UseFont = True
        Me.CategoryRow7.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.EditorRow56, Me.EditorRow57, Me.EditorRow58, Me.EditorRow59, Me.EditorRow60, Me.EditorRow61, Me.EditorRow62, Me.EditorRow63, Me.EditorRow64, Me.EditorRow65, Me.EditorRow66, Me.EditorRow67, Me.EditorRow68, Me.EditorRow69})
        Me.CategoryRow7.Name = "CategoryRow7"
        Me.CategoryRow7.Properties.Caption = "Address Details"
        Me.CategoryRow7.Properties.ImageIndex = 1
        '
        'EditorRow56
        '
        Me.EditorRow56.Name = "EditorRow56"
        Me.EditorRow56.Properties.Caption = "Permanent Address1"
        Me.EditorRow56.Properties.FieldName = "PermanentAddress1"
        '
        'EditorRow57
        '
        Me.EditorRow57.Name = "EditorRow57"
        Me.EditorRow57.Properties.Caption = "Permanent Address2"
        Me.EditorRow57.Properties.FieldName = "PermanentAddress2"
        '
        'EditorRow58
        '
        Me.EditorRow58.Name = "EditorRow58"
        Me.EditorRow58.Properties.Caption = "Permanent Address3"
        Me.EditorRow58.Properties.FieldName = "PermanentAddress3"
        '
        'EditorRow59
        '
        Me.EditorRow59.Name = "EditorRow59"
        Me.EditorRow59.Properties.Caption = "Permanent Country"
        Me.EditorRow59.Properties.FieldName = "PermanentCountry"
        '
        'EditorRow60
        '
        Me.EditorRow60.Name = "EditorRow60"
        Me.EditorRow60.Properties.Caption = "Permanent State"
        Me.EditorRow60.Properties.FieldName = "PermanentState"
        '
        'EditorRow61
        '
        Me.EditorRow61.Name = "EditorRow61"
        Me.EditorRow61.Properties.Caption = "Permanent City"
        Me.EditorRow61.Properties.FieldName = "PermanentCity"
        '
        'EditorRow62
        '
        Me.EditorRow62.Name = "EditorRow62"
        Me.EditorRow62.Properties.Caption = "Permanent PinCode"
        Me.EditorRow62.Properties.FieldName = "PermanentPinCode"
        '
        'EditorRow63
        '
        Me.EditorRow63.Name = "EditorRow63"
        Me.EditorRow63.Properties.Caption = "Corr Address1"
        Me.EditorRow63.Properties.FieldName = "CorrAddress1"
        '
        'EditorRow64
        '
        Me.EditorRow64.Name = "EditorRow64"
        Me.EditorRow64.Properties.Caption = "Corr Address2"
        Me.EditorRow64.Properties.FieldName = "CorrAddress2"
        '
        'EditorRow65
        '
        Me.EditorRow65.Name = "EditorRow65"
        Me.EditorRow65.Properties.Caption = "Corr Address3"
        Me.EditorRow65.Properties.FieldName = "CorrAddress3"
        '
        'EditorRow66
        '
        Me.EditorRow66.Name = "EditorRow66"
        Me.EditorRow66.Properties.Caption = "Corr Country"
        Me.EditorRow66.Properties.FieldName = "CorrCountry"
        '
        'EditorRow67
        '
        Me.EditorRow67.Name = "EditorRow67"
        Me.EditorRow67.Properties.Caption = "Corr State"
        Me.EditorRow67.Properties.FieldName = "CorrState"
        '
        'EditorRow68
        '
        Me.EditorRow68.Name = "EditorRow68"
        Me.EditorRow68.Properties.Caption = "Corr City"
        Me.EditorRow68.Properties.FieldName = "CorrCity"
        '
        'EditorRow69
        '
        Me.EditorRow69.Name = "EditorRow69"
        Me.EditorRow69.Properties.Caption = "Corr PinCode"
        Me.EditorRow69.Properties.FieldName = "CorrPinCode"
        '
        'CategoryRow8
        '
        Me.CategoryRow8.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.CategoryRow8.Appearance.Options.UseFont = True
        Me.CategoryRow8.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.EditorRow70, Me.EditorRow71, Me.EditorRow72, Me.EditorRow73, Me.EditorRow74, Me.EditorRow75, Me.EditorRow76, Me.EditorRow77, Me.EditorRow78, Me.EditorRow79, Me.EditorRow80})
        Me.CategoryRow8.Name = "CategoryRow8"
        Me.CategoryRow8.Properties.Caption = "Other Details"
        Me.CategoryRow8.Properties.ImageIndex = 2
        '
        'EditorRow70
        '
        Me.EditorRow70.Name = "EditorRow70"
        Me.EditorRow70.Properties.Caption = "Prefix"
        Me.EditorRow70.Properties.FieldName = "Prefix"
        '
        'EditorRow71
        '
        Me.EditorRow71.Name = "EditorRow71"
        Me.EditorRow71.Properties.Caption = "OfficeNo"
        Me.EditorRow71.Properties.FieldName = "OfficeNo"
        '
        'EditorRow72
        '
        Me.EditorRow72.Name = "EditorRow72"
        Me.EditorRow72.Properties.Caption = "Date of Aggrement"
        Me.EditorRow72.Properties.FieldName = "DateOfAggrement"
        '
        'EditorRow73
        '
        Me.EditorRow73.Name = "EditorRow73"
        Me.EditorRow73.Properties.Caption = "Telephone No1"
        Me.EditorRow73.Properties.FieldName = "TelephoneNo1"
        '
        'EditorRow74
        '
        Me.EditorRow74.Name = "EditorRow74"
        Me.EditorRow74.Properties.Caption = "Telephone No2"
        Me.EditorRow74.Properties.FieldName = "TelephoneNo2"
        '
        'EditorRow75
        '
        Me.EditorRow75.Name = "EditorRow75"
        Me.EditorRow75.Properties.Caption = "Telephone No3"
        Me.EditorRow75.Properties.FieldName = "TelephoneNo3"
        '
        'EditorRow76
        '
        Me.EditorRow76.Name = "EditorRow76"
        Me.EditorRow76.Properties.Caption = "PagerNo"
        Me.EditorRow76.Properties.FieldName = "PagerNo"
        '
        'EditorRow77
        '
        Me.EditorRow77.Name = "EditorRow77"
        Me.EditorRow77.Properties.Caption = "SebiRegNo"
        Me.EditorRow77.Properties.FieldName = "SebiRegNo"
        '
        'EditorRow78
        '
        Me.EditorRow78.Name = "EditorRow78"
        Me.EditorRow78.Properties.Caption = "Referred By"
        Me.EditorRow78.Properties.FieldName = "ReferredBy"
        '
        'EditorRow79
        '
        Me.EditorRow79.Name = "EditorRow79"
        Me.EditorRow79.Properties.Caption = "ActiveClient"
        Me.EditorRow79.Properties.FieldName = "ActiveClient"
        '
        'EditorRow80
        '
        Me.EditorRow80.Name = "EditorRow80"
        Me.EditorRow80.Properties.Caption = "Micr Code"
        Me.EditorRow80.Properties.FieldName = "MicrCode"
        '
        'pnlCmd
        '
        Me.pnlCmd.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlCmd.Controls.Add(Me.cmdPrint)
        Me.pnlCmd.Controls.Add(Me.cmdExport)
        Me.pnlCmd.Controls.Add(Me.cmdRefresh)
        Me.pnlCmd.Controls.Add(Me.cmdExit)
        Me.pnlCmd.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCmd.Location = New System.Drawing.Point(931, 2)
        Me.pnlCmd.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlCmd.Name = "pnlCmd"
        Me.pnlCmd.Size = New System.Drawing.Size(125, 42)
        Me.pnlCmd.TabIndex = 9
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.Enabled = False
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.ImageIndex = 1
        Me.cmdPrint.ImageList = Me.imgAuditLdBankDetailsEdit
        Me.cmdPrint.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdPrint.Location = New System.Drawing.Point(61, 11)
        Me.cmdPrint.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(27, 24)
        Me.cmdPrint.TabIndex = 4
        Me.cmdPrint.ToolTip = "Ctrl + P - Click to Print the Grid"
        '
        'imgAuditLdBankDetailsEdit
        '
        Me.imgAuditLdBankDetailsEdit.ImageSize = New System.Drawing.Size(24, 24)
        Me.imgAuditLdBankDetailsEdit.ImageStream = CType(resources.GetObject("imgAuditLdBankDetailsEdit.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(0, "Export.jpg")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(1, "LD_PRINTER.png")
        '
        'cmdExport
        '
        Me.cmdExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExport.Enabled = False
        Me.cmdExport.Image = CType(resources.GetObject("cmdExport.Image"), System.Drawing.Image)
        Me.cmdExport.ImageIndex = 0
        Me.cmdExport.ImageList = Me.imgAuditLdBankDetailsEdit
        Me.cmdExport.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdExport.Location = New System.Drawing.Point(32, 11)
        Me.cmdExport.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(27, 24)
        Me.cmdExport.TabIndex = 2
        Me.cmdExport.ToolTip = "Ctrl + X - Click to Export the Grid"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRefresh.Image = CType(resources.GetObject("cmdRefresh.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdRefresh.Location = New System.Drawing.Point(3, 11)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(27, 24)
        Me.cmdRefresh.TabIndex = 0
        Me.cmdRefresh.Text = "Refresh"
        Me.cmdRefresh.ToolTip = "Ctrl+R - Click to Refresh the Data"
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdExit.Location = New System.Drawing.Point(90, 11)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(27, 24)
        Me.cmdExit.TabIndex = 3
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.ToolTip = "Ctrl+E - Click to Exit"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cboViewmode)
        Me.GroupBox5.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(540, 5)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(140, 41)
        Me.GroupBox5.TabIndex = 8
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "View Mode"
        '
        'cboViewmode
        '
        Me.cboViewmode.Location = New System.Drawing.Point(5, 15)
        Me.cboViewmode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboViewmode.Name = "cboViewmode"
        Me.cboViewmode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboViewmode.Properties.Appearance.Options.UseFont = True
        Me.cboViewmode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Down)})
        Me.cboViewmode.Properties.Items.AddRange(New Object() {"Band View", "Single Record View", "Multi Record View"})
        Me.cboViewmode.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboViewmode.Size = New System.Drawing.Size(129, 20)
        Me.cboViewmode.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CboExport)
        Me.GroupBox3.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(685, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(144, 41)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Export Format"
        '
        'CboExport
        '
        Me.CboExport.EditValue = ""
        Me.CboExport.Location = New System.Drawing.Point(7, 15)
        Me.CboExport.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CboExport.Name = "CboExport"
        Me.CboExport.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboExport.Properties.Appearance.Options.UseFont = True
        Me.CboExport.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Down)})
        Me.CboExport.Properties.DropDownRows = 10
        Me.CboExport.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CboExport.Size = New System.Drawing.Size(132, 20)
        Me.CboExport.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboStyleFormats)
        Me.GroupBox2.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(391, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(144, 41)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Style Formats"
        '
        'cboStyleFormats
        '
        Me.cboStyleFormats.EditValue = ""
        Me.cboStyleFormats.Location = New System.Drawing.Point(7, 15)
        Me.cboStyleFormats.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboStyleFormats.Name = "cboStyleFormats"
        Me.cboStyleFormats.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStyleFormats.Properties.Appearance.Options.UseFont = True
        Me.cboStyleFormats.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Down)})
        Me.cboStyleFormats.Properties.DropDownRows = 10
        Me.cboStyleFormats.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboStyleFormats.Size = New System.Drawing.Size(132, 20)
        Me.cboStyleFormats.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkcboOwnCode)
        Me.GroupBox4.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(255, 5)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(131, 41)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Client Code"
        '
        'chkcboOwnCode
        '
        Me.chkcboOwnCode.Location = New System.Drawing.Point(5, 15)
        Me.chkcboOwnCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkcboOwnCode.Name = "chkcboOwnCode"
        Me.chkcboOwnCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcboOwnCode.Properties.Appearance.Options.UseFont = True
        Me.chkcboOwnCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Down)})
        Me.chkcboOwnCode.Properties.IncrementalSearch = True
        Me.chkcboOwnCode.Size = New System.Drawing.Size(121, 20)
        Me.chkcboOwnCode.TabIndex = 7
        Me.chkcboOwnCode.ToolTip = "Press F2 for search"
        '
        'gbDateCriteria
        '
        Me.gbDateCriteria.Controls.Add(Me.dtxtDateTo)
        Me.gbDateCriteria.Controls.Add(Me.dtxtDatefrom)
        Me.gbDateCriteria.Controls.Add(Me.lblDateTo)
        Me.gbDateCriteria.Controls.Add(Me.lblDateFrom)
        Me.gbDateCriteria.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDateCriteria.Location = New System.Drawing.Point(10, 5)
        Me.gbDateCriteria.Name = "gbDateCriteria"
        Me.gbDateCriteria.Size = New System.Drawing.Size(240, 41)
        Me.gbDateCriteria.TabIndex = 0
        Me.gbDateCriteria.TabStop = False
        Me.gbDateCriteria.Text = "Transmit Date Criteria"
        '
        'dtxtDateTo
        '
        Me.dtxtDateTo.AllowDrop = True
        Me.dtxtDateTo.EditValue = New Date(CType(0, Long))
        Me.dtxtDateTo.EnterMoveNextControl = True
        Me.dtxtDateTo.Location = New System.Drawing.Point(146, 14)
        Me.dtxtDateTo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtxtDateTo.Name = "dtxtDateTo"
        Me.dtxtDateTo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtxtDateTo.Properties.Appearance.Options.UseFont = True
        Me.dtxtDateTo.Properties.AutoHeight = False
        Me.dtxtDateTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Down)})
        Me.dtxtDateTo.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtxtDateTo.Properties.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.dtxtDateTo.Properties.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.[Default]
        Me.dtxtDateTo.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtxtDateTo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtDateTo.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtxtDateTo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtDateTo.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtxtDateTo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtxtDateTo.Properties.NullDate = ""
        Me.dtxtDateTo.Size = New System.Drawing.Size(90, 23)
        Me.dtxtDateTo.TabIndex = 1
        Me.dtxtDateTo.ToolTip = "Press Esc to Clear"
        '
        'dtxtDatefrom
        '
        Me.dtxtDatefrom.AllowDrop = True
        Me.dtxtDatefrom.EditValue = New Date(CType(0, Long))
        Me.dtxtDatefrom.EnterMoveNextControl = True
        Me.dtxtDatefrom.Location = New System.Drawing.Point(34, 15)
        Me.dtxtDatefrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtxtDatefrom.Name = "dtxtDatefrom"
        Me.dtxtDatefrom.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtxtDatefrom.Properties.Appearance.Options.UseFont = True
        Me.dtxtDatefrom.Properties.AutoHeight = False
        Me.dtxtDatefrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Down)})
        Me.dtxtDatefrom.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtxtDatefrom.Properties.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.dtxtDatefrom.Properties.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.[Default]
        Me.dtxtDatefrom.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtxtDatefrom.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtDatefrom.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtxtDatefrom.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtDatefrom.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtxtDatefrom.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtxtDatefrom.Size = New System.Drawing.Size(90, 23)
        Me.dtxtDatefrom.TabIndex = 0
        Me.dtxtDatefrom.ToolTip = "Press Esc to Clear"
        '
        'lblDateTo
        '
        Me.lblDateTo.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateTo.Location = New System.Drawing.Point(129, 17)
        Me.lblDateTo.Name = "lblDateTo"
        Me.lblDateTo.Size = New System.Drawing.Size(13, 14)
        Me.lblDateTo.TabIndex = 1
        Me.lblDateTo.Text = "To"
        '
        'lblDateFrom
        '
        Me.lblDateFrom.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateFrom.Location = New System.Drawing.Point(4, 17)
        Me.lblDateFrom.Name = "lblDateFrom"
        Me.lblDateFrom.Size = New System.Drawing.Size(25, 14)
        Me.lblDateFrom.TabIndex = 0
        Me.lblDateFrom.Text = "From"
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlRight)
        Me.pnlMain.Controls.Add(Me.SplitterControl1)
        Me.pnlMain.Controls.Add(Me.pnlLeft)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 46)
        Me.pnlMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1058, 569)
        Me.pnlMain.TabIndex = 1
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.VgrConDataVerify2)
        Me.pnlRight.Controls.Add(Me.PanelControl2)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(442, 2)
        Me.pnlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(614, 565)
        Me.pnlRight.TabIndex = 10
        '
        'VgrConDataVerify2
        '
        Me.VgrConDataVerify2.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.VgrConDataVerify2.Appearance.FocusedRow.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VgrConDataVerify2.Appearance.FocusedRow.Options.UseBackColor = True
        Me.VgrConDataVerify2.Appearance.FocusedRow.Options.UseFont = True
        Me.VgrConDataVerify2.Appearance.RowHeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VgrConDataVerify2.Appearance.RowHeaderPanel.Options.UseFont = True
        Me.VgrConDataVerify2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VgrConDataVerify2.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VgrConDataVerify2.ImageList = Me.imageCollection1
        Me.VgrConDataVerify2.Location = New System.Drawing.Point(2, 26)
        Me.VgrConDataVerify2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.VgrConDataVerify2.Name = "VgrConDataVerify2"
        Me.VgrConDataVerify2.RecordWidth = 196
        Me.VgrConDataVerify2.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.VgrConDataVerify2.RowHeaderWidth = 182
        Me.VgrConDataVerify2.Rows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.EditorRow1, Me.CategoryRow1, Me.CategoryRow2, Me.CategoryRow3, Me.CategoryRow4, Me.CategoryRow9, Me.CategoryRow10, Me.CategoryRow11})
        Me.VgrConDataVerify2.Size = New System.Drawing.Size(610, 537)
        Me.VgrConDataVerify2.TabIndex = 9
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepositoryItemCheckEdit1.Appearance.Options.UseFont = True
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemCheckEdit1.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Inactive
        Me.RepositoryItemCheckEdit1.ValueGrayed = False
        '
        'EditorRow1
        '
        Me.EditorRow1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditorRow1.Appearance.Options.UseFont = True
        Me.EditorRow1.Appearance.Options.UseTextOptions = True
        Me.EditorRow1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.EditorRow1.Height = 18
        Me.EditorRow1.Name = "EditorRow1"
        Me.EditorRow1.Properties.Caption = "Select"
        Me.EditorRow1.Properties.FieldName = "Select"
        Me.EditorRow1.Properties.ImageIndex = 5
        Me.EditorRow1.Properties.RowEdit = Me.RepositoryItemCheckEdit1
        Me.EditorRow1.Visible = False
        '
        'CategoryRow1
        '
        Me.CategoryRow1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryRow1.Appearance.Options.UseFont = True
        Me.CategoryRow1.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.EditorRow2, Me.EditorRow3, Me.EditorRow4})
        Me.CategoryRow1.Fixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.CategoryRow1.Height = 18
        Me.CategoryRow1.InternalFixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.CategoryRow1.Name = "CategoryRow1"
        Me.CategoryRow1.Properties.Caption = "Primary Details"
        Me.CategoryRow1.Properties.ImageIndex = 6
        '
        'EditorRow2
        '
        Me.EditorRow2.Fixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.EditorRow2.InternalFixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.EditorRow2.Name = "EditorRow2"
        Me.EditorRow2.Properties.Caption = "OwnCode"
        Me.EditorRow2.Properties.FieldName = "OwnCode"
        '
        'EditorRow3
        '
        Me.EditorRow3.Fixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.EditorRow3.InternalFixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.EditorRow3.Name = "EditorRow3"
        Me.EditorRow3.Properties.Caption = "Terminal Id"
        Me.EditorRow3.Properties.FieldName = "TerminalId"
        '
        'EditorRow4
        '
        Me.EditorRow4.Fixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.EditorRow4.InternalFixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.EditorRow4.Name = "EditorRow4"
        Me.EditorRow4.Properties.Caption = "FirmNumber"
        Me.EditorRow4.Properties.FieldName = "FirmNumber"
        '
        'CategoryRow2
        '
        Me.CategoryRow2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.CategoryRow2.Appearance.Options.UseFont = True
        Me.CategoryRow2.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.EditorRow5, Me.EditorRow6, Me.EditorRow7, Me.EditorRow8, Me.EditorRow9, Me.EditorRow10, Me.EditorRow11, Me.EditorRow12, Me.EditorRow13, Me.EditorRow14, Me.EditorRow15})
        Me.CategoryRow2.Height = 18
        Me.CategoryRow2.Name = "CategoryRow2"
        Me.CategoryRow2.Properties.Caption = "Main Details"
        Me.CategoryRow2.Properties.ImageIndex = 3
        '
        'EditorRow5
        '
        Me.EditorRow5.Name = "EditorRow5"
        Me.EditorRow5.Properties.Caption = "First Name"
        Me.EditorRow5.Properties.FieldName = "FirstName"
        '
        'EditorRow6
        '
        Me.EditorRow6.Name = "EditorRow6"
        Me.EditorRow6.Properties.Caption = "Middle Name"
        Me.EditorRow6.Properties.FieldName = "MiddleName"
        '
        'EditorRow7
        '
        Me.EditorRow7.Name = "EditorRow7"
        Me.EditorRow7.Properties.Caption = "Last Name"
        Me.EditorRow7.Properties.FieldName = "Lastname"
        '
        'EditorRow8
        '
        Me.EditorRow8.Name = "EditorRow8"
        Me.EditorRow8.Properties.Caption = "Father Name"
        Me.EditorRow8.Properties.FieldName = "FatherName"
        '
        'EditorRow9
        '
        Me.EditorRow9.Name = "EditorRow9"
        Me.EditorRow9.Properties.Caption = "Std/Isd Code"
        Me.EditorRow9.Properties.FieldName = "StdIsdCode"
        '
        'EditorRow10
        '
        Me.EditorRow10.Name = "EditorRow10"
        Me.EditorRow10.Properties.Caption = "MobileNo"
        Me.EditorRow10.Properties.FieldName = "MobileNo"
        '
        'EditorRow11
        '
        Me.EditorRow11.Name = "EditorRow11"
        Me.EditorRow11.Properties.Caption = "ResidenceNo"
        Me.EditorRow11.Properties.FieldName = "ResidenceNo"
        '
        'EditorRow12
        '
        Me.EditorRow12.Name = "EditorRow12"
        Me.EditorRow12.Properties.Caption = "FaxNo"
        Me.EditorRow12.Properties.FieldName = "FaxNo"
        '
        'EditorRow13
        '
        Me.EditorRow13.Name = "EditorRow13"
        Me.EditorRow13.Properties.Caption = "PanNo"
        Me.EditorRow13.Properties.FieldName = "PanNo"
        '
        'EditorRow14
        '
        Me.EditorRow14.Name = "EditorRow14"
        Me.EditorRow14.Properties.Caption = "EmailId"
        Me.EditorRow14.Properties.FieldName = "EmailId"
        '
        'EditorRow15
        '
        Me.EditorRow15.Name = "EditorRow15"
        Me.EditorRow15.Properties.Caption = "DOB"
        Me.EditorRow15.Properties.FieldName = "DateofBirth"
        '
        'CategoryRow3
        '
        Me.CategoryRow3.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.CategoryRow3.Appearance.Options.UseFont = True
        Me.CategoryRow3.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.EditorRow16, Me.EditorRow17, Me.EditorRow18, Me.EditorRow19, Me.EditorRow20, Me.EditorRow21, Me.EditorRow22, Me.EditorRow23, Me.EditorRow24, Me.EditorRow25, Me.EditorRow26, Me.EditorRow27, Me.EditorRow28, Me.EditorRow29})
        Me.CategoryRow3.Name = "CategoryRow3"
        Me.CategoryRow3.Properties.Caption = "Address Details"
        Me.CategoryRow3.Properties.ImageIndex = 1
        '
        'EditorRow16
        '
        Me.EditorRow16.Name = "EditorRow16"
        Me.EditorRow16.Properties.Caption = "Permanent Address1"
        Me.EditorRow16.Properties.FieldName = "PermanentAddress1"
        '
        'EditorRow17
        '
        Me.EditorRow17.Name = "EditorRow17"
        Me.EditorRow17.Properties.Caption = "Permanent Address2"
        Me.EditorRow17.Properties.FieldName = "PermanentAddress2"
        '
        'EditorRow18
        '
        Me.EditorRow18.Name = "EditorRow18"
        Me.EditorRow18.Properties.Caption = "Permanent Address3"
        Me.EditorRow18.Properties.FieldName = "PermanentAddress3"
        '
        'EditorRow19
        '
        Me.EditorRow19.Name = "EditorRow19"
        Me.EditorRow19.Properties.Caption = "Permanent Country"
        Me.EditorRow19.Properties.FieldName = "PermanentCountry"
        '
        'EditorRow20
        '
        Me.EditorRow20.Name = "EditorRow20"
        Me.EditorRow20.Properties.Caption = "Permanent State"
        Me.EditorRow20.Properties.FieldName = "PermanentState"
        '
        'EditorRow21
        '
        Me.EditorRow21.Name = "EditorRow21"
        Me.EditorRow21.Properties.Caption = "Permanent City"
        Me.EditorRow21.Properties.FieldName = "PermanentCity"
        '
        'EditorRow22
        '
        Me.EditorRow22.Name = "EditorRow22"
        Me.EditorRow22.Properties.Caption = "Permanent PinCode"
        Me.EditorRow22.Properties.FieldName = "PermanentPinCode"
        '
        'EditorRow23
        '
        Me.EditorRow23.Name = "EditorRow23"
        Me.EditorRow23.Properties.Caption = "Corr Address1"
        Me.EditorRow23.Properties.FieldName = "CorrAddress1"
        '
        'EditorRow24
        '
        Me.EditorRow24.Name = "EditorRow24"
        Me.EditorRow24.Properties.Caption = "Corr Address2"
        Me.EditorRow24.Properties.FieldName = "CorrAddress2"
        '
        'EditorRow25
        '
        Me.EditorRow25.Name = "EditorRow25"
        Me.EditorRow25.Properties.Caption = "Corr Address3"
        Me.EditorRow25.Properties.FieldName = "CorrAddress3"
        '
        'EditorRow26
        '
        Me.EditorRow26.Name = "EditorRow26"
        Me.EditorRow26.Properties.Caption = "Corr Country"
        Me.EditorRow26.Properties.FieldName = "CorrCountry"
        '
        'EditorRow27
        '
        Me.EditorRow27.Name = "EditorRow27"
        Me.EditorRow27.Properties.Caption = "Corr State"
        Me.EditorRow27.Properties.FieldName = "CorrState"
        '
        'EditorRow28
        '
        Me.EditorRow28.Name = "EditorRow28"
        Me.EditorRow28.Properties.Caption = "Corr City"
        Me.EditorRow28.Properties.FieldName = "CorrCity"
        '
        'EditorRow29
        '
        Me.EditorRow29.Name = "EditorRow29"
        Me.EditorRow29.Properties.Caption = "Corr PinCode"
        Me.EditorRow29.Properties.FieldName = "CorrPinCode"
        '
        'CategoryRow4
        '
        Me.CategoryRow4.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.CategoryRow4.Appearance.Options.UseFont = True
        Me.CategoryRow4.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.EditorRow30, Me.EditorRow31, Me.EditorRow32, Me.EditorRow33, Me.EditorRow34, Me.EditorRow35, Me.EditorRow36, Me.EditorRow37, Me.EditorRow38, Me.EditorRow39, Me.EditorRow40})
        Me.CategoryRow4.Name = "CategoryRow4"
        Me.CategoryRow4.Properties.Caption = "Other Details"
        Me.CategoryRow4.Properties.ImageIndex = 2
        '
        'EditorRow30
        '
        Me.EditorRow30.Name = "EditorRow30"
        Me.EditorRow30.Properties.Caption = "Prefix"
        Me.EditorRow30.Properties.FieldName = "Prefix"
        '
        'EditorRow31
        '
        Me.EditorRow31.Name = "EditorRow31"
        Me.EditorRow31.Properties.Caption = "OfficeNo"
        Me.EditorRow31.Properties.FieldName = "OfficeNo"
        '
        'EditorRow32
        '
        Me.EditorRow32.Name = "EditorRow32"
        Me.EditorRow32.Properties.Caption = "Date of Aggrement"
        Me.EditorRow32.Properties.FieldName = "DateOfAggrement"
        Me.EditorRow32.Visible = False
        '
        'EditorRow33
        '
        Me.EditorRow33.Name = "EditorRow33"
        Me.EditorRow33.Properties.Caption = "Telephone No1"
        Me.EditorRow33.Properties.FieldName = "TelephoneNo1"
        '
        'EditorRow34
        '
        Me.EditorRow34.Name = "EditorRow34"
        Me.EditorRow34.Properties.Caption = "Telephone No2"
        Me.EditorRow34.Properties.FieldName = "TelephoneNo2"
        '
        'EditorRow35
        '
        Me.EditorRow35.Name = "EditorRow35"
        Me.EditorRow35.Properties.Caption = "Telephone No3"
        Me.EditorRow35.Properties.FieldName = "TelephoneNo3"
        '
        'EditorRow36
        '
        Me.EditorRow36.Name = "EditorRow36"
        Me.EditorRow36.Properties.Caption = "PagerNo"
        Me.EditorRow36.Properties.FieldName = "PagerNo"
        '
        'EditorRow37
        '
        Me.EditorRow37.Name = "EditorRow37"
        Me.EditorRow37.Properties.Caption = "SebiRegNo"
        Me.EditorRow37.Properties.FieldName = "SebiRegNo"
        '
        'EditorRow38
        '
        Me.EditorRow38.Name = "EditorRow38"
        Me.EditorRow38.Properties.Caption = "Referred By"
        Me.EditorRow38.Properties.FieldName = "ReferredBy"
        '
        'EditorRow39
        '
        Me.EditorRow39.Name = "EditorRow39"
        Me.EditorRow39.Properties.Caption = "ActiveClient"
        Me.EditorRow39.Properties.FieldName = "ActiveClient"
        '
        'EditorRow40
        '
        Me.EditorRow40.Name = "EditorRow40"
        Me.EditorRow40.Properties.Caption = "Micr Code"
        Me.EditorRow40.Properties.FieldName = "MicrCode"
        '
        'CategoryRow9
        '
        Me.CategoryRow9.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.CategoryRow9.Appearance.Options.UseFont = True
        Me.CategoryRow9.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.EditorRow81, Me.EditorRow82, Me.EditorRow83, Me.EditorRow84, Me.EditorRow85, Me.EditorRow86, Me.EditorRow87, Me.EditorRow88, Me.EditorRow89, Me.EditorRow90})
        Me.CategoryRow9.Name = "CategoryRow9"
        Me.CategoryRow9.Properties.Caption = "Dp Details"
        Me.CategoryRow9.Properties.ImageIndex = 4
        '
        'EditorRow81
        '
        Me.EditorRow81.Name = "EditorRow81"
        Me.EditorRow81.Properties.Caption = "Dp Code"
        Me.EditorRow81.Properties.FieldName = "DpCode"
        '
        'EditorRow82
        '
        Me.EditorRow82.Name = "EditorRow82"
        Me.EditorRow82.Properties.Caption = "Dp Id"
        Me.EditorRow82.Properties.FieldName = "DpId"
        '
        'EditorRow83
        '
        Me.EditorRow83.Name = "EditorRow83"
        Me.EditorRow83.Properties.Caption = "Beneficiary Account"
        Me.EditorRow83.Properties.FieldName = "BenificiaryAccount"
        '
        'EditorRow84
        '
        Me.EditorRow84.Name = "EditorRow84"
        Me.EditorRow84.Properties.Caption = "Exchange"
        Me.EditorRow84.Properties.FieldName = "ExchangeCode"
        '
        'EditorRow85
        '
        Me.EditorRow85.Name = "EditorRow85"
        Me.EditorRow85.Properties.Caption = "IsBenAccount"
        Me.EditorRow85.Properties.FieldName = "IsBenAccount"
        '
        'EditorRow86
        '
        Me.EditorRow86.Name = "EditorRow86"
        Me.EditorRow86.Properties.Caption = "IsPoaGiven"
        Me.EditorRow86.Properties.FieldName = "IsDpPoaGiven"
        '
        'EditorRow87
        '
        Me.EditorRow87.Name = "EditorRow87"
        Me.EditorRow87.Properties.Caption = "IsRestrict"
        Me.EditorRow87.Properties.FieldName = "IsRestrict"
        '
        'EditorRow88
        '
        Me.EditorRow88.Name = "EditorRow88"
        Me.EditorRow88.Properties.Caption = "Production Code"
        Me.EditorRow88.Properties.FieldName = "DpProductionCode"
        '
        'EditorRow89
        '
        Me.EditorRow89.Name = "EditorRow89"
        Me.EditorRow89.Properties.Caption = "IsMarginBenefit"
        Me.EditorRow89.Properties.FieldName = "IsMarginBenefit"
        '
        'EditorRow90
        '
        Me.EditorRow90.Name = "EditorRow90"
        Me.EditorRow90.Properties.Caption = "IsDefault"
        Me.EditorRow90.Properties.FieldName = "IsDpDefault"
        '
        'CategoryRow10
        '
        Me.CategoryRow10.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.CategoryRow10.Appearance.Options.UseFont = True
        Me.CategoryRow10.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.EditorRow91, Me.EditorRow92, Me.EditorRow93, Me.EditorRow94, Me.EditorRow95, Me.EditorRow96, Me.EditorRow97, Me.EditorRow98, Me.EditorRow99, Me.EditorRow100, Me.EditorRow101})
        Me.CategoryRow10.Name = "CategoryRow10"
        Me.CategoryRow10.Properties.Caption = "Client Bank Details"
        Me.CategoryRow10.Properties.ImageIndex = 7
        '
        'EditorRow91
        '
        Me.EditorRow91.Name = "EditorRow91"
        Me.EditorRow91.Properties.Caption = "Bank Code"
        Me.EditorRow91.Properties.FieldName = "BankCode"
        '
        'EditorRow92
        '
        Me.EditorRow92.Name = "EditorRow92"
        Me.EditorRow92.Properties.Caption = "Bank Name"
        Me.EditorRow92.Properties.FieldName = "BankName"
        '
        'EditorRow93
        '
        Me.EditorRow93.Name = "EditorRow93"
        Me.EditorRow93.Properties.Caption = "Account No"
        Me.EditorRow93.Properties.FieldName = "BankAccNo"
        '
        'EditorRow94
        '
        Me.EditorRow94.Name = "EditorRow94"
        Me.EditorRow94.Properties.Caption = "Account Type"
        Me.EditorRow94.Properties.FieldName = "BankAccType"
        '
        'EditorRow95
        '
        Me.EditorRow95.Name = "EditorRow95"
        Me.EditorRow95.Properties.Caption = "Branch Code"
        Me.EditorRow95.Properties.FieldName = "BankBranchCode"
        '
        'EditorRow96
        '
        Me.EditorRow96.Name = "EditorRow96"
        Me.EditorRow96.Properties.Caption = "Micr Code"
        Me.EditorRow96.Properties.FieldName = "BankMicrCode"
        '
        'EditorRow97
        '
        Me.EditorRow97.Name = "EditorRow97"
        Me.EditorRow97.Properties.Caption = "IsPoaGiven"
        Me.EditorRow97.Properties.FieldName = "IsBankPoaGiven"
        '
        'EditorRow98
        '
        Me.EditorRow98.Name = "EditorRow98"
        Me.EditorRow98.Properties.Caption = "Rtgs Name"
        Me.EditorRow98.Properties.FieldName = "BankRtgsName"
        '
        'EditorRow99
        '
        Me.EditorRow99.Name = "EditorRow99"
        Me.EditorRow99.Properties.Caption = "Ifsc Code"
        Me.EditorRow99.Properties.FieldName = "BankIfscCode"
        '
        'EditorRow100
        '
        Me.EditorRow100.Name = "EditorRow100"
        Me.EditorRow100.Properties.Caption = "Product Code"
        Me.EditorRow100.Properties.FieldName = "BankProductCode"
        '
        'EditorRow101
        '
        Me.EditorRow101.Name = "EditorRow101"
        Me.EditorRow101.Properties.Caption = "Default Mode"
        Me.EditorRow101.Properties.FieldName = "BankDefaultMode"
        '
        'CategoryRow11
        '
        Me.CategoryRow11.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.CategoryRow11.Appearance.Options.UseFont = True
        Me.CategoryRow11.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.EditorRow102, Me.EditorRow103, Me.EditorRow104, Me.EditorRow105, Me.EditorRow106, Me.EditorRow107, Me.EditorRow108, Me.EditorRow109, Me.EditorRow110, Me.EditorRow111, Me.EditorRow112, Me.EditorRow113, Me.EditorRow114, Me.EditorRow115, Me.EditorRow116, Me.EditorRow117, Me.EditorRow118, Me.EditorRow119, Me.EditorRow120, Me.EditorRow121, Me.EditorRow122, Me.EditorRow123, Me.EditorRow124})
        Me.CategoryRow11.Name = "CategoryRow11"
        Me.CategoryRow11.Properties.Caption = "Dp Bank Details"
        Me.CategoryRow11.Properties.ImageIndex = 9
        '
        'EditorRow102
        '
        Me.EditorRow102.Name = "EditorRow102"
        Me.EditorRow102.Properties.Caption = "Client Level Password"
        Me.EditorRow102.Properties.FieldName = "DpBankClientLevelPwd"
        '
        'EditorRow103
        '
        Me.EditorRow103.Name = "EditorRow103"
        Me.EditorRow103.Properties.Caption = "Confirm Client Password"
        Me.EditorRow103.Properties.FieldName = "DpBankConfirmClientPwd"
        '
        'EditorRow104
        '
        Me.EditorRow104.Name = "EditorRow104"
        Me.EditorRow104.Properties.Caption = "Ucc Category"
        Me.EditorRow104.Properties.FieldName = "UccCategory"
        '
        'EditorRow105
        '
        Me.EditorRow105.Name = "EditorRow105"
        Me.EditorRow105.Properties.Caption = "Cash Segment"
        Me.EditorRow105.Properties.FieldName = "CashSegment"
        '
        'EditorRow106
        '
        Me.EditorRow106.Name = "EditorRow106"
        Me.EditorRow106.Properties.Caption = "Future Trade"
        Me.EditorRow106.Properties.FieldName = "FutureTrade"
        '
        'EditorRow107
        '
        Me.EditorRow107.Name = "EditorRow107"
        Me.EditorRow107.Properties.Caption = "Option Trade"
        Me.EditorRow107.Properties.FieldName = "OptionTrade"
        '
        'EditorRow108
        '
        Me.EditorRow108.Name = "EditorRow108"
        Me.EditorRow108.Properties.Caption = "Branch Code"
        Me.EditorRow108.Properties.FieldName = "DpbankBranchCode"
        '
        'EditorRow109
        '
        Me.EditorRow109.Name = "EditorRow109"
        Me.EditorRow109.Properties.Caption = "Family Code"
        Me.EditorRow109.Properties.FieldName = "FamilyCode"
        '
        'EditorRow110
        '
        Me.EditorRow110.Name = "EditorRow110"
        Me.EditorRow110.Properties.Caption = "Dp Code"
        Me.EditorRow110.Properties.FieldName = "DpBankDpCode"
        '
        'EditorRow111
        '
        Me.EditorRow111.Name = "EditorRow111"
        Me.EditorRow111.Properties.Caption = "Dp Id"
        Me.EditorRow111.Properties.FieldName = "DpBankDpId"
        '
        'EditorRow112
        '
        Me.EditorRow112.Name = "EditorRow112"
        Me.EditorRow112.Properties.Caption = "Beneficiary Account"
        Me.EditorRow112.Properties.FieldName = "DpBankBenAcc"
        '
        'EditorRow113
        '
        Me.EditorRow113.Name = "EditorRow113"
        Me.EditorRow113.Properties.Caption = "Bank Code"
        Me.EditorRow113.Properties.FieldName = "DpBankCode"
        '
        'EditorRow114
        '
        Me.EditorRow114.Name = "EditorRow114"
        Me.EditorRow114.Properties.Caption = "Bank Name"
        Me.EditorRow114.Properties.FieldName = "DpBankName"
        '
        'EditorRow115
        '
        Me.EditorRow115.Name = "EditorRow115"
        Me.EditorRow115.Properties.Caption = "Account No"
        Me.EditorRow115.Properties.FieldName = "DpBankAccNo"
        '
        'EditorRow116
        '
        Me.EditorRow116.Name = "EditorRow116"
        Me.EditorRow116.Properties.Caption = "Account Type"
        Me.EditorRow116.Properties.FieldName = "DpBankAccType"
        '
        'EditorRow117
        '
        Me.EditorRow117.Name = "EditorRow117"
        Me.EditorRow117.Properties.Caption = "Branch Code"
        Me.EditorRow117.Properties.FieldName = "DpBankBankBranchCode"
        '
        'EditorRow118
        '
        Me.EditorRow118.Name = "EditorRow118"
        Me.EditorRow118.Properties.Caption = "Micr Code"
        Me.EditorRow118.Properties.FieldName = "DpBankMicrCode"
        '
        'EditorRow119
        '
        Me.EditorRow119.Name = "EditorRow119"
        Me.EditorRow119.Properties.Caption = "IsPoaGiven"
        Me.EditorRow119.Properties.FieldName = "DpBankIsPoaGiven"
        '
        'EditorRow120
        '
        Me.EditorRow120.Name = "EditorRow120"
        Me.EditorRow120.Properties.Caption = "ClientIsMinor"
        Me.EditorRow120.Properties.FieldName = "DpBankClientIsMinor"
        '
        'EditorRow121
        '
        Me.EditorRow121.Name = "EditorRow121"
        Me.EditorRow121.Properties.Caption = "Client Access"
        Me.EditorRow121.Properties.FieldName = "DpBankClientAccess"
        '
        'EditorRow122
        '
        Me.EditorRow122.Name = "EditorRow122"
        Me.EditorRow122.Properties.Caption = "Bank Code 6a7a"
        Me.EditorRow122.Properties.FieldName = "DpBankBankCode6a7a"
        '
        'EditorRow123
        '
        Me.EditorRow123.Name = "EditorRow123"
        Me.EditorRow123.Properties.Caption = "ProductCode"
        Me.EditorRow123.Properties.FieldName = "DpBankProductCode"
        '
        'EditorRow124
        '
        Me.EditorRow124.Name = "EditorRow124"
        Me.EditorRow124.Properties.Caption = "Default Mode"
        Me.EditorRow124.Properties.FieldName = "DpBankDefaultMode"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.lblLD)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(610, 24)
        Me.PanelControl2.TabIndex = 8
        '
        'lblLD
        '
        Me.lblLD.Appearance.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLD.Location = New System.Drawing.Point(33, 3)
        Me.lblLD.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblLD.Name = "lblLD"
        Me.lblLD.Size = New System.Drawing.Size(78, 16)
        Me.lblLD.TabIndex = 1
        Me.lblLD.Text = "[ LD Details ]"
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Location = New System.Drawing.Point(437, 2)
        Me.SplitterControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(5, 565)
        Me.SplitterControl1.TabIndex = 9
        Me.SplitterControl1.TabStop = False
        '
        'pnlLeft
        '
        Me.pnlLeft.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlLeft.Controls.Add(Me.VgrConDataVerify1)
        Me.pnlLeft.Controls.Add(Me.PanelControl1)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(2, 2)
        Me.pnlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(435, 565)
        Me.pnlLeft.TabIndex = 7
        '
        'VgrConDataVerify1
        '
        Me.VgrConDataVerify1.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.VgrConDataVerify1.Appearance.FocusedRow.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VgrConDataVerify1.Appearance.FocusedRow.Options.UseBackColor = True
        Me.VgrConDataVerify1.Appearance.FocusedRow.Options.UseFont = True
        Me.VgrConDataVerify1.Appearance.RowHeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VgrConDataVerify1.Appearance.RowHeaderPanel.Options.UseFont = True
        Me.VgrConDataVerify1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VgrConDataVerify1.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VgrConDataVerify1.ImageList = Me.imageCollection1
        Me.VgrConDataVerify1.Location = New System.Drawing.Point(0, 25)
        Me.VgrConDataVerify1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.VgrConDataVerify1.Name = "VgrConDataVerify1"
        Me.VgrConDataVerify1.RecordWidth = 196
        Me.VgrConDataVerify1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.VgrConDataVerify1.RowHeaderWidth = 182
        Me.VgrConDataVerify1.Rows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.selectRow, Me.primaryRow, Me.mainRow, Me.addressRow, Me.otherRow, Me.DpRow, Me.ClientbankRow, Me.DpBankRow})
        Me.VgrConDataVerify1.Size = New System.Drawing.Size(435, 540)
        Me.VgrConDataVerify1.TabIndex = 8
        '
        'RepChkSelect
        '
        Me.RepChkSelect.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepChkSelect.Appearance.Options.UseFont = True
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = "Check"
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Inactive
        Me.RepChkSelect.ValueGrayed = False
        '
        'selectRow
        '
        Me.selectRow.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.selectRow.Appearance.Options.UseFont = True
        Me.selectRow.Appearance.Options.UseTextOptions = True
        Me.selectRow.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.selectRow.Height = 18
        Me.selectRow.Name = "selectRow"
        Me.selectRow.Properties.Caption = "Select"
        Me.selectRow.Properties.FieldName = "Select"
        Me.selectRow.Properties.ImageIndex = 5
        Me.selectRow.Properties.RowEdit = Me.RepChkSelect
        Me.selectRow.Visible = False
        '
        'primaryRow
        '
        Me.primaryRow.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.primaryRow.Appearance.Options.UseFont = True
        Me.primaryRow.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rwOwnCode, Me.rwTerminalId, Me.rwFirmNumber})
        Me.primaryRow.Fixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.primaryRow.Height = 18
        Me.primaryRow.InternalFixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.primaryRow.Name = "primaryRow"
        Me.primaryRow.Properties.Caption = "Primary Details"
        Me.primaryRow.Properties.ImageIndex = 6
        '
        'rwOwnCode
        '
        Me.rwOwnCode.Fixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.rwOwnCode.InternalFixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.rwOwnCode.Name = "rwOwnCode"
        Me.rwOwnCode.Properties.Caption = "OwnCode"
        Me.rwOwnCode.Properties.FieldName = "OwnCode"
        '
        'rwTerminalId
        '
        Me.rwTerminalId.Fixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.rwTerminalId.InternalFixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.rwTerminalId.Name = "rwTerminalId"
        Me.rwTerminalId.Properties.Caption = "Terminal Id"
        Me.rwTerminalId.Properties.FieldName = "TerminalId"
        '
        'rwFirmNumber
        '
        Me.rwFirmNumber.Fixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.rwFirmNumber.InternalFixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.rwFirmNumber.Name = "rwFirmNumber"
        Me.rwFirmNumber.Properties.Caption = "FirmNumber"
        Me.rwFirmNumber.Properties.FieldName = "FirmNumber"
        '
        'mainRow
        '
        Me.mainRow.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.mainRow.Appearance.Options.UseFont = True
        Me.mainRow.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rwFirstName, Me.rwMiddleName, Me.rwLastname, Me.rwFatherName, Me.rwStdIsdCode, Me.rwMobileNo, Me.rwResidenceNo, Me.rwFaxNo, Me.rwPanNo, Me.rwEmailId, Me.rwDOB})
        Me.mainRow.Height = 18
        Me.mainRow.Name = "mainRow"
        Me.mainRow.Properties.Caption = "Main Details"
        Me.mainRow.Properties.ImageIndex = 3
        '
        'rwFirstName
        '
        Me.rwFirstName.Name = "rwFirstName"
        Me.rwFirstName.Properties.Caption = "First Name"
        Me.rwFirstName.Properties.FieldName = "FirstName"
        '
        'rwMiddleName
        '
        Me.rwMiddleName.Name = "rwMiddleName"
        Me.rwMiddleName.Properties.Caption = "Middle Name"
        Me.rwMiddleName.Properties.FieldName = "MiddleName"
        '
        'rwLastname
        '
        Me.rwLastname.Name = "rwLastname"
        Me.rwLastname.Properties.Caption = "Last Name"
        Me.rwLastname.Properties.FieldName = "Lastname"
        '
        'rwFatherName
        '
        Me.rwFatherName.Name = "rwFatherName"
        Me.rwFatherName.Properties.Caption = "Father Name"
        Me.rwFatherName.Properties.FieldName = "FatherName"
        '
        'rwStdIsdCode
        '
        Me.rwStdIsdCode.Name = "rwStdIsdCode"
        Me.rwStdIsdCode.Properties.Caption = "Std/Isd Code"
        Me.rwStdIsdCode.Properties.FieldName = "StdIsdCode"
        '
        'rwMobileNo
        '
        Me.rwMobileNo.Name = "rwMobileNo"
        Me.rwMobileNo.Properties.Caption = "MobileNo"
        Me.rwMobileNo.Properties.FieldName = "MobileNo"
        '
        'rwResidenceNo
        '
        Me.rwResidenceNo.Name = "rwResidenceNo"
        Me.rwResidenceNo.Properties.Caption = "ResidenceNo"
        Me.rwResidenceNo.Properties.FieldName = "ResidenceNo"
        '
        'rwFaxNo
        '
        Me.rwFaxNo.Name = "rwFaxNo"
        Me.rwFaxNo.Properties.Caption = "FaxNo"
        Me.rwFaxNo.Properties.FieldName = "FaxNo"
        '
        'rwPanNo
        '
        Me.rwPanNo.Name = "rwPanNo"
        Me.rwPanNo.Properties.Caption = "PanNo"
        Me.rwPanNo.Properties.FieldName = "PanNo"
        '
        'rwEmailId
        '
        Me.rwEmailId.Name = "rwEmailId"
        Me.rwEmailId.Properties.Caption = "EmailId"
        Me.rwEmailId.Properties.FieldName = "EmailId"
        '
        'rwDOB
        '
        Me.rwDOB.Name = "rwDOB"
        Me.rwDOB.Properties.Caption = "DOB"
        Me.rwDOB.Properties.FieldName = "DateofBirth"
        '
        'addressRow
        '
        Me.addressRow.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.addressRow.Appearance.Options.UseFont = True
        Me.addressRow.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rwPermAddress1, Me.rwPermAddress2, Me.rwPermAddress3, Me.rwPermCountry, Me.rwPermState, Me.rwPermCity, Me.rwPermPinCode, Me.rwCorrAddress1, Me.rwCorrAddress2, Me.rwCorrAddress3, Me.rwCorrCountry, Me.rwCorrState, Me.rwCorrCity, Me.rwCorrPinCode})
        Me.addressRow.Name = "addressRow"
        Me.addressRow.Properties.Caption = "Address Details"
        Me.addressRow.Properties.ImageIndex = 1
        '
        'rwPermAddress1
        '
        Me.rwPermAddress1.Name = "rwPermAddress1"
        Me.rwPermAddress1.Properties.Caption = "Permanent Address1"
        Me.rwPermAddress1.Properties.FieldName = "PermanentAddress1"
        '
        'rwPermAddress2
        '
        Me.rwPermAddress2.Name = "rwPermAddress2"
        Me.rwPermAddress2.Properties.Caption = "Permanent Address2"
        Me.rwPermAddress2.Properties.FieldName = "PermanentAddress2"
        '
        'rwPermAddress3
        '
        Me.rwPermAddress3.Name = "rwPermAddress3"
        Me.rwPermAddress3.Properties.Caption = "Permanent Address3"
        Me.rwPermAddress3.Properties.FieldName = "PermanentAddress3"
        '
        'rwPermCountry
        '
        Me.rwPermCountry.Name = "rwPermCountry"
        Me.rwPermCountry.Properties.Caption = "Permanent Country"
        Me.rwPermCountry.Properties.FieldName = "PermanentCountry"
        '
        'rwPermState
        '
        Me.rwPermState.Name = "rwPermState"
        Me.rwPermState.Properties.Caption = "Permanent State"
        Me.rwPermState.Properties.FieldName = "PermanentState"
        '
        'rwPermCity
        '
        Me.rwPermCity.Name = "rwPermCity"
        Me.rwPermCity.Properties.Caption = "Permanent City"
        Me.rwPermCity.Properties.FieldName = "PermanentCity"
        '
        'rwPermPinCode
        '
        Me.rwPermPinCode.Name = "rwPermPinCode"
        Me.rwPermPinCode.Properties.Caption = "Permanent PinCode"
        Me.rwPermPinCode.Properties.FieldName = "PermanentPinCode"
        '
        'rwCorrAddress1
        '
        Me.rwCorrAddress1.Name = "rwCorrAddress1"
        Me.rwCorrAddress1.Properties.Caption = "Corr Address1"
        Me.rwCorrAddress1.Properties.FieldName = "CorrAddress1"
        '
        'rwCorrAddress2
        '
        Me.rwCorrAddress2.Name = "rwCorrAddress2"
        Me.rwCorrAddress2.Properties.Caption = "Corr Address2"
        Me.rwCorrAddress2.Properties.FieldName = "CorrAddress2"
        '
        'rwCorrAddress3
        '
        Me.rwCorrAddress3.Name = "rwCorrAddress3"
        Me.rwCorrAddress3.Properties.Caption = "Corr Address3"
        Me.rwCorrAddress3.Properties.FieldName = "CorrAddress3"
        '
        'rwCorrCountry
        '
        Me.rwCorrCountry.Name = "rwCorrCountry"
        Me.rwCorrCountry.Properties.Caption = "Corr Country"
        Me.rwCorrCountry.Properties.FieldName = "CorrCountry"
        '
        'rwCorrState
        '
        Me.rwCorrState.Name = "rwCorrState"
        Me.rwCorrState.Properties.Caption = "Corr State"
        Me.rwCorrState.Properties.FieldName = "CorrState"
        '
        'rwCorrCity
        '
        Me.rwCorrCity.Name = "rwCorrCity"
        Me.rwCorrCity.Properties.Caption = "Corr City"
        Me.rwCorrCity.Properties.FieldName = "CorrCity"
        '
        'rwCorrPinCode
        '
        Me.rwCorrPinCode.Name = "rwCorrPinCode"
        Me.rwCorrPinCode.Properties.Caption = "Corr PinCode"
        Me.rwCorrPinCode.Properties.FieldName = "CorrPinCode"
        '
        'otherRow
        '
        Me.otherRow.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.otherRow.Appearance.Options.UseFont = True
        Me.otherRow.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rwPrefix, Me.rwOfficeNo, Me.rwDtOfAggrement, Me.rwTelephoneNo1, Me.rwTelephoneNo2, Me.rwTelephoneNo3, Me.rwPagerNo, Me.rwSebiRegNo, Me.rwReferredBy, Me.rwActiveClient, Me.rwMicrCode})
        Me.otherRow.Name = "otherRow"
        Me.otherRow.Properties.Caption = "Other Details"
        Me.otherRow.Properties.ImageIndex = 2
        '
        'rwPrefix
        '
        Me.rwPrefix.Name = "rwPrefix"
        Me.rwPrefix.Properties.Caption = "Prefix"
        Me.rwPrefix.Properties.FieldName = "Prefix"
        '
        'rwOfficeNo
        '
        Me.rwOfficeNo.Name = "rwOfficeNo"
        Me.rwOfficeNo.Properties.Caption = "OfficeNo"
        Me.rwOfficeNo.Properties.FieldName = "OfficeNo"
        '
        'rwDtOfAggrement
        '
        Me.rwDtOfAggrement.Name = "rwDtOfAggrement"
        Me.rwDtOfAggrement.Properties.Caption = "Date of Aggrement"
        Me.rwDtOfAggrement.Properties.FieldName = "DateOfAggrement"
        Me.rwDtOfAggrement.Visible = False
        '
        'rwTelephoneNo1
        '
        Me.rwTelephoneNo1.Name = "rwTelephoneNo1"
        Me.rwTelephoneNo1.Properties.Caption = "Telephone No1"
        Me.rwTelephoneNo1.Properties.FieldName = "TelephoneNo1"
        '
        'rwTelephoneNo2
        '
        Me.rwTelephoneNo2.Name = "rwTelephoneNo2"
        Me.rwTelephoneNo2.Properties.Caption = "Telephone No2"
        Me.rwTelephoneNo2.Properties.FieldName = "TelephoneNo2"
        '
        'rwTelephoneNo3
        '
        Me.rwTelephoneNo3.Name = "rwTelephoneNo3"
        Me.rwTelephoneNo3.Properties.Caption = "Telephone No3"
        Me.rwTelephoneNo3.Properties.FieldName = "TelephoneNo3"
        '
        'rwPagerNo
        '
        Me.rwPagerNo.Name = "rwPagerNo"
        Me.rwPagerNo.Properties.Caption = "PagerNo"
        Me.rwPagerNo.Properties.FieldName = "PagerNo"
        '
        'rwSebiRegNo
        '
        Me.rwSebiRegNo.Name = "rwSebiRegNo"
        Me.rwSebiRegNo.Properties.Caption = "SebiRegNo"
        Me.rwSebiRegNo.Properties.FieldName = "SebiRegNo"
        '
        'rwReferredBy
        '
        Me.rwReferredBy.Name = "rwReferredBy"
        Me.rwReferredBy.Properties.Caption = "Referred By"
        Me.rwReferredBy.Properties.FieldName = "ReferredBy"
        '
        'rwActiveClient
        '
        Me.rwActiveClient.Name = "rwActiveClient"
        Me.rwActiveClient.Properties.Caption = "ActiveClient"
        Me.rwActiveClient.Properties.FieldName = "ActiveClient"
        '
        'rwMicrCode
        '
        Me.rwMicrCode.Name = "rwMicrCode"
        Me.rwMicrCode.Properties.Caption = "Micr Code"
        Me.rwMicrCode.Properties.FieldName = "MicrCode"
        '
        'DpRow
        '
        Me.DpRow.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.DpRow.Appearance.Options.UseFont = True
        Me.DpRow.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rwDpCode, Me.rwDpId, Me.rwBenAcc, Me.rwExchCode, Me.rwIsBenAcc, Me.rwIsPoaGiven, Me.rwIsRestrict, Me.rwProductCode, Me.rwIsMarginbenefit, Me.rwIsDefault})
        Me.DpRow.Name = "DpRow"
        Me.DpRow.Properties.Caption = "Dp Details"
        Me.DpRow.Properties.ImageIndex = 4
        '
        'rwDpCode
        '
        Me.rwDpCode.Name = "rwDpCode"
        Me.rwDpCode.Properties.Caption = "Dp Code"
        Me.rwDpCode.Properties.FieldName = "DpCode"
        '
        'rwDpId
        '
        Me.rwDpId.Name = "rwDpId"
        Me.rwDpId.Properties.Caption = "Dp Id"
        Me.rwDpId.Properties.FieldName = "DpId"
        '
        'rwBenAcc
        '
        Me.rwBenAcc.Name = "rwBenAcc"
        Me.rwBenAcc.Properties.Caption = "Beneficiary Account"
        Me.rwBenAcc.Properties.FieldName = "BenificiaryAccount"
        '
        'rwExchCode
        '
        Me.rwExchCode.Name = "rwExchCode"
        Me.rwExchCode.Properties.Caption = "Exchange"
        Me.rwExchCode.Properties.FieldName = "ExchangeCode"
        '
        'rwIsBenAcc
        '
        Me.rwIsBenAcc.Name = "rwIsBenAcc"
        Me.rwIsBenAcc.Properties.Caption = "IsBenAccount"
        Me.rwIsBenAcc.Properties.FieldName = "IsBenAccount"
        '
        'rwIsPoaGiven
        '
        Me.rwIsPoaGiven.Name = "rwIsPoaGiven"
        Me.rwIsPoaGiven.Properties.Caption = "IsPoaGiven"
        Me.rwIsPoaGiven.Properties.FieldName = "IsDpPoaGiven"
        '
        'rwIsRestrict
        '
        Me.rwIsRestrict.Name = "rwIsRestrict"
        Me.rwIsRestrict.Properties.Caption = "IsRestrict"
        Me.rwIsRestrict.Properties.FieldName = "IsRestrict"
        '
        'rwProductCode
        '
        Me.rwProductCode.Name = "rwProductCode"
        Me.rwProductCode.Properties.Caption = "ProductionCode"
        Me.rwProductCode.Properties.FieldName = "DpProductionCode"
        '
        'rwIsMarginbenefit
        '
        Me.rwIsMarginbenefit.Name = "rwIsMarginbenefit"
        Me.rwIsMarginbenefit.Properties.Caption = "IsMarginBenefit"
        Me.rwIsMarginbenefit.Properties.FieldName = "IsMarginBenefit"
        '
        'rwIsDefault
        '
        Me.rwIsDefault.Name = "rwIsDefault"
        Me.rwIsDefault.Properties.Caption = "IsDefault"
        Me.rwIsDefault.Properties.FieldName = "IsDpDefault"
        '
        'ClientbankRow
        '
        Me.ClientbankRow.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.ClientbankRow.Appearance.Options.UseFont = True
        Me.ClientbankRow.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rwBankCode, Me.rwBankName, Me.rwBankAccNo, Me.rwBankAccType, Me.rwBankBranchCode, Me.rwBankMicrCode, Me.rwIsBankPoaGiven, Me.rwBankRtgsName, Me.rwBankIfscCode, Me.rwBankProductCode, Me.rwBankDefaultMode})
        Me.ClientbankRow.Name = "ClientbankRow"
        Me.ClientbankRow.Properties.Caption = "Client Bank Details"
        Me.ClientbankRow.Properties.ImageIndex = 7
        '
        'rwBankCode
        '
        Me.rwBankCode.Name = "rwBankCode"
        Me.rwBankCode.Properties.Caption = "Bank Code"
        Me.rwBankCode.Properties.FieldName = "BankCode"
        '
        'rwBankName
        '
        Me.rwBankName.Name = "rwBankName"
        Me.rwBankName.Properties.Caption = "Bank Name"
        Me.rwBankName.Properties.FieldName = "BankName"
        '
        'rwBankAccNo
        '
        Me.rwBankAccNo.Name = "rwBankAccNo"
        Me.rwBankAccNo.Properties.Caption = "Account No"
        Me.rwBankAccNo.Properties.FieldName = "BankAccNo"
        '
        'rwBankAccType
        '
        Me.rwBankAccType.Name = "rwBankAccType"
        Me.rwBankAccType.Properties.Caption = "Account Type"
        Me.rwBankAccType.Properties.FieldName = "BankAccType"
        '
        'rwBankBranchCode
        '
        Me.rwBankBranchCode.Name = "rwBankBranchCode"
        Me.rwBankBranchCode.Properties.Caption = "Branch Code"
        Me.rwBankBranchCode.Properties.FieldName = "BankBranchCode"
        '
        'rwBankMicrCode
        '
        Me.rwBankMicrCode.Name = "rwBankMicrCode"
        Me.rwBankMicrCode.Properties.Caption = "Micr Code"
        Me.rwBankMicrCode.Properties.FieldName = "BankMicrCode"
        '
        'rwIsBankPoaGiven
        '
        Me.rwIsBankPoaGiven.Name = "rwIsBankPoaGiven"
        Me.rwIsBankPoaGiven.Properties.Caption = "IsPoaGiven"
        Me.rwIsBankPoaGiven.Properties.FieldName = "IsBankPoaGiven"
        '
        'rwBankRtgsName
        '
        Me.rwBankRtgsName.Name = "rwBankRtgsName"
        Me.rwBankRtgsName.Properties.Caption = "Rtgs Name"
        Me.rwBankRtgsName.Properties.FieldName = "BankRtgsName"
        '
        'rwBankIfscCode
        '
        Me.rwBankIfscCode.Name = "rwBankIfscCode"
        Me.rwBankIfscCode.Properties.Caption = "Ifsc Code"
        Me.rwBankIfscCode.Properties.FieldName = "BankIfscCode"
        '
        'rwBankProductCode
        '
        Me.rwBankProductCode.Name = "rwBankProductCode"
        Me.rwBankProductCode.Properties.Caption = "Product Code"
        Me.rwBankProductCode.Properties.FieldName = "BankProductCode"
        '
        'rwBankDefaultMode
        '
        Me.rwBankDefaultMode.Name = "rwBankDefaultMode"
        Me.rwBankDefaultMode.Properties.Caption = "Default Mode"
        Me.rwBankDefaultMode.Properties.FieldName = "BankDefaultMode"
        '
        'DpBankRow
        '
        Me.DpBankRow.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.DpBankRow.Appearance.Options.UseFont = True
        Me.DpBankRow.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rwDpBankClientLevelPwd, Me.rwDpBankConfirmClientPwd, Me.rwUccCategory, Me.rwCashSegment, Me.rwFutureTrade, Me.rwOptionTrade, Me.rwDpbankBranchCode, Me.rwFamilyCode, Me.rwDpBankDpCode, Me.rwDpBankDpId, Me.rwDpBankBenAcc, Me.rwDpBankCode, Me.rwDpBankName, Me.rwDpBankAccNo, Me.rwDpBankAccType, Me.rwDpBankBankBranchCode, Me.rwDpBankMicrCode, Me.rwDpBankIsPoaGiven, Me.rwDpBankClientIsMinor, Me.rwDpBankClientAccess, Me.rwDpBankBankCode6a7a, Me.rwDpBankProductCode, Me.rwDpBankDefaultMode})
        Me.DpBankRow.Name = "DpBankRow"
        Me.DpBankRow.Properties.Caption = "Dp Bank Details"
        Me.DpBankRow.Properties.ImageIndex = 9
        '
        'rwDpBankClientLevelPwd
        '
        Me.rwDpBankClientLevelPwd.Name = "rwDpBankClientLevelPwd"
        Me.rwDpBankClientLevelPwd.Properties.Caption = "Client Level Password"
        Me.rwDpBankClientLevelPwd.Properties.FieldName = "DpBankClientLevelPwd"
        '
        'rwDpBankConfirmClientPwd
        '
        Me.rwDpBankConfirmClientPwd.Name = "rwDpBankConfirmClientPwd"
        Me.rwDpBankConfirmClientPwd.Properties.Caption = "Confirm Client Password"
        Me.rwDpBankConfirmClientPwd.Properties.FieldName = "DpBankConfirmClientPwd"
        '
        'rwUccCategory
        '
        Me.rwUccCategory.Name = "rwUccCategory"
        Me.rwUccCategory.Properties.Caption = "Ucc Category"
        Me.rwUccCategory.Properties.FieldName = "UccCategory"
        '
        'rwCashSegment
        '
        Me.rwCashSegment.Name = "rwCashSegment"
        Me.rwCashSegment.Properties.Caption = "Cash Segment"
        Me.rwCashSegment.Properties.FieldName = "CashSegment"
        '
        'rwFutureTrade
        '
        Me.rwFutureTrade.Name = "rwFutureTrade"
        Me.rwFutureTrade.Properties.Caption = "Future Trade"
        Me.rwFutureTrade.Properties.FieldName = "FutureTrade"
        '
        'rwOptionTrade
        '
        Me.rwOptionTrade.Name = "rwOptionTrade"
        Me.rwOptionTrade.Properties.Caption = "Option Trade"
        Me.rwOptionTrade.Properties.FieldName = "OptionTrade"
        '
        'rwDpbankBranchCode
        '
        Me.rwDpbankBranchCode.Name = "rwDpbankBranchCode"
        Me.rwDpbankBranchCode.Properties.Caption = "Branch Code"
        Me.rwDpbankBranchCode.Properties.FieldName = "DpbankBranchCode"
        '
        'rwFamilyCode
        '
        Me.rwFamilyCode.Name = "rwFamilyCode"
        Me.rwFamilyCode.Properties.Caption = "Family Code"
        Me.rwFamilyCode.Properties.FieldName = "FamilyCode"
        '
        'rwDpBankDpCode
        '
        Me.rwDpBankDpCode.Name = "rwDpBankDpCode"
        Me.rwDpBankDpCode.Properties.Caption = "Dp Code"
        Me.rwDpBankDpCode.Properties.FieldName = "DpBankDpCode"
        '
        'rwDpBankDpId
        '
        Me.rwDpBankDpId.Name = "rwDpBankDpId"
        Me.rwDpBankDpId.Properties.Caption = "Dp Id"
        Me.rwDpBankDpId.Properties.FieldName = "DpBankDpId"
        '
        'rwDpBankBenAcc
        '
        Me.rwDpBankBenAcc.Name = "rwDpBankBenAcc"
        Me.rwDpBankBenAcc.Properties.Caption = "Beneficiary Account"
        Me.rwDpBankBenAcc.Properties.FieldName = "DpBankBenAcc"
        '
        'rwDpBankCode
        '
        Me.rwDpBankCode.Name = "rwDpBankCode"
        Me.rwDpBankCode.Properties.Caption = "Bank Code"
        Me.rwDpBankCode.Properties.FieldName = "DpBankCode"
        '
        'rwDpBankName
        '
        Me.rwDpBankName.Name = "rwDpBankName"
        Me.rwDpBankName.Properties.Caption = "Bank Name"
        Me.rwDpBankName.Properties.FieldName = "DpBankName"
        '
        'rwDpBankAccNo
        '
        Me.rwDpBankAccNo.Name = "rwDpBankAccNo"
        Me.rwDpBankAccNo.Properties.Caption = "Account No"
        Me.rwDpBankAccNo.Properties.FieldName = "DpBankAccNo"
        '
        'rwDpBankAccType
        '
        Me.rwDpBankAccType.Name = "rwDpBankAccType"
        Me.rwDpBankAccType.Properties.Caption = "Account Type"
        Me.rwDpBankAccType.Properties.FieldName = "DpBankAccType"
        '
        'rwDpBankBankBranchCode
        '
        Me.rwDpBankBankBranchCode.Name = "rwDpBankBankBranchCode"
        Me.rwDpBankBankBranchCode.Properties.Caption = "Branch Code"
        Me.rwDpBankBankBranchCode.Properties.FieldName = "DpBankBankBranchCode"
        '
        'rwDpBankMicrCode
        '
        Me.rwDpBankMicrCode.Name = "rwDpBankMicrCode"
        Me.rwDpBankMicrCode.Properties.Caption = "Micr Code"
        Me.rwDpBankMicrCode.Properties.FieldName = "DpBankMicrCode"
        '
        'rwDpBankIsPoaGiven
        '
        Me.rwDpBankIsPoaGiven.Name = "rwDpBankIsPoaGiven"
        Me.rwDpBankIsPoaGiven.Properties.Caption = "IsPoaGiven"
        Me.rwDpBankIsPoaGiven.Properties.FieldName = "DpBankIsPoaGiven"
        '
        'rwDpBankClientIsMinor
        '
        Me.rwDpBankClientIsMinor.Name = "rwDpBankClientIsMinor"
        Me.rwDpBankClientIsMinor.Properties.Caption = "ClientIsMinor"
        Me.rwDpBankClientIsMinor.Properties.FieldName = "DpBankClientIsMinor"
        '
        'rwDpBankClientAccess
        '
        Me.rwDpBankClientAccess.Name = "rwDpBankClientAccess"
        Me.rwDpBankClientAccess.Properties.Caption = "Client Access"
        Me.rwDpBankClientAccess.Properties.FieldName = "DpBankClientAccess"
        '
        'rwDpBankBankCode6a7a
        '
        Me.rwDpBankBankCode6a7a.Name = "rwDpBankBankCode6a7a"
        Me.rwDpBankBankCode6a7a.Properties.Caption = "Bank Code 6a7a"
        Me.rwDpBankBankCode6a7a.Properties.FieldName = "DpBankBankCode6a7a"
        '
        'rwDpBankProductCode
        '
        Me.rwDpBankProductCode.Name = "rwDpBankProductCode"
        Me.rwDpBankProductCode.Properties.Caption = "ProductCode"
        Me.rwDpBankProductCode.Properties.FieldName = "DpBankProductCode"
        '
        'rwDpBankDefaultMode
        '
        Me.rwDpBankDefaultMode.Name = "rwDpBankDefaultMode"
        Me.rwDpBankDefaultMode.Properties.Caption = "Default Mode"
        Me.rwDpBankDefaultMode.Properties.FieldName = "DpBankDefaultMode"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.lblCCM)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(435, 25)
        Me.PanelControl1.TabIndex = 7
        '
        'lblCCM
        '
        Me.lblCCM.Appearance.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCCM.Location = New System.Drawing.Point(30, 4)
        Me.lblCCM.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblCCM.Name = "lblCCM"
        Me.lblCCM.Size = New System.Drawing.Size(90, 16)
        Me.lblCCM.TabIndex = 0
        Me.lblCCM.Text = "[ CCM Details ]"
        '
        'category
        '
        Me.category.Name = "category"
        '
        'BarMgrDailyData
        '
        Me.BarMgrDailyData.DockControls.Add(Me.barDockControlTop)
        Me.BarMgrDailyData.DockControls.Add(Me.barDockControlBottom)
        Me.BarMgrDailyData.DockControls.Add(Me.barDockControlLeft)
        Me.BarMgrDailyData.DockControls.Add(Me.barDockControlRight)
        Me.BarMgrDailyData.Form = Me
        Me.BarMgrDailyData.Images = Me.imgAuditLdBankDetailsEdit
        Me.BarMgrDailyData.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.mnuExport, Me.mnuPrint, Me.mnuBestFit, Me.mnuExportAlldata, Me.BarStaticItem1})
        Me.BarMgrDailyData.MaxItemId = 5
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1058, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 615)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1058, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 615)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1058, 0)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 615)
        '
        'mnuExport
        '
        Me.mnuExport.Caption = "Export ( Ctrl + X )"
        Me.mnuExport.Id = 0
        Me.mnuExport.ImageIndex = 0
        Me.mnuExport.Name = "mnuExport"
        '
        'mnuPrint
        '
        Me.mnuPrint.Caption = "Print ( Ctrl + P )"
        Me.mnuPrint.Id = 1
        Me.mnuPrint.ImageIndex = 1
        Me.mnuPrint.Name = "mnuPrint"
        '
        'mnuBestFit
        '
        Me.mnuBestFit.Caption = "Best Fit"
        Me.mnuBestFit.Id = 2
        Me.mnuBestFit.Name = "mnuBestFit"
        Me.mnuBestFit.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnuExportAlldata
        '
        Me.mnuExportAlldata.Caption = "Export All Data"
        Me.mnuExportAlldata.Id = 3
        Me.mnuExportAlldata.Name = "mnuExportAlldata"
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Id = 4
        Me.BarStaticItem1.Name = "BarStaticItem1"
        Me.BarStaticItem1.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'mnuPopUpgrid
        '
        Me.mnuPopUpgrid.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.mnuExport, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuExportAlldata), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuPrint, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuBestFit, True)})
        Me.mnuPopUpgrid.Manager = Me.BarMgrDailyData
        Me.mnuPopUpgrid.Name = "mnuPopUpgrid"
        '
        'FrmDailyDataVerify
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1058, 615)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FrmDailyDataVerify"
        Me.Text = "Daily Data Verify"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        CType(Me.vGrExportAlldata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlCmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCmd.ResumeLayout(False)
        CType(Me.imgAuditLdBankDetailsEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.cboViewmode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.CboExport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.cboStyleFormats.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.chkcboOwnCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDateCriteria.ResumeLayout(False)
        Me.gbDateCriteria.PerformLayout()
        CType(Me.dtxtDateTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtDateTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtDatefrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtDatefrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        CType(Me.pnlRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRight.ResumeLayout(False)
        CType(Me.VgrConDataVerify2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.pnlLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLeft.ResumeLayout(False)
        CType(Me.VgrConDataVerify1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.BarMgrDailyData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuPopUpgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

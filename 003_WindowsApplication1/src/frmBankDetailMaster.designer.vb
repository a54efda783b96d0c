Partial Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBankDetailMaster))
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.stbarstatus = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem()
        Me.barStaticItemfrmInwardDate = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem3 = New DevExpress.XtraBars.BarStaticItem()
        Me.stbarMaker = New DevExpress.XtraBars.BarStaticItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.stcLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.imgBankMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.CmdShowSign = New DevExpress.XtraEditors.SimpleButton()
        Me.cTxtNsdlStatus = New DevExpress.XtraEditors.TextEdit()
        Me.LblNsdlStatus = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtCdslStatus = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl106 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtLdStatus = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl105 = New DevExpress.XtraEditors.LabelControl()
        Me.chkTransmittoDP = New DevExpress.XtraEditors.CheckEdit()
        Me.leFirm = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl40 = New DevExpress.XtraEditors.LabelControl()
        Me.btnTransmitInLD = New DevExpress.XtraEditors.SimpleButton()
        Me.ctxtCdslBoId = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl41 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtNsdlBoId = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl42 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtLdCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl43 = New DevExpress.XtraEditors.LabelControl()
        Me.leAcType = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl31 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtclientcode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.tabmain = New DevExpress.XtraTab.XtraTabControl()
        Me.tbpagLD = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.grConldbankdetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwldbankdetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.reptxtMicrCode = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.reptxtIFSCCode = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.repcboWMSField = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.repchkEditSetDefault = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.grpLDDetails = New DevExpress.XtraEditors.GroupControl()
        Me.lblupiopt = New DevExpress.XtraEditors.LabelControl()
        Me.leOptofUPI = New DevExpress.XtraEditors.LookUpEdit()
        Me.leldbankstatus = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl46 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl44 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtldmbankupiid = New DevExpress.XtraEditors.TextEdit()
        Me.CtxtClientNameasprBank = New DevExpress.XtraEditors.TextEdit()
        Me.lblclientNameasprBank = New DevExpress.XtraEditors.LabelControl()
        Me.lblRelID = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtRelId = New DevExpress.XtraEditors.TextEdit()
        Me.chkDefaultBankChange = New DevExpress.XtraEditors.CheckEdit()
        Me.leldbankdefaultmode = New DevExpress.XtraEditors.LookUpEdit()
        Me.leldproddesc = New DevExpress.XtraEditors.LookUpEdit()
        Me.leldbankpoaflag = New DevExpress.XtraEditors.LookUpEdit()
        Me.leldbankactype = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtldbrcode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtldbankmicr = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtldbankacno = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.leldBankName = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.tbpagCDSLNSDL = New DevExpress.XtraTab.XtraTabPage()
        Me.lblcdslname = New DevExpress.XtraEditors.GroupControl()
        Me.lblnsdlpenny = New DevExpress.XtraEditors.LabelControl()
        Me.lblnsdlpennyname = New DevExpress.XtraEditors.LabelControl()
        Me.btnnsdlverify = New DevExpress.XtraEditors.SimpleButton()
        Me.dnsdlpennydate = New DevExpress.XtraEditors.DateEdit()
        Me.ctxtnsdlpannyname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtnsdlpennyflag = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtnsdlBankName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtnsdlPin = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtnsdlCity = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtnsdlAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtnsdlAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtnsdlAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtnsdlIFSCCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.lensdlbankactype = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtnsdlMICRNo = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtnsdlacno = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.grpCDSLDatails = New DevExpress.XtraEditors.GroupControl()
        Me.lblcdslpennyname = New DevExpress.XtraEditors.LabelControl()
        Me.lblcdslpeny = New DevExpress.XtraEditors.LabelControl()
        Me.btncdslverify = New DevExpress.XtraEditors.SimpleButton()
        Me.ddatepennydrop = New DevExpress.XtraEditors.DateEdit()
        Me.ctxtcdslpennyname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtpennydrop = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtcdsldivflag = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtcdslInstruction = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtcdslID = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.lecdslcurrency = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.lblcdslBankName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtcdslIFSC = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.lecdslBankactype = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtcdslBankMICR = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtcdslacno = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl30 = New DevExpress.XtraEditors.LabelControl()
        Me.tbpagMF = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl()
        Me.grConMFBankDetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwMFBankDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grpMFDetails = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl47 = New DevExpress.XtraEditors.LabelControl()
        Me.lemupiopt = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtldmfbankupiid = New DevExpress.XtraEditors.TextEdit()
        Me.lblupi = New DevExpress.XtraEditors.LabelControl()
        Me.leMFbankdefaultmode = New DevExpress.XtraEditors.LookUpEdit()
        Me.leMFproddesc = New DevExpress.XtraEditors.LookUpEdit()
        Me.leMFbankpoaflag = New DevExpress.XtraEditors.LookUpEdit()
        Me.leMFbankactype = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl32 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtMFbrcode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl33 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl34 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl35 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtMFbankmicr = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl36 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtMFbankacno = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl37 = New DevExpress.XtraEditors.LabelControl()
        Me.leMFBankName = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl38 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl39 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.grConMultifirmDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwMultifirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn50 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn51 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn52 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepochkMffirmselect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBankMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.cTxtNsdlStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtCdslStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtLdStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTransmittoDP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leFirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCdslBoId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNsdlBoId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLdCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAcType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtclientcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabmain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabmain.SuspendLayout()
        Me.tbpagLD.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.grConldbankdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwldbankdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxtMicrCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxtIFSCCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repcboWMSField, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repchkEditSetDefault, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpLDDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLDDetails.SuspendLayout()
        CType(Me.leOptofUPI.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leldbankstatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtldmbankupiid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CtxtClientNameasprBank.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRelId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDefaultBankChange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leldbankdefaultmode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leldproddesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leldbankpoaflag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leldbankactype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtldbrcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtldbankmicr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtldbankacno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leldBankName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagCDSLNSDL.SuspendLayout()
        CType(Me.lblcdslname, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lblcdslname.SuspendLayout()
        CType(Me.dnsdlpennydate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dnsdlpennydate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtnsdlpannyname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtnsdlpennyflag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtnsdlBankName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtnsdlPin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtnsdlCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtnsdlAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtnsdlAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtnsdlAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtnsdlIFSCCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lensdlbankactype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtnsdlMICRNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtnsdlacno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpCDSLDatails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCDSLDatails.SuspendLayout()
        CType(Me.ddatepennydrop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddatepennydrop.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcdslpennyname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtpennydrop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcdsldivflag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcdslInstruction.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcdslID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lecdslcurrency.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcdslIFSC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lecdslBankactype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcdslBankMICR.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcdslacno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagMF.SuspendLayout()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl6.SuspendLayout()
        CType(Me.grConMFBankDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwMFBankDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpMFDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMFDetails.SuspendLayout()
        CType(Me.lemupiopt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtldmfbankupiid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leMFbankdefaultmode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leMFproddesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leMFbankpoaflag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leMFbankactype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMFbrcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMFbankmicr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMFbankacno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leMFBankName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.grConMultifirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwMultifirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepochkMffirmselect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2, Me.Bar3})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarStaticItem1, Me.stbarstatus, Me.BarStaticItem2, Me.barStaticItemfrmInwardDate, Me.BarStaticItem3, Me.stbarMaker})
        Me.brMainMenu.MaxItemId = 8
        Me.brMainMenu.StatusBar = Me.Bar3
        '
        'Bar2
        '
        Me.Bar2.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar2.BarAppearance.Normal.Options.UseFont = True
        Me.Bar2.BarName = "Tools"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.HideWhenMerging = DevExpress.Utils.DefaultBoolean.[False]
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.RotateWhenVertical = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Tools"
        '
        'Bar3
        '
        Me.Bar3.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar3.BarAppearance.Normal.Options.UseFont = True
        Me.Bar3.BarName = "Status bar"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.stbarstatus), New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.barStaticItemfrmInwardDate), New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem3), New DevExpress.XtraBars.LinkPersistInfo(Me.stbarMaker)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DisableClose = True
        Me.Bar3.OptionsBar.DisableCustomization = True
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.RotateWhenVertical = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status bar"
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = "User : "
        Me.BarStaticItem1.Id = 0
        Me.BarStaticItem1.Name = "BarStaticItem1"
        '
        'stbarstatus
        '
        Me.stbarstatus.Id = 1
        Me.stbarstatus.Name = "stbarstatus"
        '
        'BarStaticItem2
        '
        Me.BarStaticItem2.Caption = "   Branch  :"
        Me.BarStaticItem2.Id = 2
        Me.BarStaticItem2.Name = "BarStaticItem2"
        '
        'barStaticItemfrmInwardDate
        '
        Me.barStaticItemfrmInwardDate.Id = 3
        Me.barStaticItemfrmInwardDate.Name = "barStaticItemfrmInwardDate"
        '
        'BarStaticItem3
        '
        Me.BarStaticItem3.Caption = "   "
        Me.BarStaticItem3.Id = 4
        Me.BarStaticItem3.Name = "BarStaticItem3"
        '
        'stbarMaker
        '
        Me.stbarMaker.Id = 5
        Me.stbarMaker.Name = "stbarMaker"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1194, 20)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 482)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1194, 20)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 20)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 462)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1194, 20)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 462)
        '
        'stcLabelController
        '
        Me.stcLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.Appearance.Options.UseFont = True
        Me.stcLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcLabelController.AppearanceFocused.Options.UseFont = True
        Me.stcLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'imgBankMaster
        '
        Me.imgBankMaster.ImageStream = CType(resources.GetObject("imgBankMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgBankMaster.Images.SetKeyName(0, "DeleteRecord_16x16.gif")
        Me.imgBankMaster.Images.SetKeyName(1, "add_16x16.gif")
        Me.imgBankMaster.Images.SetKeyName(2, "apply.gif")
        Me.imgBankMaster.Images.SetKeyName(3, "no.gif")
        Me.imgBankMaster.Images.SetKeyName(4, "MenuSaveHS.png")
        Me.imgBankMaster.Images.SetKeyName(5, "edit_24x24.gif")
        Me.imgBankMaster.Images.SetKeyName(6, "reject.gif")
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNFillDisplay.Appearance.ForeColor = System.Drawing.Color.Black
        Me.DNFillDisplay.Appearance.Options.UseBackColor = True
        Me.DNFillDisplay.Appearance.Options.UseFont = True
        Me.DNFillDisplay.Appearance.Options.UseForeColor = True
        Me.DNFillDisplay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.DNFillDisplay.Buttons.Append.Visible = False
        Me.DNFillDisplay.Buttons.CancelEdit.Visible = False
        Me.DNFillDisplay.Buttons.EndEdit.Visible = False
        Me.DNFillDisplay.Buttons.NextPage.Visible = False
        Me.DNFillDisplay.Buttons.PrevPage.Visible = False
        Me.DNFillDisplay.Buttons.Remove.Visible = False
        Me.DNFillDisplay.Location = New System.Drawing.Point(807, 1)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(184, 25)
        Me.DNFillDisplay.TabIndex = 264
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        Me.DNFillDisplay.TextStringFormat = "Record{0}/{1}"
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.CmdShowSign)
        Me.GroupControl2.Controls.Add(Me.cTxtNsdlStatus)
        Me.GroupControl2.Controls.Add(Me.LblNsdlStatus)
        Me.GroupControl2.Controls.Add(Me.cTxtCdslStatus)
        Me.GroupControl2.Controls.Add(Me.LabelControl106)
        Me.GroupControl2.Controls.Add(Me.cTxtLdStatus)
        Me.GroupControl2.Controls.Add(Me.LabelControl105)
        Me.GroupControl2.Controls.Add(Me.chkTransmittoDP)
        Me.GroupControl2.Controls.Add(Me.leFirm)
        Me.GroupControl2.Controls.Add(Me.LabelControl40)
        Me.GroupControl2.Controls.Add(Me.btnTransmitInLD)
        Me.GroupControl2.Controls.Add(Me.ctxtCdslBoId)
        Me.GroupControl2.Controls.Add(Me.LabelControl41)
        Me.GroupControl2.Controls.Add(Me.ctxtNsdlBoId)
        Me.GroupControl2.Controls.Add(Me.LabelControl42)
        Me.GroupControl2.Controls.Add(Me.ctxtLdCode)
        Me.GroupControl2.Controls.Add(Me.LabelControl43)
        Me.GroupControl2.Controls.Add(Me.leAcType)
        Me.GroupControl2.Controls.Add(Me.LabelControl31)
        Me.GroupControl2.Controls.Add(Me.ctxtClientName)
        Me.GroupControl2.Controls.Add(Me.LabelControl10)
        Me.GroupControl2.Controls.Add(Me.ctxtclientcode)
        Me.GroupControl2.Controls.Add(Me.LabelControl9)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl2.Location = New System.Drawing.Point(0, 20)
        Me.GroupControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(1194, 126)
        Me.GroupControl2.TabIndex = 265
        Me.GroupControl2.Text = "Details"
        '
        'CmdShowSign
        '
        Me.CmdShowSign.Location = New System.Drawing.Point(837, 58)
        Me.CmdShowSign.Margin = New System.Windows.Forms.Padding(2)
        Me.CmdShowSign.Name = "CmdShowSign"
        Me.CmdShowSign.Size = New System.Drawing.Size(150, 28)
        Me.CmdShowSign.TabIndex = 314
        Me.CmdShowSign.Text = "History"
        '
        'cTxtNsdlStatus
        '
        Me.cTxtNsdlStatus.Location = New System.Drawing.Point(524, 75)
        Me.cTxtNsdlStatus.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtNsdlStatus.Name = "cTxtNsdlStatus"
        Me.cTxtNsdlStatus.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtNsdlStatus.Size = New System.Drawing.Size(151, 20)
        Me.cTxtNsdlStatus.StyleController = Me.stcLabelController
        Me.cTxtNsdlStatus.TabIndex = 312
        '
        'LblNsdlStatus
        '
        Me.LblNsdlStatus.Location = New System.Drawing.Point(443, 78)
        Me.LblNsdlStatus.Margin = New System.Windows.Forms.Padding(2)
        Me.LblNsdlStatus.Name = "LblNsdlStatus"
        Me.LblNsdlStatus.Size = New System.Drawing.Size(72, 14)
        Me.LblNsdlStatus.StyleController = Me.stcLabelController
        Me.LblNsdlStatus.TabIndex = 313
        Me.LblNsdlStatus.Text = "NSDL Status"
        '
        'cTxtCdslStatus
        '
        Me.cTxtCdslStatus.Location = New System.Drawing.Point(308, 75)
        Me.cTxtCdslStatus.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtCdslStatus.Name = "cTxtCdslStatus"
        Me.cTxtCdslStatus.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtCdslStatus.Size = New System.Drawing.Size(128, 20)
        Me.cTxtCdslStatus.StyleController = Me.stcLabelController
        Me.cTxtCdslStatus.TabIndex = 310
        '
        'LabelControl106
        '
        Me.LabelControl106.Location = New System.Drawing.Point(231, 78)
        Me.LabelControl106.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl106.Name = "LabelControl106"
        Me.LabelControl106.Size = New System.Drawing.Size(71, 14)
        Me.LabelControl106.StyleController = Me.stcLabelController
        Me.LabelControl106.TabIndex = 311
        Me.LabelControl106.Text = "CDSL Status"
        '
        'cTxtLdStatus
        '
        Me.cTxtLdStatus.Location = New System.Drawing.Point(81, 75)
        Me.cTxtLdStatus.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtLdStatus.Name = "cTxtLdStatus"
        Me.cTxtLdStatus.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtLdStatus.Size = New System.Drawing.Size(142, 20)
        Me.cTxtLdStatus.StyleController = Me.stcLabelController
        Me.cTxtLdStatus.TabIndex = 308
        '
        'LabelControl105
        '
        Me.LabelControl105.Location = New System.Drawing.Point(9, 78)
        Me.LabelControl105.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl105.Name = "LabelControl105"
        Me.LabelControl105.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl105.StyleController = Me.stcLabelController
        Me.LabelControl105.TabIndex = 309
        Me.LabelControl105.Text = "LD Status"
        '
        'chkTransmittoDP
        '
        Me.chkTransmittoDP.Location = New System.Drawing.Point(680, 51)
        Me.chkTransmittoDP.MenuManager = Me.brMainMenu
        Me.chkTransmittoDP.Name = "chkTransmittoDP"
        Me.chkTransmittoDP.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.chkTransmittoDP.Properties.AppearanceFocused.Options.UseFont = True
        Me.chkTransmittoDP.Properties.Caption = "Transmit To DP"
        Me.chkTransmittoDP.Size = New System.Drawing.Size(124, 20)
        Me.chkTransmittoDP.StyleController = Me.stcLabelController
        Me.chkTransmittoDP.TabIndex = 307
        '
        'leFirm
        '
        Me.leFirm.Location = New System.Drawing.Point(81, 99)
        Me.leFirm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leFirm.MenuManager = Me.brMainMenu
        Me.leFirm.Name = "leFirm"
        Me.leFirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leFirm.Properties.NullText = ""
        Me.leFirm.Size = New System.Drawing.Size(355, 20)
        Me.leFirm.StyleController = Me.stcLabelController
        Me.leFirm.TabIndex = 306
        '
        'LabelControl40
        '
        Me.LabelControl40.Location = New System.Drawing.Point(9, 102)
        Me.LabelControl40.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl40.Name = "LabelControl40"
        Me.LabelControl40.Size = New System.Drawing.Size(66, 14)
        Me.LabelControl40.StyleController = Me.stcLabelController
        Me.LabelControl40.TabIndex = 305
        Me.LabelControl40.Text = "Multi Firm"
        '
        'btnTransmitInLD
        '
        Me.btnTransmitInLD.Enabled = False
        Me.btnTransmitInLD.Location = New System.Drawing.Point(837, 25)
        Me.btnTransmitInLD.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnTransmitInLD.Name = "btnTransmitInLD"
        Me.btnTransmitInLD.Size = New System.Drawing.Size(150, 28)
        Me.btnTransmitInLD.TabIndex = 22
        Me.btnTransmitInLD.Text = "Transmit In LD"
        '
        'ctxtCdslBoId
        '
        Me.ctxtCdslBoId.Location = New System.Drawing.Point(308, 50)
        Me.ctxtCdslBoId.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCdslBoId.Name = "ctxtCdslBoId"
        Me.ctxtCdslBoId.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCdslBoId.Size = New System.Drawing.Size(128, 20)
        Me.ctxtCdslBoId.StyleController = Me.stcLabelController
        Me.ctxtCdslBoId.TabIndex = 283
        '
        'LabelControl41
        '
        Me.LabelControl41.Location = New System.Drawing.Point(231, 53)
        Me.LabelControl41.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl41.Name = "LabelControl41"
        Me.LabelControl41.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl41.StyleController = Me.stcLabelController
        Me.LabelControl41.TabIndex = 284
        Me.LabelControl41.Text = "BO Id CDSL"
        '
        'ctxtNsdlBoId
        '
        Me.ctxtNsdlBoId.Location = New System.Drawing.Point(524, 50)
        Me.ctxtNsdlBoId.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtNsdlBoId.Name = "ctxtNsdlBoId"
        Me.ctxtNsdlBoId.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNsdlBoId.Size = New System.Drawing.Size(151, 20)
        Me.ctxtNsdlBoId.StyleController = Me.stcLabelController
        Me.ctxtNsdlBoId.TabIndex = 281
        '
        'LabelControl42
        '
        Me.LabelControl42.Location = New System.Drawing.Point(443, 53)
        Me.LabelControl42.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl42.Name = "LabelControl42"
        Me.LabelControl42.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl42.StyleController = Me.stcLabelController
        Me.LabelControl42.TabIndex = 282
        Me.LabelControl42.Text = "BO Id NSDL"
        '
        'ctxtLdCode
        '
        Me.ctxtLdCode.Location = New System.Drawing.Point(81, 50)
        Me.ctxtLdCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtLdCode.Name = "ctxtLdCode"
        Me.ctxtLdCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtLdCode.Size = New System.Drawing.Size(141, 20)
        Me.ctxtLdCode.StyleController = Me.stcLabelController
        Me.ctxtLdCode.TabIndex = 279
        '
        'LabelControl43
        '
        Me.LabelControl43.Location = New System.Drawing.Point(9, 53)
        Me.LabelControl43.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl43.Name = "LabelControl43"
        Me.LabelControl43.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl43.StyleController = Me.stcLabelController
        Me.LabelControl43.TabIndex = 280
        Me.LabelControl43.Text = "LD Code"
        '
        'leAcType
        '
        Me.leAcType.Location = New System.Drawing.Point(81, 25)
        Me.leAcType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leAcType.MenuManager = Me.brMainMenu
        Me.leAcType.Name = "leAcType"
        Me.leAcType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAcType.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leAcType.Properties.NullText = ""
        Me.leAcType.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leAcType.Size = New System.Drawing.Size(141, 20)
        Me.leAcType.StyleController = Me.stcLabelController
        Me.leAcType.TabIndex = 24
        '
        'LabelControl31
        '
        Me.LabelControl31.Location = New System.Drawing.Point(9, 28)
        Me.LabelControl31.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl31.StyleController = Me.stcLabelController
        Me.LabelControl31.TabIndex = 23
        Me.LabelControl31.Text = "Ac Type"
        '
        'ctxtClientName
        '
        Me.ctxtClientName.Location = New System.Drawing.Point(524, 25)
        Me.ctxtClientName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtClientName.Name = "ctxtClientName"
        Me.ctxtClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientName.Size = New System.Drawing.Size(306, 20)
        Me.ctxtClientName.StyleController = Me.stcLabelController
        Me.ctxtClientName.TabIndex = 13
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(443, 28)
        Me.LabelControl10.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(76, 14)
        Me.LabelControl10.StyleController = Me.stcLabelController
        Me.LabelControl10.TabIndex = 14
        Me.LabelControl10.Text = "Client Name"
        '
        'ctxtclientcode
        '
        Me.ctxtclientcode.Location = New System.Drawing.Point(308, 25)
        Me.ctxtclientcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtclientcode.Name = "ctxtclientcode"
        Me.ctxtclientcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtclientcode.Size = New System.Drawing.Size(128, 20)
        Me.ctxtclientcode.StyleController = Me.stcLabelController
        Me.ctxtclientcode.TabIndex = 11
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(231, 28)
        Me.LabelControl9.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(71, 14)
        Me.LabelControl9.StyleController = Me.stcLabelController
        Me.LabelControl9.TabIndex = 12
        Me.LabelControl9.Text = "Client Code."
        '
        'tabmain
        '
        Me.tabmain.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabmain.Appearance.Options.UseFont = True
        Me.tabmain.AppearancePage.Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabmain.AppearancePage.Header.Options.UseFont = True
        Me.tabmain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabmain.Location = New System.Drawing.Point(0, 146)
        Me.tabmain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tabmain.Name = "tabmain"
        Me.tabmain.SelectedTabPage = Me.tbpagLD
        Me.tabmain.Size = New System.Drawing.Size(1194, 336)
        Me.tabmain.TabIndex = 270
        Me.tabmain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpagLD, Me.tbpagCDSLNSDL, Me.tbpagMF})
        '
        'tbpagLD
        '
        Me.tbpagLD.Controls.Add(Me.GroupControl1)
        Me.tbpagLD.Controls.Add(Me.grpLDDetails)
        Me.tbpagLD.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbpagLD.Name = "tbpagLD"
        Me.tbpagLD.Size = New System.Drawing.Size(1192, 310)
        Me.tbpagLD.Text = "Beneficiary Detail-LD"
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.GroupControl1.Appearance.Options.UseBackColor = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Options.UseTextOptions = True
        Me.GroupControl1.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GroupControl1.Controls.Add(Me.grConldbankdetails)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 103)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1192, 207)
        Me.GroupControl1.TabIndex = 2
        Me.GroupControl1.Text = "Details"
        '
        'grConldbankdetails
        '
        Me.grConldbankdetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConldbankdetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConldbankdetails.Location = New System.Drawing.Point(2, 23)
        Me.grConldbankdetails.MainView = Me.grVwldbankdetails
        Me.grConldbankdetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConldbankdetails.MenuManager = Me.brMainMenu
        Me.grConldbankdetails.Name = "grConldbankdetails"
        Me.grConldbankdetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.reptxtMicrCode, Me.reptxtIFSCCode, Me.repcboWMSField, Me.repchkEditSetDefault})
        Me.grConldbankdetails.Size = New System.Drawing.Size(1188, 182)
        Me.grConldbankdetails.TabIndex = 0
        Me.grConldbankdetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwldbankdetails})
        '
        'grVwldbankdetails
        '
        Me.grVwldbankdetails.ColumnPanelRowHeight = 30
        Me.grVwldbankdetails.GridControl = Me.grConldbankdetails
        Me.grVwldbankdetails.Name = "grVwldbankdetails"
        Me.grVwldbankdetails.OptionsBehavior.Editable = False
        Me.grVwldbankdetails.OptionsView.ShowGroupPanel = False
        '
        'reptxtMicrCode
        '
        Me.reptxtMicrCode.AutoHeight = False
        Me.reptxtMicrCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.reptxtMicrCode.MaxLength = 9
        Me.reptxtMicrCode.Name = "reptxtMicrCode"
        '
        'reptxtIFSCCode
        '
        Me.reptxtIFSCCode.AutoHeight = False
        Me.reptxtIFSCCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.reptxtIFSCCode.MaxLength = 12
        Me.reptxtIFSCCode.Name = "reptxtIFSCCode"
        '
        'repcboWMSField
        '
        Me.repcboWMSField.AutoHeight = False
        Me.repcboWMSField.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repcboWMSField.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repcboWMSField.Items.AddRange(New Object() {"Yes", "No"})
        Me.repcboWMSField.Name = "repcboWMSField"
        Me.repcboWMSField.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'repchkEditSetDefault
        '
        Me.repchkEditSetDefault.AutoHeight = False
        Me.repchkEditSetDefault.Caption = "Set"
        Me.repchkEditSetDefault.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.[Default]
        Me.repchkEditSetDefault.Name = "repchkEditSetDefault"
        Me.repchkEditSetDefault.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.repchkEditSetDefault.ValueChecked = CType(1S, Short)
        Me.repchkEditSetDefault.ValueGrayed = CType(0S, Short)
        Me.repchkEditSetDefault.ValueUnchecked = CType(0S, Short)
        '
        'grpLDDetails
        '
        Me.grpLDDetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLDDetails.AppearanceCaption.Options.UseFont = True
        Me.grpLDDetails.Controls.Add(Me.lblupiopt)
        Me.grpLDDetails.Controls.Add(Me.leOptofUPI)
        Me.grpLDDetails.Controls.Add(Me.leldbankstatus)
        Me.grpLDDetails.Controls.Add(Me.LabelControl46)
        Me.grpLDDetails.Controls.Add(Me.LabelControl44)
        Me.grpLDDetails.Controls.Add(Me.ctxtldmbankupiid)
        Me.grpLDDetails.Controls.Add(Me.CtxtClientNameasprBank)
        Me.grpLDDetails.Controls.Add(Me.lblclientNameasprBank)
        Me.grpLDDetails.Controls.Add(Me.lblRelID)
        Me.grpLDDetails.Controls.Add(Me.ctxtRelId)
        Me.grpLDDetails.Controls.Add(Me.chkDefaultBankChange)
        Me.grpLDDetails.Controls.Add(Me.leldbankdefaultmode)
        Me.grpLDDetails.Controls.Add(Me.leldproddesc)
        Me.grpLDDetails.Controls.Add(Me.leldbankpoaflag)
        Me.grpLDDetails.Controls.Add(Me.leldbankactype)
        Me.grpLDDetails.Controls.Add(Me.LabelControl7)
        Me.grpLDDetails.Controls.Add(Me.ctxtldbrcode)
        Me.grpLDDetails.Controls.Add(Me.LabelControl6)
        Me.grpLDDetails.Controls.Add(Me.LabelControl5)
        Me.grpLDDetails.Controls.Add(Me.LabelControl4)
        Me.grpLDDetails.Controls.Add(Me.ctxtldbankmicr)
        Me.grpLDDetails.Controls.Add(Me.LabelControl1)
        Me.grpLDDetails.Controls.Add(Me.ctxtldbankacno)
        Me.grpLDDetails.Controls.Add(Me.LabelControl2)
        Me.grpLDDetails.Controls.Add(Me.leldBankName)
        Me.grpLDDetails.Controls.Add(Me.LabelControl11)
        Me.grpLDDetails.Controls.Add(Me.LabelControl3)
        Me.grpLDDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpLDDetails.Location = New System.Drawing.Point(0, 0)
        Me.grpLDDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpLDDetails.Name = "grpLDDetails"
        Me.grpLDDetails.Size = New System.Drawing.Size(1192, 103)
        Me.grpLDDetails.TabIndex = 5
        Me.grpLDDetails.Text = "Details"
        '
        'lblupiopt
        '
        Me.lblupiopt.Location = New System.Drawing.Point(538, 78)
        Me.lblupiopt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblupiopt.Name = "lblupiopt"
        Me.lblupiopt.Size = New System.Drawing.Size(66, 14)
        Me.lblupiopt.StyleController = Me.stcLabelController
        Me.lblupiopt.TabIndex = 33
        Me.lblupiopt.Text = "Option Of UPI"
        '
        'leOptofUPI
        '
        Me.leOptofUPI.Location = New System.Drawing.Point(612, 75)
        Me.leOptofUPI.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leOptofUPI.MenuManager = Me.brMainMenu
        Me.leOptofUPI.Name = "leOptofUPI"
        Me.leOptofUPI.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leOptofUPI.Properties.NullText = ""
        Me.leOptofUPI.Size = New System.Drawing.Size(101, 20)
        Me.leOptofUPI.StyleController = Me.stcLabelController
        Me.leOptofUPI.TabIndex = 11
        '
        'leldbankstatus
        '
        Me.leldbankstatus.Location = New System.Drawing.Point(982, 49)
        Me.leldbankstatus.MenuManager = Me.brMainMenu
        Me.leldbankstatus.Name = "leldbankstatus"
        Me.leldbankstatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldbankstatus.Properties.NullText = ""
        Me.leldbankstatus.Size = New System.Drawing.Size(106, 20)
        Me.leldbankstatus.StyleController = Me.stcLabelController
        Me.leldbankstatus.TabIndex = 8
        '
        'LabelControl46
        '
        Me.LabelControl46.Location = New System.Drawing.Point(902, 52)
        Me.LabelControl46.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl46.Name = "LabelControl46"
        Me.LabelControl46.Size = New System.Drawing.Size(74, 14)
        Me.LabelControl46.StyleController = Me.stcLabelController
        Me.LabelControl46.TabIndex = 30
        Me.LabelControl46.Text = "Bank Status"
        '
        'LabelControl44
        '
        Me.LabelControl44.Location = New System.Drawing.Point(345, 78)
        Me.LabelControl44.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl44.Name = "LabelControl44"
        Me.LabelControl44.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl44.StyleController = Me.stcLabelController
        Me.LabelControl44.TabIndex = 28
        Me.LabelControl44.Text = "UPI Id"
        '
        'ctxtldmbankupiid
        '
        Me.ctxtldmbankupiid.Location = New System.Drawing.Point(403, 75)
        Me.ctxtldmbankupiid.MenuManager = Me.brMainMenu
        Me.ctxtldmbankupiid.Name = "ctxtldmbankupiid"
        Me.ctxtldmbankupiid.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtldmbankupiid.Size = New System.Drawing.Size(129, 20)
        Me.ctxtldmbankupiid.StyleController = Me.stcLabelController
        Me.ctxtldmbankupiid.TabIndex = 10
        '
        'CtxtClientNameasprBank
        '
        Me.CtxtClientNameasprBank.Location = New System.Drawing.Point(162, 75)
        Me.CtxtClientNameasprBank.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CtxtClientNameasprBank.Name = "CtxtClientNameasprBank"
        Me.CtxtClientNameasprBank.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CtxtClientNameasprBank.Properties.Tag = "1"
        Me.CtxtClientNameasprBank.Size = New System.Drawing.Size(177, 20)
        Me.CtxtClientNameasprBank.StyleController = Me.stcLabelController
        Me.CtxtClientNameasprBank.TabIndex = 9
        '
        'lblclientNameasprBank
        '
        Me.lblclientNameasprBank.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblclientNameasprBank.Location = New System.Drawing.Point(8, 78)
        Me.lblclientNameasprBank.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblclientNameasprBank.Name = "lblclientNameasprBank"
        Me.lblclientNameasprBank.Size = New System.Drawing.Size(150, 16)
        Me.lblclientNameasprBank.StyleController = Me.stcLabelController
        Me.lblclientNameasprBank.TabIndex = 25
        Me.lblclientNameasprBank.Text = "Client Name as per Bank"
        '
        'lblRelID
        '
        Me.lblRelID.Location = New System.Drawing.Point(902, 27)
        Me.lblRelID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblRelID.Name = "lblRelID"
        Me.lblRelID.Size = New System.Drawing.Size(39, 14)
        Me.lblRelID.StyleController = Me.stcLabelController
        Me.lblRelID.TabIndex = 24
        Me.lblRelID.Text = "RelID"
        Me.lblRelID.Visible = False
        '
        'ctxtRelId
        '
        Me.ctxtRelId.Location = New System.Drawing.Point(982, 26)
        Me.ctxtRelId.MenuManager = Me.brMainMenu
        Me.ctxtRelId.Name = "ctxtRelId"
        Me.ctxtRelId.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRelId.Size = New System.Drawing.Size(106, 20)
        Me.ctxtRelId.TabIndex = 4
        Me.ctxtRelId.Visible = False
        '
        'chkDefaultBankChange
        '
        Me.chkDefaultBankChange.Location = New System.Drawing.Point(718, 52)
        Me.chkDefaultBankChange.MenuManager = Me.brMainMenu
        Me.chkDefaultBankChange.Name = "chkDefaultBankChange"
        Me.chkDefaultBankChange.Properties.Caption = "Default Bank Change"
        Me.chkDefaultBankChange.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkDefaultBankChange.Size = New System.Drawing.Size(178, 20)
        Me.chkDefaultBankChange.StyleController = Me.stcLabelController
        Me.chkDefaultBankChange.TabIndex = 22
        '
        'leldbankdefaultmode
        '
        Me.leldbankdefaultmode.Location = New System.Drawing.Point(803, 24)
        Me.leldbankdefaultmode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leldbankdefaultmode.MenuManager = Me.brMainMenu
        Me.leldbankdefaultmode.Name = "leldbankdefaultmode"
        Me.leldbankdefaultmode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldbankdefaultmode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leldbankdefaultmode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Def_Mode", "Def_Mode")})
        Me.leldbankdefaultmode.Properties.DisplayMember = "Def_Mode"
        Me.leldbankdefaultmode.Properties.NullText = ""
        Me.leldbankdefaultmode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leldbankdefaultmode.Properties.ValueMember = "Def_Mode"
        Me.leldbankdefaultmode.Size = New System.Drawing.Size(93, 20)
        Me.leldbankdefaultmode.StyleController = Me.stcLabelController
        Me.leldbankdefaultmode.TabIndex = 3
        '
        'leldproddesc
        '
        Me.leldproddesc.Location = New System.Drawing.Point(403, 49)
        Me.leldproddesc.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leldproddesc.MenuManager = Me.brMainMenu
        Me.leldproddesc.Name = "leldproddesc"
        Me.leldproddesc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldproddesc.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leldproddesc.Properties.NullText = ""
        Me.leldproddesc.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leldproddesc.Size = New System.Drawing.Size(129, 20)
        Me.leldproddesc.StyleController = Me.stcLabelController
        Me.leldproddesc.TabIndex = 6
        '
        'leldbankpoaflag
        '
        Me.leldbankpoaflag.Location = New System.Drawing.Point(803, 75)
        Me.leldbankpoaflag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leldbankpoaflag.MenuManager = Me.brMainMenu
        Me.leldbankpoaflag.Name = "leldbankpoaflag"
        Me.leldbankpoaflag.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leldbankpoaflag.Properties.Appearance.Options.UseFont = True
        Me.leldbankpoaflag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldbankpoaflag.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leldbankpoaflag.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ACTYPE", "ACTYPE")})
        Me.leldbankpoaflag.Properties.DisplayMember = "Show_Desc"
        Me.leldbankpoaflag.Properties.NullText = ""
        Me.leldbankpoaflag.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leldbankpoaflag.Properties.ValueMember = "Show_Desc"
        Me.leldbankpoaflag.Size = New System.Drawing.Size(92, 18)
        Me.leldbankpoaflag.TabIndex = 12
        '
        'leldbankactype
        '
        Me.leldbankactype.Location = New System.Drawing.Point(612, 24)
        Me.leldbankactype.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leldbankactype.MenuManager = Me.brMainMenu
        Me.leldbankactype.Name = "leldbankactype"
        Me.leldbankactype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldbankactype.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leldbankactype.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ACTYPE", "ACTYPE")})
        Me.leldbankactype.Properties.DisplayMember = "ACTYPE"
        Me.leldbankactype.Properties.NullText = ""
        Me.leldbankactype.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leldbankactype.Properties.ValueMember = "ACTYPE"
        Me.leldbankactype.Size = New System.Drawing.Size(101, 20)
        Me.leldbankactype.StyleController = Me.stcLabelController
        Me.leldbankactype.TabIndex = 2
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(718, 27)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(81, 14)
        Me.LabelControl7.StyleController = Me.stcLabelController
        Me.LabelControl7.TabIndex = 21
        Me.LabelControl7.Text = "Default Mode"
        '
        'ctxtldbrcode
        '
        Me.ctxtldbrcode.Location = New System.Drawing.Point(612, 49)
        Me.ctxtldbrcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtldbrcode.Name = "ctxtldbrcode"
        Me.ctxtldbrcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtldbrcode.Size = New System.Drawing.Size(101, 20)
        Me.ctxtldbrcode.StyleController = Me.stcLabelController
        Me.ctxtldbrcode.TabIndex = 7
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(540, 52)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(33, 14)
        Me.LabelControl6.StyleController = Me.stcLabelController
        Me.LabelControl6.TabIndex = 19
        Me.LabelControl6.Text = "BRCD"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(345, 52)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl5.StyleController = Me.stcLabelController
        Me.LabelControl5.TabIndex = 17
        Me.LabelControl5.Text = "Product"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(718, 80)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(26, 14)
        Me.LabelControl4.StyleController = Me.stcLabelController
        Me.LabelControl4.TabIndex = 14
        Me.LabelControl4.Text = "POA "
        '
        'ctxtldbankmicr
        '
        Me.ctxtldbankmicr.Location = New System.Drawing.Point(81, 49)
        Me.ctxtldbankmicr.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtldbankmicr.Name = "ctxtldbankmicr"
        Me.ctxtldbankmicr.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtldbankmicr.Properties.MaxLength = 9
        Me.ctxtldbankmicr.Size = New System.Drawing.Size(258, 20)
        Me.ctxtldbankmicr.StyleController = Me.stcLabelController
        Me.ctxtldbankmicr.TabIndex = 5
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(9, 52)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(35, 14)
        Me.LabelControl1.StyleController = Me.stcLabelController
        Me.LabelControl1.TabIndex = 12
        Me.LabelControl1.Text = "M.I.C.R"
        '
        'ctxtldbankacno
        '
        Me.ctxtldbankacno.Location = New System.Drawing.Point(403, 24)
        Me.ctxtldbankacno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtldbankacno.Name = "ctxtldbankacno"
        Me.ctxtldbankacno.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtldbankacno.Properties.Tag = "1"
        Me.ctxtldbankacno.Size = New System.Drawing.Size(129, 20)
        Me.ctxtldbankacno.StyleController = Me.stcLabelController
        Me.ctxtldbankacno.TabIndex = 1
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(345, 27)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(53, 14)
        Me.LabelControl2.StyleController = Me.stcLabelController
        Me.LabelControl2.TabIndex = 10
        Me.LabelControl2.Text = "Ac. No.*"
        '
        'leldBankName
        '
        Me.leldBankName.Location = New System.Drawing.Point(81, 24)
        Me.leldBankName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leldBankName.MenuManager = Me.brMainMenu
        Me.leldBankName.Name = "leldBankName"
        Me.leldBankName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldBankName.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leldBankName.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Bank_Name", "Bank_Name")})
        Me.leldBankName.Properties.DisplayMember = "Bank_Name"
        Me.leldBankName.Properties.NullText = ""
        Me.leldBankName.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leldBankName.Properties.ValueMember = "Bank_Name"
        Me.leldBankName.Size = New System.Drawing.Size(258, 20)
        Me.leldBankName.StyleController = Me.stcLabelController
        Me.leldBankName.TabIndex = 0
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(8, 27)
        Me.LabelControl11.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl11.StyleController = Me.stcLabelController
        Me.LabelControl11.TabIndex = 6
        Me.LabelControl11.Text = "Bank Name."
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(540, 27)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(27, 14)
        Me.LabelControl3.StyleController = Me.stcLabelController
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Type"
        '
        'tbpagCDSLNSDL
        '
        Me.tbpagCDSLNSDL.Controls.Add(Me.lblcdslname)
        Me.tbpagCDSLNSDL.Controls.Add(Me.grpCDSLDatails)
        Me.tbpagCDSLNSDL.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbpagCDSLNSDL.Name = "tbpagCDSLNSDL"
        Me.tbpagCDSLNSDL.Size = New System.Drawing.Size(1192, 310)
        Me.tbpagCDSLNSDL.Text = "Beneficiary Detail-CDSL/NSDL"
        '
        'lblcdslname
        '
        Me.lblcdslname.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcdslname.AppearanceCaption.Options.UseFont = True
        Me.lblcdslname.Controls.Add(Me.lblnsdlpenny)
        Me.lblcdslname.Controls.Add(Me.lblnsdlpennyname)
        Me.lblcdslname.Controls.Add(Me.btnnsdlverify)
        Me.lblcdslname.Controls.Add(Me.dnsdlpennydate)
        Me.lblcdslname.Controls.Add(Me.ctxtnsdlpannyname)
        Me.lblcdslname.Controls.Add(Me.ctxtnsdlpennyflag)
        Me.lblcdslname.Controls.Add(Me.ctxtnsdlBankName)
        Me.lblcdslname.Controls.Add(Me.ctxtnsdlPin)
        Me.lblcdslname.Controls.Add(Me.LabelControl29)
        Me.lblcdslname.Controls.Add(Me.LabelControl12)
        Me.lblcdslname.Controls.Add(Me.ctxtnsdlCity)
        Me.lblcdslname.Controls.Add(Me.LabelControl24)
        Me.lblcdslname.Controls.Add(Me.LabelControl8)
        Me.lblcdslname.Controls.Add(Me.ctxtnsdlAddress3)
        Me.lblcdslname.Controls.Add(Me.LabelControl22)
        Me.lblcdslname.Controls.Add(Me.ctxtnsdlAddress2)
        Me.lblcdslname.Controls.Add(Me.LabelControl21)
        Me.lblcdslname.Controls.Add(Me.ctxtnsdlAddress1)
        Me.lblcdslname.Controls.Add(Me.LabelControl20)
        Me.lblcdslname.Controls.Add(Me.ctxtnsdlIFSCCode)
        Me.lblcdslname.Controls.Add(Me.LabelControl19)
        Me.lblcdslname.Controls.Add(Me.lensdlbankactype)
        Me.lblcdslname.Controls.Add(Me.ctxtnsdlMICRNo)
        Me.lblcdslname.Controls.Add(Me.LabelControl15)
        Me.lblcdslname.Controls.Add(Me.ctxtnsdlacno)
        Me.lblcdslname.Controls.Add(Me.LabelControl16)
        Me.lblcdslname.Controls.Add(Me.LabelControl17)
        Me.lblcdslname.Controls.Add(Me.LabelControl18)
        Me.lblcdslname.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcdslname.Location = New System.Drawing.Point(301, 0)
        Me.lblcdslname.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblcdslname.Name = "lblcdslname"
        Me.lblcdslname.Size = New System.Drawing.Size(891, 310)
        Me.lblcdslname.TabIndex = 4
        Me.lblcdslname.Text = "NSDL"
        '
        'lblnsdlpenny
        '
        Me.lblnsdlpenny.Location = New System.Drawing.Point(6, 227)
        Me.lblnsdlpenny.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblnsdlpenny.Name = "lblnsdlpenny"
        Me.lblnsdlpenny.Size = New System.Drawing.Size(35, 14)
        Me.lblnsdlpenny.StyleController = Me.stcLabelController
        Me.lblnsdlpenny.TabIndex = 48
        Me.lblnsdlpenny.Text = "Penny"
        '
        'lblnsdlpennyname
        '
        Me.lblnsdlpennyname.Location = New System.Drawing.Point(6, 201)
        Me.lblnsdlpennyname.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblnsdlpennyname.Name = "lblnsdlpennyname"
        Me.lblnsdlpennyname.Size = New System.Drawing.Size(70, 14)
        Me.lblnsdlpennyname.StyleController = Me.stcLabelController
        Me.lblnsdlpennyname.TabIndex = 47
        Me.lblnsdlpennyname.Text = "Penny Name"
        '
        'btnnsdlverify
        '
        Me.btnnsdlverify.ImageOptions.Image = Global.WindowsApplication1.My.Resources.Resources.LD_VERIFY
        Me.btnnsdlverify.Location = New System.Drawing.Point(451, 44)
        Me.btnnsdlverify.Name = "btnnsdlverify"
        Me.btnnsdlverify.Size = New System.Drawing.Size(31, 29)
        Me.btnnsdlverify.TabIndex = 46
        Me.btnnsdlverify.ToolTip = "Verify"
        '
        'dnsdlpennydate
        '
        Me.dnsdlpennydate.EditValue = Nothing
        Me.dnsdlpennydate.Location = New System.Drawing.Point(238, 195)
        Me.dnsdlpennydate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dnsdlpennydate.MenuManager = Me.brMainMenu
        Me.dnsdlpennydate.Name = "dnsdlpennydate"
        Me.dnsdlpennydate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dnsdlpennydate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dnsdlpennydate.Properties.ReadOnly = True
        Me.dnsdlpennydate.Size = New System.Drawing.Size(173, 20)
        Me.dnsdlpennydate.TabIndex = 40
        Me.dnsdlpennydate.ToolTip = "Penny Date"
        '
        'ctxtnsdlpannyname
        '
        Me.ctxtnsdlpannyname.Location = New System.Drawing.Point(86, 221)
        Me.ctxtnsdlpannyname.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtnsdlpannyname.MenuManager = Me.brMainMenu
        Me.ctxtnsdlpannyname.Name = "ctxtnsdlpannyname"
        Me.ctxtnsdlpannyname.Properties.ReadOnly = True
        Me.ctxtnsdlpannyname.Size = New System.Drawing.Size(147, 20)
        Me.ctxtnsdlpannyname.TabIndex = 39
        Me.ctxtnsdlpannyname.ToolTip = "Penny Name"
        '
        'ctxtnsdlpennyflag
        '
        Me.ctxtnsdlpennyflag.Location = New System.Drawing.Point(86, 195)
        Me.ctxtnsdlpennyflag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtnsdlpennyflag.MenuManager = Me.brMainMenu
        Me.ctxtnsdlpennyflag.Name = "ctxtnsdlpennyflag"
        Me.ctxtnsdlpennyflag.Properties.ReadOnly = True
        Me.ctxtnsdlpennyflag.Size = New System.Drawing.Size(147, 20)
        Me.ctxtnsdlpennyflag.TabIndex = 38
        '
        'ctxtnsdlBankName
        '
        Me.ctxtnsdlBankName.Location = New System.Drawing.Point(86, 73)
        Me.ctxtnsdlBankName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtnsdlBankName.Name = "ctxtnsdlBankName"
        Me.ctxtnsdlBankName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtnsdlBankName.Size = New System.Drawing.Size(396, 20)
        Me.ctxtnsdlBankName.StyleController = Me.stcLabelController
        Me.ctxtnsdlBankName.TabIndex = 14
        '
        'ctxtnsdlPin
        '
        Me.ctxtnsdlPin.Location = New System.Drawing.Point(309, 171)
        Me.ctxtnsdlPin.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtnsdlPin.Name = "ctxtnsdlPin"
        Me.ctxtnsdlPin.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtnsdlPin.Size = New System.Drawing.Size(173, 20)
        Me.ctxtnsdlPin.StyleController = Me.stcLabelController
        Me.ctxtnsdlPin.TabIndex = 19
        '
        'LabelControl29
        '
        Me.LabelControl29.Location = New System.Drawing.Point(370, 176)
        Me.LabelControl29.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(14, 13)
        Me.LabelControl29.TabIndex = 37
        Me.LabelControl29.Text = " : "
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(242, 174)
        Me.LabelControl12.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(20, 14)
        Me.LabelControl12.StyleController = Me.stcLabelController
        Me.LabelControl12.TabIndex = 37
        Me.LabelControl12.Text = " : "
        '
        'ctxtnsdlCity
        '
        Me.ctxtnsdlCity.Location = New System.Drawing.Point(86, 171)
        Me.ctxtnsdlCity.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtnsdlCity.Name = "ctxtnsdlCity"
        Me.ctxtnsdlCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtnsdlCity.Size = New System.Drawing.Size(147, 20)
        Me.ctxtnsdlCity.StyleController = Me.stcLabelController
        Me.ctxtnsdlCity.TabIndex = 18
        '
        'LabelControl24
        '
        Me.LabelControl24.Location = New System.Drawing.Point(150, 177)
        Me.LabelControl24.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(19, 13)
        Me.LabelControl24.TabIndex = 35
        Me.LabelControl24.Text = " : "
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(5, 174)
        Me.LabelControl8.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(24, 14)
        Me.LabelControl8.StyleController = Me.stcLabelController
        Me.LabelControl8.TabIndex = 35
        Me.LabelControl8.Text = " : "
        '
        'ctxtnsdlAddress3
        '
        Me.ctxtnsdlAddress3.Location = New System.Drawing.Point(86, 146)
        Me.ctxtnsdlAddress3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtnsdlAddress3.Name = "ctxtnsdlAddress3"
        Me.ctxtnsdlAddress3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtnsdlAddress3.Size = New System.Drawing.Size(396, 20)
        Me.ctxtnsdlAddress3.StyleController = Me.stcLabelController
        Me.ctxtnsdlAddress3.TabIndex = 17
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(5, 149)
        Me.LabelControl22.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl22.StyleController = Me.stcLabelController
        Me.LabelControl22.TabIndex = 33
        Me.LabelControl22.Text = "Address3"
        '
        'ctxtnsdlAddress2
        '
        Me.ctxtnsdlAddress2.Location = New System.Drawing.Point(86, 122)
        Me.ctxtnsdlAddress2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtnsdlAddress2.Name = "ctxtnsdlAddress2"
        Me.ctxtnsdlAddress2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtnsdlAddress2.Size = New System.Drawing.Size(396, 20)
        Me.ctxtnsdlAddress2.StyleController = Me.stcLabelController
        Me.ctxtnsdlAddress2.TabIndex = 16
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(5, 125)
        Me.LabelControl21.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl21.StyleController = Me.stcLabelController
        Me.LabelControl21.TabIndex = 31
        Me.LabelControl21.Text = "Address2"
        '
        'ctxtnsdlAddress1
        '
        Me.ctxtnsdlAddress1.Location = New System.Drawing.Point(86, 98)
        Me.ctxtnsdlAddress1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtnsdlAddress1.Name = "ctxtnsdlAddress1"
        Me.ctxtnsdlAddress1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtnsdlAddress1.Size = New System.Drawing.Size(396, 20)
        Me.ctxtnsdlAddress1.StyleController = Me.stcLabelController
        Me.ctxtnsdlAddress1.TabIndex = 15
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(5, 101)
        Me.LabelControl20.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl20.StyleController = Me.stcLabelController
        Me.LabelControl20.TabIndex = 29
        Me.LabelControl20.Text = "Address1"
        '
        'ctxtnsdlIFSCCode
        '
        Me.ctxtnsdlIFSCCode.Location = New System.Drawing.Point(309, 49)
        Me.ctxtnsdlIFSCCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtnsdlIFSCCode.Name = "ctxtnsdlIFSCCode"
        Me.ctxtnsdlIFSCCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtnsdlIFSCCode.Size = New System.Drawing.Size(173, 20)
        Me.ctxtnsdlIFSCCode.StyleController = Me.stcLabelController
        Me.ctxtnsdlIFSCCode.TabIndex = 13
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(238, 51)
        Me.LabelControl19.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(63, 14)
        Me.LabelControl19.StyleController = Me.stcLabelController
        Me.LabelControl19.TabIndex = 27
        Me.LabelControl19.Text = "IFSC Code"
        '
        'lensdlbankactype
        '
        Me.lensdlbankactype.Location = New System.Drawing.Point(86, 49)
        Me.lensdlbankactype.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lensdlbankactype.MenuManager = Me.brMainMenu
        Me.lensdlbankactype.Name = "lensdlbankactype"
        Me.lensdlbankactype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lensdlbankactype.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.lensdlbankactype.Properties.NullText = ""
        Me.lensdlbankactype.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.lensdlbankactype.Size = New System.Drawing.Size(147, 20)
        Me.lensdlbankactype.StyleController = Me.stcLabelController
        Me.lensdlbankactype.TabIndex = 12
        '
        'ctxtnsdlMICRNo
        '
        Me.ctxtnsdlMICRNo.Location = New System.Drawing.Point(309, 24)
        Me.ctxtnsdlMICRNo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtnsdlMICRNo.Name = "ctxtnsdlMICRNo"
        Me.ctxtnsdlMICRNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtnsdlMICRNo.Properties.MaxLength = 9
        Me.ctxtnsdlMICRNo.Size = New System.Drawing.Size(173, 20)
        Me.ctxtnsdlMICRNo.StyleController = Me.stcLabelController
        Me.ctxtnsdlMICRNo.TabIndex = 11
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(238, 27)
        Me.LabelControl15.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(68, 14)
        Me.LabelControl15.StyleController = Me.stcLabelController
        Me.LabelControl15.TabIndex = 12
        Me.LabelControl15.Text = "MICRO Code"
        '
        'ctxtnsdlacno
        '
        Me.ctxtnsdlacno.Location = New System.Drawing.Point(86, 24)
        Me.ctxtnsdlacno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtnsdlacno.Name = "ctxtnsdlacno"
        Me.ctxtnsdlacno.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtnsdlacno.Properties.Tag = "1"
        Me.ctxtnsdlacno.Size = New System.Drawing.Size(147, 20)
        Me.ctxtnsdlacno.StyleController = Me.stcLabelController
        Me.ctxtnsdlacno.TabIndex = 9
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(5, 27)
        Me.LabelControl16.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl16.StyleController = Me.stcLabelController
        Me.LabelControl16.TabIndex = 10
        Me.LabelControl16.Text = "Account No."
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(5, 78)
        Me.LabelControl17.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl17.StyleController = Me.stcLabelController
        Me.LabelControl17.TabIndex = 6
        Me.LabelControl17.Text = "Bank Name."
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(5, 51)
        Me.LabelControl18.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl18.StyleController = Me.stcLabelController
        Me.LabelControl18.TabIndex = 4
        Me.LabelControl18.Text = "Ac Type"
        '
        'grpCDSLDatails
        '
        Me.grpCDSLDatails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCDSLDatails.AppearanceCaption.Options.UseFont = True
        Me.grpCDSLDatails.Controls.Add(Me.lblcdslpennyname)
        Me.grpCDSLDatails.Controls.Add(Me.lblcdslpeny)
        Me.grpCDSLDatails.Controls.Add(Me.btncdslverify)
        Me.grpCDSLDatails.Controls.Add(Me.ddatepennydrop)
        Me.grpCDSLDatails.Controls.Add(Me.ctxtcdslpennyname)
        Me.grpCDSLDatails.Controls.Add(Me.ctxtpennydrop)
        Me.grpCDSLDatails.Controls.Add(Me.ctxtcdsldivflag)
        Me.grpCDSLDatails.Controls.Add(Me.LabelControl23)
        Me.grpCDSLDatails.Controls.Add(Me.ctxtcdslInstruction)
        Me.grpCDSLDatails.Controls.Add(Me.LabelControl13)
        Me.grpCDSLDatails.Controls.Add(Me.ctxtcdslID)
        Me.grpCDSLDatails.Controls.Add(Me.LabelControl25)
        Me.grpCDSLDatails.Controls.Add(Me.lecdslcurrency)
        Me.grpCDSLDatails.Controls.Add(Me.LabelControl14)
        Me.grpCDSLDatails.Controls.Add(Me.lblcdslBankName)
        Me.grpCDSLDatails.Controls.Add(Me.ctxtcdslIFSC)
        Me.grpCDSLDatails.Controls.Add(Me.LabelControl26)
        Me.grpCDSLDatails.Controls.Add(Me.lecdslBankactype)
        Me.grpCDSLDatails.Controls.Add(Me.ctxtcdslBankMICR)
        Me.grpCDSLDatails.Controls.Add(Me.LabelControl27)
        Me.grpCDSLDatails.Controls.Add(Me.ctxtcdslacno)
        Me.grpCDSLDatails.Controls.Add(Me.LabelControl28)
        Me.grpCDSLDatails.Controls.Add(Me.LabelControl30)
        Me.grpCDSLDatails.Dock = System.Windows.Forms.DockStyle.Left
        Me.grpCDSLDatails.Location = New System.Drawing.Point(0, 0)
        Me.grpCDSLDatails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpCDSLDatails.Name = "grpCDSLDatails"
        Me.grpCDSLDatails.Size = New System.Drawing.Size(301, 310)
        Me.grpCDSLDatails.TabIndex = 3
        Me.grpCDSLDatails.Text = "CDSL"
        '
        'lblcdslpennyname
        '
        Me.lblcdslpennyname.Location = New System.Drawing.Point(8, 267)
        Me.lblcdslpennyname.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblcdslpennyname.Name = "lblcdslpennyname"
        Me.lblcdslpennyname.Size = New System.Drawing.Size(35, 14)
        Me.lblcdslpennyname.StyleController = Me.stcLabelController
        Me.lblcdslpennyname.TabIndex = 53
        Me.lblcdslpennyname.Text = "Penny"
        '
        'lblcdslpeny
        '
        Me.lblcdslpeny.Location = New System.Drawing.Point(8, 243)
        Me.lblcdslpeny.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblcdslpeny.Name = "lblcdslpeny"
        Me.lblcdslpeny.Size = New System.Drawing.Size(70, 14)
        Me.lblcdslpeny.StyleController = Me.stcLabelController
        Me.lblcdslpeny.TabIndex = 52
        Me.lblcdslpeny.Text = "Penny Name"
        '
        'btncdslverify
        '
        Me.btncdslverify.ImageOptions.Image = Global.WindowsApplication1.My.Resources.Resources.LD_VERIFY
        Me.btncdslverify.Location = New System.Drawing.Point(259, 138)
        Me.btncdslverify.Name = "btncdslverify"
        Me.btncdslverify.Size = New System.Drawing.Size(29, 28)
        Me.btncdslverify.TabIndex = 51
        Me.btncdslverify.Text = "Verify"
        Me.btncdslverify.ToolTip = "Verify"
        '
        'ddatepennydrop
        '
        Me.ddatepennydrop.EditValue = Nothing
        Me.ddatepennydrop.Location = New System.Drawing.Point(169, 241)
        Me.ddatepennydrop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddatepennydrop.MenuManager = Me.brMainMenu
        Me.ddatepennydrop.Name = "ddatepennydrop"
        Me.ddatepennydrop.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddatepennydrop.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddatepennydrop.Properties.ReadOnly = True
        Me.ddatepennydrop.Size = New System.Drawing.Size(112, 20)
        Me.ddatepennydrop.TabIndex = 48
        Me.ddatepennydrop.ToolTip = "Date Of Penny"
        '
        'ctxtcdslpennyname
        '
        Me.ctxtcdslpennyname.Location = New System.Drawing.Point(85, 264)
        Me.ctxtcdslpennyname.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtcdslpennyname.MenuManager = Me.brMainMenu
        Me.ctxtcdslpennyname.Name = "ctxtcdslpennyname"
        Me.ctxtcdslpennyname.Properties.ReadOnly = True
        Me.ctxtcdslpennyname.Size = New System.Drawing.Size(195, 20)
        Me.ctxtcdslpennyname.TabIndex = 47
        Me.ctxtcdslpennyname.ToolTip = "Penny Name"
        '
        'ctxtpennydrop
        '
        Me.ctxtpennydrop.Location = New System.Drawing.Point(85, 240)
        Me.ctxtpennydrop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtpennydrop.MenuManager = Me.brMainMenu
        Me.ctxtpennydrop.Name = "ctxtpennydrop"
        Me.ctxtpennydrop.Properties.ReadOnly = True
        Me.ctxtpennydrop.Size = New System.Drawing.Size(78, 20)
        Me.ctxtpennydrop.TabIndex = 46
        '
        'ctxtcdsldivflag
        '
        Me.ctxtcdsldivflag.Location = New System.Drawing.Point(229, 216)
        Me.ctxtcdsldivflag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtcdsldivflag.Name = "ctxtcdsldivflag"
        Me.ctxtcdsldivflag.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtcdsldivflag.Size = New System.Drawing.Size(52, 20)
        Me.ctxtcdsldivflag.StyleController = Me.stcLabelController
        Me.ctxtcdsldivflag.TabIndex = 44
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(7, 219)
        Me.LabelControl23.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(118, 14)
        Me.LabelControl23.StyleController = Me.stcLabelController
        Me.LabelControl23.TabIndex = 45
        Me.LabelControl23.Text = "Confirmation Penny Type"
        '
        'ctxtcdslInstruction
        '
        Me.ctxtcdslInstruction.Location = New System.Drawing.Point(228, 191)
        Me.ctxtcdslInstruction.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtcdslInstruction.Name = "ctxtcdslInstruction"
        Me.ctxtcdslInstruction.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtcdslInstruction.Size = New System.Drawing.Size(52, 20)
        Me.ctxtcdslInstruction.StyleController = Me.stcLabelController
        Me.ctxtcdslInstruction.TabIndex = 42
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(6, 194)
        Me.LabelControl13.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(196, 14)
        Me.LabelControl13.StyleController = Me.stcLabelController
        Me.LabelControl13.TabIndex = 43
        Me.LabelControl13.Text = "Confirmation Penny Request Instruction"
        '
        'ctxtcdslID
        '
        Me.ctxtcdslID.Location = New System.Drawing.Point(85, 168)
        Me.ctxtcdslID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtcdslID.Name = "ctxtcdslID"
        Me.ctxtcdslID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtcdslID.Size = New System.Drawing.Size(195, 20)
        Me.ctxtcdslID.StyleController = Me.stcLabelController
        Me.ctxtcdslID.TabIndex = 40
        '
        'LabelControl25
        '
        Me.LabelControl25.Location = New System.Drawing.Point(11, 174)
        Me.LabelControl25.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(12, 14)
        Me.LabelControl25.StyleController = Me.stcLabelController
        Me.LabelControl25.TabIndex = 41
        Me.LabelControl25.Text = " ID"
        '
        'lecdslcurrency
        '
        Me.lecdslcurrency.Location = New System.Drawing.Point(85, 122)
        Me.lecdslcurrency.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lecdslcurrency.MenuManager = Me.brMainMenu
        Me.lecdslcurrency.Name = "lecdslcurrency"
        Me.lecdslcurrency.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lecdslcurrency.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.lecdslcurrency.Properties.NullText = ""
        Me.lecdslcurrency.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.lecdslcurrency.Size = New System.Drawing.Size(196, 20)
        Me.lecdslcurrency.StyleController = Me.stcLabelController
        Me.lecdslcurrency.TabIndex = 39
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(7, 125)
        Me.LabelControl14.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(54, 14)
        Me.LabelControl14.StyleController = Me.stcLabelController
        Me.LabelControl14.TabIndex = 38
        Me.LabelControl14.Text = "Currency"
        '
        'lblcdslBankName
        '
        Me.lblcdslBankName.Location = New System.Drawing.Point(7, 51)
        Me.lblcdslBankName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblcdslBankName.Name = "lblcdslBankName"
        Me.lblcdslBankName.Size = New System.Drawing.Size(69, 14)
        Me.lblcdslBankName.StyleController = Me.stcLabelController
        Me.lblcdslBankName.TabIndex = 35
        Me.lblcdslBankName.Text = "Bank Name."
        '
        'ctxtcdslIFSC
        '
        Me.ctxtcdslIFSC.Location = New System.Drawing.Point(85, 146)
        Me.ctxtcdslIFSC.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtcdslIFSC.Name = "ctxtcdslIFSC"
        Me.ctxtcdslIFSC.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtcdslIFSC.Size = New System.Drawing.Size(195, 20)
        Me.ctxtcdslIFSC.StyleController = Me.stcLabelController
        Me.ctxtcdslIFSC.TabIndex = 26
        '
        'LabelControl26
        '
        Me.LabelControl26.Location = New System.Drawing.Point(7, 149)
        Me.LabelControl26.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(29, 14)
        Me.LabelControl26.StyleController = Me.stcLabelController
        Me.LabelControl26.TabIndex = 27
        Me.LabelControl26.Text = "IFSC"
        '
        'lecdslBankactype
        '
        Me.lecdslBankactype.Location = New System.Drawing.Point(85, 73)
        Me.lecdslBankactype.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lecdslBankactype.MenuManager = Me.brMainMenu
        Me.lecdslBankactype.Name = "lecdslBankactype"
        Me.lecdslBankactype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lecdslBankactype.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.lecdslBankactype.Properties.NullText = ""
        Me.lecdslBankactype.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.lecdslBankactype.Size = New System.Drawing.Size(196, 20)
        Me.lecdslBankactype.StyleController = Me.stcLabelController
        Me.lecdslBankactype.TabIndex = 22
        '
        'ctxtcdslBankMICR
        '
        Me.ctxtcdslBankMICR.Location = New System.Drawing.Point(85, 24)
        Me.ctxtcdslBankMICR.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtcdslBankMICR.Name = "ctxtcdslBankMICR"
        Me.ctxtcdslBankMICR.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtcdslBankMICR.Properties.MaxLength = 12
        Me.ctxtcdslBankMICR.Size = New System.Drawing.Size(196, 20)
        Me.ctxtcdslBankMICR.StyleController = Me.stcLabelController
        Me.ctxtcdslBankMICR.TabIndex = 11
        '
        'LabelControl27
        '
        Me.LabelControl27.Location = New System.Drawing.Point(7, 27)
        Me.LabelControl27.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(35, 14)
        Me.LabelControl27.StyleController = Me.stcLabelController
        Me.LabelControl27.TabIndex = 12
        Me.LabelControl27.Text = "M.I.C.R"
        '
        'ctxtcdslacno
        '
        Me.ctxtcdslacno.Location = New System.Drawing.Point(85, 98)
        Me.ctxtcdslacno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtcdslacno.Name = "ctxtcdslacno"
        Me.ctxtcdslacno.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtcdslacno.Properties.Tag = "1"
        Me.ctxtcdslacno.Size = New System.Drawing.Size(196, 20)
        Me.ctxtcdslacno.StyleController = Me.stcLabelController
        Me.ctxtcdslacno.TabIndex = 9
        '
        'LabelControl28
        '
        Me.LabelControl28.Location = New System.Drawing.Point(7, 101)
        Me.LabelControl28.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(73, 14)
        Me.LabelControl28.StyleController = Me.stcLabelController
        Me.LabelControl28.TabIndex = 10
        Me.LabelControl28.Text = "Account No."
        '
        'LabelControl30
        '
        Me.LabelControl30.Location = New System.Drawing.Point(7, 78)
        Me.LabelControl30.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl30.StyleController = Me.stcLabelController
        Me.LabelControl30.TabIndex = 4
        Me.LabelControl30.Text = "Ac Type"
        '
        'tbpagMF
        '
        Me.tbpagMF.Controls.Add(Me.GroupControl6)
        Me.tbpagMF.Controls.Add(Me.grpMFDetails)
        Me.tbpagMF.Controls.Add(Me.GroupControl3)
        Me.tbpagMF.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbpagMF.Name = "tbpagMF"
        Me.tbpagMF.Size = New System.Drawing.Size(1192, 310)
        Me.tbpagMF.Text = "Beneficiary Detail for MF"
        '
        'GroupControl6
        '
        Me.GroupControl6.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.GroupControl6.Appearance.Options.UseBackColor = True
        Me.GroupControl6.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl6.AppearanceCaption.Options.UseFont = True
        Me.GroupControl6.AppearanceCaption.Options.UseTextOptions = True
        Me.GroupControl6.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GroupControl6.Controls.Add(Me.grConMFBankDetails)
        Me.GroupControl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl6.Location = New System.Drawing.Point(0, 201)
        Me.GroupControl6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(1192, 109)
        Me.GroupControl6.TabIndex = 275
        Me.GroupControl6.Text = "Details"
        '
        'grConMFBankDetails
        '
        Me.grConMFBankDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConMFBankDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConMFBankDetails.Location = New System.Drawing.Point(2, 23)
        Me.grConMFBankDetails.MainView = Me.grvwMFBankDetails
        Me.grConMFBankDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConMFBankDetails.MenuManager = Me.brMainMenu
        Me.grConMFBankDetails.Name = "grConMFBankDetails"
        Me.grConMFBankDetails.Size = New System.Drawing.Size(1188, 84)
        Me.grConMFBankDetails.TabIndex = 8
        Me.grConMFBankDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwMFBankDetails})
        '
        'grvwMFBankDetails
        '
        Me.grvwMFBankDetails.ActiveFilterEnabled = False
        Me.grvwMFBankDetails.ColumnPanelRowHeight = 30
        Me.grvwMFBankDetails.GridControl = Me.grConMFBankDetails
        Me.grvwMFBankDetails.Name = "grvwMFBankDetails"
        Me.grvwMFBankDetails.OptionsView.ShowGroupPanel = False
        '
        'grpMFDetails
        '
        Me.grpMFDetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMFDetails.AppearanceCaption.Options.UseFont = True
        Me.grpMFDetails.Controls.Add(Me.LabelControl47)
        Me.grpMFDetails.Controls.Add(Me.lemupiopt)
        Me.grpMFDetails.Controls.Add(Me.ctxtldmfbankupiid)
        Me.grpMFDetails.Controls.Add(Me.lblupi)
        Me.grpMFDetails.Controls.Add(Me.leMFbankdefaultmode)
        Me.grpMFDetails.Controls.Add(Me.leMFproddesc)
        Me.grpMFDetails.Controls.Add(Me.leMFbankpoaflag)
        Me.grpMFDetails.Controls.Add(Me.leMFbankactype)
        Me.grpMFDetails.Controls.Add(Me.LabelControl32)
        Me.grpMFDetails.Controls.Add(Me.ctxtMFbrcode)
        Me.grpMFDetails.Controls.Add(Me.LabelControl33)
        Me.grpMFDetails.Controls.Add(Me.LabelControl34)
        Me.grpMFDetails.Controls.Add(Me.LabelControl35)
        Me.grpMFDetails.Controls.Add(Me.ctxtMFbankmicr)
        Me.grpMFDetails.Controls.Add(Me.LabelControl36)
        Me.grpMFDetails.Controls.Add(Me.ctxtMFbankacno)
        Me.grpMFDetails.Controls.Add(Me.LabelControl37)
        Me.grpMFDetails.Controls.Add(Me.leMFBankName)
        Me.grpMFDetails.Controls.Add(Me.LabelControl38)
        Me.grpMFDetails.Controls.Add(Me.LabelControl39)
        Me.grpMFDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpMFDetails.Location = New System.Drawing.Point(0, 127)
        Me.grpMFDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpMFDetails.Name = "grpMFDetails"
        Me.grpMFDetails.Size = New System.Drawing.Size(1192, 74)
        Me.grpMFDetails.TabIndex = 0
        Me.grpMFDetails.Text = "Details"
        '
        'LabelControl47
        '
        Me.LabelControl47.Location = New System.Drawing.Point(832, 51)
        Me.LabelControl47.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl47.Name = "LabelControl47"
        Me.LabelControl47.Size = New System.Drawing.Size(66, 14)
        Me.LabelControl47.StyleController = Me.stcLabelController
        Me.LabelControl47.TabIndex = 26
        Me.LabelControl47.Text = "Option Of UPI"
        '
        'lemupiopt
        '
        Me.lemupiopt.Location = New System.Drawing.Point(905, 48)
        Me.lemupiopt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lemupiopt.MenuManager = Me.brMainMenu
        Me.lemupiopt.Name = "lemupiopt"
        Me.lemupiopt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lemupiopt.Properties.NullText = ""
        Me.lemupiopt.Size = New System.Drawing.Size(129, 20)
        Me.lemupiopt.StyleController = Me.stcLabelController
        Me.lemupiopt.TabIndex = 25
        '
        'ctxtldmfbankupiid
        '
        Me.ctxtldmfbankupiid.Location = New System.Drawing.Point(727, 48)
        Me.ctxtldmfbankupiid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtldmfbankupiid.MenuManager = Me.brMainMenu
        Me.ctxtldmfbankupiid.Name = "ctxtldmfbankupiid"
        Me.ctxtldmfbankupiid.Size = New System.Drawing.Size(99, 20)
        Me.ctxtldmfbankupiid.StyleController = Me.stcLabelController
        Me.ctxtldmfbankupiid.TabIndex = 23
        '
        'lblupi
        '
        Me.lblupi.Location = New System.Drawing.Point(638, 51)
        Me.lblupi.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblupi.Name = "lblupi"
        Me.lblupi.Size = New System.Drawing.Size(22, 14)
        Me.lblupi.StyleController = Me.stcLabelController
        Me.lblupi.TabIndex = 22
        Me.lblupi.Text = "UPIID"
        '
        'leMFbankdefaultmode
        '
        Me.leMFbankdefaultmode.Location = New System.Drawing.Point(727, 24)
        Me.leMFbankdefaultmode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leMFbankdefaultmode.MenuManager = Me.brMainMenu
        Me.leMFbankdefaultmode.Name = "leMFbankdefaultmode"
        Me.leMFbankdefaultmode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leMFbankdefaultmode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leMFbankdefaultmode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Def_Mode", "Def_Mode")})
        Me.leMFbankdefaultmode.Properties.DisplayMember = "Def_Mode"
        Me.leMFbankdefaultmode.Properties.NullText = ""
        Me.leMFbankdefaultmode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leMFbankdefaultmode.Properties.ValueMember = "Def_Mode"
        Me.leMFbankdefaultmode.Size = New System.Drawing.Size(99, 20)
        Me.leMFbankdefaultmode.StyleController = Me.stcLabelController
        Me.leMFbankdefaultmode.TabIndex = 3
        '
        'leMFproddesc
        '
        Me.leMFproddesc.Location = New System.Drawing.Point(81, 48)
        Me.leMFproddesc.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leMFproddesc.MenuManager = Me.brMainMenu
        Me.leMFproddesc.Name = "leMFproddesc"
        Me.leMFproddesc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leMFproddesc.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leMFproddesc.Properties.NullText = ""
        Me.leMFproddesc.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leMFproddesc.Size = New System.Drawing.Size(201, 20)
        Me.leMFproddesc.StyleController = Me.stcLabelController
        Me.leMFproddesc.TabIndex = 6
        '
        'leMFbankpoaflag
        '
        Me.leMFbankpoaflag.Location = New System.Drawing.Point(344, 48)
        Me.leMFbankpoaflag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leMFbankpoaflag.MenuManager = Me.brMainMenu
        Me.leMFbankpoaflag.Name = "leMFbankpoaflag"
        Me.leMFbankpoaflag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leMFbankpoaflag.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ACTYPE", "ACTYPE")})
        Me.leMFbankpoaflag.Properties.DisplayMember = "Show_Desc"
        Me.leMFbankpoaflag.Properties.NullText = ""
        Me.leMFbankpoaflag.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leMFbankpoaflag.Properties.ValueMember = "Show_Desc"
        Me.leMFbankpoaflag.Size = New System.Drawing.Size(117, 20)
        Me.leMFbankpoaflag.StyleController = Me.stcLabelController
        Me.leMFbankpoaflag.TabIndex = 5
        '
        'leMFbankactype
        '
        Me.leMFbankactype.Location = New System.Drawing.Point(512, 24)
        Me.leMFbankactype.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leMFbankactype.MenuManager = Me.brMainMenu
        Me.leMFbankactype.Name = "leMFbankactype"
        Me.leMFbankactype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leMFbankactype.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leMFbankactype.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ACTYPE", "ACTYPE")})
        Me.leMFbankactype.Properties.DisplayMember = "ACTYPE"
        Me.leMFbankactype.Properties.NullText = ""
        Me.leMFbankactype.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leMFbankactype.Properties.ValueMember = "ACTYPE"
        Me.leMFbankactype.Size = New System.Drawing.Size(120, 20)
        Me.leMFbankactype.StyleController = Me.stcLabelController
        Me.leMFbankactype.TabIndex = 2
        '
        'LabelControl32
        '
        Me.LabelControl32.Location = New System.Drawing.Point(638, 27)
        Me.LabelControl32.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl32.Name = "LabelControl32"
        Me.LabelControl32.Size = New System.Drawing.Size(81, 14)
        Me.LabelControl32.StyleController = Me.stcLabelController
        Me.LabelControl32.TabIndex = 21
        Me.LabelControl32.Text = "Default Mode"
        '
        'ctxtMFbrcode
        '
        Me.ctxtMFbrcode.Location = New System.Drawing.Point(512, 48)
        Me.ctxtMFbrcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtMFbrcode.Name = "ctxtMFbrcode"
        Me.ctxtMFbrcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMFbrcode.Size = New System.Drawing.Size(120, 20)
        Me.ctxtMFbrcode.StyleController = Me.stcLabelController
        Me.ctxtMFbrcode.TabIndex = 7
        '
        'LabelControl33
        '
        Me.LabelControl33.Location = New System.Drawing.Point(467, 51)
        Me.LabelControl33.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl33.Name = "LabelControl33"
        Me.LabelControl33.Size = New System.Drawing.Size(33, 14)
        Me.LabelControl33.StyleController = Me.stcLabelController
        Me.LabelControl33.TabIndex = 19
        Me.LabelControl33.Text = "BRCD"
        '
        'LabelControl34
        '
        Me.LabelControl34.Location = New System.Drawing.Point(7, 51)
        Me.LabelControl34.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl34.Name = "LabelControl34"
        Me.LabelControl34.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl34.StyleController = Me.stcLabelController
        Me.LabelControl34.TabIndex = 17
        Me.LabelControl34.Text = "Product"
        '
        'LabelControl35
        '
        Me.LabelControl35.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl35.Appearance.Options.UseFont = True
        Me.LabelControl35.Location = New System.Drawing.Point(286, 51)
        Me.LabelControl35.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl35.Name = "LabelControl35"
        Me.LabelControl35.Size = New System.Drawing.Size(22, 11)
        Me.LabelControl35.StyleController = Me.stcLabelController
        Me.LabelControl35.TabIndex = 14
        Me.LabelControl35.Text = "POA "
        '
        'ctxtMFbankmicr
        '
        Me.ctxtMFbankmicr.Location = New System.Drawing.Point(905, 24)
        Me.ctxtMFbankmicr.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtMFbankmicr.Name = "ctxtMFbankmicr"
        Me.ctxtMFbankmicr.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMFbankmicr.Size = New System.Drawing.Size(129, 20)
        Me.ctxtMFbankmicr.StyleController = Me.stcLabelController
        Me.ctxtMFbankmicr.TabIndex = 4
        '
        'LabelControl36
        '
        Me.LabelControl36.Location = New System.Drawing.Point(832, 27)
        Me.LabelControl36.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl36.Name = "LabelControl36"
        Me.LabelControl36.Size = New System.Drawing.Size(35, 14)
        Me.LabelControl36.StyleController = Me.stcLabelController
        Me.LabelControl36.TabIndex = 12
        Me.LabelControl36.Text = "M.I.C.R"
        '
        'ctxtMFbankacno
        '
        Me.ctxtMFbankacno.Location = New System.Drawing.Point(344, 24)
        Me.ctxtMFbankacno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtMFbankacno.Name = "ctxtMFbankacno"
        Me.ctxtMFbankacno.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMFbankacno.Size = New System.Drawing.Size(117, 20)
        Me.ctxtMFbankacno.StyleController = Me.stcLabelController
        Me.ctxtMFbankacno.TabIndex = 1
        '
        'LabelControl37
        '
        Me.LabelControl37.Location = New System.Drawing.Point(286, 27)
        Me.LabelControl37.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl37.Name = "LabelControl37"
        Me.LabelControl37.Size = New System.Drawing.Size(53, 14)
        Me.LabelControl37.StyleController = Me.stcLabelController
        Me.LabelControl37.TabIndex = 10
        Me.LabelControl37.Text = "Ac. No.*"
        '
        'leMFBankName
        '
        Me.leMFBankName.Location = New System.Drawing.Point(81, 24)
        Me.leMFBankName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leMFBankName.MenuManager = Me.brMainMenu
        Me.leMFBankName.Name = "leMFBankName"
        Me.leMFBankName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leMFBankName.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leMFBankName.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Bank_Name", "Bank_Name")})
        Me.leMFBankName.Properties.DisplayMember = "Bank_Name"
        Me.leMFBankName.Properties.NullText = ""
        Me.leMFBankName.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leMFBankName.Properties.ValueMember = "Bank_Name"
        Me.leMFBankName.Size = New System.Drawing.Size(201, 20)
        Me.leMFBankName.StyleController = Me.stcLabelController
        Me.leMFBankName.TabIndex = 0
        '
        'LabelControl38
        '
        Me.LabelControl38.Location = New System.Drawing.Point(7, 27)
        Me.LabelControl38.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl38.Name = "LabelControl38"
        Me.LabelControl38.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl38.StyleController = Me.stcLabelController
        Me.LabelControl38.TabIndex = 6
        Me.LabelControl38.Text = "Bank Name."
        '
        'LabelControl39
        '
        Me.LabelControl39.Location = New System.Drawing.Point(467, 27)
        Me.LabelControl39.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl39.Name = "LabelControl39"
        Me.LabelControl39.Size = New System.Drawing.Size(27, 14)
        Me.LabelControl39.StyleController = Me.stcLabelController
        Me.LabelControl39.TabIndex = 4
        Me.LabelControl39.Text = "Type"
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.grConMultifirmDetails)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl3.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.ShowCaption = False
        Me.GroupControl3.Size = New System.Drawing.Size(1192, 127)
        Me.GroupControl3.TabIndex = 5
        Me.GroupControl3.Text = "Details"
        '
        'grConMultifirmDetails
        '
        Me.grConMultifirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConMultifirmDetails.Location = New System.Drawing.Point(3, 4)
        Me.grConMultifirmDetails.MainView = Me.grVwMultifirmDetails
        Me.grConMultifirmDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConMultifirmDetails.Name = "grConMultifirmDetails"
        Me.grConMultifirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepochkMffirmselect})
        Me.grConMultifirmDetails.Size = New System.Drawing.Size(502, 119)
        Me.grConMultifirmDetails.TabIndex = 26
        Me.grConMultifirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwMultifirmDetails})
        '
        'grVwMultifirmDetails
        '
        Me.grVwMultifirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn50, Me.GridColumn51, Me.GridColumn52})
        Me.grVwMultifirmDetails.GridControl = Me.grConMultifirmDetails
        Me.grVwMultifirmDetails.Name = "grVwMultifirmDetails"
        Me.grVwMultifirmDetails.OptionsView.ShowGroupPanel = False
        '
        'GridColumn50
        '
        Me.GridColumn50.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn50.AppearanceCell.Options.UseFont = True
        Me.GridColumn50.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn50.AppearanceHeader.Options.UseFont = True
        Me.GridColumn50.Caption = "Sno"
        Me.GridColumn50.FieldName = "Firm_ID"
        Me.GridColumn50.Name = "GridColumn50"
        Me.GridColumn50.Visible = True
        Me.GridColumn50.VisibleIndex = 0
        Me.GridColumn50.Width = 50
        '
        'GridColumn51
        '
        Me.GridColumn51.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn51.AppearanceCell.Options.UseFont = True
        Me.GridColumn51.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn51.AppearanceHeader.Options.UseFont = True
        Me.GridColumn51.Caption = "Multi Firm"
        Me.GridColumn51.FieldName = "LK_NAME"
        Me.GridColumn51.Name = "GridColumn51"
        Me.GridColumn51.OptionsColumn.AllowEdit = False
        Me.GridColumn51.Visible = True
        Me.GridColumn51.VisibleIndex = 1
        Me.GridColumn51.Width = 374
        '
        'GridColumn52
        '
        Me.GridColumn52.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn52.AppearanceCell.Options.UseFont = True
        Me.GridColumn52.Caption = "Select"
        Me.GridColumn52.FieldName = "Select"
        Me.GridColumn52.Name = "GridColumn52"
        '
        'RepochkMffirmselect
        '
        Me.RepochkMffirmselect.AutoHeight = False
        Me.RepochkMffirmselect.Caption = "Set"
        Me.RepochkMffirmselect.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.[Default]
        Me.RepochkMffirmselect.DisplayValueChecked = "Select"
        Me.RepochkMffirmselect.DisplayValueGrayed = "selectall"
        Me.RepochkMffirmselect.DisplayValueUnchecked = "selectall"
        Me.RepochkMffirmselect.Name = "RepochkMffirmselect"
        Me.RepochkMffirmselect.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.RepochkMffirmselect.ValueChecked = 1
        Me.RepochkMffirmselect.ValueGrayed = 0
        Me.RepochkMffirmselect.ValueUnchecked = 0
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.InsertGalleryImage("new_16x16.gif", "images/actions/new_16x16.gif", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/new_16x16.gif"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, "new_16x16.gif")
        Me.ImageCollectionNew.Images.SetKeyName(1, "delete_16x16.gif")
        Me.ImageCollectionNew.Images.SetKeyName(2, "apply.gif")
        '
        'frmBankDetailMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1194, 502)
        Me.Controls.Add(Me.tabmain)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.DNFillDisplay)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Icon = CType(resources.GetObject("frmBankDetailMaster.IconOptions.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "frmBankDetailMaster"
        Me.Text = "Bank Detail Master"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBankMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.cTxtNsdlStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtCdslStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtLdStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTransmittoDP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leFirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCdslBoId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNsdlBoId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLdCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAcType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtclientcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabmain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabmain.ResumeLayout(False)
        Me.tbpagLD.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.grConldbankdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwldbankdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxtMicrCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxtIFSCCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repcboWMSField, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repchkEditSetDefault, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpLDDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLDDetails.ResumeLayout(False)
        Me.grpLDDetails.PerformLayout()
        CType(Me.leOptofUPI.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leldbankstatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtldmbankupiid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CtxtClientNameasprBank.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRelId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDefaultBankChange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leldbankdefaultmode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leldproddesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leldbankpoaflag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leldbankactype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtldbrcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtldbankmicr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtldbankacno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leldBankName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagCDSLNSDL.ResumeLayout(False)
        CType(Me.lblcdslname, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lblcdslname.ResumeLayout(False)
        Me.lblcdslname.PerformLayout()
        CType(Me.dnsdlpennydate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dnsdlpennydate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtnsdlpannyname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtnsdlpennyflag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtnsdlBankName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtnsdlPin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtnsdlCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtnsdlAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtnsdlAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtnsdlAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtnsdlIFSCCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lensdlbankactype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtnsdlMICRNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtnsdlacno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpCDSLDatails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCDSLDatails.ResumeLayout(False)
        Me.grpCDSLDatails.PerformLayout()
        CType(Me.ddatepennydrop.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddatepennydrop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcdslpennyname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtpennydrop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcdsldivflag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcdslInstruction.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcdslID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lecdslcurrency.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcdslIFSC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lecdslBankactype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcdslBankMICR.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcdslacno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagMF.ResumeLayout(False)
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl6.ResumeLayout(False)
        CType(Me.grConMFBankDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwMFBankDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpMFDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMFDetails.ResumeLayout(False)
        Me.grpMFDetails.PerformLayout()
        CType(Me.lemupiopt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtldmfbankupiid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leMFbankdefaultmode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leMFproddesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leMFbankpoaflag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leMFbankactype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMFbrcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMFbankmicr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMFbankacno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leMFBankName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.grConMultifirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwMultifirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepochkMffirmselect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

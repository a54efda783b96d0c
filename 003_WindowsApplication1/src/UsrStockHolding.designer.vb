Partial Class UsrStockHolding
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.chkMultipleCheck = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtDepositBankCode = New DevExpress.XtraEditors.TextEdit()
        Me.lestockBankname = New DevExpress.XtraEditors.LookUpEdit()
        Me.ddpChequeDate = New DevExpress.XtraEditors.DateEdit()
        Me.ctxttotalchqamount = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtChequeNumber = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtSeriesCode = New DevExpress.XtraEditors.TextEdit()
        Me.leStockNriCategory = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtProxyrelation = New DevExpress.XtraEditors.TextEdit()
        Me.leproxygender = New DevExpress.XtraEditors.LookUpEdit()
        Me.leproxystate = New DevExpress.XtraEditors.LookUpEdit()
        Me.ddpstockkradate = New DevExpress.XtraEditors.DateEdit()
        Me.lestockkrastatus = New DevExpress.XtraEditors.LookUpEdit()
        Me.lestockkaf = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkMarginTrading = New DevExpress.XtraEditors.CheckEdit()
        Me.chkPromotionalsms = New DevExpress.XtraEditors.CheckEdit()
        Me.lestockholdingtype = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtstockmapinno = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtmfclientpan3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtmfclientname3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtmfclientpan2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtmfclientname2 = New DevExpress.XtraEditors.TextEdit()
        Me.ddproxydob = New DevExpress.XtraEditors.DateEdit()
        Me.ctxtproxypin = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtproxyadd3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtproxycountry = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtproxyadd2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtproxycity = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtproxyadd1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtproxypan = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtproxycontact = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtproxyrefno = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtproxyname = New DevExpress.XtraEditors.TextEdit()
        Me.GrconBankChgDet = New DevExpress.XtraGrid.GridControl()
        Me.GrVwBankChgDet = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CDESCRIPTION = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NAMOUNT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repoutichqamt = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.CCHEQUENUMBER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repoutichqno = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.DCHEQUEDATE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repoutichqdt = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.CBANKMICRCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repotxtstockmicr = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.CBANKNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CBANKCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CBANKACCOUNTNUMBER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCHECKBOUNCE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepChkChequeBounced = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCHEQUESTATUS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repotxtstockbankname = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.repoleldsslbankname = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.repoleldsslcbseries = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.cTxtSchemeCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBankAccNumber = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblstocknricategory = New DevExpress.XtraLayout.LayoutControlItem()
        Me.grpctrlmargintrading = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem35 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LinqServerModeSource1 = New DevExpress.Data.Linq.LinqServerModeSource()
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.chkMultipleCheck.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDepositBankCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lestockBankname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpChequeDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpChequeDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxttotalchqamount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtChequeNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSeriesCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leStockNriCategory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtProxyrelation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leproxygender.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leproxystate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpstockkradate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpstockkradate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lestockkrastatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lestockkaf.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMarginTrading.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPromotionalsms.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lestockholdingtype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtstockmapinno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtmfclientpan3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtmfclientname3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtmfclientpan2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtmfclientname2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddproxydob.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddproxydob.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproxypin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproxyadd3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproxycountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproxyadd2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproxycity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproxyadd1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproxypan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproxycontact.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproxyrefno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproxyname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrconBankChgDet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwBankChgDet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repoutichqamt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repoutichqno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repoutichqdt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repoutichqdt.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repotxtstockmicr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkChequeBounced, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repotxtstockbankname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoleldsslbankname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoleldsslcbseries, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtSchemeCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBankAccNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblstocknricategory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpctrlmargintrading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinqServerModeSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.chkMultipleCheck)
        Me.LayoutControl1.Controls.Add(Me.ctxtDepositBankCode)
        Me.LayoutControl1.Controls.Add(Me.lestockBankname)
        Me.LayoutControl1.Controls.Add(Me.ddpChequeDate)
        Me.LayoutControl1.Controls.Add(Me.ctxttotalchqamount)
        Me.LayoutControl1.Controls.Add(Me.ctxtChequeNumber)
        Me.LayoutControl1.Controls.Add(Me.ctxtSeriesCode)
        Me.LayoutControl1.Controls.Add(Me.leStockNriCategory)
        Me.LayoutControl1.Controls.Add(Me.ctxtProxyrelation)
        Me.LayoutControl1.Controls.Add(Me.leproxygender)
        Me.LayoutControl1.Controls.Add(Me.leproxystate)
        Me.LayoutControl1.Controls.Add(Me.ddpstockkradate)
        Me.LayoutControl1.Controls.Add(Me.lestockkrastatus)
        Me.LayoutControl1.Controls.Add(Me.lestockkaf)
        Me.LayoutControl1.Controls.Add(Me.chkMarginTrading)
        Me.LayoutControl1.Controls.Add(Me.chkPromotionalsms)
        Me.LayoutControl1.Controls.Add(Me.lestockholdingtype)
        Me.LayoutControl1.Controls.Add(Me.ctxtstockmapinno)
        Me.LayoutControl1.Controls.Add(Me.ctxtmfclientpan3)
        Me.LayoutControl1.Controls.Add(Me.ctxtmfclientname3)
        Me.LayoutControl1.Controls.Add(Me.ctxtmfclientpan2)
        Me.LayoutControl1.Controls.Add(Me.ctxtmfclientname2)
        Me.LayoutControl1.Controls.Add(Me.ddproxydob)
        Me.LayoutControl1.Controls.Add(Me.ctxtproxypin)
        Me.LayoutControl1.Controls.Add(Me.ctxtproxyadd3)
        Me.LayoutControl1.Controls.Add(Me.ctxtproxycountry)
        Me.LayoutControl1.Controls.Add(Me.ctxtproxyadd2)
        Me.LayoutControl1.Controls.Add(Me.ctxtproxycity)
        Me.LayoutControl1.Controls.Add(Me.ctxtproxyadd1)
        Me.LayoutControl1.Controls.Add(Me.ctxtproxypan)
        Me.LayoutControl1.Controls.Add(Me.ctxtproxycontact)
        Me.LayoutControl1.Controls.Add(Me.ctxtproxyrefno)
        Me.LayoutControl1.Controls.Add(Me.ctxtproxyname)
        Me.LayoutControl1.Controls.Add(Me.GrconBankChgDet)
        Me.LayoutControl1.Controls.Add(Me.cTxtSchemeCode)
        Me.LayoutControl1.Controls.Add(Me.ctxtBankAccNumber)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(1000, 594)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'chkMultipleCheck
        '
        Me.chkMultipleCheck.Location = New System.Drawing.Point(858, 24)
        Me.chkMultipleCheck.Name = "chkMultipleCheck"
        Me.chkMultipleCheck.Properties.Caption = "Multiple"
        Me.chkMultipleCheck.Size = New System.Drawing.Size(118, 19)
        Me.chkMultipleCheck.StyleController = Me.LayoutControl1
        Me.chkMultipleCheck.TabIndex = 44
        Me.chkMultipleCheck.Visible = False
        '
        'ctxtDepositBankCode
        '
        Me.ctxtDepositBankCode.Enabled = False
        Me.ctxtDepositBankCode.Location = New System.Drawing.Point(836, 107)
        Me.ctxtDepositBankCode.Name = "ctxtDepositBankCode"
        Me.ctxtDepositBankCode.Size = New System.Drawing.Size(147, 20)
        Me.ctxtDepositBankCode.StyleController = Me.LayoutControl1
        Me.ctxtDepositBankCode.TabIndex = 43
        '
        'lestockBankname
        '
        Me.lestockBankname.Location = New System.Drawing.Point(133, 107)
        Me.lestockBankname.Name = "lestockBankname"
        Me.lestockBankname.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lestockBankname.Properties.NullText = ""
        Me.lestockBankname.Size = New System.Drawing.Size(329, 20)
        Me.lestockBankname.StyleController = Me.LayoutControl1
        Me.lestockBankname.TabIndex = 42
        '
        'ddpChequeDate
        '
        Me.ddpChequeDate.EditValue = Nothing
        Me.ddpChequeDate.Location = New System.Drawing.Point(582, 83)
        Me.ddpChequeDate.Name = "ddpChequeDate"
        Me.ddpChequeDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpChequeDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpChequeDate.Size = New System.Drawing.Size(134, 20)
        Me.ddpChequeDate.StyleController = Me.LayoutControl1
        Me.ddpChequeDate.TabIndex = 41
        '
        'ctxttotalchqamount
        '
        Me.ctxttotalchqamount.Location = New System.Drawing.Point(133, 83)
        Me.ctxttotalchqamount.Name = "ctxttotalchqamount"
        Me.ctxttotalchqamount.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxttotalchqamount.Properties.Mask.EditMask = "n2"
        Me.ctxttotalchqamount.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxttotalchqamount.Properties.Tag = "T"
        Me.ctxttotalchqamount.Size = New System.Drawing.Size(100, 20)
        Me.ctxttotalchqamount.StyleController = Me.LayoutControl1
        Me.ctxttotalchqamount.TabIndex = 39
        '
        'ctxtChequeNumber
        '
        Me.ctxtChequeNumber.Location = New System.Drawing.Point(353, 83)
        Me.ctxtChequeNumber.Name = "ctxtChequeNumber"
        Me.ctxtChequeNumber.Properties.MaxLength = 8
        Me.ctxtChequeNumber.Properties.Tag = "T"
        Me.ctxtChequeNumber.Size = New System.Drawing.Size(109, 20)
        Me.ctxtChequeNumber.StyleController = Me.LayoutControl1
        Me.ctxtChequeNumber.TabIndex = 38
        '
        'ctxtSeriesCode
        '
        Me.ctxtSeriesCode.Location = New System.Drawing.Point(836, 83)
        Me.ctxtSeriesCode.Name = "ctxtSeriesCode"
        Me.ctxtSeriesCode.Size = New System.Drawing.Size(147, 20)
        Me.ctxtSeriesCode.StyleController = Me.LayoutControl1
        Me.ctxtSeriesCode.TabIndex = 37
        '
        'leStockNriCategory
        '
        Me.leStockNriCategory.Enabled = False
        Me.leStockNriCategory.Location = New System.Drawing.Point(832, 516)
        Me.leStockNriCategory.Name = "leStockNriCategory"
        Me.leStockNriCategory.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leStockNriCategory.Properties.NullText = ""
        Me.leStockNriCategory.Size = New System.Drawing.Size(151, 20)
        Me.leStockNriCategory.StyleController = Me.LayoutControl1
        Me.leStockNriCategory.TabIndex = 36
        '
        'ctxtProxyrelation
        '
        Me.ctxtProxyrelation.Enabled = False
        Me.ctxtProxyrelation.Location = New System.Drawing.Point(133, 389)
        Me.ctxtProxyrelation.Name = "ctxtProxyrelation"
        Me.ctxtProxyrelation.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtProxyrelation.Properties.MaxLength = 20
        Me.ctxtProxyrelation.Size = New System.Drawing.Size(132, 20)
        Me.ctxtProxyrelation.StyleController = Me.LayoutControl1
        Me.ctxtProxyrelation.TabIndex = 35
        '
        'leproxygender
        '
        Me.leproxygender.Enabled = False
        Me.leproxygender.Location = New System.Drawing.Point(133, 413)
        Me.leproxygender.Name = "leproxygender"
        Me.leproxygender.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leproxygender.Properties.NullText = ""
        Me.leproxygender.Size = New System.Drawing.Size(132, 20)
        Me.leproxygender.StyleController = Me.LayoutControl1
        Me.leproxygender.TabIndex = 34
        '
        'leproxystate
        '
        Me.leproxystate.Enabled = False
        Me.leproxystate.Location = New System.Drawing.Point(133, 533)
        Me.leproxystate.Name = "leproxystate"
        Me.leproxystate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leproxystate.Properties.NullText = ""
        Me.leproxystate.Size = New System.Drawing.Size(132, 20)
        Me.leproxystate.StyleController = Me.LayoutControl1
        Me.leproxystate.TabIndex = 33
        '
        'ddpstockkradate
        '
        Me.ddpstockkradate.EditValue = Nothing
        Me.ddpstockkradate.Location = New System.Drawing.Point(832, 492)
        Me.ddpstockkradate.Name = "ddpstockkradate"
        Me.ddpstockkradate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpstockkradate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpstockkradate.Size = New System.Drawing.Size(151, 20)
        Me.ddpstockkradate.StyleController = Me.LayoutControl1
        Me.ddpstockkradate.TabIndex = 32
        '
        'lestockkrastatus
        '
        Me.lestockkrastatus.Location = New System.Drawing.Point(636, 516)
        Me.lestockkrastatus.Name = "lestockkrastatus"
        Me.lestockkrastatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lestockkrastatus.Properties.NullText = ""
        Me.lestockkrastatus.Size = New System.Drawing.Size(113, 20)
        Me.lestockkrastatus.StyleController = Me.LayoutControl1
        Me.lestockkrastatus.TabIndex = 31
        '
        'lestockkaf
        '
        Me.lestockkaf.Location = New System.Drawing.Point(636, 540)
        Me.lestockkaf.Name = "lestockkaf"
        Me.lestockkaf.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lestockkaf.Properties.NullText = ""
        Me.lestockkaf.Size = New System.Drawing.Size(113, 20)
        Me.lestockkaf.StyleController = Me.LayoutControl1
        Me.lestockkaf.TabIndex = 30
        '
        'chkMarginTrading
        '
        Me.chkMarginTrading.Enabled = False
        Me.chkMarginTrading.Location = New System.Drawing.Point(528, 441)
        Me.chkMarginTrading.Name = "chkMarginTrading"
        Me.chkMarginTrading.Properties.Caption = "Margin Trading"
        Me.chkMarginTrading.Size = New System.Drawing.Size(455, 19)
        Me.chkMarginTrading.StyleController = Me.LayoutControl1
        Me.chkMarginTrading.TabIndex = 29
        '
        'chkPromotionalsms
        '
        Me.chkPromotionalsms.Location = New System.Drawing.Point(528, 492)
        Me.chkPromotionalsms.Name = "chkPromotionalsms"
        Me.chkPromotionalsms.Properties.Caption = "NO SMS On this number"
        Me.chkPromotionalsms.Size = New System.Drawing.Size(221, 19)
        Me.chkPromotionalsms.StyleController = Me.LayoutControl1
        Me.chkPromotionalsms.TabIndex = 28
        '
        'lestockholdingtype
        '
        Me.lestockholdingtype.Location = New System.Drawing.Point(598, 341)
        Me.lestockholdingtype.Name = "lestockholdingtype"
        Me.lestockholdingtype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lestockholdingtype.Properties.NullText = ""
        Me.lestockholdingtype.Size = New System.Drawing.Size(152, 20)
        Me.lestockholdingtype.StyleController = Me.LayoutControl1
        Me.lestockholdingtype.TabIndex = 27
        '
        'ctxtstockmapinno
        '
        Me.ctxtstockmapinno.Location = New System.Drawing.Point(827, 341)
        Me.ctxtstockmapinno.Name = "ctxtstockmapinno"
        Me.ctxtstockmapinno.Size = New System.Drawing.Size(156, 20)
        Me.ctxtstockmapinno.StyleController = Me.LayoutControl1
        Me.ctxtstockmapinno.TabIndex = 26
        '
        'ctxtmfclientpan3
        '
        Me.ctxtmfclientpan3.Location = New System.Drawing.Point(826, 389)
        Me.ctxtmfclientpan3.Name = "ctxtmfclientpan3"
        Me.ctxtmfclientpan3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtmfclientpan3.Properties.Mask.EditMask = ">LLLLL0000L"
        Me.ctxtmfclientpan3.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Simple
        Me.ctxtmfclientpan3.Properties.MaxLength = 10
        Me.ctxtmfclientpan3.Size = New System.Drawing.Size(157, 20)
        Me.ctxtmfclientpan3.StyleController = Me.LayoutControl1
        Me.ctxtmfclientpan3.TabIndex = 25
        Me.ctxtmfclientpan3.Tag = "N"
        '
        'ctxtmfclientname3
        '
        Me.ctxtmfclientname3.Location = New System.Drawing.Point(599, 389)
        Me.ctxtmfclientname3.Name = "ctxtmfclientname3"
        Me.ctxtmfclientname3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtmfclientname3.Size = New System.Drawing.Size(151, 20)
        Me.ctxtmfclientname3.StyleController = Me.LayoutControl1
        Me.ctxtmfclientname3.TabIndex = 24
        '
        'ctxtmfclientpan2
        '
        Me.ctxtmfclientpan2.Location = New System.Drawing.Point(827, 365)
        Me.ctxtmfclientpan2.Name = "ctxtmfclientpan2"
        Me.ctxtmfclientpan2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtmfclientpan2.Properties.Mask.EditMask = ">LLLLL0000L"
        Me.ctxtmfclientpan2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Simple
        Me.ctxtmfclientpan2.Properties.MaxLength = 10
        Me.ctxtmfclientpan2.Size = New System.Drawing.Size(156, 20)
        Me.ctxtmfclientpan2.StyleController = Me.LayoutControl1
        Me.ctxtmfclientpan2.TabIndex = 23
        Me.ctxtmfclientpan2.Tag = "N"
        '
        'ctxtmfclientname2
        '
        Me.ctxtmfclientname2.Location = New System.Drawing.Point(599, 365)
        Me.ctxtmfclientname2.Name = "ctxtmfclientname2"
        Me.ctxtmfclientname2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtmfclientname2.Size = New System.Drawing.Size(151, 20)
        Me.ctxtmfclientname2.StyleController = Me.LayoutControl1
        Me.ctxtmfclientname2.TabIndex = 22
        '
        'ddproxydob
        '
        Me.ddproxydob.EditValue = Nothing
        Me.ddproxydob.Enabled = False
        Me.ddproxydob.Location = New System.Drawing.Point(385, 413)
        Me.ddproxydob.Name = "ddproxydob"
        Me.ddproxydob.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddproxydob.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddproxydob.Size = New System.Drawing.Size(121, 20)
        Me.ddproxydob.StyleController = Me.LayoutControl1
        Me.ddproxydob.TabIndex = 21
        '
        'ctxtproxypin
        '
        Me.ctxtproxypin.Enabled = False
        Me.ctxtproxypin.Location = New System.Drawing.Point(385, 557)
        Me.ctxtproxypin.Name = "ctxtproxypin"
        Me.ctxtproxypin.Properties.Mask.EditMask = "n2"
        Me.ctxtproxypin.Properties.MaxLength = 6
        Me.ctxtproxypin.Properties.Tag = "T"
        Me.ctxtproxypin.Size = New System.Drawing.Size(121, 20)
        Me.ctxtproxypin.StyleController = Me.LayoutControl1
        Me.ctxtproxypin.TabIndex = 16
        '
        'ctxtproxyadd3
        '
        Me.ctxtproxyadd3.Enabled = False
        Me.ctxtproxyadd3.Location = New System.Drawing.Point(133, 509)
        Me.ctxtproxyadd3.Name = "ctxtproxyadd3"
        Me.ctxtproxyadd3.Properties.MaxLength = 30
        Me.ctxtproxyadd3.Size = New System.Drawing.Size(373, 20)
        Me.ctxtproxyadd3.StyleController = Me.LayoutControl1
        Me.ctxtproxyadd3.TabIndex = 15
        '
        'ctxtproxycountry
        '
        Me.ctxtproxycountry.Enabled = False
        Me.ctxtproxycountry.Location = New System.Drawing.Point(133, 557)
        Me.ctxtproxycountry.Name = "ctxtproxycountry"
        Me.ctxtproxycountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtproxycountry.Size = New System.Drawing.Size(132, 20)
        Me.ctxtproxycountry.StyleController = Me.LayoutControl1
        Me.ctxtproxycountry.TabIndex = 14
        '
        'ctxtproxyadd2
        '
        Me.ctxtproxyadd2.Enabled = False
        Me.ctxtproxyadd2.Location = New System.Drawing.Point(133, 485)
        Me.ctxtproxyadd2.Name = "ctxtproxyadd2"
        Me.ctxtproxyadd2.Properties.MaxLength = 30
        Me.ctxtproxyadd2.Size = New System.Drawing.Size(373, 20)
        Me.ctxtproxyadd2.StyleController = Me.LayoutControl1
        Me.ctxtproxyadd2.TabIndex = 13
        '
        'ctxtproxycity
        '
        Me.ctxtproxycity.Enabled = False
        Me.ctxtproxycity.Location = New System.Drawing.Point(385, 533)
        Me.ctxtproxycity.Name = "ctxtproxycity"
        Me.ctxtproxycity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtproxycity.Size = New System.Drawing.Size(121, 20)
        Me.ctxtproxycity.StyleController = Me.LayoutControl1
        Me.ctxtproxycity.TabIndex = 11
        '
        'ctxtproxyadd1
        '
        Me.ctxtproxyadd1.Enabled = False
        Me.ctxtproxyadd1.Location = New System.Drawing.Point(133, 461)
        Me.ctxtproxyadd1.Name = "ctxtproxyadd1"
        Me.ctxtproxyadd1.Properties.MaxLength = 30
        Me.ctxtproxyadd1.Size = New System.Drawing.Size(373, 20)
        Me.ctxtproxyadd1.StyleController = Me.LayoutControl1
        Me.ctxtproxyadd1.TabIndex = 10
        '
        'ctxtproxypan
        '
        Me.ctxtproxypan.Enabled = False
        Me.ctxtproxypan.Location = New System.Drawing.Point(133, 437)
        Me.ctxtproxypan.Name = "ctxtproxypan"
        Me.ctxtproxypan.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtproxypan.Properties.MaxLength = 10
        Me.ctxtproxypan.Size = New System.Drawing.Size(132, 20)
        Me.ctxtproxypan.StyleController = Me.LayoutControl1
        Me.ctxtproxypan.TabIndex = 9
        '
        'ctxtproxycontact
        '
        Me.ctxtproxycontact.Enabled = False
        Me.ctxtproxycontact.Location = New System.Drawing.Point(385, 389)
        Me.ctxtproxycontact.Name = "ctxtproxycontact"
        Me.ctxtproxycontact.Size = New System.Drawing.Size(121, 20)
        Me.ctxtproxycontact.StyleController = Me.LayoutControl1
        Me.ctxtproxycontact.TabIndex = 8
        '
        'ctxtproxyrefno
        '
        Me.ctxtproxyrefno.Location = New System.Drawing.Point(133, 341)
        Me.ctxtproxyrefno.Name = "ctxtproxyrefno"
        Me.ctxtproxyrefno.Size = New System.Drawing.Size(132, 20)
        Me.ctxtproxyrefno.StyleController = Me.LayoutControl1
        Me.ctxtproxyrefno.TabIndex = 7
        '
        'ctxtproxyname
        '
        Me.ctxtproxyname.Enabled = False
        Me.ctxtproxyname.Location = New System.Drawing.Point(133, 365)
        Me.ctxtproxyname.Name = "ctxtproxyname"
        Me.ctxtproxyname.Size = New System.Drawing.Size(373, 20)
        Me.ctxtproxyname.StyleController = Me.LayoutControl1
        Me.ctxtproxyname.TabIndex = 6
        '
        'GrconBankChgDet
        '
        Me.GrconBankChgDet.Location = New System.Drawing.Point(12, 136)
        Me.GrconBankChgDet.MainView = Me.GrVwBankChgDet
        Me.GrconBankChgDet.Name = "GrconBankChgDet"
        Me.GrconBankChgDet.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repoutichqamt, Me.Repoutichqno, Me.Repoutichqdt, Me.RepChkChequeBounced, Me.repotxtstockmicr, Me.repotxtstockbankname, Me.repoleldsslbankname, Me.repoleldsslcbseries, Me.RepositoryItemTextEdit1})
        Me.GrconBankChgDet.Size = New System.Drawing.Size(976, 178)
        Me.GrconBankChgDet.TabIndex = 5
        Me.GrconBankChgDet.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwBankChgDet})
        '
        'GrVwBankChgDet
        '
        Me.GrVwBankChgDet.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CDESCRIPTION, Me.NAMOUNT, Me.CCHEQUENUMBER, Me.DCHEQUEDATE, Me.CBANKMICRCODE, Me.CBANKNAME, Me.CBANKCODE, Me.CBANKACCOUNTNUMBER, Me.GridColumn1, Me.GridColumn2, Me.CCHECKBOUNCE, Me.GridColumn3, Me.GridColumn4, Me.GridColumn6, Me.CCHEQUESTATUS})
        Me.GrVwBankChgDet.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GrVwBankChgDet.GridControl = Me.GrconBankChgDet
        Me.GrVwBankChgDet.Name = "GrVwBankChgDet"
        Me.GrVwBankChgDet.OptionsCustomization.AllowSort = False
        Me.GrVwBankChgDet.OptionsView.ShowGroupPanel = False
        '
        'CDESCRIPTION
        '
        Me.CDESCRIPTION.Caption = "Description"
        Me.CDESCRIPTION.FieldName = "CDESCRIPTION"
        Me.CDESCRIPTION.Name = "CDESCRIPTION"
        Me.CDESCRIPTION.OptionsColumn.AllowEdit = False
        Me.CDESCRIPTION.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.CDESCRIPTION.Visible = True
        Me.CDESCRIPTION.VisibleIndex = 0
        '
        'NAMOUNT
        '
        Me.NAMOUNT.Caption = "Amount"
        Me.NAMOUNT.ColumnEdit = Me.Repoutichqamt
        Me.NAMOUNT.FieldName = "NAMOUNT"
        Me.NAMOUNT.Name = "NAMOUNT"
        Me.NAMOUNT.Visible = True
        Me.NAMOUNT.VisibleIndex = 1
        '
        'Repoutichqamt
        '
        Me.Repoutichqamt.AutoHeight = False
        Me.Repoutichqamt.Name = "Repoutichqamt"
        '
        'CCHEQUENUMBER
        '
        Me.CCHEQUENUMBER.Caption = "Chq.Number"
        Me.CCHEQUENUMBER.ColumnEdit = Me.Repoutichqno
        Me.CCHEQUENUMBER.FieldName = "CCHEQUENUMBER"
        Me.CCHEQUENUMBER.Name = "CCHEQUENUMBER"
        Me.CCHEQUENUMBER.Visible = True
        Me.CCHEQUENUMBER.VisibleIndex = 2
        '
        'Repoutichqno
        '
        Me.Repoutichqno.AutoHeight = False
        Me.Repoutichqno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Repoutichqno.MaxLength = 8
        Me.Repoutichqno.Name = "Repoutichqno"
        '
        'DCHEQUEDATE
        '
        Me.DCHEQUEDATE.Caption = "Chq.Date"
        Me.DCHEQUEDATE.ColumnEdit = Me.Repoutichqdt
        Me.DCHEQUEDATE.FieldName = "DCHEQUEDATE"
        Me.DCHEQUEDATE.Name = "DCHEQUEDATE"
        Me.DCHEQUEDATE.Visible = True
        Me.DCHEQUEDATE.VisibleIndex = 3
        '
        'Repoutichqdt
        '
        Me.Repoutichqdt.AutoHeight = False
        Me.Repoutichqdt.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Repoutichqdt.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Repoutichqdt.Name = "Repoutichqdt"
        '
        'CBANKMICRCODE
        '
        Me.CBANKMICRCODE.Caption = "MICR"
        Me.CBANKMICRCODE.ColumnEdit = Me.repotxtstockmicr
        Me.CBANKMICRCODE.FieldName = "CBANKMICRCODE"
        Me.CBANKMICRCODE.Name = "CBANKMICRCODE"
        '
        'repotxtstockmicr
        '
        Me.repotxtstockmicr.AutoHeight = False
        Me.repotxtstockmicr.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.repotxtstockmicr.MaxLength = 9
        Me.repotxtstockmicr.Name = "repotxtstockmicr"
        '
        'CBANKNAME
        '
        Me.CBANKNAME.Caption = "Bank Name"
        Me.CBANKNAME.FieldName = "CBANKNAME"
        Me.CBANKNAME.Name = "CBANKNAME"
        Me.CBANKNAME.Visible = True
        Me.CBANKNAME.VisibleIndex = 4
        '
        'CBANKCODE
        '
        Me.CBANKCODE.Caption = "BankCode"
        Me.CBANKCODE.FieldName = "CBANKCODE"
        Me.CBANKCODE.Name = "CBANKCODE"
        '
        'CBANKACCOUNTNUMBER
        '
        Me.CBANKACCOUNTNUMBER.Caption = "Bank Account Number"
        Me.CBANKACCOUNTNUMBER.FieldName = "CBANKACCOUNTNUMBER"
        Me.CBANKACCOUNTNUMBER.Name = "CBANKACCOUNTNUMBER"
        Me.CBANKACCOUNTNUMBER.Visible = True
        Me.CBANKACCOUNTNUMBER.VisibleIndex = 5
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Series Code"
        Me.GridColumn1.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.GridColumn1.FieldName = "CIFSCCODE"
        Me.GridColumn1.Name = "CBANKBRANCH"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 6
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Deposited Bank"
        Me.GridColumn2.FieldName = "CDEPOSITBANK"
        Me.GridColumn2.Name = "CDEPOSITBANK"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 7
        '
        'CCHECKBOUNCE
        '
        Me.CCHECKBOUNCE.Caption = "Cheque Bounced"
        Me.CCHECKBOUNCE.ColumnEdit = Me.RepChkChequeBounced
        Me.CCHECKBOUNCE.FieldName = "CCHECKBOUNCE"
        Me.CCHECKBOUNCE.Name = "CCHECKBOUNCE"
        '
        'RepChkChequeBounced
        '
        Me.RepChkChequeBounced.AutoHeight = False
        Me.RepChkChequeBounced.Caption = "No"
        Me.RepChkChequeBounced.Name = "RepChkChequeBounced"
        Me.RepChkChequeBounced.ValueChecked = "Y"
        Me.RepChkChequeBounced.ValueGrayed = "N"
        Me.RepChkChequeBounced.ValueUnchecked = "N"
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "GridColumn3"
        Me.GridColumn3.FieldName = "CCHEQUEISIN"
        Me.GridColumn3.Name = "GridColumn3"
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "GridColumn4"
        Me.GridColumn4.FieldName = "CCHEQUEIDENTIFIER"
        Me.GridColumn4.Name = "GridColumn4"
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "GridColumn6"
        Me.GridColumn6.FieldName = "CCHEQUESTATUS"
        Me.GridColumn6.Name = "GridColumn6"
        '
        'CCHEQUESTATUS
        '
        Me.CCHEQUESTATUS.Caption = "Cheque Status"
        Me.CCHEQUESTATUS.FieldName = "CCHEQUESTATUS"
        Me.CCHEQUESTATUS.Name = "CCHEQUESTATUS"
        Me.CCHEQUESTATUS.OptionsColumn.AllowEdit = False
        Me.CCHEQUESTATUS.Visible = True
        Me.CCHEQUESTATUS.VisibleIndex = 8
        '
        'repotxtstockbankname
        '
        Me.repotxtstockbankname.AutoHeight = False
        Me.repotxtstockbankname.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.repotxtstockbankname.MaxLength = 100
        Me.repotxtstockbankname.Name = "repotxtstockbankname"
        '
        'repoleldsslbankname
        '
        Me.repoleldsslbankname.AutoHeight = False
        Me.repoleldsslbankname.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repoleldsslbankname.Name = "repoleldsslbankname"
        Me.repoleldsslbankname.NullText = ""
        '
        'repoleldsslcbseries
        '
        Me.repoleldsslcbseries.AutoHeight = False
        Me.repoleldsslcbseries.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repoleldsslcbseries.Name = "repoleldsslcbseries"
        Me.repoleldsslcbseries.NullText = ""
        '
        'cTxtSchemeCode
        '
        Me.cTxtSchemeCode.Enabled = False
        Me.cTxtSchemeCode.Location = New System.Drawing.Point(119, 24)
        Me.cTxtSchemeCode.Name = "cTxtSchemeCode"
        Me.cTxtSchemeCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtSchemeCode.Properties.MaxLength = 10
        Me.cTxtSchemeCode.Properties.Tag = "T"
        Me.cTxtSchemeCode.Size = New System.Drawing.Size(346, 20)
        Me.cTxtSchemeCode.StyleController = Me.LayoutControl1
        Me.cTxtSchemeCode.TabIndex = 4
        Me.cTxtSchemeCode.ToolTip = "Enter Scheme Code"
        '
        'ctxtBankAccNumber
        '
        Me.ctxtBankAccNumber.Location = New System.Drawing.Point(582, 107)
        Me.ctxtBankAccNumber.Name = "ctxtBankAccNumber"
        Me.ctxtBankAccNumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ctxtBankAccNumber.Properties.NullText = ""
        Me.ctxtBankAccNumber.Size = New System.Drawing.Size(134, 20)
        Me.ctxtBankAccNumber.StyleController = Me.LayoutControl1
        Me.ctxtBankAccNumber.TabIndex = 40
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlGroup3, Me.LayoutControlGroup4, Me.LayoutControlGroup5, Me.grpctrlmargintrading, Me.LayoutControlGroup6, Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1000, 594)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.GrconBankChgDet
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 124)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(980, 182)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.Enabled = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem10, Me.LayoutControlItem12, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem29, Me.LayoutControlItem30, Me.LayoutControlItem18, Me.LayoutControlItem5, Me.LayoutControlItem8, Me.LayoutControlItem11, Me.LayoutControlItem13, Me.EmptySpaceItem5, Me.EmptySpaceItem6, Me.LayoutControlItem9})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 306)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(503, 268)
        Me.LayoutControlGroup3.Text = "Introducer/Proxy/ApplicationThrough"
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtproxypan
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem6.Name = "Dte-PAN"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(252, 24)
        Me.LayoutControlItem6.Text = "Pan"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ctxtproxyadd1
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem7.Name = "Dte-Address1"
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(493, 24)
        Me.LayoutControlItem7.Text = "Address1"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtproxyadd2
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem10.Name = "Dte-Address2"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(493, 24)
        Me.LayoutControlItem10.Text = "Address2"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.ctxtproxyadd3
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem12.Name = "Dte-Address3"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(493, 24)
        Me.LayoutControlItem12.Text = "Address3"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtproxyname
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem3.Name = "Dte-Name"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(493, 24)
        Me.LayoutControlItem3.Text = "Name"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtproxyrefno
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "Dte-RefNo"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(252, 24)
        Me.LayoutControlItem4.Text = "Ref No"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem29
        '
        Me.LayoutControlItem29.Control = Me.leproxystate
        Me.LayoutControlItem29.Location = New System.Drawing.Point(0, 192)
        Me.LayoutControlItem29.Name = "Dte-State"
        Me.LayoutControlItem29.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem29.Size = New System.Drawing.Size(252, 24)
        Me.LayoutControlItem29.Text = "State"
        Me.LayoutControlItem29.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem30
        '
        Me.LayoutControlItem30.Control = Me.leproxygender
        Me.LayoutControlItem30.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem30.Name = "Dte-Gender"
        Me.LayoutControlItem30.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem30.Size = New System.Drawing.Size(252, 24)
        Me.LayoutControlItem30.Text = "Gender"
        Me.LayoutControlItem30.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.ddproxydob
        Me.LayoutControlItem18.Location = New System.Drawing.Point(252, 72)
        Me.LayoutControlItem18.Name = "Dte-DateofBirth_Incorp"
        Me.LayoutControlItem18.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(241, 24)
        Me.LayoutControlItem18.Text = "Date of Birth"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtproxycontact
        Me.LayoutControlItem5.Location = New System.Drawing.Point(252, 48)
        Me.LayoutControlItem5.Name = "Dte-Tel_Mobile"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(241, 24)
        Me.LayoutControlItem5.Text = "Tel/Mobile"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtproxycity
        Me.LayoutControlItem8.Location = New System.Drawing.Point(252, 192)
        Me.LayoutControlItem8.Name = "Dte-City_Place"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(241, 24)
        Me.LayoutControlItem8.Text = "City/Place"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.ctxtproxycountry
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 216)
        Me.LayoutControlItem11.Name = "Dte-Country"
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(252, 24)
        Me.LayoutControlItem11.Text = "Country"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.ctxtproxypin
        Me.LayoutControlItem13.Location = New System.Drawing.Point(252, 216)
        Me.LayoutControlItem13.Name = "Dte-Pin"
        Me.LayoutControlItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(241, 24)
        Me.LayoutControlItem13.Text = "Pin"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(105, 13)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(252, 96)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(241, 24)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(252, 0)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(241, 24)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ctxtProxyrelation
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem9.Name = "Dte-Relation"
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(252, 24)
        Me.LayoutControlItem9.Text = "Relation"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem19, Me.LayoutControlItem21, Me.LayoutControlItem22, Me.LayoutControlItem20, Me.LayoutControlItem24, Me.LayoutControlItem23})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(503, 306)
        Me.LayoutControlGroup4.Name = "Group_MFCLIENTMAPID"
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(477, 100)
        Me.LayoutControlGroup4.Text = "MF Client Map ID"
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.AllowHide = False
        Me.LayoutControlItem19.Control = Me.ctxtmfclientname2
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem19.Name = "openbrk-clientname"
        Me.LayoutControlItem19.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem19.Size = New System.Drawing.Size(234, 24)
        Me.LayoutControlItem19.Text = "Client Code-2"
        Me.LayoutControlItem19.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(66, 13)
        Me.LayoutControlItem19.TextToControlDistance = 5
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.ctxtmfclientname3
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem21.Name = "openbrk-clientname3"
        Me.LayoutControlItem21.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem21.Size = New System.Drawing.Size(234, 24)
        Me.LayoutControlItem21.Text = "Client Code-3"
        Me.LayoutControlItem21.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(66, 13)
        Me.LayoutControlItem21.TextToControlDistance = 5
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.ctxtmfclientpan3
        Me.LayoutControlItem22.Location = New System.Drawing.Point(234, 48)
        Me.LayoutControlItem22.Name = "openbrk-clientpan3"
        Me.LayoutControlItem22.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem22.Size = New System.Drawing.Size(233, 24)
        Me.LayoutControlItem22.Text = "Pancard-3"
        Me.LayoutControlItem22.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(59, 13)
        Me.LayoutControlItem22.TextToControlDistance = 5
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.ctxtmfclientpan2
        Me.LayoutControlItem20.Location = New System.Drawing.Point(234, 24)
        Me.LayoutControlItem20.Name = "openbrk-clientpan2"
        Me.LayoutControlItem20.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem20.Size = New System.Drawing.Size(233, 24)
        Me.LayoutControlItem20.Text = "Pancard-2"
        Me.LayoutControlItem20.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(65, 13)
        Me.LayoutControlItem20.TextToControlDistance = 0
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.lestockholdingtype
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem24.Name = "mfclienthold"
        Me.LayoutControlItem24.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem24.Size = New System.Drawing.Size(234, 24)
        Me.LayoutControlItem24.Text = "Holding Type"
        Me.LayoutControlItem24.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(65, 13)
        Me.LayoutControlItem24.TextToControlDistance = 5
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.ctxtstockmapinno
        Me.LayoutControlItem23.Location = New System.Drawing.Point(234, 0)
        Me.LayoutControlItem23.Name = "ctxtstockmapinno"
        Me.LayoutControlItem23.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem23.Size = New System.Drawing.Size(233, 24)
        Me.LayoutControlItem23.Text = "MapInStockCode"
        Me.LayoutControlItem23.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(55, 13)
        Me.LayoutControlItem23.TextToControlDistance = 10
        Me.LayoutControlItem23.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem25, Me.LayoutControlItem27, Me.LayoutControlItem28, Me.EmptySpaceItem2, Me.LayoutControlItem16, Me.lblstocknricategory})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(503, 457)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(477, 117)
        Me.LayoutControlGroup5.Text = "Crastatustype"
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.chkPromotionalsms
        Me.LayoutControlItem25.Enabled = False
        Me.LayoutControlItem25.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem25.Name = "Group_Option_LAYOUTCONTROLITEM32"
        Me.LayoutControlItem25.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem25.Size = New System.Drawing.Size(233, 24)
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem25.TextVisible = False
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.lestockkrastatus
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem27.Name = "CrastatusType_LayoutControlItem35"
        Me.LayoutControlItem27.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem27.Size = New System.Drawing.Size(233, 24)
        Me.LayoutControlItem27.Text = "Kraction"
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem28
        '
        Me.LayoutControlItem28.Control = Me.ddpstockkradate
        Me.LayoutControlItem28.Location = New System.Drawing.Point(233, 0)
        Me.LayoutControlItem28.Name = "cramemkrastate_LayoutControlItem2"
        Me.LayoutControlItem28.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem28.Size = New System.Drawing.Size(234, 24)
        Me.LayoutControlItem28.Text = "Crastatus Date"
        Me.LayoutControlItem28.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(55, 20)
        Me.LayoutControlItem28.TextToControlDistance = 16
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(233, 48)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(234, 41)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.lestockkaf
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem16.Name = "CrastatusType_KAF"
        Me.LayoutControlItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(233, 41)
        Me.LayoutControlItem16.Text = "KAF Number"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(105, 13)
        '
        'lblstocknricategory
        '
        Me.lblstocknricategory.Control = Me.leStockNriCategory
        Me.lblstocknricategory.Location = New System.Drawing.Point(233, 24)
        Me.lblstocknricategory.Name = "lblstocknricategory"
        Me.lblstocknricategory.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblstocknricategory.Size = New System.Drawing.Size(234, 24)
        Me.lblstocknricategory.Text = "Nri Category"
        Me.lblstocknricategory.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblstocknricategory.TextSize = New System.Drawing.Size(66, 20)
        Me.lblstocknricategory.TextToControlDistance = 5
        '
        'grpctrlmargintrading
        '
        Me.grpctrlmargintrading.Enabled = False
        Me.grpctrlmargintrading.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem26})
        Me.grpctrlmargintrading.Location = New System.Drawing.Point(503, 406)
        Me.grpctrlmargintrading.Name = "LayoutControlGroup9"
        Me.grpctrlmargintrading.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.grpctrlmargintrading.Size = New System.Drawing.Size(477, 51)
        Me.grpctrlmargintrading.Text = "Margin Trading"
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.chkMarginTrading
        Me.LayoutControlItem26.Enabled = False
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem26.Name = "marratustype_LayoutControlItem34"
        Me.LayoutControlItem26.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem26.Size = New System.Drawing.Size(467, 23)
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem26.TextVisible = False
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem17, Me.LayoutControlItem33, Me.LayoutControlItem15, Me.LayoutControlItem32, Me.LayoutControlItem31, Me.LayoutControlItem34, Me.LayoutControlItem14})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(980, 76)
        Me.LayoutControlGroup6.Text = "Cheque Details"
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.ctxttotalchqamount
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem17.Name = "totalchqamt"
        Me.LayoutControlItem17.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(220, 24)
        Me.LayoutControlItem17.Text = "Total Chq Amt"
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem33
        '
        Me.LayoutControlItem33.Control = Me.lestockBankname
        Me.LayoutControlItem33.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem33.Name = "CBANKNAME"
        Me.LayoutControlItem33.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem33.Size = New System.Drawing.Size(449, 24)
        Me.LayoutControlItem33.Text = "Bank Name"
        Me.LayoutControlItem33.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.ctxtChequeNumber
        Me.LayoutControlItem15.Location = New System.Drawing.Point(220, 0)
        Me.LayoutControlItem15.Name = "chequeno"
        Me.LayoutControlItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(229, 24)
        Me.LayoutControlItem15.Text = "Cheque No"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem32
        '
        Me.LayoutControlItem32.Control = Me.ddpChequeDate
        Me.LayoutControlItem32.Location = New System.Drawing.Point(449, 0)
        Me.LayoutControlItem32.Name = "Chq_DTE"
        Me.LayoutControlItem32.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem32.Size = New System.Drawing.Size(254, 24)
        Me.LayoutControlItem32.Text = "Chq.Date"
        Me.LayoutControlItem32.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem31
        '
        Me.LayoutControlItem31.Control = Me.ctxtBankAccNumber
        Me.LayoutControlItem31.Location = New System.Drawing.Point(449, 24)
        Me.LayoutControlItem31.Name = "CBANKACCOUNTNUMBER"
        Me.LayoutControlItem31.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem31.Size = New System.Drawing.Size(254, 24)
        Me.LayoutControlItem31.Text = "Bank Account Number"
        Me.LayoutControlItem31.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem34
        '
        Me.LayoutControlItem34.Control = Me.ctxtDepositBankCode
        Me.LayoutControlItem34.Location = New System.Drawing.Point(703, 24)
        Me.LayoutControlItem34.Name = "CDEPOSITBANKCODE"
        Me.LayoutControlItem34.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem34.Size = New System.Drawing.Size(267, 24)
        Me.LayoutControlItem34.Text = "Deposited Bank"
        Me.LayoutControlItem34.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.ctxtSeriesCode
        Me.LayoutControlItem14.Location = New System.Drawing.Point(703, 0)
        Me.LayoutControlItem14.Name = "serires"
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(267, 24)
        Me.LayoutControlItem14.Text = "Series Code"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(105, 13)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem1, Me.LayoutControlItem1, Me.LayoutControlItem35})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(980, 48)
        Me.LayoutControlGroup2.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(445, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(389, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.cTxtSchemeCode
        Me.LayoutControlItem1.CustomizationFormText = "Scheme Code "
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "Dte-Schm_LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(445, 24)
        Me.LayoutControlItem1.Text = "Scheme Code "
        Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(82, 18)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'LayoutControlItem35
        '
        Me.LayoutControlItem35.Control = Me.chkMultipleCheck
        Me.LayoutControlItem35.Location = New System.Drawing.Point(834, 0)
        Me.LayoutControlItem35.Name = "LayoutControlItem35"
        Me.LayoutControlItem35.Size = New System.Drawing.Size(122, 24)
        Me.LayoutControlItem35.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem35.TextVisible = False
        Me.LayoutControlItem35.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'UsrStockHolding
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "UsrStockHolding"
        Me.Size = New System.Drawing.Size(1000, 594)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.chkMultipleCheck.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDepositBankCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lestockBankname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpChequeDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpChequeDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxttotalchqamount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtChequeNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSeriesCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leStockNriCategory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtProxyrelation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leproxygender.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leproxystate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpstockkradate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpstockkradate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lestockkrastatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lestockkaf.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMarginTrading.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPromotionalsms.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lestockholdingtype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtstockmapinno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtmfclientpan3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtmfclientname3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtmfclientpan2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtmfclientname2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddproxydob.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddproxydob.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproxypin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproxyadd3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproxycountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproxyadd2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproxycity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproxyadd1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproxypan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproxycontact.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproxyrefno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproxyname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrconBankChgDet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwBankChgDet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repoutichqamt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repoutichqno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repoutichqdt.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repoutichqdt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repotxtstockmicr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkChequeBounced, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repotxtstockbankname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoleldsslbankname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoleldsslcbseries, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtSchemeCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBankAccNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblstocknricategory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpctrlmargintrading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinqServerModeSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

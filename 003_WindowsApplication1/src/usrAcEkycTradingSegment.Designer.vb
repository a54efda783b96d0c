Partial Class usrAcEkycTradingSegment
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.leAcStmt = New DevExpress.XtraEditors.LookUpEdit()
        Me.leddpi = New DevExpress.XtraEditors.LookUpEdit()
        Me.lecredits = New DevExpress.XtraEditors.LookUpEdit()
        Me.lepledge = New DevExpress.XtraEditors.LookUpEdit()
        Me.grcondp = New DevExpress.XtraGrid.GridControl()
        Me.grvwdpdetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.leIntroducercode = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkFutureoption = New DevExpress.XtraEditors.CheckEdit()
        Me.chkCurrency = New DevExpress.XtraEditors.CheckEdit()
        Me.chkMutualFund = New DevExpress.XtraEditors.CheckEdit()
        Me.chkEquity = New DevExpress.XtraEditors.CheckEdit()
        Me.chkCommodity = New DevExpress.XtraEditors.CheckEdit()
        Me.leOpenNewDp = New DevExpress.XtraEditors.LookUpEdit()
        Me.leSelectDp = New DevExpress.XtraEditors.LookUpEdit()
        Me.leExistingDp = New DevExpress.XtraEditors.LookUpEdit()
        Me.lePoaFlag = New DevExpress.XtraEditors.LookUpEdit()
        Me.leBrokerageCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkICCI = New DevExpress.XtraEditors.CheckEdit()
        Me.chknsccl = New DevExpress.XtraEditors.CheckEdit()
        Me.leElectronicTran = New DevExpress.XtraEditors.LookUpEdit()
        Me.leautocredit = New DevExpress.XtraEditors.LookUpEdit()
        Me.leEmailidRTA = New DevExpress.XtraEditors.LookUpEdit()
        Me.leAnnualReport = New DevExpress.XtraEditors.LookUpEdit()
        Me.leECS = New DevExpress.XtraEditors.LookUpEdit()
        Me.ledis = New DevExpress.XtraEditors.LookUpEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layctrlnsccl = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layctrliccl = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem24 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem12 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem13 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem14 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.GrpCtrlTrading = New DevExpress.XtraEditors.GroupControl()
        Me.LayCtrlTradig = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtRejectTradingRemark = New DevExpress.XtraEditors.TextEdit()
        Me.chkRejectTrading = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayCtralItemTradeRejectRemark = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem11 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.leAcStmt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leddpi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lecredits.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lepledge.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcondp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwdpdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leIntroducercode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkFutureoption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCurrency.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMutualFund.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEquity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCommodity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leOpenNewDp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leSelectDp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leExistingDp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lePoaFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leBrokerageCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkICCI.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chknsccl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leElectronicTran.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leautocredit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leEmailidRTA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAnnualReport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leECS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledis.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layctrlnsccl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layctrliccl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpCtrlTrading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpCtrlTrading.SuspendLayout()
        CType(Me.LayCtrlTradig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlTradig.SuspendLayout()
        CType(Me.ctxtRejectTradingRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkRejectTrading.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtralItemTradeRejectRemark, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.LayoutControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(840, 429)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Other details(Depository & Direct Listed share details)"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.leAcStmt)
        Me.LayoutControl1.Controls.Add(Me.leddpi)
        Me.LayoutControl1.Controls.Add(Me.lecredits)
        Me.LayoutControl1.Controls.Add(Me.lepledge)
        Me.LayoutControl1.Controls.Add(Me.grcondp)
        Me.LayoutControl1.Controls.Add(Me.leIntroducercode)
        Me.LayoutControl1.Controls.Add(Me.chkFutureoption)
        Me.LayoutControl1.Controls.Add(Me.chkCurrency)
        Me.LayoutControl1.Controls.Add(Me.chkMutualFund)
        Me.LayoutControl1.Controls.Add(Me.chkEquity)
        Me.LayoutControl1.Controls.Add(Me.chkCommodity)
        Me.LayoutControl1.Controls.Add(Me.leOpenNewDp)
        Me.LayoutControl1.Controls.Add(Me.leSelectDp)
        Me.LayoutControl1.Controls.Add(Me.leExistingDp)
        Me.LayoutControl1.Controls.Add(Me.lePoaFlag)
        Me.LayoutControl1.Controls.Add(Me.leBrokerageCode)
        Me.LayoutControl1.Controls.Add(Me.chkICCI)
        Me.LayoutControl1.Controls.Add(Me.chknsccl)
        Me.LayoutControl1.Controls.Add(Me.leElectronicTran)
        Me.LayoutControl1.Controls.Add(Me.leautocredit)
        Me.LayoutControl1.Controls.Add(Me.leEmailidRTA)
        Me.LayoutControl1.Controls.Add(Me.leAnnualReport)
        Me.LayoutControl1.Controls.Add(Me.leECS)
        Me.LayoutControl1.Controls.Add(Me.ledis)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(2, 23)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(836, 404)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'leAcStmt
        '
        Me.leAcStmt.Location = New System.Drawing.Point(482, 155)
        Me.leAcStmt.Name = "leAcStmt"
        Me.leAcStmt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAcStmt.Properties.NullText = ""
        Me.leAcStmt.Size = New System.Drawing.Size(310, 20)
        Me.leAcStmt.StyleController = Me.LayoutControl1
        Me.leAcStmt.TabIndex = 16
        '
        'leddpi
        '
        Me.leddpi.Location = New System.Drawing.Point(482, 83)
        Me.leddpi.Name = "leddpi"
        Me.leddpi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leddpi.Properties.NullText = ""
        Me.leddpi.Size = New System.Drawing.Size(310, 20)
        Me.leddpi.StyleController = Me.LayoutControl1
        Me.leddpi.TabIndex = 15
        '
        'lecredits
        '
        Me.lecredits.Location = New System.Drawing.Point(482, 107)
        Me.lecredits.Name = "lecredits"
        Me.lecredits.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lecredits.Properties.NullText = ""
        Me.lecredits.Size = New System.Drawing.Size(310, 20)
        Me.lecredits.StyleController = Me.LayoutControl1
        Me.lecredits.TabIndex = 14
        '
        'lepledge
        '
        Me.lepledge.Location = New System.Drawing.Point(742, 131)
        Me.lepledge.Name = "lepledge"
        Me.lepledge.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lepledge.Properties.NullText = ""
        Me.lepledge.Size = New System.Drawing.Size(50, 20)
        Me.lepledge.StyleController = Me.LayoutControl1
        Me.lepledge.TabIndex = 13
        '
        'grcondp
        '
        Me.grcondp.Location = New System.Drawing.Point(-137, -49)
        Me.grcondp.MainView = Me.grvwdpdetails
        Me.grcondp.Name = "grcondp"
        Me.grcondp.Size = New System.Drawing.Size(941, 20)
        Me.grcondp.TabIndex = 11
        Me.grcondp.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwdpdetails})
        '
        'grvwdpdetails
        '
        Me.grvwdpdetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn4, Me.GridColumn1, Me.GridColumn2, Me.GridColumn3})
        Me.grvwdpdetails.GridControl = Me.grcondp
        Me.grvwdpdetails.Name = "grvwdpdetails"
        Me.grvwdpdetails.OptionsView.ShowGroupPanel = False
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "S.No."
        Me.GridColumn4.FieldName = "slnobanksl"
        Me.GridColumn4.Name = "GridColumn4"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "DP ID"
        Me.GridColumn1.FieldName = "ledpid"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Demat A/c No"
        Me.GridColumn2.FieldName = "lebnkid"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Participant Name"
        Me.GridColumn3.FieldName = "lebankaccno"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        '
        'leIntroducercode
        '
        Me.leIntroducercode.Location = New System.Drawing.Point(14, -130)
        Me.leIntroducercode.Name = "leIntroducercode"
        Me.leIntroducercode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leIntroducercode.Properties.NullText = ""
        Me.leIntroducercode.Size = New System.Drawing.Size(802, 20)
        Me.leIntroducercode.StyleController = Me.LayoutControl1
        Me.leIntroducercode.TabIndex = 9
        '
        'chkFutureoption
        '
        Me.chkFutureoption.Location = New System.Drawing.Point(285, -190)
        Me.chkFutureoption.Name = "chkFutureoption"
        Me.chkFutureoption.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkFutureoption.Properties.Appearance.Options.UseFont = True
        Me.chkFutureoption.Properties.Caption = "Future & Options / Existing Segment"
        Me.chkFutureoption.Size = New System.Drawing.Size(252, 20)
        Me.chkFutureoption.StyleController = Me.LayoutControl1
        Me.chkFutureoption.TabIndex = 8
        '
        'chkCurrency
        '
        Me.chkCurrency.Location = New System.Drawing.Point(-129, -166)
        Me.chkCurrency.Name = "chkCurrency"
        Me.chkCurrency.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCurrency.Properties.Appearance.Options.UseFont = True
        Me.chkCurrency.Properties.Caption = "Currency Segment (CDS)"
        Me.chkCurrency.Size = New System.Drawing.Size(207, 20)
        Me.chkCurrency.StyleController = Me.LayoutControl1
        Me.chkCurrency.TabIndex = 7
        '
        'chkMutualFund
        '
        Me.chkMutualFund.Location = New System.Drawing.Point(90, -166)
        Me.chkMutualFund.Name = "chkMutualFund"
        Me.chkMutualFund.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkMutualFund.Properties.Appearance.Options.UseFont = True
        Me.chkMutualFund.Properties.Caption = "MF"
        Me.chkMutualFund.Size = New System.Drawing.Size(183, 20)
        Me.chkMutualFund.StyleController = Me.LayoutControl1
        Me.chkMutualFund.TabIndex = 6
        '
        'chkEquity
        '
        Me.chkEquity.Location = New System.Drawing.Point(-129, -190)
        Me.chkEquity.Name = "chkEquity"
        Me.chkEquity.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEquity.Properties.Appearance.Options.UseFont = True
        Me.chkEquity.Properties.Caption = "Equity Segment"
        Me.chkEquity.Size = New System.Drawing.Size(207, 20)
        Me.chkEquity.StyleController = Me.LayoutControl1
        Me.chkEquity.TabIndex = 5
        '
        'chkCommodity
        '
        Me.chkCommodity.Location = New System.Drawing.Point(90, -190)
        Me.chkCommodity.Name = "chkCommodity"
        Me.chkCommodity.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkCommodity.Properties.Appearance.Options.UseFont = True
        Me.chkCommodity.Properties.Caption = "Commodity Segment"
        Me.chkCommodity.Size = New System.Drawing.Size(183, 20)
        Me.chkCommodity.StyleController = Me.LayoutControl1
        Me.chkCommodity.TabIndex = 4
        '
        'leOpenNewDp
        '
        Me.leOpenNewDp.Location = New System.Drawing.Point(156, -1)
        Me.leOpenNewDp.Name = "leOpenNewDp"
        Me.leOpenNewDp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leOpenNewDp.Properties.NullText = ""
        Me.leOpenNewDp.Size = New System.Drawing.Size(248, 20)
        Me.leOpenNewDp.StyleController = Me.LayoutControl1
        Me.leOpenNewDp.TabIndex = 9
        '
        'leSelectDp
        '
        Me.leSelectDp.Location = New System.Drawing.Point(156, 23)
        Me.leSelectDp.Name = "leSelectDp"
        Me.leSelectDp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leSelectDp.Properties.NullText = ""
        Me.leSelectDp.Size = New System.Drawing.Size(248, 20)
        Me.leSelectDp.StyleController = Me.LayoutControl1
        Me.leSelectDp.TabIndex = 9
        '
        'leExistingDp
        '
        Me.leExistingDp.Location = New System.Drawing.Point(156, -73)
        Me.leExistingDp.Name = "leExistingDp"
        Me.leExistingDp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leExistingDp.Properties.NullText = ""
        Me.leExistingDp.Size = New System.Drawing.Size(648, 20)
        Me.leExistingDp.StyleController = Me.LayoutControl1
        Me.leExistingDp.TabIndex = 9
        '
        'lePoaFlag
        '
        Me.lePoaFlag.Location = New System.Drawing.Point(156, 47)
        Me.lePoaFlag.Name = "lePoaFlag"
        Me.lePoaFlag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lePoaFlag.Properties.NullText = ""
        Me.lePoaFlag.Size = New System.Drawing.Size(248, 20)
        Me.lePoaFlag.StyleController = Me.LayoutControl1
        Me.lePoaFlag.TabIndex = 9
        '
        'leBrokerageCode
        '
        Me.leBrokerageCode.Location = New System.Drawing.Point(26, 359)
        Me.leBrokerageCode.Name = "leBrokerageCode"
        Me.leBrokerageCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leBrokerageCode.Properties.NullText = ""
        Me.leBrokerageCode.Size = New System.Drawing.Size(466, 20)
        Me.leBrokerageCode.StyleController = Me.LayoutControl1
        Me.leBrokerageCode.TabIndex = 9
        '
        'chkICCI
        '
        Me.chkICCI.Location = New System.Drawing.Point(549, -190)
        Me.chkICCI.Name = "chkICCI"
        Me.chkICCI.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkICCI.Properties.Appearance.Options.UseFont = True
        Me.chkICCI.Properties.Caption = "I would like to map our share transfer agent ICCI for DIS payout"
        Me.chkICCI.Size = New System.Drawing.Size(255, 20)
        Me.chkICCI.StyleController = Me.LayoutControl1
        Me.chkICCI.TabIndex = 8
        '
        'chknsccl
        '
        Me.chknsccl.Location = New System.Drawing.Point(285, -166)
        Me.chknsccl.Name = "chknsccl"
        Me.chknsccl.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chknsccl.Properties.Appearance.Options.UseFont = True
        Me.chknsccl.Properties.Caption = "I would like to map our share transfer agent NSCCL to save Tax 20% with more tha" & _
    "n  150 Cr Turnover (SIRIL)"
        Me.chknsccl.Size = New System.Drawing.Size(519, 20)
        Me.chknsccl.StyleController = Me.LayoutControl1
        Me.chknsccl.TabIndex = 8
        '
        'leElectronicTran
        '
        Me.leElectronicTran.Location = New System.Drawing.Point(482, 179)
        Me.leElectronicTran.Name = "leElectronicTran"
        Me.leElectronicTran.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leElectronicTran.Properties.NullText = ""
        Me.leElectronicTran.Size = New System.Drawing.Size(310, 20)
        Me.leElectronicTran.StyleController = Me.LayoutControl1
        Me.leElectronicTran.TabIndex = 15
        '
        'leautocredit
        '
        Me.leautocredit.Location = New System.Drawing.Point(482, 251)
        Me.leautocredit.Name = "leautocredit"
        Me.leautocredit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leautocredit.Properties.NullText = ""
        Me.leautocredit.Size = New System.Drawing.Size(310, 20)
        Me.leautocredit.StyleController = Me.LayoutControl1
        Me.leautocredit.TabIndex = 15
        '
        'leEmailidRTA
        '
        Me.leEmailidRTA.Location = New System.Drawing.Point(482, 203)
        Me.leEmailidRTA.Name = "leEmailidRTA"
        Me.leEmailidRTA.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leEmailidRTA.Properties.NullText = ""
        Me.leEmailidRTA.Size = New System.Drawing.Size(310, 20)
        Me.leEmailidRTA.StyleController = Me.LayoutControl1
        Me.leEmailidRTA.TabIndex = 15
        '
        'leAnnualReport
        '
        Me.leAnnualReport.Location = New System.Drawing.Point(482, 227)
        Me.leAnnualReport.Name = "leAnnualReport"
        Me.leAnnualReport.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAnnualReport.Properties.NullText = ""
        Me.leAnnualReport.Size = New System.Drawing.Size(310, 20)
        Me.leAnnualReport.StyleController = Me.LayoutControl1
        Me.leAnnualReport.TabIndex = 15
        '
        'leECS
        '
        Me.leECS.Location = New System.Drawing.Point(482, 275)
        Me.leECS.Name = "leECS"
        Me.leECS.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leECS.Properties.NullText = ""
        Me.leECS.Size = New System.Drawing.Size(310, 20)
        Me.leECS.StyleController = Me.LayoutControl1
        Me.leECS.TabIndex = 15
        '
        'ledis
        '
        Me.ledis.Location = New System.Drawing.Point(482, 299)
        Me.ledis.Name = "ledis"
        Me.ledis.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ledis.Properties.NullText = ""
        Me.ledis.Size = New System.Drawing.Size(310, 20)
        Me.ledis.StyleController = Me.LayoutControl1
        Me.ledis.TabIndex = 15
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1, Me.LayoutControlGroup5, Me.LayoutControlGroup4, Me.LayoutControlItem6, Me.LayoutControlGroup3})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(989, 638)
        Me.Root.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem3, Me.LayoutControlItem2, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.layctrlnsccl, Me.layctrliccl})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(969, 93)
        Me.LayoutControlGroup1.Text = "Key Transaction Rules"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkCommodity
        Me.LayoutControlItem1.Location = New System.Drawing.Point(219, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(195, 24)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.chkMutualFund
        Me.LayoutControlItem3.Location = New System.Drawing.Point(219, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(195, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chkEquity
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(219, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.chkCurrency
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(219, 24)
        Me.LayoutControlItem4.Text = "Currency Segment (CDS)"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.Control = Me.chkFutureoption
        Me.LayoutControlItem5.Location = New System.Drawing.Point(414, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(264, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'layctrlnsccl
        '
        Me.layctrlnsccl.Control = Me.chknsccl
        Me.layctrlnsccl.CustomizationFormText = "LayoutControlItem5"
        Me.layctrlnsccl.Location = New System.Drawing.Point(414, 24)
        Me.layctrlnsccl.Name = "layctrlnsccl"
        Me.layctrlnsccl.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.layctrlnsccl.Size = New System.Drawing.Size(531, 24)
        Me.layctrlnsccl.Text = "LayoutControlItem5"
        Me.layctrlnsccl.TextSize = New System.Drawing.Size(0, 0)
        Me.layctrlnsccl.TextVisible = False
        Me.layctrlnsccl.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'layctrliccl
        '
        Me.layctrliccl.Control = Me.chkICCI
        Me.layctrliccl.CustomizationFormText = "LayoutControlItem5"
        Me.layctrliccl.Location = New System.Drawing.Point(678, 0)
        Me.layctrliccl.Name = "layctrliccl"
        Me.layctrliccl.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.layctrliccl.Size = New System.Drawing.Size(267, 24)
        Me.layctrliccl.Text = "LayoutControlItem5"
        Me.layctrliccl.TextSize = New System.Drawing.Size(0, 0)
        Me.layctrliccl.TextVisible = False
        Me.layctrliccl.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup5.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup5.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup5.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9, Me.LayoutControlItem13})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 117)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(969, 93)
        Me.LayoutControlGroup5.Text = "Cash Segment (NSE & BSE) vide GP/GC No.  GC -30-03"
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem9.Control = Me.leExistingDp
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(945, 24)
        Me.LayoutControlItem9.Text = "Existing organization details (if applicable)"
        Me.LayoutControlItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(280, 20)
        Me.LayoutControlItem9.TextToControlDistance = 5
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.grcondp
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(945, 24)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11, Me.EmptySpaceItem24})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 570)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(969, 48)
        Me.LayoutControlGroup4.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlItem11.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem11.Control = Me.leBrokerageCode
        Me.LayoutControlItem11.CustomizationFormText = "Authorized Person (AP) Code in Demat AccountAP reflects in CDSL statement"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(633, 24)
        Me.LayoutControlItem11.Text = "Brokerage Code in Pledgor Client account"
        Me.LayoutControlItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(150, 20)
        Me.LayoutControlItem11.TextToControlDistance = 5
        '
        'EmptySpaceItem24
        '
        Me.EmptySpaceItem24.AllowHotTrack = False
        Me.EmptySpaceItem24.Location = New System.Drawing.Point(633, 0)
        Me.EmptySpaceItem24.Name = "EmptySpaceItem24"
        Me.EmptySpaceItem24.Size = New System.Drawing.Size(312, 24)
        Me.EmptySpaceItem24.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.Control = Me.leIntroducercode
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 93)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(969, 24)
        Me.LayoutControlItem6.Text = "Authorized Person (AP) Code in Demat AccountAP reflects in CDSL statement"
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(150, 20)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem10, Me.LayoutControlItem7, Me.LayoutControlGroup2, Me.EmptySpaceItem12, Me.EmptySpaceItem13, Me.EmptySpaceItem14})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 210)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(969, 360)
        Me.LayoutControlGroup3.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem8.Control = Me.leSelectDp
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(545, 24)
        Me.LayoutControlItem8.Text = "Select DP"
        Me.LayoutControlItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(280, 20)
        Me.LayoutControlItem8.TextToControlDistance = 5
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.lePoaFlag
        Me.LayoutControlItem10.CustomizationFormText = "Select DP"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(545, 24)
        Me.LayoutControlItem10.Text = "Is your POA is in our name for stamping?"
        Me.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(280, 20)
        Me.LayoutControlItem10.TextToControlDistance = 5
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem7.Control = Me.leOpenNewDp
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(545, 24)
        Me.LayoutControlItem7.Text = "Do you  wish to open one more DP ID?"
        Me.LayoutControlItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(280, 20)
        Me.LayoutControlItem7.TextToControlDistance = 5
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem14, Me.LayoutControlItem16, Me.LayoutControlItem17, Me.LayoutControlItem18, Me.LayoutControlItem20, Me.LayoutControlItem21, Me.LayoutControlItem23, Me.LayoutControlItem24, Me.LayoutControlItem15, Me.LayoutControlItem19})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(945, 264)
        Me.LayoutControlGroup2.TextVisible = False
        Me.LayoutControlGroup2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.lecredits
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 2, 2, 2)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(921, 24)
        Me.LayoutControlItem14.Text = "Have your depository account gets credits automatically when you buy/ transfer to " & _
    "ELRALIX DP ?"
        Me.LayoutControlItem14.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(600, 16)
        Me.LayoutControlItem14.TextToControlDistance = 5
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.leddpi
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 2, 2, 2)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(921, 24)
        Me.LayoutControlItem16.Text = "Does your holding in our DP ID will be held in Elralix DP ID ?"
        Me.LayoutControlItem16.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(600, 16)
        Me.LayoutControlItem16.TextToControlDistance = 5
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.leAcStmt
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 2, 2, 2)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(921, 24)
        Me.LayoutControlItem17.Text = "Account Statement Request for Physical flag with DP Suchana Shulk ?"
        Me.LayoutControlItem17.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(600, 16)
        Me.LayoutControlItem17.TextToControlDistance = 5
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.leElectronicTran
        Me.LayoutControlItem18.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 2, 2, 2)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(921, 24)
        Me.LayoutControlItem18.Text = "Is Physical Transfers (PT) allowed in your account to do transfers to ELRALIX (Ref " & _
    "to Point 5 in appointment of advisor document)"
        Me.LayoutControlItem18.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(600, 16)
        Me.LayoutControlItem18.TextToControlDistance = 5
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.leEmailidRTA
        Me.LayoutControlItem20.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.LayoutControlItem20.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 2, 2, 2)
        Me.LayoutControlItem20.Size = New System.Drawing.Size(921, 24)
        Me.LayoutControlItem20.Text = "Please update Email id of RTA for you to get Physical AGM/ EGM Notice ?"
        Me.LayoutControlItem20.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(600, 16)
        Me.LayoutControlItem20.TextToControlDistance = 5
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.leAnnualReport
        Me.LayoutControlItem21.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.LayoutControlItem21.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 2, 2, 2)
        Me.LayoutControlItem21.Size = New System.Drawing.Size(921, 24)
        Me.LayoutControlItem21.Text = "Please update Email id of RTA for you to get Annual report ?"
        Me.LayoutControlItem21.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(600, 16)
        Me.LayoutControlItem21.TextToControlDistance = 5
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.leECS
        Me.LayoutControlItem23.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.LayoutControlItem23.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 192)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 2, 2, 2)
        Me.LayoutControlItem23.Size = New System.Drawing.Size(921, 24)
        Me.LayoutControlItem23.Text = "Please update Email id of RTA for you to get ECS credits ?"
        Me.LayoutControlItem23.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(600, 16)
        Me.LayoutControlItem23.TextToControlDistance = 5
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.ledis
        Me.LayoutControlItem24.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.LayoutControlItem24.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 216)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 2, 2, 2)
        Me.LayoutControlItem24.Size = New System.Drawing.Size(921, 24)
        Me.LayoutControlItem24.Text = "Please update Email id of RTA to send you the notice of Dividends/Interests/Redem" & _
    "ption of Debts received?"
        Me.LayoutControlItem24.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(600, 16)
        Me.LayoutControlItem24.TextToControlDistance = 5
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.lepledge
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 2, 2, 2)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(921, 24)
        Me.LayoutControlItem15.Text = "Is your depository account permission is in the name of Elralix equity services pvt." & _
    "ltd. for Pledge?"
        Me.LayoutControlItem15.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(860, 16)
        Me.LayoutControlItem15.TextToControlDistance = 5
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.leautocredit
        Me.LayoutControlItem19.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 2, 2, 2)
        Me.LayoutControlItem19.Size = New System.Drawing.Size(921, 24)
        Me.LayoutControlItem19.Text = "Is Auto SLB Lending flag activated in your demat account to get credits as per SL" & _
    "B returns ?"
        Me.LayoutControlItem19.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(600, 16)
        Me.LayoutControlItem19.TextToControlDistance = 5
        '
        'EmptySpaceItem12
        '
        Me.EmptySpaceItem12.AllowHotTrack = False
        Me.EmptySpaceItem12.Location = New System.Drawing.Point(545, 48)
        Me.EmptySpaceItem12.Name = "EmptySpaceItem12"
        Me.EmptySpaceItem12.Size = New System.Drawing.Size(400, 24)
        Me.EmptySpaceItem12.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem13
        '
        Me.EmptySpaceItem13.AllowHotTrack = False
        Me.EmptySpaceItem13.Location = New System.Drawing.Point(545, 24)
        Me.EmptySpaceItem13.Name = "EmptySpaceItem13"
        Me.EmptySpaceItem13.Size = New System.Drawing.Size(400, 24)
        Me.EmptySpaceItem13.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem14
        '
        Me.EmptySpaceItem14.AllowHotTrack = False
        Me.EmptySpaceItem14.Location = New System.Drawing.Point(545, 0)
        Me.EmptySpaceItem14.Name = "EmptySpaceItem14"
        Me.EmptySpaceItem14.Size = New System.Drawing.Size(400, 24)
        Me.EmptySpaceItem14.TextSize = New System.Drawing.Size(0, 0)
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.Appearance.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDisabled.Options.UseFont = True
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDropDown.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceFocused.Options.UseFont = True
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
        '
        'GrpCtrlTrading
        '
        Me.GrpCtrlTrading.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GrpCtrlTrading.AppearanceCaption.Options.UseFont = True
        Me.GrpCtrlTrading.Controls.Add(Me.LayCtrlTradig)
        Me.GrpCtrlTrading.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpCtrlTrading.Enabled = False
        Me.GrpCtrlTrading.Location = New System.Drawing.Point(0, 429)
        Me.GrpCtrlTrading.Name = "GrpCtrlTrading"
        Me.GrpCtrlTrading.Size = New System.Drawing.Size(840, 135)
        Me.GrpCtrlTrading.TabIndex = 1
        Me.GrpCtrlTrading.Text = "Trading Segment"
        '
        'LayCtrlTradig
        '
        Me.LayCtrlTradig.Controls.Add(Me.ctxtRejectTradingRemark)
        Me.LayCtrlTradig.Controls.Add(Me.chkRejectTrading)
        Me.LayCtrlTradig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayCtrlTradig.Location = New System.Drawing.Point(2, 23)
        Me.LayCtrlTradig.Name = "LayCtrlTradig"
        Me.LayCtrlTradig.Root = Me.LayoutControlGroup6
        Me.LayCtrlTradig.Size = New System.Drawing.Size(836, 110)
        Me.LayCtrlTradig.TabIndex = 0
        Me.LayCtrlTradig.Text = "LayoutControl3"
        '
        'ctxtRejectTradingRemark
        '
        Me.ctxtRejectTradingRemark.Location = New System.Drawing.Point(228, 24)
        Me.ctxtRejectTradingRemark.Name = "ctxtRejectTradingRemark"
        Me.ctxtRejectTradingRemark.Size = New System.Drawing.Size(584, 20)
        Me.ctxtRejectTradingRemark.StyleController = Me.LayCtrlTradig
        Me.ctxtRejectTradingRemark.TabIndex = 5
        '
        'chkRejectTrading
        '
        Me.chkRejectTrading.Location = New System.Drawing.Point(32, 24)
        Me.chkRejectTrading.Name = "chkRejectTrading"
        Me.chkRejectTrading.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.chkRejectTrading.Properties.Appearance.Options.UseFont = True
        Me.chkRejectTrading.Properties.Caption = "Reject"
        Me.chkRejectTrading.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkRejectTrading.Size = New System.Drawing.Size(94, 20)
        Me.chkRejectTrading.StyleController = Me.LayCtrlTradig
        Me.chkRejectTrading.TabIndex = 4
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup6.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup6.GroupBordersVisible = False
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup7, Me.EmptySpaceItem2})
        Me.LayoutControlGroup6.Name = "Root"
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(836, 110)
        Me.LayoutControlGroup6.TextVisible = False
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayCtralItemTradeRejectRemark, Me.LayoutControlItem12})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(816, 48)
        Me.LayoutControlGroup7.TextVisible = False
        '
        'LayCtralItemTradeRejectRemark
        '
        Me.LayCtralItemTradeRejectRemark.Control = Me.ctxtRejectTradingRemark
        Me.LayCtralItemTradeRejectRemark.Location = New System.Drawing.Point(106, 0)
        Me.LayCtralItemTradeRejectRemark.Name = "LayCtralItemTradeRejectRemark"
        Me.LayCtralItemTradeRejectRemark.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayCtralItemTradeRejectRemark.Size = New System.Drawing.Size(686, 24)
        Me.LayCtralItemTradeRejectRemark.Text = "Remark :"
        Me.LayCtralItemTradeRejectRemark.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayCtralItemTradeRejectRemark.TextSize = New System.Drawing.Size(85, 20)
        Me.LayCtralItemTradeRejectRemark.TextToControlDistance = 5
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.chkRejectTrading
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(106, 24)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 48)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(816, 42)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(466, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(467, 48)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(466, 48)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(467, 24)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 72)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(933, 10)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(0, 117)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(977, 10)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 117)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(977, 10)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem8
        '
        Me.EmptySpaceItem8.AllowHotTrack = False
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(318, 48)
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem9
        '
        Me.EmptySpaceItem9.AllowHotTrack = False
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(466, 0)
        Me.EmptySpaceItem9.Name = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(467, 48)
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem10
        '
        Me.EmptySpaceItem10.AllowHotTrack = False
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(466, 48)
        Me.EmptySpaceItem10.Name = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(467, 10)
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem11
        '
        Me.EmptySpaceItem11.AllowHotTrack = False
        Me.EmptySpaceItem11.Location = New System.Drawing.Point(0, 48)
        Me.EmptySpaceItem11.Name = "EmptySpaceItem11"
        Me.EmptySpaceItem11.Size = New System.Drawing.Size(466, 10)
        Me.EmptySpaceItem11.TextSize = New System.Drawing.Size(0, 0)
        '
        'usrAcEkycTradingSegment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GrpCtrlTrading)
        Me.Controls.Add(Me.GroupControl1)
        Me.Name = "usrAcEkycTradingSegment"
        Me.Size = New System.Drawing.Size(840, 564)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.leAcStmt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leddpi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lecredits.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lepledge.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcondp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwdpdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leIntroducercode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkFutureoption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCurrency.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMutualFund.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEquity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCommodity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leOpenNewDp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leSelectDp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leExistingDp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lePoaFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leBrokerageCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkICCI.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chknsccl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leElectronicTran.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leautocredit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leEmailidRTA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAnnualReport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leECS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledis.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layctrlnsccl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layctrliccl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpCtrlTrading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpCtrlTrading.ResumeLayout(False)
        CType(Me.LayCtrlTradig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlTradig.ResumeLayout(False)
        CType(Me.ctxtRejectTradingRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkRejectTrading.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtralItemTradeRejectRemark, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

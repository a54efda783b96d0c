Partial Class UsrOtherDetails2
    Inherits DevExpress.XtraEditors.XtraUserControl
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ctxtldadarnumber = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.txtBranchcode = New DevExpress.XtraEditors.TextEdit()
        Me.leStockNriCategory = New DevExpress.XtraEditors.LookUpEdit()
        Me.leldinternetsoftwareprovider = New DevExpress.XtraEditors.LookUpEdit()
        Me.grConkradirector = New DevExpress.XtraGrid.GridControl()
        Me.grvwkradirector = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn253 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn254 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn256 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn257 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn405 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn258 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn259 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn260 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn261 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn262 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn263 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn264 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn265 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn266 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn267 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn268 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn269 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn270 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn271 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn272 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn273 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn358 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn379 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn380 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn381 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn382 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn383 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn384 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn385 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.lelduccclientcategory = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtldinternettradingclient = New DevExpress.XtraEditors.TextEdit()
        Me.txtFamilycode = New DevExpress.XtraEditors.TextEdit()
        Me.txtDealercode = New DevExpress.XtraEditors.TextEdit()
        Me.txtSubgroup = New DevExpress.XtraEditors.TextEdit()
        Me.txtFamilyname = New DevExpress.XtraEditors.TextEdit()
        Me.txtSubgroupname = New DevExpress.XtraEditors.TextEdit()
        Me.txtDealername = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.latctrlgrpInternettrading = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.latctrlgrpclientcategory = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layctrlgrpkraadditionaldt = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.layctrlgrpaadhar = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItemaadhar = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.layctrllocationchange = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.ctxtldadarnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.txtBranchcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leStockNriCategory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leldinternetsoftwareprovider.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConkradirector, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwkradirector, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lelduccclientcategory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtldinternettradingclient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFamilycode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDealercode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubgroup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFamilyname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubgroupname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDealername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.latctrlgrpInternettrading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.latctrlgrpclientcategory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layctrlgrpkraadditionaldt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layctrlgrpaadhar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItemaadhar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layctrllocationchange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctxtldadarnumber
        '
        Me.ctxtldadarnumber.Location = New System.Drawing.Point(152, 136)
        Me.ctxtldadarnumber.Name = "ctxtldadarnumber"
        Me.ctxtldadarnumber.Properties.MaxLength = 12
        Me.ctxtldadarnumber.Properties.Tag = "aadhaarno"
        Me.ctxtldadarnumber.Size = New System.Drawing.Size(244, 20)
        Me.ctxtldadarnumber.StyleController = Me.LayoutControl1
        Me.ctxtldadarnumber.TabIndex = 0
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.txtBranchcode)
        Me.LayoutControl1.Controls.Add(Me.leStockNriCategory)
        Me.LayoutControl1.Controls.Add(Me.leldinternetsoftwareprovider)
        Me.LayoutControl1.Controls.Add(Me.grConkradirector)
        Me.LayoutControl1.Controls.Add(Me.lelduccclientcategory)
        Me.LayoutControl1.Controls.Add(Me.ctxtldinternettradingclient)
        Me.LayoutControl1.Controls.Add(Me.ctxtldadarnumber)
        Me.LayoutControl1.Controls.Add(Me.txtFamilycode)
        Me.LayoutControl1.Controls.Add(Me.txtDealercode)
        Me.LayoutControl1.Controls.Add(Me.txtSubgroup)
        Me.LayoutControl1.Controls.Add(Me.txtFamilyname)
        Me.LayoutControl1.Controls.Add(Me.txtSubgroupname)
        Me.LayoutControl1.Controls.Add(Me.txtDealername)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(857, 463)
        Me.LayoutControl1.TabIndex = 3
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'txtBranchcode
        '
        Me.txtBranchcode.Location = New System.Drawing.Point(152, 204)
        Me.txtBranchcode.Name = "txtBranchcode"
        Me.txtBranchcode.Size = New System.Drawing.Size(681, 20)
        Me.txtBranchcode.StyleController = Me.LayoutControl1
        Me.txtBranchcode.TabIndex = 111111130
        '
        'leStockNriCategory
        '
        Me.leStockNriCategory.Enabled = False
        Me.leStockNriCategory.Location = New System.Drawing.Point(152, 68)
        Me.leStockNriCategory.Name = "leStockNriCategory"
        Me.leStockNriCategory.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leStockNriCategory.Properties.NullText = ""
        Me.leStockNriCategory.Size = New System.Drawing.Size(233, 20)
        Me.leStockNriCategory.StyleController = Me.LayoutControl1
        Me.leStockNriCategory.TabIndex = 111111129
        '
        'leldinternetsoftwareprovider
        '
        Me.leldinternetsoftwareprovider.Location = New System.Drawing.Point(541, 68)
        Me.leldinternetsoftwareprovider.Name = "leldinternetsoftwareprovider"
        Me.leldinternetsoftwareprovider.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldinternetsoftwareprovider.Properties.NullText = ""
        Me.leldinternetsoftwareprovider.Size = New System.Drawing.Size(292, 20)
        Me.leldinternetsoftwareprovider.StyleController = Me.LayoutControl1
        Me.leldinternetsoftwareprovider.TabIndex = 111111128
        '
        'grConkradirector
        '
        Me.grConkradirector.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConkradirector.Location = New System.Drawing.Point(24, 344)
        Me.grConkradirector.MainView = Me.grvwkradirector
        Me.grConkradirector.Margin = New System.Windows.Forms.Padding(2)
        Me.grConkradirector.Name = "grConkradirector"
        Me.grConkradirector.Size = New System.Drawing.Size(809, 85)
        Me.grConkradirector.TabIndex = 111111125
        Me.grConkradirector.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwkradirector})
        '
        'grvwkradirector
        '
        Me.grvwkradirector.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn253, Me.GridColumn254, Me.GridColumn256, Me.GridColumn257, Me.GridColumn405, Me.GridColumn258, Me.GridColumn259, Me.GridColumn260, Me.GridColumn261, Me.GridColumn262, Me.GridColumn263, Me.GridColumn264, Me.GridColumn265, Me.GridColumn266, Me.GridColumn267, Me.GridColumn268, Me.GridColumn269, Me.GridColumn270, Me.GridColumn271, Me.GridColumn272, Me.GridColumn273, Me.GridColumn358, Me.GridColumn379, Me.GridColumn380, Me.GridColumn381, Me.GridColumn382, Me.GridColumn383, Me.GridColumn384, Me.GridColumn385, Me.GridColumn1})
        Me.grvwkradirector.GridControl = Me.grConkradirector
        Me.grvwkradirector.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.grvwkradirector.Name = "grvwkradirector"
        Me.grvwkradirector.OptionsView.ShowGroupPanel = False
        '
        'GridColumn253
        '
        Me.GridColumn253.Caption = "Title"
        Me.GridColumn253.FieldName = "ldktitle"
        Me.GridColumn253.Name = "GridColumn253"
        Me.GridColumn253.Visible = True
        Me.GridColumn253.VisibleIndex = 0
        '
        'GridColumn254
        '
        Me.GridColumn254.Caption = "Applicant Name1"
        Me.GridColumn254.FieldName = "ldkname"
        Me.GridColumn254.Name = "GridColumn254"
        Me.GridColumn254.Visible = True
        Me.GridColumn254.VisibleIndex = 1
        '
        'GridColumn256
        '
        Me.GridColumn256.Caption = "Father Name"
        Me.GridColumn256.FieldName = "ldkfathername"
        Me.GridColumn256.Name = "GridColumn256"
        Me.GridColumn256.Visible = True
        Me.GridColumn256.VisibleIndex = 2
        '
        'GridColumn257
        '
        Me.GridColumn257.Caption = "Gender"
        Me.GridColumn257.FieldName = "ldkgender"
        Me.GridColumn257.Name = "GridColumn257"
        Me.GridColumn257.Visible = True
        Me.GridColumn257.VisibleIndex = 3
        '
        'GridColumn405
        '
        Me.GridColumn405.Caption = "DOB"
        Me.GridColumn405.FieldName = "LDKDOB"
        Me.GridColumn405.Name = "GridColumn405"
        Me.GridColumn405.Visible = True
        Me.GridColumn405.VisibleIndex = 4
        '
        'GridColumn258
        '
        Me.GridColumn258.Caption = "Marital Status"
        Me.GridColumn258.FieldName = "ldkmaritalstatus"
        Me.GridColumn258.Name = "GridColumn258"
        Me.GridColumn258.Visible = True
        Me.GridColumn258.VisibleIndex = 5
        '
        'GridColumn259
        '
        Me.GridColumn259.Caption = "Spouse Name"
        Me.GridColumn259.FieldName = "ldkspousename"
        Me.GridColumn259.Name = "GridColumn259"
        Me.GridColumn259.Visible = True
        Me.GridColumn259.VisibleIndex = 6
        '
        'GridColumn260
        '
        Me.GridColumn260.Caption = "Occupation"
        Me.GridColumn260.FieldName = "ldkoccupation"
        Me.GridColumn260.Name = "GridColumn260"
        Me.GridColumn260.Visible = True
        Me.GridColumn260.VisibleIndex = 7
        '
        'GridColumn261
        '
        Me.GridColumn261.Caption = "Father/Spouse Occupation"
        Me.GridColumn261.FieldName = "ldkfatheroccupation"
        Me.GridColumn261.Name = "GridColumn261"
        Me.GridColumn261.Visible = True
        Me.GridColumn261.VisibleIndex = 9
        '
        'GridColumn262
        '
        Me.GridColumn262.Caption = "Occupation"
        Me.GridColumn262.FieldName = "ldkresidentstatus"
        Me.GridColumn262.Name = "GridColumn262"
        '
        'GridColumn263
        '
        Me.GridColumn263.Caption = "Father/Spouse Occupation"
        Me.GridColumn263.FieldName = "LDKDOB"
        Me.GridColumn263.Name = "GridColumn263"
        '
        'GridColumn264
        '
        Me.GridColumn264.Caption = "Specify Other"
        Me.GridColumn264.FieldName = "ldkspecify"
        Me.GridColumn264.Name = "GridColumn264"
        Me.GridColumn264.Visible = True
        Me.GridColumn264.VisibleIndex = 10
        '
        'GridColumn265
        '
        Me.GridColumn265.Caption = "Type of Proof of Identity"
        Me.GridColumn265.FieldName = "ldkproofofidentity"
        Me.GridColumn265.Name = "GridColumn265"
        Me.GridColumn265.Visible = True
        Me.GridColumn265.VisibleIndex = 11
        '
        'GridColumn266
        '
        Me.GridColumn266.Caption = "Proof of Identity No."
        Me.GridColumn266.FieldName = "ldkproofofidentityno"
        Me.GridColumn266.Name = "GridColumn266"
        Me.GridColumn266.Visible = True
        Me.GridColumn266.VisibleIndex = 12
        '
        'GridColumn267
        '
        Me.GridColumn267.Caption = "Proof of Identity Place"
        Me.GridColumn267.FieldName = "ldkproofofidentityplace"
        Me.GridColumn267.Name = "GridColumn267"
        Me.GridColumn267.Visible = True
        Me.GridColumn267.VisibleIndex = 13
        '
        'GridColumn268
        '
        Me.GridColumn268.Caption = "Citizen"
        Me.GridColumn268.FieldName = "ldkcitizen"
        Me.GridColumn268.Name = "GridColumn268"
        Me.GridColumn268.Visible = True
        Me.GridColumn268.VisibleIndex = 14
        '
        'GridColumn269
        '
        Me.GridColumn269.Caption = "Specify Others"
        Me.GridColumn269.FieldName = "ldkspecifyothers"
        Me.GridColumn269.Name = "GridColumn269"
        Me.GridColumn269.Visible = True
        Me.GridColumn269.VisibleIndex = 15
        '
        'GridColumn270
        '
        Me.GridColumn270.Caption = "Mobile No"
        Me.GridColumn270.FieldName = "ldkmobileno"
        Me.GridColumn270.Name = "GridColumn270"
        Me.GridColumn270.Visible = True
        Me.GridColumn270.VisibleIndex = 16
        '
        'GridColumn271
        '
        Me.GridColumn271.Caption = "e-mail Add"
        Me.GridColumn271.FieldName = "ldkemailadd"
        Me.GridColumn271.Name = "GridColumn271"
        Me.GridColumn271.Visible = True
        Me.GridColumn271.VisibleIndex = 17
        '
        'GridColumn272
        '
        Me.GridColumn272.Caption = "Net Worth Date"
        Me.GridColumn272.FieldName = "ldknetworthdate"
        Me.GridColumn272.Name = "GridColumn272"
        Me.GridColumn272.Visible = True
        Me.GridColumn272.VisibleIndex = 18
        '
        'GridColumn273
        '
        Me.GridColumn273.Caption = "Mobile No"
        Me.GridColumn273.FieldName = "ldkpanno"
        Me.GridColumn273.Name = "GridColumn273"
        '
        'GridColumn358
        '
        Me.GridColumn358.Caption = "Applicant No"
        Me.GridColumn358.FieldName = "ldkapplicantno"
        Me.GridColumn358.Name = "GridColumn358"
        Me.GridColumn358.Visible = True
        Me.GridColumn358.VisibleIndex = 8
        '
        'GridColumn379
        '
        Me.GridColumn379.Caption = "Passport No"
        Me.GridColumn379.FieldName = "LDKPASSPORTNO"
        Me.GridColumn379.Name = "GridColumn379"
        Me.GridColumn379.Visible = True
        Me.GridColumn379.VisibleIndex = 19
        '
        'GridColumn380
        '
        Me.GridColumn380.Caption = "Passport Expiry Date"
        Me.GridColumn380.FieldName = "LDKPASSEXPIRYDATE"
        Me.GridColumn380.Name = "GridColumn380"
        Me.GridColumn380.Visible = True
        Me.GridColumn380.VisibleIndex = 20
        '
        'GridColumn381
        '
        Me.GridColumn381.Caption = "Share"
        Me.GridColumn381.FieldName = "ldkshare"
        Me.GridColumn381.Name = "GridColumn381"
        Me.GridColumn381.Visible = True
        Me.GridColumn381.VisibleIndex = 21
        '
        'GridColumn382
        '
        Me.GridColumn382.Caption = "Under Graduation"
        Me.GridColumn382.FieldName = "LDKUNDERGRADUATION"
        Me.GridColumn382.Name = "GridColumn382"
        Me.GridColumn382.Visible = True
        Me.GridColumn382.VisibleIndex = 22
        '
        'GridColumn383
        '
        Me.GridColumn383.Caption = "Income Tax Ward"
        Me.GridColumn383.FieldName = "LDKITWARD"
        Me.GridColumn383.Name = "GridColumn383"
        Me.GridColumn383.Visible = True
        Me.GridColumn383.VisibleIndex = 23
        '
        'GridColumn384
        '
        Me.GridColumn384.Caption = "Identificaiton Mark1"
        Me.GridColumn384.FieldName = "LDKIDENTIFICATION"
        Me.GridColumn384.Name = "GridColumn384"
        Me.GridColumn384.Visible = True
        Me.GridColumn384.VisibleIndex = 24
        '
        'GridColumn385
        '
        Me.GridColumn385.Caption = "Identificaiton Mark1"
        Me.GridColumn385.FieldName = "LDKIDENTIFICATIONMARK1"
        Me.GridColumn385.Name = "GridColumn385"
        Me.GridColumn385.Visible = True
        Me.GridColumn385.VisibleIndex = 25
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Specify"
        Me.GridColumn1.FieldName = "LDKCOUNTRYAFTERBIRTHSPEC"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 26
        '
        'lelduccclientcategory
        '
        Me.lelduccclientcategory.Location = New System.Drawing.Point(152, 44)
        Me.lelduccclientcategory.Name = "lelduccclientcategory"
        Me.lelduccclientcategory.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lelduccclientcategory.Properties.NullText = ""
        Me.lelduccclientcategory.Size = New System.Drawing.Size(233, 20)
        Me.lelduccclientcategory.StyleController = Me.LayoutControl1
        Me.lelduccclientcategory.TabIndex = 2
        '
        'ctxtldinternettradingclient
        '
        Me.ctxtldinternettradingclient.Location = New System.Drawing.Point(541, 44)
        Me.ctxtldinternettradingclient.Name = "ctxtldinternettradingclient"
        Me.ctxtldinternettradingclient.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtldinternettradingclient.Properties.MaxLength = 1
        Me.ctxtldinternettradingclient.Size = New System.Drawing.Size(292, 20)
        Me.ctxtldinternettradingclient.StyleController = Me.LayoutControl1
        Me.ctxtldinternettradingclient.TabIndex = 1
        '
        'txtFamilycode
        '
        Me.txtFamilycode.Location = New System.Drawing.Point(152, 228)
        Me.txtFamilycode.Name = "txtFamilycode"
        Me.txtFamilycode.Size = New System.Drawing.Size(246, 20)
        Me.txtFamilycode.StyleController = Me.LayoutControl1
        Me.txtFamilycode.TabIndex = 111111130
        '
        'txtDealercode
        '
        Me.txtDealercode.Location = New System.Drawing.Point(152, 276)
        Me.txtDealercode.Name = "txtDealercode"
        Me.txtDealercode.Size = New System.Drawing.Size(246, 20)
        Me.txtDealercode.StyleController = Me.LayoutControl1
        Me.txtDealercode.TabIndex = 111111130
        '
        'txtSubgroup
        '
        Me.txtSubgroup.Location = New System.Drawing.Point(152, 252)
        Me.txtSubgroup.Name = "txtSubgroup"
        Me.txtSubgroup.Size = New System.Drawing.Size(246, 20)
        Me.txtSubgroup.StyleController = Me.LayoutControl1
        Me.txtSubgroup.TabIndex = 111111130
        '
        'txtFamilyname
        '
        Me.txtFamilyname.Location = New System.Drawing.Point(530, 228)
        Me.txtFamilyname.Name = "txtFamilyname"
        Me.txtFamilyname.Size = New System.Drawing.Size(303, 20)
        Me.txtFamilyname.StyleController = Me.LayoutControl1
        Me.txtFamilyname.TabIndex = 111111130
        '
        'txtSubgroupname
        '
        Me.txtSubgroupname.Location = New System.Drawing.Point(530, 252)
        Me.txtSubgroupname.Name = "txtSubgroupname"
        Me.txtSubgroupname.Size = New System.Drawing.Size(303, 20)
        Me.txtSubgroupname.StyleController = Me.LayoutControl1
        Me.txtSubgroupname.TabIndex = 111111130
        '
        'txtDealername
        '
        Me.txtDealername.Location = New System.Drawing.Point(530, 276)
        Me.txtDealername.Name = "txtDealername"
        Me.txtDealername.Size = New System.Drawing.Size(303, 20)
        Me.txtDealername.StyleController = Me.LayoutControl1
        Me.txtDealername.TabIndex = 111111130
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.latctrlgrpInternettrading, Me.latctrlgrpclientcategory, Me.layctrlgrpkraadditionaldt, Me.layctrlgrpaadhar, Me.layctrllocationchange})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(857, 463)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'latctrlgrpInternettrading
        '
        Me.latctrlgrpInternettrading.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.latctrlgrpInternettrading.AppearanceGroup.Options.UseFont = True
        Me.latctrlgrpInternettrading.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.latctrlgrpInternettrading.AppearanceItemCaption.Options.UseFont = True
        Me.latctrlgrpInternettrading.Enabled = False
        Me.latctrlgrpInternettrading.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem7})
        Me.latctrlgrpInternettrading.Location = New System.Drawing.Point(389, 0)
        Me.latctrlgrpInternettrading.Name = "latctrlgrpInternettrading"
        Me.latctrlgrpInternettrading.Size = New System.Drawing.Size(448, 92)
        Me.latctrlgrpInternettrading.Text = "Internet Trading"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtldinternettradingclient
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(424, 24)
        Me.LayoutControlItem2.Text = "Internet Trading Facility Required"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(117, 14)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.leldinternetsoftwareprovider
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(424, 24)
        Me.LayoutControlItem7.Text = "Internet Software Provider"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(117, 14)
        '
        'latctrlgrpclientcategory
        '
        Me.latctrlgrpclientcategory.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.latctrlgrpclientcategory.AppearanceGroup.Options.UseFont = True
        Me.latctrlgrpclientcategory.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.latctrlgrpclientcategory.AppearanceItemCaption.Options.UseFont = True
        Me.latctrlgrpclientcategory.Enabled = False
        Me.latctrlgrpclientcategory.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem5})
        Me.latctrlgrpclientcategory.Location = New System.Drawing.Point(0, 0)
        Me.latctrlgrpclientcategory.Name = "latctrlgrpclientcategory"
        Me.latctrlgrpclientcategory.Size = New System.Drawing.Size(389, 92)
        Me.latctrlgrpclientcategory.Text = "Client Category"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.lelduccclientcategory
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(365, 24)
        Me.LayoutControlItem3.Text = "UCC Client Category"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(117, 14)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.leStockNriCategory
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(365, 24)
        Me.LayoutControlItem5.Text = "NRI Category"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(117, 14)
        '
        'layctrlgrpkraadditionaldt
        '
        Me.layctrlgrpkraadditionaldt.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.layctrlgrpkraadditionaldt.AppearanceGroup.Options.UseFont = True
        Me.layctrlgrpkraadditionaldt.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.layctrlgrpkraadditionaldt.AppearanceItemCaption.Options.UseFont = True
        Me.layctrlgrpkraadditionaldt.Enabled = False
        Me.layctrlgrpkraadditionaldt.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.EmptySpaceItem2})
        Me.layctrlgrpkraadditionaldt.Location = New System.Drawing.Point(0, 300)
        Me.layctrlgrpkraadditionaldt.Name = "layctrlgrpkraadditionaldt"
        Me.layctrlgrpkraadditionaldt.Size = New System.Drawing.Size(837, 143)
        Me.layctrlgrpkraadditionaldt.Text = "KRA additional Directors"
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.grConkradirector
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(813, 89)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 89)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(813, 10)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'layctrlgrpaadhar
        '
        Me.layctrlgrpaadhar.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.layctrlgrpaadhar.AppearanceGroup.Options.UseFont = True
        Me.layctrlgrpaadhar.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.layctrlgrpaadhar.AppearanceItemCaption.Options.UseFont = True
        Me.layctrlgrpaadhar.Enabled = False
        Me.layctrlgrpaadhar.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItemaadhar, Me.EmptySpaceItem1})
        Me.layctrlgrpaadhar.Location = New System.Drawing.Point(0, 92)
        Me.layctrlgrpaadhar.Name = "layctrlgrpaadhar"
        Me.layctrlgrpaadhar.Size = New System.Drawing.Size(837, 68)
        Me.layctrlgrpaadhar.Text = "Aadhaar"
        '
        'LayoutControlItemaadhar
        '
        Me.LayoutControlItemaadhar.Control = Me.ctxtldadarnumber
        Me.LayoutControlItemaadhar.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItemaadhar.Name = "LayoutControlItemaadhar"
        Me.LayoutControlItemaadhar.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItemaadhar.Size = New System.Drawing.Size(376, 24)
        Me.LayoutControlItemaadhar.Text = "Aadhaar Number"
        Me.LayoutControlItemaadhar.TextSize = New System.Drawing.Size(117, 14)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(376, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(437, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'layctrllocationchange
        '
        Me.layctrllocationchange.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.layctrllocationchange.AppearanceItemCaption.Options.UseFont = True
        Me.layctrllocationchange.Enabled = False
        Me.layctrllocationchange.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem1, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12})
        Me.layctrllocationchange.Location = New System.Drawing.Point(0, 160)
        Me.layctrllocationchange.Name = "layctrllocationchange"
        Me.layctrllocationchange.Size = New System.Drawing.Size(837, 140)
        Me.layctrllocationchange.Text = "Location Change /Code Change"
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.txtBranchcode
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(813, 24)
        Me.LayoutControlItem6.Text = "Branch Code"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(117, 14)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.txtDealercode
        Me.LayoutControlItem8.CustomizationFormText = "Branch Code"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(378, 24)
        Me.LayoutControlItem8.Text = "Dealer Code"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(117, 14)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.txtSubgroup
        Me.LayoutControlItem9.CustomizationFormText = "Branch Code"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(378, 24)
        Me.LayoutControlItem9.Text = "Sub Group Name"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(117, 14)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.txtFamilycode
        Me.LayoutControlItem1.CustomizationFormText = "Branch Code"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(378, 24)
        Me.LayoutControlItem1.Text = "Family Code"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(117, 14)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.txtFamilyname
        Me.LayoutControlItem10.CustomizationFormText = "Branch Code"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(378, 24)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(435, 24)
        Me.LayoutControlItem10.Text = "Family Name"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(117, 14)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.txtSubgroupname
        Me.LayoutControlItem11.CustomizationFormText = "Branch Code"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(378, 48)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(435, 24)
        Me.LayoutControlItem11.Text = "Sub Group Name"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(117, 14)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.txtDealername
        Me.LayoutControlItem12.CustomizationFormText = "Branch Code"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(378, 72)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(435, 24)
        Me.LayoutControlItem12.Text = "Dealer Name"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(117, 14)
        '
        'UsrOtherDetails2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "UsrOtherDetails2"
        Me.Size = New System.Drawing.Size(857, 463)
        CType(Me.ctxtldadarnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.txtBranchcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leStockNriCategory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leldinternetsoftwareprovider.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConkradirector, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwkradirector, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lelduccclientcategory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtldinternettradingclient.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFamilycode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDealercode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubgroup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFamilyname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubgroupname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDealername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.latctrlgrpInternettrading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.latctrlgrpclientcategory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layctrlgrpkraadditionaldt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layctrlgrpaadhar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItemaadhar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layctrllocationchange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UsrOtherDetails2
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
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
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.latctrlgrpInternettrading = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.latctrlgrpclientcategory = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layctrlgrpkraadditionaldt = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layctrlgrpaadhar = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItemaadhar = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layctrllocationchange = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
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
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.latctrlgrpInternettrading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.latctrlgrpclientcategory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layctrlgrpkraadditionaldt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layctrlgrpaadhar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItemaadhar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layctrllocationchange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctxtldadarnumber
        '
        Me.ctxtldadarnumber.Location = New System.Drawing.Point(152, 136)
        Me.ctxtldadarnumber.Name = "ctxtldadarnumber"
        Me.ctxtldadarnumber.Properties.MaxLength = 12
        Me.ctxtldadarnumber.Properties.Tag = "=.-!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.ctxtldadarnumber.Size = New System.Drawing.Size(246, 20)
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
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(857, 401)
        Me.LayoutControl1.TabIndex = 3
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'txtBranchcode
        '
        Me.txtBranchcode.Location = New System.Drawing.Point(554, 136)
        Me.txtBranchcode.Name = "txtBranchcode"
        Me.txtBranchcode.Size = New System.Drawing.Size(279, 20)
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
        Me.leStockNriCategory.Size = New System.Drawing.Size(246, 20)
        Me.leStockNriCategory.StyleController = Me.LayoutControl1
        Me.leStockNriCategory.TabIndex = 111111129
        '
        'leldinternetsoftwareprovider
        '
        Me.leldinternetsoftwareprovider.Location = New System.Drawing.Point(554, 68)
        Me.leldinternetsoftwareprovider.Name = "leldinternetsoftwareprovider"
        Me.leldinternetsoftwareprovider.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldinternetsoftwareprovider.Properties.NullText = ""
        Me.leldinternetsoftwareprovider.Size = New System.Drawing.Size(279, 20)
        Me.leldinternetsoftwareprovider.StyleController = Me.LayoutControl1
        Me.leldinternetsoftwareprovider.TabIndex = 111111128
        '
        'grConkradirector
        '
        Me.grConkradirector.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConkradirector.Location = New System.Drawing.Point(24, 204)
        Me.grConkradirector.MainView = Me.grvwkradirector
        Me.grConkradirector.Margin = New System.Windows.Forms.Padding(2)
        Me.grConkradirector.Name = "grConkradirector"
        Me.grConkradirector.Size = New System.Drawing.Size(809, 173)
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
        Me.GridColumn253.Caption = "Hold."
        Me.GridColumn253.FieldName = "NHOLDER"
        Me.GridColumn253.Name = "GridColumn253"
        Me.GridColumn253.Visible = True
        Me.GridColumn253.VisibleIndex = 0
        '
        'GridColumn254
        '
        Me.GridColumn254.Caption = "Sr."
        Me.GridColumn254.FieldName = "NTRANSACTION"
        Me.GridColumn254.Name = "GridColumn254"
        Me.GridColumn254.Visible = True
        Me.GridColumn254.VisibleIndex = 1
        '
        'GridColumn256
        '
        Me.GridColumn256.Caption = "Update"
        Me.GridColumn256.FieldName = "CUPDATECODE"
        Me.GridColumn256.Name = "GridColumn256"
        Me.GridColumn256.Visible = True
        Me.GridColumn256.VisibleIndex = 2
        '
        'GridColumn257
        '
        Me.GridColumn257.Caption = "UID/DIN"
        Me.GridColumn257.FieldName = "CDINUID"
        Me.GridColumn257.Name = "GridColumn257"
        Me.GridColumn257.Visible = True
        Me.GridColumn257.VisibleIndex = 3
        '
        'GridColumn405
        '
        Me.GridColumn405.Caption = "EID"
        Me.GridColumn405.FieldName = "CEIDNUMBER"
        Me.GridColumn405.Name = "GridColumn405"
        Me.GridColumn405.Visible = True
        Me.GridColumn405.VisibleIndex = 4
        '
        'GridColumn258
        '
        Me.GridColumn258.Caption = "PAN Number"
        Me.GridColumn258.FieldName = "CADDITIONALPAN"
        Me.GridColumn258.Name = "GridColumn258"
        Me.GridColumn258.Visible = True
        Me.GridColumn258.VisibleIndex = 5
        '
        'GridColumn259
        '
        Me.GridColumn259.Caption = "Name"
        Me.GridColumn259.FieldName = "CADDITIONALNAME"
        Me.GridColumn259.Name = "GridColumn259"
        Me.GridColumn259.Visible = True
        Me.GridColumn259.VisibleIndex = 6
        '
        'GridColumn260
        '
        Me.GridColumn260.Caption = "Relation"
        Me.GridColumn260.FieldName = "CRELATIONSHIPDESC"
        Me.GridColumn260.Name = "GridColumn260"
        Me.GridColumn260.Visible = True
        Me.GridColumn260.VisibleIndex = 7
        '
        'GridColumn261
        '
        Me.GridColumn261.Caption = "Political Status"
        Me.GridColumn261.FieldName = "CPEPSTATUSDESC"
        Me.GridColumn261.Name = "GridColumn261"
        Me.GridColumn261.Visible = True
        Me.GridColumn261.VisibleIndex = 9
        '
        'GridColumn262
        '
        Me.GridColumn262.Caption = "Relation"
        Me.GridColumn262.FieldName = "CRELATIONSHIPCODE"
        Me.GridColumn262.Name = "GridColumn262"
        '
        'GridColumn263
        '
        Me.GridColumn263.Caption = "Political Status"
        Me.GridColumn263.FieldName = "CPEPSTATUSCODE"
        Me.GridColumn263.Name = "GridColumn263"
        '
        'GridColumn264
        '
        Me.GridColumn264.Caption = "ID Proof"
        Me.GridColumn264.FieldName = "CADDRESSPROOFDESC"
        Me.GridColumn264.Name = "GridColumn264"
        Me.GridColumn264.Visible = True
        Me.GridColumn264.VisibleIndex = 10
        '
        'GridColumn265
        '
        Me.GridColumn265.Caption = "Address1"
        Me.GridColumn265.FieldName = "CADDRESS1"
        Me.GridColumn265.Name = "GridColumn265"
        Me.GridColumn265.Visible = True
        Me.GridColumn265.VisibleIndex = 11
        '
        'GridColumn266
        '
        Me.GridColumn266.Caption = "Address2"
        Me.GridColumn266.FieldName = "CADDRESS2"
        Me.GridColumn266.Name = "GridColumn266"
        Me.GridColumn266.Visible = True
        Me.GridColumn266.VisibleIndex = 12
        '
        'GridColumn267
        '
        Me.GridColumn267.Caption = "Address3"
        Me.GridColumn267.FieldName = "CADDRESS3"
        Me.GridColumn267.Name = "GridColumn267"
        Me.GridColumn267.Visible = True
        Me.GridColumn267.VisibleIndex = 13
        '
        'GridColumn268
        '
        Me.GridColumn268.Caption = "City"
        Me.GridColumn268.FieldName = "CCITY"
        Me.GridColumn268.Name = "GridColumn268"
        Me.GridColumn268.Visible = True
        Me.GridColumn268.VisibleIndex = 14
        '
        'GridColumn269
        '
        Me.GridColumn269.Caption = "Pincode"
        Me.GridColumn269.FieldName = "CPIN"
        Me.GridColumn269.Name = "GridColumn269"
        Me.GridColumn269.Visible = True
        Me.GridColumn269.VisibleIndex = 15
        '
        'GridColumn270
        '
        Me.GridColumn270.Caption = "State"
        Me.GridColumn270.FieldName = "CSTATE"
        Me.GridColumn270.Name = "GridColumn270"
        Me.GridColumn270.Visible = True
        Me.GridColumn270.VisibleIndex = 16
        '
        'GridColumn271
        '
        Me.GridColumn271.Caption = "Other State"
        Me.GridColumn271.FieldName = "COTHERSTATE"
        Me.GridColumn271.Name = "GridColumn271"
        Me.GridColumn271.Visible = True
        Me.GridColumn271.VisibleIndex = 17
        '
        'GridColumn272
        '
        Me.GridColumn272.Caption = "Country"
        Me.GridColumn272.FieldName = "CCOUNTRY"
        Me.GridColumn272.Name = "GridColumn272"
        Me.GridColumn272.Visible = True
        Me.GridColumn272.VisibleIndex = 18
        '
        'GridColumn273
        '
        Me.GridColumn273.Caption = "State"
        Me.GridColumn273.FieldName = "CSTATECODE"
        Me.GridColumn273.Name = "GridColumn273"
        '
        'GridColumn358
        '
        Me.GridColumn358.Caption = "Other Relation"
        Me.GridColumn358.FieldName = "COTHERRELATION"
        Me.GridColumn358.Name = "GridColumn358"
        Me.GridColumn358.Visible = True
        Me.GridColumn358.VisibleIndex = 8
        '
        'GridColumn379
        '
        Me.GridColumn379.Caption = "Designation"
        Me.GridColumn379.FieldName = "CDESIGNATION"
        Me.GridColumn379.Name = "GridColumn379"
        Me.GridColumn379.Visible = True
        Me.GridColumn379.VisibleIndex = 19
        '
        'GridColumn380
        '
        Me.GridColumn380.Caption = "Email ID"
        Me.GridColumn380.FieldName = "CEMAILID"
        Me.GridColumn380.Name = "GridColumn380"
        Me.GridColumn380.Visible = True
        Me.GridColumn380.VisibleIndex = 20
        '
        'GridColumn381
        '
        Me.GridColumn381.Caption = "Mobile"
        Me.GridColumn381.FieldName = "CMOBILE"
        Me.GridColumn381.Name = "GridColumn381"
        Me.GridColumn381.Visible = True
        Me.GridColumn381.VisibleIndex = 21
        '
        'GridColumn382
        '
        Me.GridColumn382.Caption = "Gender"
        Me.GridColumn382.FieldName = "CGENDER"
        Me.GridColumn382.Name = "GridColumn382"
        Me.GridColumn382.Visible = True
        Me.GridColumn382.VisibleIndex = 22
        '
        'GridColumn383
        '
        Me.GridColumn383.Caption = "Maritial Status"
        Me.GridColumn383.FieldName = "CMARITIALSTATUS"
        Me.GridColumn383.Name = "GridColumn383"
        Me.GridColumn383.Visible = True
        Me.GridColumn383.VisibleIndex = 23
        '
        'GridColumn384
        '
        Me.GridColumn384.Caption = "Res. Status"
        Me.GridColumn384.FieldName = "CRESIDENTIALSTATUS"
        Me.GridColumn384.Name = "GridColumn384"
        Me.GridColumn384.Visible = True
        Me.GridColumn384.VisibleIndex = 24
        '
        'GridColumn385
        '
        Me.GridColumn385.Caption = "Name As Per PAN"
        Me.GridColumn385.FieldName = "CNAMEASPERPAN"
        Me.GridColumn385.Name = "GridColumn385"
        Me.GridColumn385.Visible = True
        Me.GridColumn385.VisibleIndex = 25
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Rel ID"
        Me.GridColumn1.FieldName = "CRELID"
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
        Me.lelduccclientcategory.Size = New System.Drawing.Size(246, 20)
        Me.lelduccclientcategory.StyleController = Me.LayoutControl1
        Me.lelduccclientcategory.TabIndex = 2
        '
        'ctxtldinternettradingclient
        '
        Me.ctxtldinternettradingclient.Location = New System.Drawing.Point(554, 44)
        Me.ctxtldinternettradingclient.Name = "ctxtldinternettradingclient"
        Me.ctxtldinternettradingclient.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtldinternettradingclient.Properties.MaxLength = 1
        Me.ctxtldinternettradingclient.Size = New System.Drawing.Size(279, 20)
        Me.ctxtldinternettradingclient.StyleController = Me.LayoutControl1
        Me.ctxtldinternettradingclient.TabIndex = 1
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 8.25!)
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.latctrlgrpInternettrading, Me.latctrlgrpclientcategory, Me.layctrlgrpkraadditionaldt, Me.layctrlgrpaadhar, Me.layctrllocationchange})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(857, 401)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'latctrlgrpInternettrading
        '
        Me.latctrlgrpInternettrading.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 8.25!)
        Me.latctrlgrpInternettrading.AppearanceGroup.Options.UseFont = True
        Me.latctrlgrpInternettrading.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.latctrlgrpInternettrading.AppearanceItemCaption.Options.UseFont = True
        Me.latctrlgrpInternettrading.Enabled = False
        Me.latctrlgrpInternettrading.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem7})
        Me.latctrlgrpInternettrading.Location = New System.Drawing.Point(402, 0)
        Me.latctrlgrpInternettrading.Name = "latctrlgrpInternettrading"
        Me.latctrlgrpInternettrading.Size = New System.Drawing.Size(435, 92)
        Me.latctrlgrpInternettrading.Text = " Internet Trading"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtldinternettradingclient
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(411, 24)
        Me.LayoutControlItem2.Text = "Internet Trading Client"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(117, 14)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.leldinternetsoftwareprovider
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(411, 24)
        Me.LayoutControlItem7.Text = "CTCL Software Provider"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(117, 14)
        '
        'latctrlgrpclientcategory
        '
        Me.latctrlgrpclientcategory.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 8.25!)
        Me.latctrlgrpclientcategory.AppearanceGroup.Options.UseFont = True
        Me.latctrlgrpclientcategory.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.latctrlgrpclientcategory.AppearanceItemCaption.Options.UseFont = True
        Me.latctrlgrpclientcategory.Enabled = False
        Me.latctrlgrpclientcategory.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem5})
        Me.latctrlgrpclientcategory.Location = New System.Drawing.Point(0, 0)
        Me.latctrlgrpclientcategory.Name = "latctrlgrpclientcategory"
        Me.latctrlgrpclientcategory.Size = New System.Drawing.Size(402, 92)
        Me.latctrlgrpclientcategory.Text = "  Client Category"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.lelduccclientcategory
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(378, 24)
        Me.LayoutControlItem3.Text = "UCC Client Category"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(117, 14)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.leStockNriCategory
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(378, 24)
        Me.LayoutControlItem5.Text = "NRI Category"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(117, 14)
        '
        'layctrlgrpkraadditionaldt
        '
        Me.layctrlgrpkraadditionaldt.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 8.25!)
        Me.layctrlgrpkraadditionaldt.AppearanceGroup.Options.UseFont = True
        Me.layctrlgrpkraadditionaldt.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.layctrlgrpkraadditionaldt.AppearanceItemCaption.Options.UseFont = True
        Me.layctrlgrpkraadditionaldt.Enabled = False
        Me.layctrlgrpkraadditionaldt.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4})
        Me.layctrlgrpkraadditionaldt.Location = New System.Drawing.Point(0, 160)
        Me.layctrlgrpkraadditionaldt.Name = "layctrlgrpkraadditionaldt"
        Me.layctrlgrpkraadditionaldt.Size = New System.Drawing.Size(837, 221)
        Me.layctrlgrpkraadditionaldt.Text = " KRA Additional Details"
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.grConkradirector
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(813, 177)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'layctrlgrpaadhar
        '
        Me.layctrlgrpaadhar.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 8.25!)
        Me.layctrlgrpaadhar.AppearanceGroup.Options.UseFont = True
        Me.layctrlgrpaadhar.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.layctrlgrpaadhar.AppearanceItemCaption.Options.UseFont = True
        Me.layctrlgrpaadhar.Enabled = False
        Me.layctrlgrpaadhar.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItemaadhar})
        Me.layctrlgrpaadhar.Location = New System.Drawing.Point(0, 92)
        Me.layctrlgrpaadhar.Name = "layctrlgrpaadhar"
        Me.layctrlgrpaadhar.Size = New System.Drawing.Size(402, 68)
        Me.layctrlgrpaadhar.Text = " Aadhar Details"
        '
        'LayoutControlItemaadhar
        '
        Me.LayoutControlItemaadhar.Control = Me.ctxtldadarnumber
        Me.LayoutControlItemaadhar.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItemaadhar.Name = "LayoutControlItemaadhar"
        Me.LayoutControlItemaadhar.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItemaadhar.Size = New System.Drawing.Size(378, 24)
        Me.LayoutControlItemaadhar.Text = "Aadhar ID"
        Me.LayoutControlItemaadhar.TextSize = New System.Drawing.Size(117, 14)
        '
        'layctrllocationchange
        '
        Me.layctrllocationchange.Enabled = False
        Me.layctrllocationchange.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6})
        Me.layctrllocationchange.Location = New System.Drawing.Point(402, 92)
        Me.layctrllocationchange.Name = "layctrllocationchange"
        Me.layctrllocationchange.Size = New System.Drawing.Size(435, 68)
        Me.layctrllocationchange.Text = " Location Change"
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.txtBranchcode
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(411, 24)
        Me.LayoutControlItem6.Text = "Branch Code"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(117, 13)
        '
        'UsrOtherDetails2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "UsrOtherDetails2"
        Me.Size = New System.Drawing.Size(857, 401)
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
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.latctrlgrpInternettrading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.latctrlgrpclientcategory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layctrlgrpkraadditionaldt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layctrlgrpaadhar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItemaadhar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layctrllocationchange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents layctrlgrpaadhar As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItemaadhar As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents latctrlgrpInternettrading As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents latctrlgrpclientcategory As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grConkradirector As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridColumn253 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn254 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn256 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn257 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn405 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn258 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn259 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn260 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn261 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn262 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn263 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn264 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn265 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn266 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn267 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn268 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn269 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn270 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn271 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn272 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn273 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn358 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn379 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn380 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn381 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn382 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn383 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn384 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn385 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents layctrlgrpkraadditionaldt As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layctrllocationchange As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldadarnumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lelduccclientcategory As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leStockNriCategory As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leldinternetsoftwareprovider As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtDealercode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtSubgroup As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtFamilyname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSubgroupname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDealername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtldinternettradingclient As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grvwkradirector As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents txtBranchcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFamilycode As DevExpress.XtraEditors.TextEdit

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class usrOtherDetails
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
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtSchemeCode = New DevExpress.XtraEditors.TextEdit()
        Me.chkMobiletrading = New DevExpress.XtraEditors.CheckEdit()
        Me.chkOdinDiet = New DevExpress.XtraEditors.CheckEdit()
        Me.leldclientpaycategory = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtRemark = New DevExpress.XtraEditors.TextEdit()
        Me.chkSEBI10000retain = New DevExpress.XtraEditors.CheckEdit()
        Me.chkPromotionalsms = New DevExpress.XtraEditors.CheckEdit()
        Me.chkMargintrading = New DevExpress.XtraEditors.CheckEdit()
        Me.leldclientstatus = New DevExpress.XtraEditors.LookUpEdit()
        Me.ddpNetworthDate = New DevExpress.XtraEditors.DateEdit()
        Me.ctxtNetworthAmount = New DevExpress.XtraEditors.TextEdit()
        Me.leAnnuaIncome = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkTablet = New DevExpress.XtraEditors.CheckEdit()
        Me.chkBrowseBased = New DevExpress.XtraEditors.CheckEdit()
        Me.chkMobile = New DevExpress.XtraEditors.CheckEdit()
        Me.chkExeBased = New DevExpress.XtraEditors.CheckEdit()
        Me.ddpAuthoDate = New DevExpress.XtraEditors.DateEdit()
        Me.leldauthotype = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.grprunningauthodetails = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.grpIncomeDetails = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.grpOnlineDiet = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.grpsebiretain = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.grpPromotionSms = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.grpclientstatus = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.grpMarginTrading = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.grpSchemecode = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.grpMobileTrading = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.grpODITDiet = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.ctxtclientstatusremark = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ctxtSchemeCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMobiletrading.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOdinDiet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leldclientpaycategory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSEBI10000retain.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPromotionalsms.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMargintrading.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leldclientstatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpNetworthDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpNetworthDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNetworthAmount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAnnuaIncome.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTablet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkBrowseBased.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkExeBased.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpAuthoDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpAuthoDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leldauthotype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grprunningauthodetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpIncomeDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpOnlineDiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpsebiretain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpPromotionSms, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpclientstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpMarginTrading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpSchemecode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpMobileTrading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpODITDiet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtclientstatusremark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ctxtSchemeCode)
        Me.LayoutControl1.Controls.Add(Me.chkMobiletrading)
        Me.LayoutControl1.Controls.Add(Me.chkOdinDiet)
        Me.LayoutControl1.Controls.Add(Me.leldclientpaycategory)
        Me.LayoutControl1.Controls.Add(Me.ctxtRemark)
        Me.LayoutControl1.Controls.Add(Me.chkSEBI10000retain)
        Me.LayoutControl1.Controls.Add(Me.chkPromotionalsms)
        Me.LayoutControl1.Controls.Add(Me.chkMargintrading)
        Me.LayoutControl1.Controls.Add(Me.leldclientstatus)
        Me.LayoutControl1.Controls.Add(Me.ddpNetworthDate)
        Me.LayoutControl1.Controls.Add(Me.ctxtNetworthAmount)
        Me.LayoutControl1.Controls.Add(Me.leAnnuaIncome)
        Me.LayoutControl1.Controls.Add(Me.chkTablet)
        Me.LayoutControl1.Controls.Add(Me.chkBrowseBased)
        Me.LayoutControl1.Controls.Add(Me.chkMobile)
        Me.LayoutControl1.Controls.Add(Me.chkExeBased)
        Me.LayoutControl1.Controls.Add(Me.ddpAuthoDate)
        Me.LayoutControl1.Controls.Add(Me.leldauthotype)
        Me.LayoutControl1.Controls.Add(Me.ctxtclientstatusremark)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(728, 428)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ctxtSchemeCode
        '
        Me.ctxtSchemeCode.Location = New System.Drawing.Point(572, 252)
        Me.ctxtSchemeCode.Name = "ctxtSchemeCode"
        Me.ctxtSchemeCode.Size = New System.Drawing.Size(115, 20)
        Me.ctxtSchemeCode.StyleController = Me.LayoutControl1
        Me.ctxtSchemeCode.TabIndex = 24
        '
        'chkMobiletrading
        '
        Me.chkMobiletrading.Location = New System.Drawing.Point(246, 252)
        Me.chkMobiletrading.Name = "chkMobiletrading"
        Me.chkMobiletrading.Properties.Caption = "Mobile Trading"
        Me.chkMobiletrading.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkMobiletrading.Size = New System.Drawing.Size(124, 19)
        Me.chkMobiletrading.StyleController = Me.LayoutControl1
        Me.chkMobiletrading.TabIndex = 23
        '
        'chkOdinDiet
        '
        Me.chkOdinDiet.Location = New System.Drawing.Point(464, 320)
        Me.chkOdinDiet.Name = "chkOdinDiet"
        Me.chkOdinDiet.Properties.Caption = "Odin Diet"
        Me.chkOdinDiet.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkOdinDiet.Size = New System.Drawing.Size(128, 19)
        Me.chkOdinDiet.StyleController = Me.LayoutControl1
        Me.chkOdinDiet.TabIndex = 22
        '
        'leldclientpaycategory
        '
        Me.leldclientpaycategory.Location = New System.Drawing.Point(131, 92)
        Me.leldclientpaycategory.Name = "leldclientpaycategory"
        Me.leldclientpaycategory.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldclientpaycategory.Properties.NullText = ""
        Me.leldclientpaycategory.Size = New System.Drawing.Size(205, 20)
        Me.leldclientpaycategory.StyleController = Me.LayoutControl1
        Me.leldclientpaycategory.TabIndex = 21
        '
        'ctxtRemark
        '
        Me.ctxtRemark.Location = New System.Drawing.Point(317, 160)
        Me.ctxtRemark.Name = "ctxtRemark"
        Me.ctxtRemark.Size = New System.Drawing.Size(370, 20)
        Me.ctxtRemark.StyleController = Me.LayoutControl1
        Me.ctxtRemark.TabIndex = 20
        '
        'chkSEBI10000retain
        '
        Me.chkSEBI10000retain.Location = New System.Drawing.Point(32, 320)
        Me.chkSEBI10000retain.Name = "chkSEBI10000retain"
        Me.chkSEBI10000retain.Properties.Caption = "SEBI 10000 retain"
        Me.chkSEBI10000retain.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkSEBI10000retain.Size = New System.Drawing.Size(136, 19)
        Me.chkSEBI10000retain.StyleController = Me.LayoutControl1
        Me.chkSEBI10000retain.TabIndex = 19
        '
        'chkPromotionalsms
        '
        Me.chkPromotionalsms.Location = New System.Drawing.Point(254, 320)
        Me.chkPromotionalsms.Name = "chkPromotionalsms"
        Me.chkPromotionalsms.Properties.Caption = "Promotional sms"
        Me.chkPromotionalsms.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkPromotionalsms.Size = New System.Drawing.Size(116, 19)
        Me.chkPromotionalsms.StyleController = Me.LayoutControl1
        Me.chkPromotionalsms.TabIndex = 15
        '
        'chkMargintrading
        '
        Me.chkMargintrading.Location = New System.Drawing.Point(32, 252)
        Me.chkMargintrading.Name = "chkMargintrading"
        Me.chkMargintrading.Properties.Caption = "Margin trading REGN"
        Me.chkMargintrading.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkMargintrading.Size = New System.Drawing.Size(135, 19)
        Me.chkMargintrading.StyleController = Me.LayoutControl1
        Me.chkMargintrading.TabIndex = 14
        '
        'leldclientstatus
        '
        Me.leldclientstatus.Location = New System.Drawing.Point(131, 160)
        Me.leldclientstatus.Name = "leldclientstatus"
        Me.leldclientstatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldclientstatus.Properties.NullText = ""
        Me.leldclientstatus.Size = New System.Drawing.Size(119, 20)
        Me.leldclientstatus.StyleController = Me.LayoutControl1
        Me.leldclientstatus.TabIndex = 13
        '
        'ddpNetworthDate
        '
        Me.ddpNetworthDate.EditValue = Nothing
        Me.ddpNetworthDate.Location = New System.Drawing.Point(463, 92)
        Me.ddpNetworthDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpNetworthDate.Name = "ddpNetworthDate"
        Me.ddpNetworthDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpNetworthDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpNetworthDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpNetworthDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpNetworthDate.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ddpNetworthDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpNetworthDate.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddpNetworthDate.Size = New System.Drawing.Size(224, 20)
        Me.ddpNetworthDate.StyleController = Me.LayoutControl1
        Me.ddpNetworthDate.TabIndex = 12
        '
        'ctxtNetworthAmount
        '
        Me.ctxtNetworthAmount.Location = New System.Drawing.Point(463, 68)
        Me.ctxtNetworthAmount.Name = "ctxtNetworthAmount"
        Me.ctxtNetworthAmount.Size = New System.Drawing.Size(224, 20)
        Me.ctxtNetworthAmount.StyleController = Me.LayoutControl1
        Me.ctxtNetworthAmount.TabIndex = 11
        '
        'leAnnuaIncome
        '
        Me.leAnnuaIncome.Location = New System.Drawing.Point(463, 44)
        Me.leAnnuaIncome.Name = "leAnnuaIncome"
        Me.leAnnuaIncome.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAnnuaIncome.Properties.NullText = ""
        Me.leAnnuaIncome.Size = New System.Drawing.Size(224, 20)
        Me.leAnnuaIncome.StyleController = Me.LayoutControl1
        Me.leAnnuaIncome.TabIndex = 10
        '
        'chkTablet
        '
        Me.chkTablet.Location = New System.Drawing.Point(345, 410)
        Me.chkTablet.Name = "chkTablet"
        Me.chkTablet.Properties.Caption = "Tablet"
        Me.chkTablet.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkTablet.Size = New System.Drawing.Size(131, 19)
        Me.chkTablet.StyleController = Me.LayoutControl1
        Me.chkTablet.TabIndex = 9
        '
        'chkBrowseBased
        '
        Me.chkBrowseBased.Location = New System.Drawing.Point(24, 410)
        Me.chkBrowseBased.Name = "chkBrowseBased"
        Me.chkBrowseBased.Properties.Caption = "Browse Based"
        Me.chkBrowseBased.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkBrowseBased.Size = New System.Drawing.Size(145, 19)
        Me.chkBrowseBased.StyleController = Me.LayoutControl1
        Me.chkBrowseBased.TabIndex = 8
        '
        'chkMobile
        '
        Me.chkMobile.Location = New System.Drawing.Point(345, 387)
        Me.chkMobile.Name = "chkMobile"
        Me.chkMobile.Properties.Caption = "Mobile"
        Me.chkMobile.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkMobile.Size = New System.Drawing.Size(131, 19)
        Me.chkMobile.StyleController = Me.LayoutControl1
        Me.chkMobile.TabIndex = 7
        '
        'chkExeBased
        '
        Me.chkExeBased.Location = New System.Drawing.Point(24, 387)
        Me.chkExeBased.Name = "chkExeBased"
        Me.chkExeBased.Properties.Caption = "Exe Based"
        Me.chkExeBased.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkExeBased.Size = New System.Drawing.Size(145, 19)
        Me.chkExeBased.StyleController = Me.LayoutControl1
        Me.chkExeBased.TabIndex = 6
        '
        'ddpAuthoDate
        '
        Me.ddpAuthoDate.EditValue = Nothing
        Me.ddpAuthoDate.Location = New System.Drawing.Point(131, 68)
        Me.ddpAuthoDate.Name = "ddpAuthoDate"
        Me.ddpAuthoDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpAuthoDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpAuthoDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpAuthoDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpAuthoDate.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ddpAuthoDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpAuthoDate.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddpAuthoDate.Size = New System.Drawing.Size(205, 20)
        Me.ddpAuthoDate.StyleController = Me.LayoutControl1
        Me.ddpAuthoDate.TabIndex = 5
        '
        'leldauthotype
        '
        Me.leldauthotype.Location = New System.Drawing.Point(131, 44)
        Me.leldauthotype.Name = "leldauthotype"
        Me.leldauthotype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldauthotype.Properties.NullText = ""
        Me.leldauthotype.Size = New System.Drawing.Size(205, 20)
        Me.leldauthotype.StyleController = Me.LayoutControl1
        Me.leldauthotype.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.grprunningauthodetails, Me.grpIncomeDetails, Me.grpOnlineDiet, Me.grpsebiretain, Me.grpPromotionSms, Me.grpclientstatus, Me.grpMarginTrading, Me.grpSchemecode, Me.grpMobileTrading, Me.grpODITDiet})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(711, 463)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'grprunningauthodetails
        '
        Me.grprunningauthodetails.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grprunningauthodetails.AppearanceGroup.Options.UseFont = True
        Me.grprunningauthodetails.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grprunningauthodetails.AppearanceItemCaption.Options.UseFont = True
        Me.grprunningauthodetails.CustomizationFormText = "Client Details"
        Me.grprunningauthodetails.Enabled = False
        Me.grprunningauthodetails.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem14})
        Me.grprunningauthodetails.Location = New System.Drawing.Point(0, 0)
        Me.grprunningauthodetails.Name = "grprunningauthodetails"
        Me.grprunningauthodetails.Size = New System.Drawing.Size(340, 116)
        Me.grprunningauthodetails.Text = "Client Details"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.leldauthotype
        Me.LayoutControlItem1.CustomizationFormText = "Clt Status"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(316, 24)
        Me.LayoutControlItem1.Text = "Branch Status"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(96, 14)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ddpAuthoDate
        Me.LayoutControlItem2.CustomizationFormText = "DOB"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(316, 24)
        Me.LayoutControlItem2.Text = "Branch-Open Date"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(96, 14)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.leldclientpaycategory
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(316, 24)
        Me.LayoutControlItem14.Text = "Branch Category"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(96, 14)
        '
        'grpIncomeDetails
        '
        Me.grpIncomeDetails.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grpIncomeDetails.AppearanceGroup.Options.UseFont = True
        Me.grpIncomeDetails.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grpIncomeDetails.AppearanceItemCaption.Options.UseFont = True
        Me.grpIncomeDetails.CustomizationFormText = "Income Details"
        Me.grpIncomeDetails.Enabled = False
        Me.grpIncomeDetails.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9, Me.LayoutControlItem8, Me.LayoutControlItem7})
        Me.grpIncomeDetails.Location = New System.Drawing.Point(340, 0)
        Me.grpIncomeDetails.Name = "grpIncomeDetails"
        Me.grpIncomeDetails.Size = New System.Drawing.Size(351, 116)
        Me.grpIncomeDetails.Text = "Income Details"
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ddpNetworthDate
        Me.LayoutControlItem9.CustomizationFormText = "Networth Date"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(327, 24)
        Me.LayoutControlItem9.Text = "Networth Date"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(96, 14)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtNetworthAmount
        Me.LayoutControlItem8.CustomizationFormText = "Networth Amount"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(327, 24)
        Me.LayoutControlItem8.Text = "Networth Amount"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(96, 14)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.leAnnuaIncome
        Me.LayoutControlItem7.CustomizationFormText = "Annual Income"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(327, 24)
        Me.LayoutControlItem7.Text = "Annual Income"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(96, 14)
        '
        'grpOnlineDiet
        '
        Me.grpOnlineDiet.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grpOnlineDiet.AppearanceGroup.Options.UseFont = True
        Me.grpOnlineDiet.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grpOnlineDiet.AppearanceItemCaption.Options.UseFont = True
        Me.grpOnlineDiet.CustomizationFormText = "GCC Online & Diet"
        Me.grpOnlineDiet.Enabled = False
        Me.grpOnlineDiet.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem3, Me.LayoutControlItem6, Me.LayoutControlItem4, Me.EmptySpaceItem1, Me.EmptySpaceItem2, Me.EmptySpaceItem3, Me.EmptySpaceItem4, Me.EmptySpaceItem5})
        Me.grpOnlineDiet.Location = New System.Drawing.Point(0, 343)
        Me.grpOnlineDiet.Name = "grpOnlineDiet"
        Me.grpOnlineDiet.Size = New System.Drawing.Size(691, 100)
        Me.grpOnlineDiet.Text = "GCC Online & Diet"
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.chkBrowseBased
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 23)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(149, 23)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        Me.LayoutControlItem5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.chkExeBased
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(149, 23)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.chkTablet
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(321, 23)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(135, 23)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        Me.LayoutControlItem6.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.chkMobile
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(321, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(135, 23)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(149, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(172, 23)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(456, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(211, 23)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(149, 23)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(172, 23)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.EmptySpaceItem3.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(456, 23)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(211, 23)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.EmptySpaceItem4.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 46)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(667, 10)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'grpsebiretain
        '
        Me.grpsebiretain.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grpsebiretain.AppearanceGroup.Options.UseFont = True
        Me.grpsebiretain.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grpsebiretain.AppearanceItemCaption.Options.UseFont = True
        Me.grpsebiretain.Enabled = False
        Me.grpsebiretain.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem16, Me.EmptySpaceItem7})
        Me.grpsebiretain.Location = New System.Drawing.Point(0, 276)
        Me.grpsebiretain.Name = "grpsebiretain"
        Me.grpsebiretain.Size = New System.Drawing.Size(222, 67)
        Me.grpsebiretain.Text = "SEBI 10000 retain"
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.chkSEBI10000retain
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(148, 23)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextVisible = False
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(148, 0)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(50, 23)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'grpPromotionSms
        '
        Me.grpPromotionSms.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grpPromotionSms.AppearanceGroup.Options.UseFont = True
        Me.grpPromotionSms.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grpPromotionSms.AppearanceItemCaption.Options.UseFont = True
        Me.grpPromotionSms.Enabled = False
        Me.grpPromotionSms.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem12, Me.EmptySpaceItem9})
        Me.grpPromotionSms.Location = New System.Drawing.Point(222, 276)
        Me.grpPromotionSms.Name = "grpPromotionSms"
        Me.grpPromotionSms.Size = New System.Drawing.Size(218, 67)
        Me.grpPromotionSms.Text = "Promotion sms"
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.chkPromotionalsms
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(128, 23)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'EmptySpaceItem9
        '
        Me.EmptySpaceItem9.AllowHotTrack = False
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(128, 0)
        Me.EmptySpaceItem9.Name = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(66, 23)
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        '
        'grpclientstatus
        '
        Me.grpclientstatus.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grpclientstatus.AppearanceGroup.Options.UseFont = True
        Me.grpclientstatus.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grpclientstatus.AppearanceItemCaption.Options.UseFont = True
        Me.grpclientstatus.CustomizationFormText = "Client Status Details"
        Me.grpclientstatus.Enabled = False
        Me.grpclientstatus.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem10, Me.LayoutControlItem13, Me.LayoutControlItem19})
        Me.grpclientstatus.Location = New System.Drawing.Point(0, 116)
        Me.grpclientstatus.Name = "grpclientstatus"
        Me.grpclientstatus.Size = New System.Drawing.Size(691, 92)
        Me.grpclientstatus.Text = "Client Status Details"
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.leldclientstatus
        Me.LayoutControlItem10.CustomizationFormText = "Clt Status"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(230, 24)
        Me.LayoutControlItem10.Text = "Clt Status"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(96, 14)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.ctxtRemark
        Me.LayoutControlItem13.Location = New System.Drawing.Point(230, 0)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(437, 24)
        Me.LayoutControlItem13.Text = "Remark"
        Me.LayoutControlItem13.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(50, 14)
        Me.LayoutControlItem13.TextToControlDistance = 5
        '
        'grpMarginTrading
        '
        Me.grpMarginTrading.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grpMarginTrading.AppearanceGroup.Options.UseFont = True
        Me.grpMarginTrading.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grpMarginTrading.AppearanceItemCaption.Options.UseFont = True
        Me.grpMarginTrading.Enabled = False
        Me.grpMarginTrading.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11, Me.EmptySpaceItem6})
        Me.grpMarginTrading.Location = New System.Drawing.Point(0, 208)
        Me.grpMarginTrading.Name = "grpMarginTrading"
        Me.grpMarginTrading.Size = New System.Drawing.Size(222, 68)
        Me.grpMarginTrading.Text = "Margin trading REGN"
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.chkMargintrading
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(147, 24)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(147, 0)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(51, 24)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'grpSchemecode
        '
        Me.grpSchemecode.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grpSchemecode.AppearanceGroup.Options.UseFont = True
        Me.grpSchemecode.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grpSchemecode.AppearanceItemCaption.Options.UseFont = True
        Me.grpSchemecode.Enabled = False
        Me.grpSchemecode.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem18})
        Me.grpSchemecode.Location = New System.Drawing.Point(440, 208)
        Me.grpSchemecode.Name = "grpSchemecode"
        Me.grpSchemecode.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 9, 9, 9)
        Me.grpSchemecode.Size = New System.Drawing.Size(251, 68)
        Me.grpSchemecode.Text = "Zen Code"
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.ctxtSchemeCode
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(226, 24)
        Me.LayoutControlItem18.Text = "Zen Code"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(96, 14)
        '
        'grpMobileTrading
        '
        Me.grpMobileTrading.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grpMobileTrading.AppearanceGroup.Options.UseFont = True
        Me.grpMobileTrading.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grpMobileTrading.AppearanceItemCaption.Options.UseFont = True
        Me.grpMobileTrading.Enabled = False
        Me.grpMobileTrading.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem17, Me.EmptySpaceItem8})
        Me.grpMobileTrading.Location = New System.Drawing.Point(222, 208)
        Me.grpMobileTrading.Name = "grpMobileTrading"
        Me.grpMobileTrading.Size = New System.Drawing.Size(218, 68)
        Me.grpMobileTrading.Text = "Mobile Trading"
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.chkMobiletrading
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(128, 24)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        '
        'EmptySpaceItem8
        '
        Me.EmptySpaceItem8.AllowHotTrack = False
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(128, 0)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(66, 24)
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'grpODITDiet
        '
        Me.grpODITDiet.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grpODITDiet.AppearanceGroup.Options.UseFont = True
        Me.grpODITDiet.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grpODITDiet.AppearanceItemCaption.Options.UseFont = True
        Me.grpODITDiet.Enabled = False
        Me.grpODITDiet.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem15, Me.EmptySpaceItem10})
        Me.grpODITDiet.Location = New System.Drawing.Point(440, 276)
        Me.grpODITDiet.Name = "grpODITDiet"
        Me.grpODITDiet.Size = New System.Drawing.Size(251, 67)
        Me.grpODITDiet.Text = "ODIT Diet"
        Me.grpODITDiet.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.chkOdinDiet
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(132, 23)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = False
        '
        'EmptySpaceItem10
        '
        Me.EmptySpaceItem10.AllowHotTrack = False
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(132, 0)
        Me.EmptySpaceItem10.Name = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(95, 23)
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(0, 0)
        '
        'ctxtclientstatusremark
        '
        Me.ctxtclientstatusremark.Location = New System.Drawing.Point(131, 184)
        Me.ctxtclientstatusremark.Name = "ctxtclientstatusremark"
        Me.ctxtclientstatusremark.Size = New System.Drawing.Size(556, 20)
        Me.ctxtclientstatusremark.StyleController = Me.LayoutControl1
        Me.ctxtclientstatusremark.TabIndex = 25
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.ctxtclientstatusremark
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(667, 24)
        Me.LayoutControlItem19.Spacing = New DevExpress.XtraLayout.Utils.Padding(10, 0, 0, 0)
        Me.LayoutControlItem19.Text = "Remark"
        Me.LayoutControlItem19.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(50, 20)
        Me.LayoutControlItem19.TextToControlDistance = 47
        '
        'usrOtherDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "usrOtherDetails"
        Me.Size = New System.Drawing.Size(728, 428)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ctxtSchemeCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMobiletrading.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOdinDiet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leldclientpaycategory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSEBI10000retain.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPromotionalsms.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMargintrading.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leldclientstatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpNetworthDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpNetworthDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNetworthAmount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAnnuaIncome.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTablet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBrowseBased.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkExeBased.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpAuthoDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpAuthoDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leldauthotype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grprunningauthodetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpIncomeDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpOnlineDiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpsebiretain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpPromotionSms, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpclientstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpMarginTrading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpSchemecode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpMobileTrading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpODITDiet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtclientstatusremark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ddpAuthoDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents leldauthotype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents grprunningauthodetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkTablet As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkBrowseBased As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkMobile As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkExeBased As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpOnlineDiet As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ddpNetworthDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtNetworthAmount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leAnnuaIncome As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpIncomeDetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents leldclientstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents grpclientstatus As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkPromotionalsms As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkMargintrading As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkSEBI10000retain As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtRemark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpMarginTrading As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpsebiretain As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpPromotionSms As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents leldclientpaycategory As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkMobiletrading As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkOdinDiet As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grpODITDiet As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpMobileTrading As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtSchemeCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpSchemecode As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem9 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem10 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtclientstatusremark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem

End Class

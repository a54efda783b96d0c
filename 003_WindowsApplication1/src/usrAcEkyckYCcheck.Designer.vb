<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrAcEkyckYCcheck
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
        Me.components = New System.ComponentModel.Container()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControlkyccheck = New DevExpress.XtraLayout.LayoutControl()
        Me.chkdigilockerverified = New DevExpress.XtraEditors.CheckEdit()
        Me.leEmailRelation = New DevExpress.XtraEditors.LookUpEdit()
        Me.leMobilerelation = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtEmailId = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtMobieNumber = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPanNumber = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtdateofbirth = New DevExpress.XtraEditors.DateEdit()
        Me.chkKraVerified = New DevExpress.XtraEditors.CheckEdit()
        Me.chkUsCitizen = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtCityOfBirth = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtmobilefamilyperson = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtemailfamilyperson = New DevExpress.XtraEditors.TextEdit()
        Me.chkAuthforinterexchange = New DevExpress.XtraEditors.CheckEdit()
        Me.chkConfirmation = New DevExpress.XtraEditors.CheckEdit()
        Me.chkauthforfundsecuritirs = New DevExpress.XtraEditors.CheckEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlkycremark = New DevExpress.XtraLayout.LayoutControl()
        Me.LayCtrlKycreject = New DevExpress.XtraLayout.LayoutControl()
        Me.chkRejectKyc = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtRejectKycRemark = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.layctrlitemrejectremark = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layctrkgrpkyc = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.layoutcontrolgroupkyc = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lenomauthmode = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LookUpEdit2 = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.LayoutControlkyccheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControlkyccheck.SuspendLayout()
        CType(Me.chkdigilockerverified.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leEmailRelation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leMobilerelation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmailId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMobieNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPanNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtdateofbirth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtdateofbirth.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkKraVerified.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkUsCitizen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCityOfBirth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtmobilefamilyperson.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtemailfamilyperson.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAuthforinterexchange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkConfirmation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkauthforfundsecuritirs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlkycremark, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControlkycremark.SuspendLayout()
        CType(Me.LayCtrlKycreject, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlKycreject.SuspendLayout()
        CType(Me.chkRejectKyc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRejectKycRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layctrlitemrejectremark, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layctrkgrpkyc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutcontrolgroupkyc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lenomauthmode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookUpEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.LayoutControlkyccheck)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 12)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(549, 427)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "E-KYC Verification Check"
        '
        'LayoutControlkyccheck
        '
        Me.LayoutControlkyccheck.Controls.Add(Me.LookUpEdit2)
        Me.LayoutControlkyccheck.Controls.Add(Me.lenomauthmode)
        Me.LayoutControlkyccheck.Controls.Add(Me.chkdigilockerverified)
        Me.LayoutControlkyccheck.Controls.Add(Me.leEmailRelation)
        Me.LayoutControlkyccheck.Controls.Add(Me.leMobilerelation)
        Me.LayoutControlkyccheck.Controls.Add(Me.ctxtEmailId)
        Me.LayoutControlkyccheck.Controls.Add(Me.ctxtMobieNumber)
        Me.LayoutControlkyccheck.Controls.Add(Me.ctxtPanNumber)
        Me.LayoutControlkyccheck.Controls.Add(Me.ctxtdateofbirth)
        Me.LayoutControlkyccheck.Controls.Add(Me.chkKraVerified)
        Me.LayoutControlkyccheck.Controls.Add(Me.chkUsCitizen)
        Me.LayoutControlkyccheck.Controls.Add(Me.ctxtCityOfBirth)
        Me.LayoutControlkyccheck.Controls.Add(Me.ctxtmobilefamilyperson)
        Me.LayoutControlkyccheck.Controls.Add(Me.ctxtemailfamilyperson)
        Me.LayoutControlkyccheck.Controls.Add(Me.chkAuthforinterexchange)
        Me.LayoutControlkyccheck.Controls.Add(Me.chkConfirmation)
        Me.LayoutControlkyccheck.Controls.Add(Me.chkauthforfundsecuritirs)
        Me.LayoutControlkyccheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControlkyccheck.Location = New System.Drawing.Point(2, 23)
        Me.LayoutControlkyccheck.Name = "LayoutControlkyccheck"
        Me.LayoutControlkyccheck.Root = Me.Root
        Me.LayoutControlkyccheck.Size = New System.Drawing.Size(545, 402)
        Me.LayoutControlkyccheck.StyleController = Me.StyleController1
        Me.LayoutControlkyccheck.TabIndex = 0
        Me.LayoutControlkyccheck.Text = "LayoutControl1"
        '
        'chkdigilockerverified
        '
        Me.chkdigilockerverified.Location = New System.Drawing.Point(258, 290)
        Me.chkdigilockerverified.Name = "chkdigilockerverified"
        Me.chkdigilockerverified.Properties.Caption = "Digilocker Verified"
        Me.chkdigilockerverified.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkdigilockerverified.Size = New System.Drawing.Size(235, 20)
        Me.chkdigilockerverified.StyleController = Me.LayoutControlkyccheck
        Me.chkdigilockerverified.TabIndex = 15
        '
        'leEmailRelation
        '
        Me.leEmailRelation.Location = New System.Drawing.Point(195, 208)
        Me.leEmailRelation.Name = "leEmailRelation"
        Me.leEmailRelation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leEmailRelation.Properties.NullText = ""
        Me.leEmailRelation.Size = New System.Drawing.Size(338, 22)
        Me.leEmailRelation.StyleController = Me.LayoutControlkyccheck
        Me.leEmailRelation.TabIndex = 14
        '
        'leMobilerelation
        '
        Me.leMobilerelation.Location = New System.Drawing.Point(195, 124)
        Me.leMobilerelation.Name = "leMobilerelation"
        Me.leMobilerelation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leMobilerelation.Properties.NullText = ""
        Me.leMobilerelation.Size = New System.Drawing.Size(338, 22)
        Me.leMobilerelation.StyleController = Me.LayoutControlkyccheck
        Me.leMobilerelation.TabIndex = 13
        '
        'ctxtEmailId
        '
        Me.ctxtEmailId.Location = New System.Drawing.Point(195, 180)
        Me.ctxtEmailId.Name = "ctxtEmailId"
        Me.ctxtEmailId.Size = New System.Drawing.Size(338, 22)
        Me.ctxtEmailId.StyleController = Me.LayoutControlkyccheck
        Me.ctxtEmailId.TabIndex = 9
        '
        'ctxtMobieNumber
        '
        Me.ctxtMobieNumber.Location = New System.Drawing.Point(195, 96)
        Me.ctxtMobieNumber.Name = "ctxtMobieNumber"
        Me.ctxtMobieNumber.Size = New System.Drawing.Size(338, 22)
        Me.ctxtMobieNumber.StyleController = Me.LayoutControlkyccheck
        Me.ctxtMobieNumber.TabIndex = 8
        '
        'ctxtPanNumber
        '
        Me.ctxtPanNumber.Location = New System.Drawing.Point(195, 40)
        Me.ctxtPanNumber.Name = "ctxtPanNumber"
        Me.ctxtPanNumber.Size = New System.Drawing.Size(338, 22)
        Me.ctxtPanNumber.StyleController = Me.LayoutControlkyccheck
        Me.ctxtPanNumber.TabIndex = 7
        '
        'ctxtdateofbirth
        '
        Me.ctxtdateofbirth.EditValue = Nothing
        Me.ctxtdateofbirth.Location = New System.Drawing.Point(195, 12)
        Me.ctxtdateofbirth.Name = "ctxtdateofbirth"
        Me.ctxtdateofbirth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ctxtdateofbirth.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ctxtdateofbirth.Size = New System.Drawing.Size(338, 22)
        Me.ctxtdateofbirth.StyleController = Me.LayoutControlkyccheck
        Me.ctxtdateofbirth.TabIndex = 6
        '
        'chkKraVerified
        '
        Me.chkKraVerified.Location = New System.Drawing.Point(20, 316)
        Me.chkKraVerified.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.chkKraVerified.Name = "chkKraVerified"
        Me.chkKraVerified.Properties.Caption = "Kra Verified"
        Me.chkKraVerified.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkKraVerified.Size = New System.Drawing.Size(226, 20)
        Me.chkKraVerified.StyleController = Me.LayoutControlkyccheck
        Me.chkKraVerified.TabIndex = 5
        '
        'chkUsCitizen
        '
        Me.chkUsCitizen.Location = New System.Drawing.Point(20, 290)
        Me.chkUsCitizen.Name = "chkUsCitizen"
        Me.chkUsCitizen.Properties.Caption = "US Citizen"
        Me.chkUsCitizen.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkUsCitizen.Size = New System.Drawing.Size(226, 20)
        Me.chkUsCitizen.StyleController = Me.LayoutControlkyccheck
        Me.chkUsCitizen.TabIndex = 4
        '
        'ctxtCityOfBirth
        '
        Me.ctxtCityOfBirth.Location = New System.Drawing.Point(195, 68)
        Me.ctxtCityOfBirth.Name = "ctxtCityOfBirth"
        Me.ctxtCityOfBirth.Size = New System.Drawing.Size(338, 22)
        Me.ctxtCityOfBirth.StyleController = Me.LayoutControlkyccheck
        Me.ctxtCityOfBirth.TabIndex = 7
        '
        'ctxtmobilefamilyperson
        '
        Me.ctxtmobilefamilyperson.Location = New System.Drawing.Point(197, 152)
        Me.ctxtmobilefamilyperson.Name = "ctxtmobilefamilyperson"
        Me.ctxtmobilefamilyperson.Size = New System.Drawing.Size(336, 22)
        Me.ctxtmobilefamilyperson.StyleController = Me.LayoutControlkyccheck
        Me.ctxtmobilefamilyperson.TabIndex = 7
        '
        'ctxtemailfamilyperson
        '
        Me.ctxtemailfamilyperson.Location = New System.Drawing.Point(196, 236)
        Me.ctxtemailfamilyperson.Name = "ctxtemailfamilyperson"
        Me.ctxtemailfamilyperson.Size = New System.Drawing.Size(337, 22)
        Me.ctxtemailfamilyperson.StyleController = Me.LayoutControlkyccheck
        Me.ctxtemailfamilyperson.TabIndex = 7
        '
        'chkAuthforinterexchange
        '
        Me.chkAuthforinterexchange.Location = New System.Drawing.Point(20, 342)
        Me.chkAuthforinterexchange.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.chkAuthforinterexchange.Name = "chkAuthforinterexchange"
        Me.chkAuthforinterexchange.Properties.Caption = "Authorized for Inter Exchange ?"
        Me.chkAuthforinterexchange.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkAuthforinterexchange.Size = New System.Drawing.Size(226, 20)
        Me.chkAuthforinterexchange.StyleController = Me.LayoutControlkyccheck
        Me.chkAuthforinterexchange.TabIndex = 5
        '
        'chkConfirmation
        '
        Me.chkConfirmation.Location = New System.Drawing.Point(258, 316)
        Me.chkConfirmation.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.chkConfirmation.Name = "chkConfirmation"
        Me.chkConfirmation.Properties.Caption = "Confirmation"
        Me.chkConfirmation.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkConfirmation.Size = New System.Drawing.Size(235, 20)
        Me.chkConfirmation.StyleController = Me.LayoutControlkyccheck
        Me.chkConfirmation.TabIndex = 5
        '
        'chkauthforfundsecuritirs
        '
        Me.chkauthforfundsecuritirs.Location = New System.Drawing.Point(258, 342)
        Me.chkauthforfundsecuritirs.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.chkauthforfundsecuritirs.Name = "chkauthforfundsecuritirs"
        Me.chkauthforfundsecuritirs.Properties.Caption = "Auth for Fund/Securitys"
        Me.chkauthforfundsecuritirs.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkauthforfundsecuritirs.Size = New System.Drawing.Size(235, 20)
        Me.chkauthforfundsecuritirs.StyleController = Me.LayoutControlkyccheck
        Me.chkauthforfundsecuritirs.TabIndex = 5
        '
        'Root
        '
        Me.Root.AppearanceItemCaption.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.Root.AppearanceItemCaption.Options.UseFont = True
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem6, Me.LayoutControlItem8, Me.LayoutControlItem10, Me.LayoutControlItem5, Me.LayoutControlItem1, Me.EmptySpaceItem3, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem17, Me.EmptySpaceItem2, Me.LayoutControlItem2, Me.LayoutControlItem16, Me.EmptySpaceItem4, Me.LayoutControlItem18, Me.LayoutControlItem19, Me.LayoutControlItem20})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(545, 402)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtdateofbirth
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 4)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(525, 28)
        Me.LayoutControlItem3.Text = "Date of Birth"
        Me.LayoutControlItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(165, 15)
        Me.LayoutControlItem3.TextToControlDistance = 10
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtPanNumber
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 28)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 4)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(525, 28)
        Me.LayoutControlItem4.Text = "PAN Number"
        Me.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(165, 15)
        Me.LayoutControlItem4.TextToControlDistance = 10
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtEmailId
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 4)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(525, 28)
        Me.LayoutControlItem6.Text = "Email Id"
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(165, 15)
        Me.LayoutControlItem6.TextToControlDistance = 10
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.leMobilerelation
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 112)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 4)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(525, 28)
        Me.LayoutControlItem8.Text = "Mobile Relation"
        Me.LayoutControlItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(165, 15)
        Me.LayoutControlItem8.TextToControlDistance = 10
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.leEmailRelation
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 196)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 4)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(525, 28)
        Me.LayoutControlItem10.Text = "Email Relation"
        Me.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(165, 15)
        Me.LayoutControlItem10.TextToControlDistance = 10
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtMobieNumber
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 84)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 4)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(525, 28)
        Me.LayoutControlItem5.Text = "Mobile Number"
        Me.LayoutControlItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(165, 15)
        Me.LayoutControlItem5.TextToControlDistance = 10
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkUsCitizen
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 278)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 4)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(238, 26)
        Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(485, 278)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(40, 26)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.ctxtCityOfBirth
        Me.LayoutControlItem12.CustomizationFormText = "PAN Number"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 56)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 4)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(525, 28)
        Me.LayoutControlItem12.Text = "City Of Birth"
        Me.LayoutControlItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(165, 15)
        Me.LayoutControlItem12.TextToControlDistance = 10
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.ctxtmobilefamilyperson
        Me.LayoutControlItem13.CustomizationFormText = "PAN Number"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 140)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 4)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(525, 28)
        Me.LayoutControlItem13.Text = "Mobile of Family Person"
        Me.LayoutControlItem13.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(167, 15)
        Me.LayoutControlItem13.TextToControlDistance = 10
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.ctxtemailfamilyperson
        Me.LayoutControlItem14.CustomizationFormText = "PAN Number"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 224)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 4)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(525, 28)
        Me.LayoutControlItem14.Text = "Email Of Family Person"
        Me.LayoutControlItem14.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(166, 15)
        Me.LayoutControlItem14.TextToControlDistance = 10
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.chkAuthforinterexchange
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 330)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 4)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(238, 26)
        Me.LayoutControlItem15.Text = "Authorized for Inter Exchange ?"
        Me.LayoutControlItem15.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.chkauthforfundsecuritirs
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(238, 330)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 4)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(247, 26)
        Me.LayoutControlItem17.Text = "LayoutControlItem2"
        Me.LayoutControlItem17.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextToControlDistance = 0
        Me.LayoutControlItem17.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(485, 304)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(40, 26)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chkKraVerified
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 304)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 4)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(238, 26)
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.chkConfirmation
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(238, 304)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 4)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(247, 26)
        Me.LayoutControlItem16.Text = "LayoutControlItem2"
        Me.LayoutControlItem16.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(485, 330)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(40, 26)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.chkdigilockerverified
        Me.LayoutControlItem18.Location = New System.Drawing.Point(238, 278)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(247, 26)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextVisible = False
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.Appearance.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.StyleController1.AppearanceDisabled.Options.UseFont = True
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.StyleController1.AppearanceDropDown.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.StyleController1.AppearanceFocused.Options.UseFont = True
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.GroupControl1)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(590, 406)
        Me.LayoutControl1.TabIndex = 3
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(573, 451)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.GroupControl1
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(553, 431)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlkycremark
        '
        Me.LayoutControlkycremark.Controls.Add(Me.LayCtrlKycreject)
        Me.LayoutControlkycremark.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControlkycremark.Location = New System.Drawing.Point(0, 406)
        Me.LayoutControlkycremark.Name = "LayoutControlkycremark"
        Me.LayoutControlkycremark.Root = Me.layctrkgrpkyc
        Me.LayoutControlkycremark.Size = New System.Drawing.Size(590, 125)
        Me.LayoutControlkycremark.TabIndex = 4
        Me.LayoutControlkycremark.Text = "Reverse Aadhaar Reject Reason"
        '
        'LayCtrlKycreject
        '
        Me.LayCtrlKycreject.Controls.Add(Me.chkRejectKyc)
        Me.LayCtrlKycreject.Controls.Add(Me.ctxtRejectKycRemark)
        Me.LayCtrlKycreject.Location = New System.Drawing.Point(24, 45)
        Me.LayCtrlKycreject.Name = "LayCtrlKycreject"
        Me.LayCtrlKycreject.Root = Me.LayoutControlGroup3
        Me.LayCtrlKycreject.Size = New System.Drawing.Size(542, 56)
        Me.LayCtrlKycreject.TabIndex = 6
        Me.LayCtrlKycreject.Text = "Reverse Aadhaar Reject Reason"
        '
        'chkRejectKyc
        '
        Me.chkRejectKyc.Location = New System.Drawing.Point(20, 12)
        Me.chkRejectKyc.Name = "chkRejectKyc"
        Me.chkRejectKyc.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.chkRejectKyc.Properties.Appearance.Options.UseFont = True
        Me.chkRejectKyc.Properties.Caption = "Kyc Reject ?"
        Me.chkRejectKyc.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkRejectKyc.Size = New System.Drawing.Size(64, 22)
        Me.chkRejectKyc.StyleController = Me.LayCtrlKycreject
        Me.chkRejectKyc.TabIndex = 4
        '
        'ctxtRejectKycRemark
        '
        Me.ctxtRejectKycRemark.Location = New System.Drawing.Point(171, 12)
        Me.ctxtRejectKycRemark.Name = "ctxtRejectKycRemark"
        Me.ctxtRejectKycRemark.Size = New System.Drawing.Size(359, 20)
        Me.ctxtRejectKycRemark.StyleController = Me.LayCtrlKycreject
        Me.ctxtRejectKycRemark.TabIndex = 5
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layctrlitemrejectremark, Me.LayoutControlItem7})
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(542, 56)
        Me.LayoutControlGroup3.TextVisible = False
        '
        'layctrlitemrejectremark
        '
        Me.layctrlitemrejectremark.Control = Me.ctxtRejectKycRemark
        Me.layctrlitemrejectremark.Location = New System.Drawing.Point(76, 0)
        Me.layctrlitemrejectremark.Name = "layctrlitemrejectremark"
        Me.layctrlitemrejectremark.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.layctrlitemrejectremark.Size = New System.Drawing.Size(446, 36)
        Me.layctrlitemrejectremark.Text = "Reject Remark "
        Me.layctrlitemrejectremark.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.layctrlitemrejectremark.TextSize = New System.Drawing.Size(65, 20)
        Me.layctrlitemrejectremark.TextToControlDistance = 10
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.chkRejectKyc
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(76, 36)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'layctrkgrpkyc
        '
        Me.layctrkgrpkyc.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.layctrkgrpkyc.GroupBordersVisible = False
        Me.layctrkgrpkyc.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layoutcontrolgroupkyc})
        Me.layctrkgrpkyc.Name = "Root"
        Me.layctrkgrpkyc.Size = New System.Drawing.Size(590, 125)
        Me.layctrkgrpkyc.TextVisible = False
        '
        'layoutcontrolgroupkyc
        '
        Me.layoutcontrolgroupkyc.AppearanceGroup.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.layoutcontrolgroupkyc.AppearanceGroup.Options.UseFont = True
        Me.layoutcontrolgroupkyc.AppearanceItemCaption.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.layoutcontrolgroupkyc.AppearanceItemCaption.Options.UseFont = True
        Me.layoutcontrolgroupkyc.Enabled = False
        Me.layoutcontrolgroupkyc.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11})
        Me.layoutcontrolgroupkyc.Location = New System.Drawing.Point(0, 0)
        Me.layoutcontrolgroupkyc.Name = "layoutcontrolgroupkyc"
        Me.layoutcontrolgroupkyc.Size = New System.Drawing.Size(570, 105)
        Me.layoutcontrolgroupkyc.Text = "Reverse Aadhaar Reject Reason"
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.LayCtrlKycreject
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(546, 60)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'lenomauthmode
        '
        Me.lenomauthmode.Location = New System.Drawing.Point(196, 264)
        Me.lenomauthmode.Name = "lenomauthmode"
        Me.lenomauthmode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lenomauthmode.Properties.NullText = ""
        Me.lenomauthmode.Size = New System.Drawing.Size(337, 22)
        Me.lenomauthmode.StyleController = Me.LayoutControlkyccheck
        Me.lenomauthmode.TabIndex = 16
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.lenomauthmode
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 252)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem19.Size = New System.Drawing.Size(525, 26)
        Me.LayoutControlItem19.Text = "Nominee Auth Mode"
        Me.LayoutControlItem19.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(166, 15)
        Me.LayoutControlItem19.TextToControlDistance = 10
        '
        'LookUpEdit2
        '
        Me.LookUpEdit2.Location = New System.Drawing.Point(151, 368)
        Me.LookUpEdit2.Name = "LookUpEdit2"
        Me.LookUpEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LookUpEdit2.Size = New System.Drawing.Size(382, 22)
        Me.LookUpEdit2.StyleController = Me.LayoutControlkyccheck
        Me.LookUpEdit2.TabIndex = 17
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.LookUpEdit2
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 356)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(525, 26)
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(127, 16)
        '
        'usrAcEkyckYCcheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControlkycremark)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "usrAcEkyckYCcheck"
        Me.Size = New System.Drawing.Size(590, 531)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.LayoutControlkyccheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControlkyccheck.ResumeLayout(False)
        CType(Me.chkdigilockerverified.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leEmailRelation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leMobilerelation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmailId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMobieNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPanNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtdateofbirth.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtdateofbirth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkKraVerified.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkUsCitizen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCityOfBirth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtmobilefamilyperson.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtemailfamilyperson.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAuthforinterexchange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkConfirmation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkauthforfundsecuritirs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlkycremark, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControlkycremark.ResumeLayout(False)
        CType(Me.LayCtrlKycreject, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlKycreject.ResumeLayout(False)
        CType(Me.chkRejectKyc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRejectKycRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layctrlitemrejectremark, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layctrkgrpkyc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutcontrolgroupkyc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lenomauthmode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookUpEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControlkyccheck As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtEmailId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtMobieNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPanNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtdateofbirth As DevExpress.XtraEditors.DateEdit
    Friend WithEvents chkKraVerified As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkUsCitizen As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents leEmailRelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leMobilerelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlkycremark As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents layctrkgrpkyc As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents layoutcontrolgroupkyc As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayCtrlKycreject As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents chkRejectKyc As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtRejectKycRemark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents layctrlitemrejectremark As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtCityOfBirth As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtmobilefamilyperson As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtemailfamilyperson As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkAuthforinterexchange As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkConfirmation As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkauthforfundsecuritirs As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents chkdigilockerverified As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LookUpEdit2 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lenomauthmode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
End Class

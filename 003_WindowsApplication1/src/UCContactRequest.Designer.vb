<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCContactRequest
    Inherits UCRequestModuleBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCContactRequest))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtSubContactDetails = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.ctxtEmailCC = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtEmail = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtMobNo1 = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtMobNo = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtFaxNo = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtOffNo = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtStdCode = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtResNo = New DevExpress.XtraEditors.TextEdit()
        Me.chkEmail = New DevExpress.XtraEditors.CheckEdit()
        Me.chkMobile = New DevExpress.XtraEditors.CheckEdit()
        Me.leEmailRelation = New DevExpress.XtraEditors.LookUpEdit()
        Me.leMobileRelation = New DevExpress.XtraEditors.LookUpEdit()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem8 = New DevExpress.XtraLayout.SimpleLabelItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ctxtSubContactDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmailCC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtMobNo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtMobNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtFaxNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtOffNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtStdCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtResNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leEmailRelation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leMobileRelation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ctxtSubContactDetails)
        Me.LayoutControl1.Controls.Add(Me.ctxtEmailCC)
        Me.LayoutControl1.Controls.Add(Me.ctxtEmail)
        Me.LayoutControl1.Controls.Add(Me.ntxtMobNo1)
        Me.LayoutControl1.Controls.Add(Me.ntxtMobNo)
        Me.LayoutControl1.Controls.Add(Me.ntxtFaxNo)
        Me.LayoutControl1.Controls.Add(Me.ntxtOffNo)
        Me.LayoutControl1.Controls.Add(Me.cTxtStdCode)
        Me.LayoutControl1.Controls.Add(Me.ntxtResNo)
        Me.LayoutControl1.Controls.Add(Me.chkEmail)
        Me.LayoutControl1.Controls.Add(Me.chkMobile)
        Me.LayoutControl1.Controls.Add(Me.leEmailRelation)
        Me.LayoutControl1.Controls.Add(Me.leMobileRelation)
        Me.LayoutControl1.Controls.Add(Me.TextEdit1)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6})
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(670, 127, 250, 350))
        Me.LayoutControl1.OptionsFocus.AllowFocusGroups = False
        Me.LayoutControl1.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(424, 244)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ctxtSubContactDetails
        '
        Me.ctxtSubContactDetails.EditValue = ""
        Me.ctxtSubContactDetails.Location = New System.Drawing.Point(108, 32)
        Me.ctxtSubContactDetails.Name = "ctxtSubContactDetails"
        Me.ctxtSubContactDetails.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ctxtSubContactDetails.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Std Code"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Residence No"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Office No"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Office Fax No"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Mobile No"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Mobile No1"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Email"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Email CC"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Mobile No Relation"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Email Relation"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Mobile No Send"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Nothing, "Email Send")})
        Me.ctxtSubContactDetails.Size = New System.Drawing.Size(309, 20)
        Me.ctxtSubContactDetails.StyleController = Me.LayoutControl1
        Me.ctxtSubContactDetails.TabIndex = 24
        '
        'ctxtEmailCC
        '
        Me.ctxtEmailCC.Location = New System.Drawing.Point(304, 128)
        Me.ctxtEmailCC.Name = "ctxtEmailCC"
        Me.ctxtEmailCC.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.ctxtEmailCC.Properties.Appearance.Options.UseFont = True
        Me.ctxtEmailCC.Properties.Mask.EditMask = "w@\.-*@-[\.\-]*\.-{2,}"
        Me.ctxtEmailCC.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtEmailCC.Properties.MaxLength = 40
        Me.ctxtEmailCC.Size = New System.Drawing.Size(113, 20)
        Me.ctxtEmailCC.StyleController = Me.LayoutControl1
        Me.ctxtEmailCC.TabIndex = 23
        '
        'ctxtEmail
        '
        Me.ctxtEmail.Location = New System.Drawing.Point(108, 128)
        Me.ctxtEmail.Name = "ctxtEmail"
        Me.ctxtEmail.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.ctxtEmail.Properties.Appearance.Options.UseFont = True
        Me.ctxtEmail.Properties.Mask.EditMask = "w@\.-*@-[\.\-]*\.-{2,}"
        Me.ctxtEmail.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtEmail.Properties.MaxLength = 40
        Me.ctxtEmail.Size = New System.Drawing.Size(91, 20)
        Me.ctxtEmail.StyleController = Me.LayoutControl1
        Me.ctxtEmail.TabIndex = 22
        '
        'ntxtMobNo1
        '
        Me.ntxtMobNo1.Location = New System.Drawing.Point(304, 104)
        Me.ntxtMobNo1.Name = "ntxtMobNo1"
        Me.ntxtMobNo1.Properties.MaxLength = 20
        Me.ntxtMobNo1.Size = New System.Drawing.Size(113, 20)
        Me.ntxtMobNo1.StyleController = Me.LayoutControl1
        Me.ntxtMobNo1.TabIndex = 21
        '
        'ntxtMobNo
        '
        Me.ntxtMobNo.Location = New System.Drawing.Point(108, 104)
        Me.ntxtMobNo.Name = "ntxtMobNo"
        Me.ntxtMobNo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.ntxtMobNo.Properties.Appearance.Options.UseFont = True
        Me.ntxtMobNo.Properties.MaxLength = 20
        Me.ntxtMobNo.Size = New System.Drawing.Size(91, 20)
        Me.ntxtMobNo.StyleController = Me.LayoutControl1
        Me.ntxtMobNo.TabIndex = 20
        '
        'ntxtFaxNo
        '
        Me.ntxtFaxNo.Location = New System.Drawing.Point(304, 80)
        Me.ntxtFaxNo.Name = "ntxtFaxNo"
        Me.ntxtFaxNo.Size = New System.Drawing.Size(113, 20)
        Me.ntxtFaxNo.StyleController = Me.LayoutControl1
        Me.ntxtFaxNo.TabIndex = 19
        '
        'ntxtOffNo
        '
        Me.ntxtOffNo.Location = New System.Drawing.Point(108, 80)
        Me.ntxtOffNo.Name = "ntxtOffNo"
        Me.ntxtOffNo.Size = New System.Drawing.Size(91, 20)
        Me.ntxtOffNo.StyleController = Me.LayoutControl1
        Me.ntxtOffNo.TabIndex = 18
        '
        'cTxtStdCode
        '
        Me.cTxtStdCode.Enabled = False
        Me.cTxtStdCode.Location = New System.Drawing.Point(108, 56)
        Me.cTxtStdCode.Name = "cTxtStdCode"
        Me.cTxtStdCode.Size = New System.Drawing.Size(91, 20)
        Me.cTxtStdCode.StyleController = Me.LayoutControl1
        Me.cTxtStdCode.TabIndex = 1
        '
        'ntxtResNo
        '
        Me.ntxtResNo.Enabled = False
        Me.ntxtResNo.Location = New System.Drawing.Point(304, 56)
        Me.ntxtResNo.Name = "ntxtResNo"
        Me.ntxtResNo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.ntxtResNo.Properties.Appearance.Options.UseFont = True
        Me.ntxtResNo.Size = New System.Drawing.Size(113, 20)
        Me.ntxtResNo.StyleController = Me.LayoutControl1
        Me.ntxtResNo.TabIndex = 16
        Me.ntxtResNo.Tag = ""
        '
        'chkEmail
        '
        Me.chkEmail.Location = New System.Drawing.Point(203, 176)
        Me.chkEmail.Name = "chkEmail"
        Me.chkEmail.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.chkEmail.Properties.Appearance.Options.UseFont = True
        Me.chkEmail.Properties.Caption = "Email Send"
        Me.chkEmail.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkEmail.Properties.ValueChecked = "1"
        Me.chkEmail.Properties.ValueGrayed = "0"
        Me.chkEmail.Properties.ValueUnchecked = "0"
        Me.chkEmail.Size = New System.Drawing.Size(214, 19)
        Me.chkEmail.StyleController = Me.LayoutControl1
        Me.chkEmail.TabIndex = 15
        Me.chkEmail.Visible = False
        '
        'chkMobile
        '
        Me.chkMobile.Location = New System.Drawing.Point(7, 176)
        Me.chkMobile.Name = "chkMobile"
        Me.chkMobile.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.chkMobile.Properties.Appearance.Options.UseFont = True
        Me.chkMobile.Properties.Caption = "Mobile No Send"
        Me.chkMobile.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkMobile.Properties.ValueChecked = "1"
        Me.chkMobile.Properties.ValueGrayed = "0"
        Me.chkMobile.Properties.ValueUnchecked = "0"
        Me.chkMobile.Size = New System.Drawing.Size(192, 19)
        Me.chkMobile.StyleController = Me.LayoutControl1
        Me.chkMobile.TabIndex = 14
        Me.chkMobile.Visible = False
        '
        'leEmailRelation
        '
        Me.leEmailRelation.Location = New System.Drawing.Point(304, 152)
        Me.leEmailRelation.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leEmailRelation.Name = "leEmailRelation"
        Me.leEmailRelation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leEmailRelation.Properties.NullText = ""
        Me.leEmailRelation.Size = New System.Drawing.Size(113, 20)
        Me.leEmailRelation.StyleController = Me.LayoutControl1
        Me.leEmailRelation.TabIndex = 9
        '
        'leMobileRelation
        '
        Me.leMobileRelation.Location = New System.Drawing.Point(108, 152)
        Me.leMobileRelation.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leMobileRelation.Name = "leMobileRelation"
        Me.leMobileRelation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leMobileRelation.Properties.NullText = ""
        Me.leMobileRelation.Size = New System.Drawing.Size(91, 20)
        Me.leMobileRelation.StyleController = Me.LayoutControl1
        Me.leMobileRelation.TabIndex = 8
        '
        'TextEdit1
        '
        Me.TextEdit1.Location = New System.Drawing.Point(106, 104)
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Size = New System.Drawing.Size(311, 20)
        Me.TextEdit1.StyleController = Me.LayoutControl1
        Me.TextEdit1.TabIndex = 9
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.TextEdit1
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(414, 25)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(50, 20)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TabbedControlGroup1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(424, 244)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup2
        Me.TabbedControlGroup1.SelectedTabPageIndex = 0
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(424, 244)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        Me.TabbedControlGroup1.Text = "TabbedControlGroup1"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup2.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup2.CaptionImage = CType(resources.GetObject("LayoutControlGroup2.CaptionImage"), System.Drawing.Image)
        Me.LayoutControlGroup2.CustomizationFormText = "Contact"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem14, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem2, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem1, Me.LayoutControlItem9, Me.LayoutControlItem5, Me.LayoutControlItem4, Me.LayoutControlItem8, Me.LayoutControlItem3})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(414, 209)
        Me.LayoutControlGroup2.Text = "Contact"
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem14.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem14.Control = Me.leEmailRelation
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(196, 120)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(218, 24)
        Me.LayoutControlItem14.Text = "Email Relation"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(98, 14)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.chkMobile
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem11.Name = "LayoutControlItem10"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(196, 65)
        Me.LayoutControlItem11.Text = "LayoutControlItem10"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.chkEmail
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(196, 144)
        Me.LayoutControlItem12.Name = "LayoutControlItem11"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(218, 65)
        Me.LayoutControlItem12.Text = "LayoutControlItem11"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem13.Control = Me.leMobileRelation
        Me.LayoutControlItem13.CustomizationFormText = "Mobile Relation"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(196, 24)
        Me.LayoutControlItem13.Text = "Mobile Relation"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(98, 14)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cTxtStdCode
        Me.LayoutControlItem2.CustomizationFormText = "Std Code"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(196, 24)
        Me.LayoutControlItem2.Text = "Std Code"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(98, 13)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.ntxtResNo
        Me.LayoutControlItem15.CustomizationFormText = "Res No"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(196, 24)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(218, 24)
        Me.LayoutControlItem15.Text = "Res No"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(98, 13)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.ntxtOffNo
        Me.LayoutControlItem16.CustomizationFormText = "Off No"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(196, 24)
        Me.LayoutControlItem16.Text = "Off No"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(98, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ntxtFaxNo
        Me.LayoutControlItem1.CustomizationFormText = "Off Fax No"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(196, 48)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(218, 24)
        Me.LayoutControlItem1.Text = "Off Fax No"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(98, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ntxtMobNo
        Me.LayoutControlItem9.CustomizationFormText = "Mobile No"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(196, 24)
        Me.LayoutControlItem9.Text = "Mobile No"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(98, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ntxtMobNo1
        Me.LayoutControlItem5.CustomizationFormText = "Mobile No1"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(196, 72)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(218, 24)
        Me.LayoutControlItem5.Text = "Mobile No1"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(98, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtEmail
        Me.LayoutControlItem4.CustomizationFormText = "Email"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(196, 24)
        Me.LayoutControlItem4.Text = "Email"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(98, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtEmailCC
        Me.LayoutControlItem8.CustomizationFormText = "Email CC"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(196, 96)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(218, 24)
        Me.LayoutControlItem8.Text = "Email CC"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(98, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtSubContactDetails
        Me.LayoutControlItem3.CustomizationFormText = "Contact Numbers"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem7"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(414, 24)
        Me.LayoutControlItem3.Text = "Contact Numbers"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(98, 13)
        '
        'SimpleLabelItem8
        '
        Me.SimpleLabelItem8.AllowHotTrack = False
        Me.SimpleLabelItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.SimpleLabelItem8.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem8.CustomizationFormText = "Off Fax No"
        Me.SimpleLabelItem8.Location = New System.Drawing.Point(0, 52)
        Me.SimpleLabelItem8.Name = "SimpleLabelItem7"
        Me.SimpleLabelItem8.Size = New System.Drawing.Size(125, 26)
        Me.SimpleLabelItem8.Text = "Off Fax No"
        Me.SimpleLabelItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem8.TextSize = New System.Drawing.Size(46, 16)
        '
        'UCContactRequest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "UCContactRequest"
        Me.Size = New System.Drawing.Size(424, 244)
        Me.Controls.SetChildIndex(Me.LayoutControl1, 0)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ctxtSubContactDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmailCC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtMobNo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtMobNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtFaxNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtOffNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtStdCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtResNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leEmailRelation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leMobileRelation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leEmailRelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leMobileRelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem8 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents chkEmail As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkMobile As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ntxtResNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cTxtStdCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ntxtMobNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtFaxNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtOffNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtEmailCC As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtMobNo1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtSubContactDetails As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
End Class

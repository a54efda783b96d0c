<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCKraDetailsRequest
    Inherits WindowsApplication1.UCRequestModuleBase

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCKraDetailsRequest))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtIPVOrganization = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtIPVDesignation = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtIPVName = New DevExpress.XtraEditors.TextEdit()
        Me.leDocsub = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtOccupationOther = New DevExpress.XtraEditors.TextEdit()
        Me.leOccupationCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.leNationalityCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.leNationalityother = New DevExpress.XtraEditors.LookUpEdit()
        Me.ddpDob = New DevExpress.XtraEditors.DateEdit()
        Me.leMaritalStatus = New DevExpress.XtraEditors.LookUpEdit()
        Me.leGender = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtFatherName = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ctxtIPVOrganization.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtIPVDesignation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtIPVName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leDocsub.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtOccupationOther.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leOccupationCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leNationalityCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leNationalityother.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpDob.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpDob.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leMaritalStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leGender.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFatherName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ctxtIPVOrganization)
        Me.LayoutControl1.Controls.Add(Me.ctxtIPVDesignation)
        Me.LayoutControl1.Controls.Add(Me.ctxtIPVName)
        Me.LayoutControl1.Controls.Add(Me.leDocsub)
        Me.LayoutControl1.Controls.Add(Me.ctxtOccupationOther)
        Me.LayoutControl1.Controls.Add(Me.leOccupationCode)
        Me.LayoutControl1.Controls.Add(Me.leNationalityCode)
        Me.LayoutControl1.Controls.Add(Me.leNationalityother)
        Me.LayoutControl1.Controls.Add(Me.ddpDob)
        Me.LayoutControl1.Controls.Add(Me.leMaritalStatus)
        Me.LayoutControl1.Controls.Add(Me.leGender)
        Me.LayoutControl1.Controls.Add(Me.ctxtFatherName)
        Me.LayoutControl1.Controls.Add(Me.TextEdit1)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6})
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(670, 127, 250, 350)
        Me.LayoutControl1.OptionsFocus.AllowFocusGroups = False
        Me.LayoutControl1.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(374, 156)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ctxtIPVOrganization
        '
        Me.ctxtIPVOrganization.Location = New System.Drawing.Point(329, 112)
        Me.ctxtIPVOrganization.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtIPVOrganization.Name = "ctxtIPVOrganization"
        Me.ctxtIPVOrganization.Size = New System.Drawing.Size(50, 20)
        Me.ctxtIPVOrganization.StyleController = Me.LayoutControl1
        Me.ctxtIPVOrganization.TabIndex = 11
        '
        'ctxtIPVDesignation
        '
        Me.ctxtIPVDesignation.Location = New System.Drawing.Point(141, 112)
        Me.ctxtIPVDesignation.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtIPVDesignation.Name = "ctxtIPVDesignation"
        Me.ctxtIPVDesignation.Properties.MaxLength = 20
        Me.ctxtIPVDesignation.Size = New System.Drawing.Size(50, 20)
        Me.ctxtIPVDesignation.StyleController = Me.LayoutControl1
        Me.ctxtIPVDesignation.TabIndex = 10
        '
        'ctxtIPVName
        '
        Me.ctxtIPVName.Location = New System.Drawing.Point(329, 88)
        Me.ctxtIPVName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtIPVName.Name = "ctxtIPVName"
        Me.ctxtIPVName.Size = New System.Drawing.Size(50, 20)
        Me.ctxtIPVName.StyleController = Me.LayoutControl1
        Me.ctxtIPVName.TabIndex = 9
        '
        'leDocsub
        '
        Me.leDocsub.Location = New System.Drawing.Point(141, 88)
        Me.leDocsub.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leDocsub.Name = "leDocsub"
        Me.leDocsub.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDocsub.Properties.DisplayMember = "CDOCSUBMISSIONDESC"
        Me.leDocsub.Properties.NullText = ""
        Me.leDocsub.Properties.ValueMember = "CDOCSUBMISSIONCODE"
        Me.leDocsub.Size = New System.Drawing.Size(50, 20)
        Me.leDocsub.StyleController = Me.LayoutControl1
        Me.leDocsub.TabIndex = 8
        '
        'ctxtOccupationOther
        '
        Me.ctxtOccupationOther.Location = New System.Drawing.Point(329, 64)
        Me.ctxtOccupationOther.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtOccupationOther.Name = "ctxtOccupationOther"
        Me.ctxtOccupationOther.Size = New System.Drawing.Size(50, 20)
        Me.ctxtOccupationOther.StyleController = Me.LayoutControl1
        Me.ctxtOccupationOther.TabIndex = 7
        '
        'leOccupationCode
        '
        Me.leOccupationCode.Location = New System.Drawing.Point(141, 64)
        Me.leOccupationCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leOccupationCode.Name = "leOccupationCode"
        Me.leOccupationCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leOccupationCode.Properties.NullText = ""
        Me.leOccupationCode.Size = New System.Drawing.Size(50, 20)
        Me.leOccupationCode.StyleController = Me.LayoutControl1
        Me.leOccupationCode.TabIndex = 6
        '
        'leNationalityCode
        '
        Me.leNationalityCode.Location = New System.Drawing.Point(141, 40)
        Me.leNationalityCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leNationalityCode.Name = "leNationalityCode"
        Me.leNationalityCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leNationalityCode.Properties.NullText = ""
        Me.leNationalityCode.Size = New System.Drawing.Size(50, 20)
        Me.leNationalityCode.StyleController = Me.LayoutControl1
        Me.leNationalityCode.TabIndex = 4
        '
        'leNationalityother
        '
        Me.leNationalityother.Location = New System.Drawing.Point(329, 40)
        Me.leNationalityother.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leNationalityother.Name = "leNationalityother"
        Me.leNationalityother.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leNationalityother.Properties.NullText = ""
        Me.leNationalityother.Properties.PopupSizeable = False
        Me.leNationalityother.Size = New System.Drawing.Size(50, 20)
        Me.leNationalityother.StyleController = Me.LayoutControl1
        Me.leNationalityother.TabIndex = 5
        '
        'ddpDob
        '
        Me.ddpDob.EditValue = Nothing
        Me.ddpDob.Location = New System.Drawing.Point(329, 16)
        Me.ddpDob.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpDob.Name = "ddpDob"
        Me.ddpDob.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpDob.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpDob.Properties.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.ddpDob.Properties.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.[Default]
        Me.ddpDob.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpDob.Size = New System.Drawing.Size(50, 20)
        Me.ddpDob.StyleController = Me.LayoutControl1
        Me.ddpDob.TabIndex = 3
        '
        'leMaritalStatus
        '
        Me.leMaritalStatus.Location = New System.Drawing.Point(141, 16)
        Me.leMaritalStatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leMaritalStatus.Name = "leMaritalStatus"
        Me.leMaritalStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leMaritalStatus.Properties.DisplayMember = "CMARITALSTATUSDESC"
        Me.leMaritalStatus.Properties.NullText = ""
        Me.leMaritalStatus.Properties.ValueMember = "CMARITALSTATUSCODE"
        Me.leMaritalStatus.Size = New System.Drawing.Size(50, 20)
        Me.leMaritalStatus.StyleController = Me.LayoutControl1
        Me.leMaritalStatus.TabIndex = 2
        '
        'leGender
        '
        Me.leGender.Location = New System.Drawing.Point(329, -8)
        Me.leGender.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leGender.Name = "leGender"
        Me.leGender.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.leGender.Properties.Appearance.Options.UseFont = True
        Me.leGender.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leGender.Properties.NullText = ""
        Me.leGender.Size = New System.Drawing.Size(50, 20)
        Me.leGender.StyleController = Me.LayoutControl1
        Me.leGender.TabIndex = 1
        '
        'ctxtFatherName
        '
        Me.ctxtFatherName.Location = New System.Drawing.Point(141, -8)
        Me.ctxtFatherName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtFatherName.Name = "ctxtFatherName"
        Me.ctxtFatherName.Properties.MaxLength = 105
        Me.ctxtFatherName.Size = New System.Drawing.Size(50, 20)
        Me.ctxtFatherName.StyleController = Me.LayoutControl1
        Me.ctxtFatherName.TabIndex = 0
        '
        'TextEdit1
        '
        Me.TextEdit1.Location = New System.Drawing.Point(93, 104)
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Size = New System.Drawing.Size(273, 20)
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
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TabbedControlGroup1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, -40)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(386, 179)
        Me.LayoutControlGroup1.Text = "Root"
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
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(386, 179)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        Me.TabbedControlGroup1.Text = "TabbedControlGroup1"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceTabPage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup2.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup2.CaptionImage = CType(resources.GetObject("LayoutControlGroup2.CaptionImage"), System.Drawing.Image)
        Me.LayoutControlGroup2.CustomizationFormText = "Contact Details"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem13})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(376, 144)
        Me.LayoutControlGroup2.Text = " KRA Details"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.ctxtFatherName
        Me.LayoutControlItem1.CustomizationFormText = "Father's Name"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(188, 24)
        Me.LayoutControlItem1.Text = "Father's Name"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(131, 14)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.Control = Me.leGender
        Me.LayoutControlItem2.CustomizationFormText = "Gender"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(188, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(188, 24)
        Me.LayoutControlItem2.Text = "Gender"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(131, 14)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.leMaritalStatus
        Me.LayoutControlItem3.CustomizationFormText = "Marital Status"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(188, 24)
        Me.LayoutControlItem3.Text = "Marital Status"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(131, 14)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.Control = Me.ddpDob
        Me.LayoutControlItem4.CustomizationFormText = "Date Of Birth"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(188, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(188, 24)
        Me.LayoutControlItem4.Text = "Date Of Birth"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(131, 14)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.Control = Me.leNationalityother
        Me.LayoutControlItem5.CustomizationFormText = "Nationality Other"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(188, 48)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(188, 24)
        Me.LayoutControlItem5.Text = "Nationality Other"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(131, 14)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem7.Control = Me.leNationalityCode
        Me.LayoutControlItem7.CustomizationFormText = "Nationality Code"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(188, 24)
        Me.LayoutControlItem7.Text = "Nationality Code"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(131, 14)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem8.Control = Me.leOccupationCode
        Me.LayoutControlItem8.CustomizationFormText = "Occupation Code"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(188, 24)
        Me.LayoutControlItem8.Text = "Occupation Code"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(131, 14)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem9.Control = Me.ctxtOccupationOther
        Me.LayoutControlItem9.CustomizationFormText = "Occupation Other"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(188, 72)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(188, 24)
        Me.LayoutControlItem9.Text = "Occupation Other"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(131, 14)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem10.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem10.Control = Me.leDocsub
        Me.LayoutControlItem10.CustomizationFormText = "Doc.Sub Proof"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(188, 24)
        Me.LayoutControlItem10.Text = "Doc.Sub Proof"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(131, 14)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem11.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem11.Control = Me.ctxtIPVName
        Me.LayoutControlItem11.CustomizationFormText = "Name Of Person Doing IPV"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(188, 96)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(188, 24)
        Me.LayoutControlItem11.Text = "Name Of Person Doing IPV"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(131, 14)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem12.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem12.Control = Me.ctxtIPVDesignation
        Me.LayoutControlItem12.CustomizationFormText = "IPV Person Designation"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(188, 24)
        Me.LayoutControlItem12.Text = "IPV Person Designation"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(131, 14)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem13.Control = Me.ctxtIPVOrganization
        Me.LayoutControlItem13.CustomizationFormText = "IPV Organization Name"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(188, 120)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(188, 24)
        Me.LayoutControlItem13.Text = "IPV Organization Name"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(131, 14)
        '
        'UCKraDetailsRequest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "UCKraDetailsRequest"
        Me.Size = New System.Drawing.Size(374, 156)
        Me.Controls.SetChildIndex(Me.LayoutControl1, 0)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ctxtIPVOrganization.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtIPVDesignation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtIPVName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leDocsub.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtOccupationOther.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leOccupationCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leNationalityCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leNationalityother.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpDob.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpDob.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leMaritalStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leGender.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFatherName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrProxyDetails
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
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.leproxystate = New DevExpress.XtraEditors.LookUpEdit()
        Me.leProxyRelation = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtproxycontact = New DevExpress.XtraEditors.TextEdit()
        Me.ddpproxydob = New DevExpress.XtraEditors.DateEdit()
        Me.leproxygender = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtproxycountry = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtproxypin = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtproxycity = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtproxyaddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtproxyaddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtproxyaddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtproxyname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtproxyrefno = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtproxypan = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.stcTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.leproxystate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leProxyRelation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproxycontact.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpproxydob.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpproxydob.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leproxygender.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproxycountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproxypin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproxycity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproxyaddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproxyaddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproxyaddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproxyname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproxyrefno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproxypan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.leproxystate)
        Me.LayoutControl1.Controls.Add(Me.leProxyRelation)
        Me.LayoutControl1.Controls.Add(Me.ctxtproxycontact)
        Me.LayoutControl1.Controls.Add(Me.ddpproxydob)
        Me.LayoutControl1.Controls.Add(Me.leproxygender)
        Me.LayoutControl1.Controls.Add(Me.ctxtproxycountry)
        Me.LayoutControl1.Controls.Add(Me.ctxtproxypin)
        Me.LayoutControl1.Controls.Add(Me.ctxtproxycity)
        Me.LayoutControl1.Controls.Add(Me.ctxtproxyaddress3)
        Me.LayoutControl1.Controls.Add(Me.ctxtproxyaddress1)
        Me.LayoutControl1.Controls.Add(Me.ctxtproxyaddress2)
        Me.LayoutControl1.Controls.Add(Me.ctxtproxyname)
        Me.LayoutControl1.Controls.Add(Me.ctxtproxyrefno)
        Me.LayoutControl1.Controls.Add(Me.ctxtproxypan)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(735, 306)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'leproxystate
        '
        Me.leproxystate.Location = New System.Drawing.Point(102, 236)
        Me.leproxystate.Name = "leproxystate"
        Me.leproxystate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leproxystate.Properties.NullText = ""
        Me.leproxystate.Size = New System.Drawing.Size(265, 20)
        Me.leproxystate.StyleController = Me.LayoutControl1
        Me.leproxystate.TabIndex = 10
        '
        'leProxyRelation
        '
        Me.leProxyRelation.Location = New System.Drawing.Point(102, 92)
        Me.leProxyRelation.Name = "leProxyRelation"
        Me.leProxyRelation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leProxyRelation.Properties.NullText = ""
        Me.leProxyRelation.Size = New System.Drawing.Size(264, 20)
        Me.leProxyRelation.StyleController = Me.LayoutControl1
        Me.leProxyRelation.TabIndex = 2
        '
        'ctxtproxycontact
        '
        Me.ctxtproxycontact.Location = New System.Drawing.Point(448, 92)
        Me.ctxtproxycontact.Name = "ctxtproxycontact"
        Me.ctxtproxycontact.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.ctxtproxycontact.Properties.Appearance.Options.UseFont = True
        Me.ctxtproxycontact.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtproxycontact.Properties.Mask.EditMask = "0123456789"
        Me.ctxtproxycontact.Properties.MaxLength = 12
        Me.ctxtproxycontact.Properties.Tag = "IsNumber"
        Me.ctxtproxycontact.Size = New System.Drawing.Size(263, 20)
        Me.ctxtproxycontact.StyleController = Me.LayoutControl1
        Me.ctxtproxycontact.TabIndex = 3
        '
        'ddpproxydob
        '
        Me.ddpproxydob.EditValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.ddpproxydob.Location = New System.Drawing.Point(448, 116)
        Me.ddpproxydob.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpproxydob.Name = "ddpproxydob"
        Me.ddpproxydob.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpproxydob.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpproxydob.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpproxydob.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpproxydob.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ddpproxydob.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpproxydob.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddpproxydob.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpproxydob.Size = New System.Drawing.Size(263, 20)
        Me.ddpproxydob.StyleController = Me.LayoutControl1
        Me.ddpproxydob.TabIndex = 5
        '
        'leproxygender
        '
        Me.leproxygender.Location = New System.Drawing.Point(102, 116)
        Me.leproxygender.Name = "leproxygender"
        Me.leproxygender.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.leproxygender.Properties.Appearance.Options.UseFont = True
        Me.leproxygender.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leproxygender.Properties.NullText = ""
        Me.leproxygender.Size = New System.Drawing.Size(264, 20)
        Me.leproxygender.StyleController = Me.LayoutControl1
        Me.leproxygender.TabIndex = 4
        '
        'ctxtproxycountry
        '
        Me.ctxtproxycountry.Location = New System.Drawing.Point(102, 260)
        Me.ctxtproxycountry.Name = "ctxtproxycountry"
        Me.ctxtproxycountry.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.ctxtproxycountry.Properties.Appearance.Options.UseFont = True
        Me.ctxtproxycountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtproxycountry.Properties.Tag = "IsText"
        Me.ctxtproxycountry.Size = New System.Drawing.Size(265, 20)
        Me.ctxtproxycountry.StyleController = Me.LayoutControl1
        Me.ctxtproxycountry.TabIndex = 12
        '
        'ctxtproxypin
        '
        Me.ctxtproxypin.Location = New System.Drawing.Point(449, 260)
        Me.ctxtproxypin.Name = "ctxtproxypin"
        Me.ctxtproxypin.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.ctxtproxypin.Properties.Appearance.Options.UseFont = True
        Me.ctxtproxypin.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtproxypin.Properties.Mask.EditMask = "0123456789"
        Me.ctxtproxypin.Properties.MaxLength = 6
        Me.ctxtproxypin.Properties.Tag = "IsNumber"
        Me.ctxtproxypin.Size = New System.Drawing.Size(262, 20)
        Me.ctxtproxypin.StyleController = Me.LayoutControl1
        Me.ctxtproxypin.TabIndex = 13
        '
        'ctxtproxycity
        '
        Me.ctxtproxycity.Location = New System.Drawing.Point(449, 236)
        Me.ctxtproxycity.Name = "ctxtproxycity"
        Me.ctxtproxycity.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.ctxtproxycity.Properties.Appearance.Options.UseFont = True
        Me.ctxtproxycity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtproxycity.Properties.Tag = "IsText"
        Me.ctxtproxycity.Size = New System.Drawing.Size(262, 20)
        Me.ctxtproxycity.StyleController = Me.LayoutControl1
        Me.ctxtproxycity.TabIndex = 11
        '
        'ctxtproxyaddress3
        '
        Me.ctxtproxyaddress3.Location = New System.Drawing.Point(102, 212)
        Me.ctxtproxyaddress3.Name = "ctxtproxyaddress3"
        Me.ctxtproxyaddress3.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.ctxtproxyaddress3.Properties.Appearance.Options.UseFont = True
        Me.ctxtproxyaddress3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtproxyaddress3.Properties.MaxLength = 30
        Me.ctxtproxyaddress3.Properties.Tag = "IsAddress"
        Me.ctxtproxyaddress3.Size = New System.Drawing.Size(609, 20)
        Me.ctxtproxyaddress3.StyleController = Me.LayoutControl1
        Me.ctxtproxyaddress3.TabIndex = 9
        '
        'ctxtproxyaddress1
        '
        Me.ctxtproxyaddress1.Location = New System.Drawing.Point(102, 164)
        Me.ctxtproxyaddress1.Name = "ctxtproxyaddress1"
        Me.ctxtproxyaddress1.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.ctxtproxyaddress1.Properties.Appearance.Options.UseFont = True
        Me.ctxtproxyaddress1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtproxyaddress1.Properties.MaxLength = 30
        Me.ctxtproxyaddress1.Properties.Tag = "IsAddress"
        Me.ctxtproxyaddress1.Size = New System.Drawing.Size(609, 20)
        Me.ctxtproxyaddress1.StyleController = Me.LayoutControl1
        Me.ctxtproxyaddress1.TabIndex = 7
        '
        'ctxtproxyaddress2
        '
        Me.ctxtproxyaddress2.Location = New System.Drawing.Point(102, 188)
        Me.ctxtproxyaddress2.Name = "ctxtproxyaddress2"
        Me.ctxtproxyaddress2.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.ctxtproxyaddress2.Properties.Appearance.Options.UseFont = True
        Me.ctxtproxyaddress2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtproxyaddress2.Properties.MaxLength = 30
        Me.ctxtproxyaddress2.Properties.Tag = "IsAddress"
        Me.ctxtproxyaddress2.Size = New System.Drawing.Size(609, 20)
        Me.ctxtproxyaddress2.StyleController = Me.LayoutControl1
        Me.ctxtproxyaddress2.TabIndex = 8
        '
        'ctxtproxyname
        '
        Me.ctxtproxyname.Location = New System.Drawing.Point(102, 68)
        Me.ctxtproxyname.Name = "ctxtproxyname"
        Me.ctxtproxyname.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.ctxtproxyname.Properties.Appearance.Options.UseFont = True
        Me.ctxtproxyname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtproxyname.Properties.MaxLength = 100
        Me.ctxtproxyname.Properties.Tag = "IsText"
        Me.ctxtproxyname.Size = New System.Drawing.Size(609, 20)
        Me.ctxtproxyname.StyleController = Me.LayoutControl1
        Me.ctxtproxyname.TabIndex = 1
        '
        'ctxtproxyrefno
        '
        Me.ctxtproxyrefno.Location = New System.Drawing.Point(102, 44)
        Me.ctxtproxyrefno.Name = "ctxtproxyrefno"
        Me.ctxtproxyrefno.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.ctxtproxyrefno.Properties.Appearance.Options.UseFont = True
        Me.ctxtproxyrefno.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtproxyrefno.Properties.Mask.EditMask = "0123456789"
        Me.ctxtproxyrefno.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtproxyrefno.Properties.MaxLength = 20
        Me.ctxtproxyrefno.Size = New System.Drawing.Size(264, 20)
        Me.ctxtproxyrefno.StyleController = Me.LayoutControl1
        Me.ctxtproxyrefno.TabIndex = 0
        '
        'ctxtproxypan
        '
        Me.ctxtproxypan.Location = New System.Drawing.Point(102, 140)
        Me.ctxtproxypan.Name = "ctxtproxypan"
        Me.ctxtproxypan.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.ctxtproxypan.Properties.Appearance.Options.UseFont = True
        Me.ctxtproxypan.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtproxypan.Properties.Mask.EditMask = "[a-zA-Z]{5}[0-9]{4}[A-Z]{1}"
        Me.ctxtproxypan.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtproxypan.Properties.MaxLength = 10
        Me.ctxtproxypan.Properties.Tag = "IsPan"
        Me.ctxtproxypan.Size = New System.Drawing.Size(264, 20)
        Me.ctxtproxypan.StyleController = Me.LayoutControl1
        Me.ctxtproxypan.TabIndex = 6
        Me.ctxtproxypan.Tag = "IsPan"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(735, 306)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "Proxy Details"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem2, Me.LayoutControlItem6, Me.LayoutControlItem5, Me.LayoutControlItem7, Me.LayoutControlItem11, Me.LayoutControlItem8, Me.LayoutControlItem10, Me.LayoutControlItem13, Me.LayoutControlItem12, Me.EmptySpaceItem2, Me.LayoutControlItem1, Me.LayoutControlItem14, Me.EmptySpaceItem1, Me.LayoutControlItem16, Me.LayoutControlItem15})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(715, 286)
        Me.LayoutControlGroup2.Text = "Proxy Details"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.ctxtproxyname
        Me.LayoutControlItem3.CustomizationFormText = "Proxy Name"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(691, 24)
        Me.LayoutControlItem3.Text = "Proxy Name"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(67, 14)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.Control = Me.ctxtproxyrefno
        Me.LayoutControlItem2.CustomizationFormText = "Proxy Ref Code"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(346, 24)
        Me.LayoutControlItem2.Text = "Proxy Ref Code"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(67, 14)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.Control = Me.ctxtproxyaddress1
        Me.LayoutControlItem6.CustomizationFormText = "Proxy Address1"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(691, 24)
        Me.LayoutControlItem6.Text = "Proxy Address1"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(67, 14)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.Control = Me.ctxtproxyaddress2
        Me.LayoutControlItem5.CustomizationFormText = "Proxy Address2"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(691, 24)
        Me.LayoutControlItem5.Text = "Proxy Address2"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(67, 14)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem7.Control = Me.ctxtproxyaddress3
        Me.LayoutControlItem7.CustomizationFormText = "Proxy Address 3*"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(691, 24)
        Me.LayoutControlItem7.Text = "Proxy Address 3*"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(67, 14)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.LayoutControlItem11.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem11.Control = Me.ctxtproxycountry
        Me.LayoutControlItem11.CustomizationFormText = "Proxy Country"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 216)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(347, 26)
        Me.LayoutControlItem11.Text = "Proxy Country"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(67, 14)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem8.Control = Me.ctxtproxycity
        Me.LayoutControlItem8.CustomizationFormText = "Proxy City/Dist."
        Me.LayoutControlItem8.Location = New System.Drawing.Point(347, 192)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(344, 24)
        Me.LayoutControlItem8.Text = "Proxy City/Dist."
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(67, 14)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.LayoutControlItem10.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem10.Control = Me.ctxtproxypin
        Me.LayoutControlItem10.CustomizationFormText = "Proxy Pin"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(347, 216)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(344, 26)
        Me.LayoutControlItem10.Text = "Proxy Pin"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(67, 14)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem13.Control = Me.ctxtproxycontact
        Me.LayoutControlItem13.CustomizationFormText = "Contact No."
        Me.LayoutControlItem13.Location = New System.Drawing.Point(346, 48)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(345, 24)
        Me.LayoutControlItem13.Text = "Contact No."
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(67, 14)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.LayoutControlItem12.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem12.Control = Me.leproxygender
        Me.LayoutControlItem12.CustomizationFormText = "Proxy Gender"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(346, 24)
        Me.LayoutControlItem12.Text = "Proxy Gender"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(67, 14)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(346, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(345, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.ctxtproxypan
        Me.LayoutControlItem1.CustomizationFormText = "Proxy PAN"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(346, 24)
        Me.LayoutControlItem1.Text = "Proxy PAN"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(67, 14)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.LayoutControlItem14.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem14.Control = Me.ddpproxydob
        Me.LayoutControlItem14.CustomizationFormText = "Proxy DOB*"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(346, 72)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(345, 24)
        Me.LayoutControlItem14.Text = "Proxy DOB*"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(67, 14)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(346, 96)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(345, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.leproxystate
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 192)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(347, 24)
        Me.LayoutControlItem16.Text = "Proxy State*"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(67, 14)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.leProxyRelation
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(346, 24)
        Me.LayoutControlItem15.Text = "Proxy Relation*"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(67, 14)
        '
        'stcTextController
        '
        Me.stcTextController.Appearance.BackColor = System.Drawing.Color.White
        Me.stcTextController.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.Appearance.Options.UseBackColor = True
        Me.stcTextController.Appearance.Options.UseFont = True
        Me.stcTextController.Appearance.Options.UseForeColor = True
        Me.stcTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDisabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stcTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stcTextController.AppearanceDisabled.Options.UseFont = True
        Me.stcTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stcTextController.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDown.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDown.Options.UseFont = True
        Me.stcTextController.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stcTextController.AppearanceFocused.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stcTextController.AppearanceFocused.Options.UseFont = True
        Me.stcTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stcTextController.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceReadOnly.Options.UseBackColor = True
        Me.stcTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stcTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'usrProxyDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "usrProxyDetails"
        Me.Size = New System.Drawing.Size(735, 306)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.leproxystate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leProxyRelation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproxycontact.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpproxydob.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpproxydob.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leproxygender.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproxycountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproxypin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproxycity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproxyaddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproxyaddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproxyaddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproxyname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproxyrefno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproxypan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ddpproxydob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents leproxygender As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtproxycountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtproxypin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtproxycity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtproxyaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtproxyaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtproxyaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtproxyname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtproxyrefno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtproxypan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtproxycontact As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents leproxystate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leProxyRelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents stcTextController As DevExpress.XtraEditors.StyleController

End Class

Partial Class usrNomineeDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ConditionValidationRule1 As DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule = New DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.chkSameAsPermNg = New DevExpress.XtraEditors.CheckEdit()
        Me.chkSameAsCorrng = New DevExpress.XtraEditors.CheckEdit()
        Me.chkSameAsCorr = New DevExpress.XtraEditors.CheckEdit()
        Me.chkSameAsPerm = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtGuarRelation = New DevExpress.XtraEditors.TextEdit()
        Me.legurnomstate = New DevExpress.XtraEditors.LookUpEdit()
        Me.lenomstate = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtNomEmail = New DevExpress.XtraEditors.TextEdit()
        Me.ddpGuarDOB = New DevExpress.XtraEditors.DateEdit()
        Me.ntxtGuarFaxNo = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtGuarCountry = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtGuarMobNo = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtGuarPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtGuarResNo = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtGuarCity = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtGuarAdd3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtGuarAdd2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtGuarAdd1 = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit17 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtGuarName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtGuarPan = New DevExpress.XtraEditors.TextEdit()
        Me.chkIsMinor = New DevExpress.XtraEditors.CheckEdit()
        Me.ddpNomDOB = New DevExpress.XtraEditors.DateEdit()
        Me.ntxtNomMobNo = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomAdd2 = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtNomineeFax = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtNomPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtNomResNo = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomPan = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomCity = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomCountry = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomAdd3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomAdd1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomRelation = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem35 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DxValidationProvider1 = New CCMDXValidationProvider(Me.components)
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.chkSameAsPermNg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSameAsCorrng.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSameAsCorr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSameAsPerm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtGuarRelation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.legurnomstate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lenomstate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpGuarDOB.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpGuarDOB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtGuarFaxNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtGuarCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtGuarMobNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtGuarPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtGuarResNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtGuarCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtGuarAdd3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtGuarAdd2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtGuarAdd1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit17.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtGuarName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtGuarPan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsMinor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpNomDOB.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpNomDOB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtNomMobNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomAdd2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtNomineeFax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtNomPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtNomResNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomPan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomAdd3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomAdd1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomRelation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.chkSameAsPermNg)
        Me.LayoutControl1.Controls.Add(Me.chkSameAsCorrng)
        Me.LayoutControl1.Controls.Add(Me.chkSameAsCorr)
        Me.LayoutControl1.Controls.Add(Me.chkSameAsPerm)
        Me.LayoutControl1.Controls.Add(Me.ctxtGuarRelation)
        Me.LayoutControl1.Controls.Add(Me.legurnomstate)
        Me.LayoutControl1.Controls.Add(Me.lenomstate)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomEmail)
        Me.LayoutControl1.Controls.Add(Me.ddpGuarDOB)
        Me.LayoutControl1.Controls.Add(Me.ntxtGuarFaxNo)
        Me.LayoutControl1.Controls.Add(Me.ctxtGuarCountry)
        Me.LayoutControl1.Controls.Add(Me.ntxtGuarMobNo)
        Me.LayoutControl1.Controls.Add(Me.ntxtGuarPinCode)
        Me.LayoutControl1.Controls.Add(Me.ntxtGuarResNo)
        Me.LayoutControl1.Controls.Add(Me.ctxtGuarCity)
        Me.LayoutControl1.Controls.Add(Me.ctxtGuarAdd3)
        Me.LayoutControl1.Controls.Add(Me.ctxtGuarAdd2)
        Me.LayoutControl1.Controls.Add(Me.ctxtGuarAdd1)
        Me.LayoutControl1.Controls.Add(Me.TextEdit17)
        Me.LayoutControl1.Controls.Add(Me.ctxtGuarName)
        Me.LayoutControl1.Controls.Add(Me.ctxtGuarPan)
        Me.LayoutControl1.Controls.Add(Me.chkIsMinor)
        Me.LayoutControl1.Controls.Add(Me.ddpNomDOB)
        Me.LayoutControl1.Controls.Add(Me.ntxtNomMobNo)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomAdd2)
        Me.LayoutControl1.Controls.Add(Me.cTxtNomineeFax)
        Me.LayoutControl1.Controls.Add(Me.ntxtNomPinCode)
        Me.LayoutControl1.Controls.Add(Me.ntxtNomResNo)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomPan)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomCity)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomCountry)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomAdd3)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomAdd1)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomName)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomRelation)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(1028, 304)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'chkSameAsPermNg
        '
        Me.chkSameAsPermNg.Location = New System.Drawing.Point(786, 44)
        Me.chkSameAsPermNg.Name = "chkSameAsPermNg"
        Me.chkSameAsPermNg.Properties.Caption = "Same as Permanent Address 1"
        Me.chkSameAsPermNg.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkSameAsPermNg.Size = New System.Drawing.Size(126, 19)
        Me.chkSameAsPermNg.StyleController = Me.LayoutControl1
        Me.chkSameAsPermNg.TabIndex = 45
        '
        'chkSameAsCorrng
        '
        Me.chkSameAsCorrng.Location = New System.Drawing.Point(542, 44)
        Me.chkSameAsCorrng.Name = "chkSameAsCorrng"
        Me.chkSameAsCorrng.Properties.Caption = "Same as Correspondence Address 1"
        Me.chkSameAsCorrng.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkSameAsCorrng.Size = New System.Drawing.Size(152, 19)
        Me.chkSameAsCorrng.StyleController = Me.LayoutControl1
        Me.chkSameAsCorrng.TabIndex = 44
        '
        'chkSameAsCorr
        '
        Me.chkSameAsCorr.Location = New System.Drawing.Point(32, 44)
        Me.chkSameAsCorr.Margin = New System.Windows.Forms.Padding(5)
        Me.chkSameAsCorr.Name = "chkSameAsCorr"
        Me.chkSameAsCorr.Properties.Caption = "Same as Correspondence Address 1"
        Me.chkSameAsCorr.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkSameAsCorr.Size = New System.Drawing.Size(152, 19)
        Me.chkSameAsCorr.StyleController = Me.LayoutControl1
        Me.chkSameAsCorr.TabIndex = 43
        '
        'chkSameAsPerm
        '
        Me.chkSameAsPerm.Location = New System.Drawing.Point(274, 44)
        Me.chkSameAsPerm.Name = "chkSameAsPerm"
        Me.chkSameAsPerm.Properties.Caption = "Same as Permanent Address 1"
        Me.chkSameAsPerm.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkSameAsPerm.Size = New System.Drawing.Size(126, 19)
        Me.chkSameAsPerm.StyleController = Me.LayoutControl1
        Me.chkSameAsPerm.TabIndex = 42
        '
        'ctxtGuarRelation
        '
        Me.ctxtGuarRelation.Location = New System.Drawing.Point(870, 91)
        Me.ctxtGuarRelation.Name = "ctxtGuarRelation"
        Me.ctxtGuarRelation.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtGuarRelation.Size = New System.Drawing.Size(134, 20)
        Me.ctxtGuarRelation.StyleController = Me.LayoutControl1
        Me.ctxtGuarRelation.TabIndex = 41
        '
        'legurnomstate
        '
        Me.legurnomstate.Location = New System.Drawing.Point(870, 187)
        Me.legurnomstate.Name = "legurnomstate"
        Me.legurnomstate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.legurnomstate.Properties.NullText = ""
        Me.legurnomstate.Size = New System.Drawing.Size(134, 20)
        Me.legurnomstate.StyleController = Me.LayoutControl1
        Me.legurnomstate.TabIndex = 40
        '
        'lenomstate
        '
        Me.lenomstate.Location = New System.Drawing.Point(357, 187)
        Me.lenomstate.Name = "lenomstate"
        Me.lenomstate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lenomstate.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.lenomstate.Properties.NullText = ""
        Me.lenomstate.Size = New System.Drawing.Size(149, 20)
        Me.lenomstate.StyleController = Me.LayoutControl1
        Me.lenomstate.TabIndex = 39
        '
        'ctxtNomEmail
        '
        Me.ctxtNomEmail.Location = New System.Drawing.Point(357, 259)
        Me.ctxtNomEmail.Name = "ctxtNomEmail"
        Me.ctxtNomEmail.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNomEmail.Size = New System.Drawing.Size(149, 20)
        Me.ctxtNomEmail.StyleController = Me.LayoutControl1
        Me.ctxtNomEmail.TabIndex = 38
        '
        'ddpGuarDOB
        '
        Me.ddpGuarDOB.EditValue = Nothing
        Me.ddpGuarDOB.Location = New System.Drawing.Point(626, 91)
        Me.ddpGuarDOB.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpGuarDOB.Name = "ddpGuarDOB"
        Me.ddpGuarDOB.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpGuarDOB.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpGuarDOB.Properties.CalendarTimeProperties.DisplayFormat.FormatString = "HH:mm:ss"
        Me.ddpGuarDOB.Properties.CalendarTimeProperties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpGuarDOB.Properties.CalendarTimeProperties.EditFormat.FormatString = "DD-MM-YYYY"
        Me.ddpGuarDOB.Properties.CalendarTimeProperties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpGuarDOB.Properties.CalendarTimeProperties.Mask.EditMask = "HH:mm:ss"
        Me.ddpGuarDOB.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddpGuarDOB.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpGuarDOB.Size = New System.Drawing.Size(148, 20)
        Me.ddpGuarDOB.StyleController = Me.LayoutControl1
        Me.ddpGuarDOB.TabIndex = 35
        '
        'ntxtGuarFaxNo
        '
        Me.ntxtGuarFaxNo.Location = New System.Drawing.Point(870, 235)
        Me.ntxtGuarFaxNo.Name = "ntxtGuarFaxNo"
        Me.ntxtGuarFaxNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtGuarFaxNo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ntxtGuarFaxNo.Properties.Mask.EditMask = "\d+"
        Me.ntxtGuarFaxNo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ntxtGuarFaxNo.Properties.MaxLength = 15
        Me.ntxtGuarFaxNo.Properties.Tag = "Guarantor Fax No"
        Me.ntxtGuarFaxNo.Size = New System.Drawing.Size(134, 20)
        Me.ntxtGuarFaxNo.StyleController = Me.LayoutControl1
        Me.ntxtGuarFaxNo.TabIndex = 34
        '
        'ctxtGuarCountry
        '
        Me.ctxtGuarCountry.Location = New System.Drawing.Point(626, 187)
        Me.ctxtGuarCountry.Name = "ctxtGuarCountry"
        Me.ctxtGuarCountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtGuarCountry.Properties.MaxLength = 25
        Me.ctxtGuarCountry.Properties.Tag = "Country"
        Me.ctxtGuarCountry.Size = New System.Drawing.Size(148, 20)
        Me.ctxtGuarCountry.StyleController = Me.LayoutControl1
        Me.ctxtGuarCountry.TabIndex = 33
        '
        'ntxtGuarMobNo
        '
        Me.ntxtGuarMobNo.Location = New System.Drawing.Point(626, 259)
        Me.ntxtGuarMobNo.Name = "ntxtGuarMobNo"
        Me.ntxtGuarMobNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtGuarMobNo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ntxtGuarMobNo.Properties.Mask.EditMask = "\d+"
        Me.ntxtGuarMobNo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ntxtGuarMobNo.Properties.Tag = "Guarantor Fax No"
        Me.ntxtGuarMobNo.Size = New System.Drawing.Size(148, 20)
        Me.ntxtGuarMobNo.StyleController = Me.LayoutControl1
        Me.ntxtGuarMobNo.TabIndex = 32
        '
        'ntxtGuarPinCode
        '
        Me.ntxtGuarPinCode.Location = New System.Drawing.Point(870, 211)
        Me.ntxtGuarPinCode.Name = "ntxtGuarPinCode"
        Me.ntxtGuarPinCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtGuarPinCode.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ntxtGuarPinCode.Properties.Mask.EditMask = "\d+"
        Me.ntxtGuarPinCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ntxtGuarPinCode.Properties.MaxLength = 6
        Me.ntxtGuarPinCode.Properties.Tag = "Guarantor Fax No"
        Me.ntxtGuarPinCode.Size = New System.Drawing.Size(134, 20)
        Me.ntxtGuarPinCode.StyleController = Me.LayoutControl1
        Me.ntxtGuarPinCode.TabIndex = 31
        '
        'ntxtGuarResNo
        '
        Me.ntxtGuarResNo.Location = New System.Drawing.Point(626, 235)
        Me.ntxtGuarResNo.Name = "ntxtGuarResNo"
        Me.ntxtGuarResNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtGuarResNo.Properties.MaxLength = 15
        Me.ntxtGuarResNo.Properties.Tag = "Guarantor Fax No"
        Me.ntxtGuarResNo.Size = New System.Drawing.Size(148, 20)
        Me.ntxtGuarResNo.StyleController = Me.LayoutControl1
        Me.ntxtGuarResNo.TabIndex = 30
        '
        'ctxtGuarCity
        '
        Me.ctxtGuarCity.Location = New System.Drawing.Point(626, 211)
        Me.ctxtGuarCity.Name = "ctxtGuarCity"
        Me.ctxtGuarCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtGuarCity.Properties.MaxLength = 20
        Me.ctxtGuarCity.Properties.Tag = "Country"
        Me.ctxtGuarCity.Size = New System.Drawing.Size(148, 20)
        Me.ctxtGuarCity.StyleController = Me.LayoutControl1
        Me.ctxtGuarCity.TabIndex = 28
        '
        'ctxtGuarAdd3
        '
        Me.ctxtGuarAdd3.Location = New System.Drawing.Point(626, 163)
        Me.ctxtGuarAdd3.Name = "ctxtGuarAdd3"
        Me.ctxtGuarAdd3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtGuarAdd3.Properties.MaxLength = 45
        Me.ctxtGuarAdd3.Size = New System.Drawing.Size(378, 20)
        Me.ctxtGuarAdd3.StyleController = Me.LayoutControl1
        Me.ctxtGuarAdd3.TabIndex = 27
        '
        'ctxtGuarAdd2
        '
        Me.ctxtGuarAdd2.Location = New System.Drawing.Point(626, 139)
        Me.ctxtGuarAdd2.Name = "ctxtGuarAdd2"
        Me.ctxtGuarAdd2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtGuarAdd2.Properties.MaxLength = 45
        Me.ctxtGuarAdd2.Size = New System.Drawing.Size(378, 20)
        Me.ctxtGuarAdd2.StyleController = Me.LayoutControl1
        Me.ctxtGuarAdd2.TabIndex = 26
        '
        'ctxtGuarAdd1
        '
        Me.ctxtGuarAdd1.Location = New System.Drawing.Point(626, 115)
        Me.ctxtGuarAdd1.Name = "ctxtGuarAdd1"
        Me.ctxtGuarAdd1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtGuarAdd1.Properties.MaxLength = 45
        Me.ctxtGuarAdd1.Size = New System.Drawing.Size(378, 20)
        Me.ctxtGuarAdd1.StyleController = Me.LayoutControl1
        Me.ctxtGuarAdd1.TabIndex = 25
        '
        'TextEdit17
        '
        Me.TextEdit17.Location = New System.Drawing.Point(870, 259)
        Me.TextEdit17.Name = "TextEdit17"
        Me.TextEdit17.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextEdit17.Size = New System.Drawing.Size(134, 20)
        Me.TextEdit17.StyleController = Me.LayoutControl1
        Me.TextEdit17.TabIndex = 24
        '
        'ctxtGuarName
        '
        Me.ctxtGuarName.Location = New System.Drawing.Point(626, 67)
        Me.ctxtGuarName.Name = "ctxtGuarName"
        Me.ctxtGuarName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtGuarName.Properties.MaxLength = 75
        Me.ctxtGuarName.Properties.Tag = "Guarantor Name"
        Me.ctxtGuarName.Size = New System.Drawing.Size(148, 20)
        Me.ctxtGuarName.StyleController = Me.LayoutControl1
        Me.ctxtGuarName.TabIndex = 22
        '
        'ctxtGuarPan
        '
        Me.ctxtGuarPan.Location = New System.Drawing.Point(870, 67)
        Me.ctxtGuarPan.Name = "ctxtGuarPan"
        Me.ctxtGuarPan.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtGuarPan.Properties.Mask.EditMask = "[a-z][A-Z0-9]+"
        Me.ctxtGuarPan.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtGuarPan.Properties.MaxLength = 10
        Me.ctxtGuarPan.Size = New System.Drawing.Size(134, 20)
        Me.ctxtGuarPan.StyleController = Me.LayoutControl1
        Me.ctxtGuarPan.TabIndex = 21
        '
        'chkIsMinor
        '
        Me.chkIsMinor.Enabled = False
        Me.chkIsMinor.Location = New System.Drawing.Point(442, 91)
        Me.chkIsMinor.Name = "chkIsMinor"
        Me.chkIsMinor.Properties.Caption = "Minor"
        Me.chkIsMinor.Size = New System.Drawing.Size(64, 19)
        Me.chkIsMinor.StyleController = Me.LayoutControl1
        Me.chkIsMinor.TabIndex = 20
        '
        'ddpNomDOB
        '
        Me.ddpNomDOB.EditValue = Nothing
        Me.ddpNomDOB.Location = New System.Drawing.Point(358, 91)
        Me.ddpNomDOB.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpNomDOB.Name = "ddpNomDOB"
        Me.ddpNomDOB.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpNomDOB.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpNomDOB.Properties.CalendarTimeProperties.DisplayFormat.FormatString = "DD-MM-YYYY"
        Me.ddpNomDOB.Properties.CalendarTimeProperties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpNomDOB.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpNomDOB.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpNomDOB.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ddpNomDOB.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpNomDOB.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddpNomDOB.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpNomDOB.Size = New System.Drawing.Size(80, 20)
        Me.ddpNomDOB.StyleController = Me.LayoutControl1
        Me.ddpNomDOB.TabIndex = 18
        '
        'ntxtNomMobNo
        '
        Me.ntxtNomMobNo.Location = New System.Drawing.Point(116, 259)
        Me.ntxtNomMobNo.Name = "ntxtNomMobNo"
        Me.ntxtNomMobNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtNomMobNo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ntxtNomMobNo.Properties.Mask.EditMask = "\d+"
        Me.ntxtNomMobNo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ntxtNomMobNo.Properties.MaxLength = 12
        Me.ntxtNomMobNo.Properties.Tag = "Guarantor Fax No"
        Me.ntxtNomMobNo.Size = New System.Drawing.Size(145, 20)
        Me.ntxtNomMobNo.StyleController = Me.LayoutControl1
        Me.ntxtNomMobNo.TabIndex = 17
        '
        'ctxtNomAdd2
        '
        Me.ctxtNomAdd2.Location = New System.Drawing.Point(116, 139)
        Me.ctxtNomAdd2.Name = "ctxtNomAdd2"
        Me.ctxtNomAdd2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNomAdd2.Properties.MaxLength = 45
        Me.ctxtNomAdd2.Size = New System.Drawing.Size(390, 20)
        Me.ctxtNomAdd2.StyleController = Me.LayoutControl1
        Me.ctxtNomAdd2.TabIndex = 15
        '
        'cTxtNomineeFax
        '
        Me.cTxtNomineeFax.Location = New System.Drawing.Point(357, 235)
        Me.cTxtNomineeFax.Name = "cTxtNomineeFax"
        Me.cTxtNomineeFax.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtNomineeFax.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.cTxtNomineeFax.Properties.Mask.EditMask = "\d+"
        Me.cTxtNomineeFax.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.cTxtNomineeFax.Properties.MaxLength = 15
        Me.cTxtNomineeFax.Properties.Tag = "Guarantor Fax No"
        Me.cTxtNomineeFax.Size = New System.Drawing.Size(149, 20)
        Me.cTxtNomineeFax.StyleController = Me.LayoutControl1
        Me.cTxtNomineeFax.TabIndex = 14
        '
        'ntxtNomPinCode
        '
        Me.ntxtNomPinCode.Location = New System.Drawing.Point(357, 211)
        Me.ntxtNomPinCode.Name = "ntxtNomPinCode"
        Me.ntxtNomPinCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtNomPinCode.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ntxtNomPinCode.Properties.Mask.EditMask = "\d+"
        Me.ntxtNomPinCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ntxtNomPinCode.Properties.MaxLength = 6
        Me.ntxtNomPinCode.Properties.Tag = "Guarantor Fax No"
        Me.ntxtNomPinCode.Size = New System.Drawing.Size(149, 20)
        Me.ntxtNomPinCode.StyleController = Me.LayoutControl1
        Me.ntxtNomPinCode.TabIndex = 13
        '
        'ntxtNomResNo
        '
        Me.ntxtNomResNo.Location = New System.Drawing.Point(116, 235)
        Me.ntxtNomResNo.Name = "ntxtNomResNo"
        Me.ntxtNomResNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtNomResNo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ntxtNomResNo.Properties.Mask.EditMask = "\d+"
        Me.ntxtNomResNo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ntxtNomResNo.Properties.MaxLength = 15
        Me.ntxtNomResNo.Properties.Tag = "Guarantor Fax No"
        Me.ntxtNomResNo.Size = New System.Drawing.Size(145, 20)
        Me.ntxtNomResNo.StyleController = Me.LayoutControl1
        Me.ntxtNomResNo.TabIndex = 12
        '
        'ctxtNomPan
        '
        Me.ctxtNomPan.Location = New System.Drawing.Point(358, 67)
        Me.ctxtNomPan.Name = "ctxtNomPan"
        Me.ctxtNomPan.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNomPan.Properties.Mask.EditMask = "[a-z][A-Z0-9]+"
        Me.ctxtNomPan.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtNomPan.Properties.MaxLength = 10
        Me.ctxtNomPan.Properties.Tag = "Nominee PAN"
        Me.ctxtNomPan.Size = New System.Drawing.Size(148, 20)
        Me.ctxtNomPan.StyleController = Me.LayoutControl1
        Me.ctxtNomPan.TabIndex = 11
        '
        'ctxtNomCity
        '
        Me.ctxtNomCity.Location = New System.Drawing.Point(116, 211)
        Me.ctxtNomCity.Name = "ctxtNomCity"
        Me.ctxtNomCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNomCity.Properties.MaxLength = 20
        Me.ctxtNomCity.Properties.Tag = "Country"
        Me.ctxtNomCity.Size = New System.Drawing.Size(145, 20)
        Me.ctxtNomCity.StyleController = Me.LayoutControl1
        Me.ctxtNomCity.TabIndex = 9
        ConditionValidationRule1.ErrorText = "Required..."
        Me.DxValidationProvider1.SetValidationRule(Me.ctxtNomCity, ConditionValidationRule1)
        '
        'ctxtNomCountry
        '
        Me.ctxtNomCountry.Location = New System.Drawing.Point(116, 187)
        Me.ctxtNomCountry.Name = "ctxtNomCountry"
        Me.ctxtNomCountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNomCountry.Properties.MaxLength = 25
        Me.ctxtNomCountry.Properties.Tag = "Country"
        Me.ctxtNomCountry.Size = New System.Drawing.Size(145, 20)
        Me.ctxtNomCountry.StyleController = Me.LayoutControl1
        Me.ctxtNomCountry.TabIndex = 8
        '
        'ctxtNomAdd3
        '
        Me.ctxtNomAdd3.Location = New System.Drawing.Point(116, 163)
        Me.ctxtNomAdd3.Name = "ctxtNomAdd3"
        Me.ctxtNomAdd3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNomAdd3.Properties.MaxLength = 45
        Me.ctxtNomAdd3.Size = New System.Drawing.Size(390, 20)
        Me.ctxtNomAdd3.StyleController = Me.LayoutControl1
        Me.ctxtNomAdd3.TabIndex = 7
        '
        'ctxtNomAdd1
        '
        Me.ctxtNomAdd1.Location = New System.Drawing.Point(116, 115)
        Me.ctxtNomAdd1.Name = "ctxtNomAdd1"
        Me.ctxtNomAdd1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNomAdd1.Properties.MaxLength = 45
        Me.ctxtNomAdd1.Size = New System.Drawing.Size(390, 20)
        Me.ctxtNomAdd1.StyleController = Me.LayoutControl1
        Me.ctxtNomAdd1.TabIndex = 6
        '
        'ctxtNomName
        '
        Me.ctxtNomName.Location = New System.Drawing.Point(116, 67)
        Me.ctxtNomName.Name = "ctxtNomName"
        Me.ctxtNomName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNomName.Properties.MaxLength = 75
        Me.ctxtNomName.Properties.Tag = "Guarantor Name"
        Me.ctxtNomName.Size = New System.Drawing.Size(146, 20)
        Me.ctxtNomName.StyleController = Me.LayoutControl1
        Me.ctxtNomName.TabIndex = 5
        '
        'ctxtNomRelation
        '
        Me.ctxtNomRelation.Location = New System.Drawing.Point(116, 91)
        Me.ctxtNomRelation.Name = "ctxtNomRelation"
        Me.ctxtNomRelation.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNomRelation.Size = New System.Drawing.Size(146, 20)
        Me.ctxtNomRelation.StyleController = Me.LayoutControl1
        Me.ctxtNomRelation.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1028, 304)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "NOMINEE DETAILS"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9, Me.LayoutControlItem6, Me.LayoutControlItem5, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem8, Me.LayoutControlItem12, Me.LayoutControlItem15, Me.LayoutControlItem10, Me.LayoutControlItem14, Me.LayoutControlItem17, Me.LayoutControlItem11, Me.LayoutControlItem35, Me.LayoutControlItem13, Me.LayoutControlItem20, Me.LayoutControlItem26, Me.EmptySpaceItem1, Me.EmptySpaceItem2})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "Group1"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(510, 284)
        Me.LayoutControlGroup2.Text = "NOMINEE DETAILS"
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ntxtNomResNo
        Me.LayoutControlItem9.CustomizationFormText = "Residence No # 1"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 191)
        Me.LayoutControlItem9.Name = "ntxtNomResNo"
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(241, 24)
        Me.LayoutControlItem9.Text = "Residence No # 1"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtNomCity
        Me.LayoutControlItem6.CustomizationFormText = "City"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 167)
        Me.LayoutControlItem6.Name = "ctxtNomCity"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(241, 24)
        Me.LayoutControlItem6.Text = "City"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtNomCountry
        Me.LayoutControlItem5.CustomizationFormText = "Country"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 143)
        Me.LayoutControlItem5.Name = "ctxtNomCountry"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(241, 24)
        Me.LayoutControlItem5.Text = "Country"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtNomAdd3
        Me.LayoutControlItem4.CustomizationFormText = "Address # 3"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 119)
        Me.LayoutControlItem4.Name = "ctxtNomAdd3"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(486, 24)
        Me.LayoutControlItem4.Text = "Address # 3"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtNomAdd1
        Me.LayoutControlItem3.CustomizationFormText = "Address # 1"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 71)
        Me.LayoutControlItem3.Name = "ctxtNomAdd1"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(486, 24)
        Me.LayoutControlItem3.Text = "Address # 1"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ctxtNomRelation
        Me.LayoutControlItem1.CustomizationFormText = "Relationship with Applicant *"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 47)
        Me.LayoutControlItem1.Name = "ctxtNomRelation"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(242, 24)
        Me.LayoutControlItem1.Text = "Relationship with Applicant *"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtNomName
        Me.LayoutControlItem2.CustomizationFormText = "Full Name *"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 23)
        Me.LayoutControlItem2.Name = "ctxtNomName"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(242, 24)
        Me.LayoutControlItem2.Text = "Full Name *"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtNomPan
        Me.LayoutControlItem8.CustomizationFormText = "PAN No *"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(242, 23)
        Me.LayoutControlItem8.Name = "ctxtNomPan"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(244, 24)
        Me.LayoutControlItem8.Text = "PAN No *"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.ctxtNomAdd2
        Me.LayoutControlItem12.CustomizationFormText = "Address # 2"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 95)
        Me.LayoutControlItem12.Name = "ctxtNomAdd2"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(486, 24)
        Me.LayoutControlItem12.Text = "Address # 2"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.ddpNomDOB
        Me.LayoutControlItem15.CustomizationFormText = "Date of Birth *"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(242, 47)
        Me.LayoutControlItem15.Name = "ddpNomDOB"
        Me.LayoutControlItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(176, 24)
        Me.LayoutControlItem15.Text = "Date of Birth *"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ntxtNomPinCode
        Me.LayoutControlItem10.CustomizationFormText = "Pincode "
        Me.LayoutControlItem10.Location = New System.Drawing.Point(241, 167)
        Me.LayoutControlItem10.Name = "ntxtNomPinCode"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(245, 24)
        Me.LayoutControlItem10.Text = "Pincode "
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.ntxtNomMobNo
        Me.LayoutControlItem14.CustomizationFormText = "Mobile No # 1"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 215)
        Me.LayoutControlItem14.Name = "ntxtNomMobNo"
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(241, 25)
        Me.LayoutControlItem14.Text = "Mobile No # 1"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.chkIsMinor
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(418, 47)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(68, 24)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.cTxtNomineeFax
        Me.LayoutControlItem11.CustomizationFormText = "Fax No "
        Me.LayoutControlItem11.Location = New System.Drawing.Point(241, 191)
        Me.LayoutControlItem11.Name = "cTxtNomineeFax"
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(245, 24)
        Me.LayoutControlItem11.Text = "Fax No "
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem35
        '
        Me.LayoutControlItem35.Control = Me.ctxtNomEmail
        Me.LayoutControlItem35.CustomizationFormText = "Email ID"
        Me.LayoutControlItem35.Location = New System.Drawing.Point(241, 215)
        Me.LayoutControlItem35.Name = "LayoutControlItem35"
        Me.LayoutControlItem35.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem35.Size = New System.Drawing.Size(245, 25)
        Me.LayoutControlItem35.Text = "Email ID"
        Me.LayoutControlItem35.TextSize = New System.Drawing.Size(81, 14)
        Me.LayoutControlItem35.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.lenomstate
        Me.LayoutControlItem13.Location = New System.Drawing.Point(241, 143)
        Me.LayoutControlItem13.Name = "lenomstate"
        Me.LayoutControlItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(245, 24)
        Me.LayoutControlItem13.Text = "State *"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.chkSameAsPerm
        Me.LayoutControlItem20.Location = New System.Drawing.Point(242, 0)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem20.Size = New System.Drawing.Size(138, 23)
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextVisible = False
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.chkSameAsCorr
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem26.Size = New System.Drawing.Size(164, 23)
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem26.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.CustomizationFormText = "GUARDIAN DETAILS"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem18, Me.LayoutControlItem19, Me.LayoutControlItem22, Me.LayoutControlItem23, Me.LayoutControlItem24, Me.LayoutControlItem25, Me.LayoutControlItem27, Me.LayoutControlItem28, Me.LayoutControlItem29, Me.LayoutControlItem30, Me.LayoutControlItem21, Me.LayoutControlItem31, Me.LayoutControlItem32, Me.LayoutControlItem7, Me.LayoutControlItem33, Me.LayoutControlItem34, Me.LayoutControlItem36, Me.EmptySpaceItem3, Me.EmptySpaceItem4})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(510, 0)
        Me.LayoutControlGroup3.Name = "Group4"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(498, 284)
        Me.LayoutControlGroup3.Text = "GUARDIAN DETAILS"
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.ctxtGuarPan
        Me.LayoutControlItem18.CustomizationFormText = "PAN No *"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(244, 23)
        Me.LayoutControlItem18.Name = "ctxtGuarPan"
        Me.LayoutControlItem18.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(230, 24)
        Me.LayoutControlItem18.Text = "PAN No *"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.ctxtGuarName
        Me.LayoutControlItem19.CustomizationFormText = "Full Name *"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 23)
        Me.LayoutControlItem19.Name = "ctxtGuarName"
        Me.LayoutControlItem19.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem19.Size = New System.Drawing.Size(244, 24)
        Me.LayoutControlItem19.Text = "Full Name *"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.ctxtGuarAdd1
        Me.LayoutControlItem22.CustomizationFormText = "Address # 1"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 71)
        Me.LayoutControlItem22.Name = "ctxtGuarAdd1"
        Me.LayoutControlItem22.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem22.Size = New System.Drawing.Size(474, 24)
        Me.LayoutControlItem22.Text = "Address # 1"
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.ctxtGuarAdd2
        Me.LayoutControlItem23.CustomizationFormText = "Address # 2"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 95)
        Me.LayoutControlItem23.Name = "ctxtGuarAdd2"
        Me.LayoutControlItem23.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem23.Size = New System.Drawing.Size(474, 24)
        Me.LayoutControlItem23.Text = "Address # 2"
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.ctxtGuarAdd3
        Me.LayoutControlItem24.CustomizationFormText = "Address # 3"
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 119)
        Me.LayoutControlItem24.Name = "ctxtGuarAdd3"
        Me.LayoutControlItem24.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem24.Size = New System.Drawing.Size(474, 24)
        Me.LayoutControlItem24.Text = "Address # 3"
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.ctxtGuarCity
        Me.LayoutControlItem25.CustomizationFormText = "City"
        Me.LayoutControlItem25.Location = New System.Drawing.Point(0, 167)
        Me.LayoutControlItem25.Name = "ctxtGuarCity"
        Me.LayoutControlItem25.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem25.Size = New System.Drawing.Size(244, 24)
        Me.LayoutControlItem25.Text = "City"
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.ntxtGuarResNo
        Me.LayoutControlItem27.CustomizationFormText = "Residence No # 1"
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 191)
        Me.LayoutControlItem27.Name = "ntxtGuarResNo"
        Me.LayoutControlItem27.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem27.Size = New System.Drawing.Size(244, 24)
        Me.LayoutControlItem27.Text = "Residence No # 1"
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem28
        '
        Me.LayoutControlItem28.Control = Me.ntxtGuarPinCode
        Me.LayoutControlItem28.CustomizationFormText = "Pincode "
        Me.LayoutControlItem28.Location = New System.Drawing.Point(244, 167)
        Me.LayoutControlItem28.Name = "ntxtGuarPinCode"
        Me.LayoutControlItem28.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem28.Size = New System.Drawing.Size(230, 24)
        Me.LayoutControlItem28.Text = "Pincode "
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem29
        '
        Me.LayoutControlItem29.Control = Me.ntxtGuarMobNo
        Me.LayoutControlItem29.CustomizationFormText = "Mobile No # 1"
        Me.LayoutControlItem29.Location = New System.Drawing.Point(0, 215)
        Me.LayoutControlItem29.Name = "ntxtGuarMobNo"
        Me.LayoutControlItem29.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem29.Size = New System.Drawing.Size(244, 25)
        Me.LayoutControlItem29.Text = "Mobile No # 1"
        Me.LayoutControlItem29.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem30
        '
        Me.LayoutControlItem30.Control = Me.ctxtGuarCountry
        Me.LayoutControlItem30.CustomizationFormText = "Country"
        Me.LayoutControlItem30.Location = New System.Drawing.Point(0, 143)
        Me.LayoutControlItem30.Name = "ctxtGuarCountry"
        Me.LayoutControlItem30.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem30.Size = New System.Drawing.Size(244, 24)
        Me.LayoutControlItem30.Text = "Country"
        Me.LayoutControlItem30.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.TextEdit17
        Me.LayoutControlItem21.CustomizationFormText = "Email ID"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(244, 215)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem21.Size = New System.Drawing.Size(230, 25)
        Me.LayoutControlItem21.Text = "Email ID"
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(81, 14)
        Me.LayoutControlItem21.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem31
        '
        Me.LayoutControlItem31.Control = Me.ntxtGuarFaxNo
        Me.LayoutControlItem31.CustomizationFormText = "Fax No "
        Me.LayoutControlItem31.Location = New System.Drawing.Point(244, 191)
        Me.LayoutControlItem31.Name = "ntxtGuarFaxNo"
        Me.LayoutControlItem31.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem31.Size = New System.Drawing.Size(230, 24)
        Me.LayoutControlItem31.Text = "Fax No "
        Me.LayoutControlItem31.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem32
        '
        Me.LayoutControlItem32.Control = Me.ddpGuarDOB
        Me.LayoutControlItem32.CustomizationFormText = "Date of Birth *"
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 47)
        Me.LayoutControlItem32.Name = "ddpGuarDOB"
        Me.LayoutControlItem32.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem32.Size = New System.Drawing.Size(244, 24)
        Me.LayoutControlItem32.Text = "Date of Birth *"
        Me.LayoutControlItem32.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ctxtGuarRelation
        Me.LayoutControlItem7.Location = New System.Drawing.Point(244, 47)
        Me.LayoutControlItem7.Name = "ctxtGuarRelation"
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(230, 24)
        Me.LayoutControlItem7.Text = "Relationship with Applicant"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem33
        '
        Me.LayoutControlItem33.Control = Me.legurnomstate
        Me.LayoutControlItem33.Location = New System.Drawing.Point(244, 143)
        Me.LayoutControlItem33.Name = "legurnomstate"
        Me.LayoutControlItem33.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem33.Size = New System.Drawing.Size(230, 24)
        Me.LayoutControlItem33.Text = "State *"
        Me.LayoutControlItem33.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem34
        '
        Me.LayoutControlItem34.Control = Me.chkSameAsCorrng
        Me.LayoutControlItem34.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem34.Size = New System.Drawing.Size(164, 23)
        Me.LayoutControlItem34.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem34.TextVisible = False
        '
        'LayoutControlItem36
        '
        Me.LayoutControlItem36.Control = Me.chkSameAsPermNg
        Me.LayoutControlItem36.Location = New System.Drawing.Point(244, 0)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem36.Size = New System.Drawing.Size(138, 23)
        Me.LayoutControlItem36.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem36.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.ctxtNomName
        Me.LayoutControlItem16.CustomizationFormText = "ctxtNomName"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem16.Name = "ctxtNomName"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(235, 24)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(102, 13)
        '
        'DxValidationProvider1
        '
        Me.DxValidationProvider1.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(164, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(78, 23)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(380, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(106, 23)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(164, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(80, 23)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(382, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(92, 23)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'usrNomineeDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "usrNomineeDetails"
        Me.Size = New System.Drawing.Size(1028, 304)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.chkSameAsPermNg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSameAsCorrng.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSameAsCorr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSameAsPerm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtGuarRelation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.legurnomstate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lenomstate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpGuarDOB.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpGuarDOB.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtGuarFaxNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtGuarCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtGuarMobNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtGuarPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtGuarResNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtGuarCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtGuarAdd3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtGuarAdd2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtGuarAdd1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit17.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtGuarName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtGuarPan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsMinor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpNomDOB.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpNomDOB.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtNomMobNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomAdd2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtNomineeFax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtNomPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtNomResNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomPan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomAdd3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomAdd1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomRelation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

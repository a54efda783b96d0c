Partial Public Class usrAddressDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtCorrAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.lepermstate = New DevExpress.XtraEditors.LookUpEdit()
        Me.lecorrstate = New DevExpress.XtraEditors.LookUpEdit()
        Me.ddpPerAddExpiryDate = New DevExpress.XtraEditors.DateEdit()
        Me.ddpPerAddIssueDate = New DevExpress.XtraEditors.DateEdit()
        Me.ddpCorrAddExpiryDate = New DevExpress.XtraEditors.DateEdit()
        Me.ddpCorrAddIssueDate = New DevExpress.XtraEditors.DateEdit()
        Me.leServiceState = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtGstNumber = New DevExpress.XtraEditors.TextEdit()
        Me.chkSameAsCorr = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtCorrAddProofId = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPerAddProofId = New DevExpress.XtraEditors.TextEdit()
        Me.lePeraddDocProof = New DevExpress.XtraEditors.LookUpEdit()
        Me.leCorraddDocProof = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtPerPincode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPerCity = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPerCountry = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPerAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPerAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPerAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCorrPincode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCorrCity = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCorrCountry = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCorrAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCorrAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ctxtCorrAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lepermstate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lecorrstate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpPerAddExpiryDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpPerAddExpiryDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpPerAddIssueDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpPerAddIssueDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpCorrAddExpiryDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpCorrAddExpiryDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpCorrAddIssueDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpCorrAddIssueDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leServiceState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtGstNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSameAsCorr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCorrAddProofId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPerAddProofId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lePeraddDocProof.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leCorraddDocProof.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPerPincode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPerCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPerCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPerAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPerAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPerAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCorrPincode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCorrCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCorrCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCorrAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCorrAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ctxtCorrAddress2)
        Me.LayoutControl1.Controls.Add(Me.lepermstate)
        Me.LayoutControl1.Controls.Add(Me.lecorrstate)
        Me.LayoutControl1.Controls.Add(Me.ddpPerAddExpiryDate)
        Me.LayoutControl1.Controls.Add(Me.ddpPerAddIssueDate)
        Me.LayoutControl1.Controls.Add(Me.ddpCorrAddExpiryDate)
        Me.LayoutControl1.Controls.Add(Me.ddpCorrAddIssueDate)
        Me.LayoutControl1.Controls.Add(Me.leServiceState)
        Me.LayoutControl1.Controls.Add(Me.ctxtGstNumber)
        Me.LayoutControl1.Controls.Add(Me.chkSameAsCorr)
        Me.LayoutControl1.Controls.Add(Me.ctxtCorrAddProofId)
        Me.LayoutControl1.Controls.Add(Me.ctxtPerAddProofId)
        Me.LayoutControl1.Controls.Add(Me.lePeraddDocProof)
        Me.LayoutControl1.Controls.Add(Me.leCorraddDocProof)
        Me.LayoutControl1.Controls.Add(Me.ctxtPerPincode)
        Me.LayoutControl1.Controls.Add(Me.ctxtPerCity)
        Me.LayoutControl1.Controls.Add(Me.ctxtPerCountry)
        Me.LayoutControl1.Controls.Add(Me.ctxtPerAddress3)
        Me.LayoutControl1.Controls.Add(Me.ctxtPerAddress2)
        Me.LayoutControl1.Controls.Add(Me.ctxtPerAddress1)
        Me.LayoutControl1.Controls.Add(Me.ctxtCorrPincode)
        Me.LayoutControl1.Controls.Add(Me.ctxtCorrCity)
        Me.LayoutControl1.Controls.Add(Me.ctxtCorrCountry)
        Me.LayoutControl1.Controls.Add(Me.ctxtCorrAddress3)
        Me.LayoutControl1.Controls.Add(Me.ctxtCorrAddress1)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = StringTable.Decode(1238601)
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(619, 320, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(959, 199)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = StringTable.Decode(1238601)
        '
        'ctxtCorrAddress2
        '
        Me.ctxtCorrAddress2.Location = New System.Drawing.Point(108, 68)
        Me.ctxtCorrAddress2.Name = StringTable.Decode(6571568)
        Me.ctxtCorrAddress2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCorrAddress2.Size = New System.Drawing.Size(354, 20)
        Me.ctxtCorrAddress2.StyleController = Me.LayoutControl1
        Me.ctxtCorrAddress2.TabIndex = 35
        '
        'lepermstate
        '
        Me.lepermstate.Location = New System.Drawing.Point(576, 139)
        Me.lepermstate.Name = StringTable.Decode(1808742)
        Me.lepermstate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lepermstate.Properties.NullText = ""
        Me.lepermstate.Size = New System.Drawing.Size(126, 20)
        Me.lepermstate.StyleController = Me.LayoutControl1
        Me.lepermstate.TabIndex = 34
        '
        'lecorrstate
        '
        Me.lecorrstate.Location = New System.Drawing.Point(108, 116)
        Me.lecorrstate.Name = StringTable.Decode(1808130)
        Me.lecorrstate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lecorrstate.Properties.NullText = ""
        Me.lecorrstate.Size = New System.Drawing.Size(143, 20)
        Me.lecorrstate.StyleController = Me.LayoutControl1
        Me.lecorrstate.TabIndex = 33
        '
        'ddpPerAddExpiryDate
        '
        Me.ddpPerAddExpiryDate.EditValue = Nothing
        Me.ddpPerAddExpiryDate.Location = New System.Drawing.Point(777, 256)
        Me.ddpPerAddExpiryDate.Name = StringTable.Decode(6571601)
        Me.ddpPerAddExpiryDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpPerAddExpiryDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpPerAddExpiryDate.Size = New System.Drawing.Size(141, 20)
        Me.ddpPerAddExpiryDate.StyleController = Me.LayoutControl1
        Me.ddpPerAddExpiryDate.TabIndex = 32
        '
        'ddpPerAddIssueDate
        '
        Me.ddpPerAddIssueDate.EditValue = Nothing
        Me.ddpPerAddIssueDate.Location = New System.Drawing.Point(559, 256)
        Me.ddpPerAddIssueDate.Name = StringTable.Decode(6571640)
        Me.ddpPerAddIssueDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpPerAddIssueDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpPerAddIssueDate.Size = New System.Drawing.Size(145, 20)
        Me.ddpPerAddIssueDate.StyleController = Me.LayoutControl1
        Me.ddpPerAddIssueDate.TabIndex = 31
        '
        'ddpCorrAddExpiryDate
        '
        Me.ddpCorrAddExpiryDate.EditValue = Nothing
        Me.ddpCorrAddExpiryDate.Location = New System.Drawing.Point(307, 256)
        Me.ddpCorrAddExpiryDate.Name = StringTable.Decode(6571677)
        Me.ddpCorrAddExpiryDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpCorrAddExpiryDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpCorrAddExpiryDate.Size = New System.Drawing.Size(155, 20)
        Me.ddpCorrAddExpiryDate.StyleController = Me.LayoutControl1
        Me.ddpCorrAddExpiryDate.TabIndex = 30
        '
        'ddpCorrAddIssueDate
        '
        Me.ddpCorrAddIssueDate.EditValue = Nothing
        Me.ddpCorrAddIssueDate.Location = New System.Drawing.Point(93, 256)
        Me.ddpCorrAddIssueDate.Name = StringTable.Decode(6571718)
        Me.ddpCorrAddIssueDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpCorrAddIssueDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpCorrAddIssueDate.Size = New System.Drawing.Size(141, 20)
        Me.ddpCorrAddIssueDate.StyleController = Me.LayoutControl1
        Me.ddpCorrAddIssueDate.TabIndex = 29
        '
        'leServiceState
        '
        Me.leServiceState.Location = New System.Drawing.Point(331, 164)
        Me.leServiceState.Name = StringTable.Decode(6152264)
        Me.leServiceState.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leServiceState.Properties.NullText = ""
        Me.leServiceState.Size = New System.Drawing.Size(131, 20)
        Me.leServiceState.StyleController = Me.LayoutControl1
        Me.leServiceState.TabIndex = 28
        '
        'ctxtGstNumber
        '
        Me.ctxtGstNumber.Location = New System.Drawing.Point(108, 164)
        Me.ctxtGstNumber.Name = StringTable.Decode(1792169)
        Me.ctxtGstNumber.Properties.MaxLength = 15
        Me.ctxtGstNumber.Size = New System.Drawing.Size(142, 20)
        Me.ctxtGstNumber.StyleController = Me.LayoutControl1
        Me.ctxtGstNumber.TabIndex = 27
        '
        'chkSameAsCorr
        '
        Me.chkSameAsCorr.Location = New System.Drawing.Point(490, 44)
        Me.chkSameAsCorr.Name = StringTable.Decode(6571757)
        Me.chkSameAsCorr.Properties.Caption = StringTable.Decode(6571784)
        Me.chkSameAsCorr.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkSameAsCorr.Size = New System.Drawing.Size(207, 19)
        Me.chkSameAsCorr.StyleController = Me.LayoutControl1
        Me.chkSameAsCorr.TabIndex = 26
        '
        'ctxtCorrAddProofId
        '
        Me.ctxtCorrAddProofId.Location = New System.Drawing.Point(307, 232)
        Me.ctxtCorrAddProofId.Name = StringTable.Decode(6571835)
        Me.ctxtCorrAddProofId.Size = New System.Drawing.Size(155, 20)
        Me.ctxtCorrAddProofId.StyleController = Me.LayoutControl1
        Me.ctxtCorrAddProofId.TabIndex = 24
        '
        'ctxtPerAddProofId
        '
        Me.ctxtPerAddProofId.Location = New System.Drawing.Point(777, 232)
        Me.ctxtPerAddProofId.Name = StringTable.Decode(6571872)
        Me.ctxtPerAddProofId.Size = New System.Drawing.Size(141, 20)
        Me.ctxtPerAddProofId.StyleController = Me.LayoutControl1
        Me.ctxtPerAddProofId.TabIndex = 23
        '
        'lePeraddDocProof
        '
        Me.lePeraddDocProof.Location = New System.Drawing.Point(559, 232)
        Me.lePeraddDocProof.Name = StringTable.Decode(6571907)
        Me.lePeraddDocProof.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lePeraddDocProof.Properties.NullText = ""
        Me.lePeraddDocProof.Size = New System.Drawing.Size(145, 20)
        Me.lePeraddDocProof.StyleController = Me.LayoutControl1
        Me.lePeraddDocProof.TabIndex = 21
        '
        'leCorraddDocProof
        '
        Me.leCorraddDocProof.Location = New System.Drawing.Point(93, 232)
        Me.leCorraddDocProof.Name = StringTable.Decode(6571940)
        Me.leCorraddDocProof.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leCorraddDocProof.Properties.NullText = ""
        Me.leCorraddDocProof.Size = New System.Drawing.Size(141, 20)
        Me.leCorraddDocProof.StyleController = Me.LayoutControl1
        Me.leCorraddDocProof.TabIndex = 18
        '
        'ctxtPerPincode
        '
        Me.ctxtPerPincode.Location = New System.Drawing.Point(783, 163)
        Me.ctxtPerPincode.Name = StringTable.Decode(6571975)
        Me.ctxtPerPincode.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtPerPincode.Properties.Mask.EditMask = StringTable.Decode(1373495)
        Me.ctxtPerPincode.Properties.MaxLength = 6
        Me.ctxtPerPincode.Properties.Tag = StringTable.Decode(1515394)
        Me.ctxtPerPincode.Size = New System.Drawing.Size(135, 20)
        Me.ctxtPerPincode.StyleController = Me.LayoutControl1
        Me.ctxtPerPincode.TabIndex = 17
        '
        'ctxtPerCity
        '
        Me.ctxtPerCity.Location = New System.Drawing.Point(783, 139)
        Me.ctxtPerCity.Name = StringTable.Decode(5428453)
        Me.ctxtPerCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPerCity.Size = New System.Drawing.Size(135, 20)
        Me.ctxtPerCity.StyleController = Me.LayoutControl1
        Me.ctxtPerCity.TabIndex = 16
        '
        'ctxtPerCountry
        '
        Me.ctxtPerCountry.Location = New System.Drawing.Point(576, 163)
        Me.ctxtPerCountry.Name = StringTable.Decode(5428395)
        Me.ctxtPerCountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPerCountry.Size = New System.Drawing.Size(126, 20)
        Me.ctxtPerCountry.StyleController = Me.LayoutControl1
        Me.ctxtPerCountry.TabIndex = 14
        '
        'ctxtPerAddress3
        '
        Me.ctxtPerAddress3.Location = New System.Drawing.Point(576, 115)
        Me.ctxtPerAddress3.Name = StringTable.Decode(6572004)
        Me.ctxtPerAddress3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPerAddress3.Size = New System.Drawing.Size(342, 20)
        Me.ctxtPerAddress3.StyleController = Me.LayoutControl1
        Me.ctxtPerAddress3.TabIndex = 13
        '
        'ctxtPerAddress2
        '
        Me.ctxtPerAddress2.Location = New System.Drawing.Point(576, 91)
        Me.ctxtPerAddress2.Name = StringTable.Decode(6572035)
        Me.ctxtPerAddress2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPerAddress2.Size = New System.Drawing.Size(342, 20)
        Me.ctxtPerAddress2.StyleController = Me.LayoutControl1
        Me.ctxtPerAddress2.TabIndex = 12
        '
        'ctxtPerAddress1
        '
        Me.ctxtPerAddress1.Location = New System.Drawing.Point(576, 67)
        Me.ctxtPerAddress1.Name = StringTable.Decode(6572066)
        Me.ctxtPerAddress1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPerAddress1.Size = New System.Drawing.Size(342, 20)
        Me.ctxtPerAddress1.StyleController = Me.LayoutControl1
        Me.ctxtPerAddress1.TabIndex = 11
        '
        'ctxtCorrPincode
        '
        Me.ctxtCorrPincode.Location = New System.Drawing.Point(331, 140)
        Me.ctxtCorrPincode.Name = StringTable.Decode(6572097)
        Me.ctxtCorrPincode.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtCorrPincode.Properties.Mask.EditMask = StringTable.Decode(1373495)
        Me.ctxtCorrPincode.Properties.MaxLength = 6
        Me.ctxtCorrPincode.Properties.Tag = StringTable.Decode(1515394)
        Me.ctxtCorrPincode.Size = New System.Drawing.Size(131, 20)
        Me.ctxtCorrPincode.StyleController = Me.LayoutControl1
        Me.ctxtCorrPincode.TabIndex = 10
        '
        'ctxtCorrCity
        '
        Me.ctxtCorrCity.Location = New System.Drawing.Point(332, 116)
        Me.ctxtCorrCity.Name = StringTable.Decode(6572128)
        Me.ctxtCorrCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCorrCity.Size = New System.Drawing.Size(130, 20)
        Me.ctxtCorrCity.StyleController = Me.LayoutControl1
        Me.ctxtCorrCity.TabIndex = 9
        '
        'ctxtCorrCountry
        '
        Me.ctxtCorrCountry.Location = New System.Drawing.Point(108, 140)
        Me.ctxtCorrCountry.Name = StringTable.Decode(6572153)
        Me.ctxtCorrCountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCorrCountry.Size = New System.Drawing.Size(142, 20)
        Me.ctxtCorrCountry.StyleController = Me.LayoutControl1
        Me.ctxtCorrCountry.TabIndex = 7
        '
        'ctxtCorrAddress3
        '
        Me.ctxtCorrAddress3.Location = New System.Drawing.Point(108, 92)
        Me.ctxtCorrAddress3.Name = StringTable.Decode(6572184)
        Me.ctxtCorrAddress3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCorrAddress3.Size = New System.Drawing.Size(354, 20)
        Me.ctxtCorrAddress3.StyleController = Me.LayoutControl1
        Me.ctxtCorrAddress3.TabIndex = 6
        '
        'ctxtCorrAddress1
        '
        Me.ctxtCorrAddress1.Location = New System.Drawing.Point(108, 44)
        Me.ctxtCorrAddress1.Name = StringTable.Decode(6572217)
        Me.ctxtCorrAddress1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCorrAddress1.Size = New System.Drawing.Size(354, 20)
        Me.ctxtCorrAddress1.StyleController = Me.LayoutControl1
        Me.ctxtCorrAddress1.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font(StringTable.Decode(131162), 8.25!)
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.CustomizationFormText = StringTable.Decode(1239377)
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup5, Me.LayoutControlGroup2, Me.LayoutControlGroup4, Me.LayoutControlGroup3, Me.EmptySpaceItem2})
        Me.LayoutControlGroup1.Name = StringTable.Decode(1239214)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(942, 310)
        Me.LayoutControlGroup1.Text = StringTable.Decode(1239377)
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.CustomizationFormText = StringTable.Decode(6572250)
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem19, Me.LayoutControlItem21, Me.LayoutControlItem20, Me.LayoutControlItem26})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(466, 188)
        Me.LayoutControlGroup5.Name = StringTable.Decode(1281173)
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(456, 92)
        Me.LayoutControlGroup5.Text = StringTable.Decode(6572250)
        Me.LayoutControlGroup5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.lePeraddDocProof
        Me.LayoutControlItem19.CustomizationFormText = StringTable.Decode(1240434)
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem19.Name = StringTable.Decode(1251141)
        Me.LayoutControlItem19.Size = New System.Drawing.Size(218, 24)
        Me.LayoutControlItem19.Text = StringTable.Decode(6572313)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(66, 13)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.ctxtPerAddProofId
        Me.LayoutControlItem21.CustomizationFormText = StringTable.Decode(1240486)
        Me.LayoutControlItem21.Location = New System.Drawing.Point(218, 0)
        Me.LayoutControlItem21.Name = StringTable.Decode(1251258)
        Me.LayoutControlItem21.Size = New System.Drawing.Size(214, 24)
        Me.LayoutControlItem21.Text = StringTable.Decode(6572334)
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(66, 13)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.ddpPerAddIssueDate
        Me.LayoutControlItem20.CustomizationFormText = StringTable.Decode(6572355)
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem20.Name = StringTable.Decode(1251180)
        Me.LayoutControlItem20.Size = New System.Drawing.Size(218, 24)
        Me.LayoutControlItem20.Text = StringTable.Decode(6572355)
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(66, 13)
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.ddpPerAddExpiryDate
        Me.LayoutControlItem26.CustomizationFormText = StringTable.Decode(6572380)
        Me.LayoutControlItem26.Location = New System.Drawing.Point(218, 24)
        Me.LayoutControlItem26.Name = StringTable.Decode(1251482)
        Me.LayoutControlItem26.Size = New System.Drawing.Size(214, 24)
        Me.LayoutControlItem26.Text = StringTable.Decode(6572380)
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(66, 13)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font(StringTable.Decode(131162), 8.25!)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font(StringTable.Decode(131162), 7.8!)
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = StringTable.Decode(1269147)
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.LayoutControlItem23, Me.LayoutControlItem25, Me.LayoutControlItem27, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem2})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = StringTable.Decode(1239313)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(466, 188)
        Me.LayoutControlGroup2.Text = StringTable.Decode(6572407)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ctxtCorrAddress1
        Me.LayoutControlItem1.CustomizationFormText = StringTable.Decode(6572454)
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = StringTable.Decode(1239445)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(442, 24)
        Me.LayoutControlItem1.Text = StringTable.Decode(6572485)
        Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(79, 14)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtCorrCountry
        Me.LayoutControlItem4.CustomizationFormText = StringTable.Decode(1239906)
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem4.Name = StringTable.Decode(1239809)
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(230, 24)
        Me.LayoutControlItem4.Text = StringTable.Decode(1365405)
        Me.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(40, 14)
        Me.LayoutControlItem4.TextToControlDistance = 36
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtCorrAddress3
        Me.LayoutControlItem3.CustomizationFormText = StringTable.Decode(6572518)
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem3.Name = StringTable.Decode(1239482)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(442, 24)
        Me.LayoutControlItem3.Text = StringTable.Decode(6572549)
        Me.LayoutControlItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(79, 14)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.ctxtGstNumber
        Me.LayoutControlItem23.CustomizationFormText = StringTable.Decode(6572582)
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem23.Name = StringTable.Decode(1251521)
        Me.LayoutControlItem23.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem23.Size = New System.Drawing.Size(230, 24)
        Me.LayoutControlItem23.Text = StringTable.Decode(1240687)
        Me.LayoutControlItem23.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(64, 14)
        Me.LayoutControlItem23.TextToControlDistance = 12
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.leServiceState
        Me.LayoutControlItem25.CustomizationFormText = StringTable.Decode(6572605)
        Me.LayoutControlItem25.Enabled = False
        Me.LayoutControlItem25.Location = New System.Drawing.Point(230, 120)
        Me.LayoutControlItem25.Name = StringTable.Decode(1251443)
        Me.LayoutControlItem25.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem25.Size = New System.Drawing.Size(212, 24)
        Me.LayoutControlItem25.Text = StringTable.Decode(1240708)
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(66, 14)
        Me.LayoutControlItem25.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.lecorrstate
        Me.LayoutControlItem27.CustomizationFormText = StringTable.Decode(1774023)
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem27.Name = StringTable.Decode(1251593)
        Me.LayoutControlItem27.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem27.Size = New System.Drawing.Size(231, 24)
        Me.LayoutControlItem27.Text = StringTable.Decode(1241822)
        Me.LayoutControlItem27.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(27, 14)
        Me.LayoutControlItem27.TextToControlDistance = 49
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtCorrCity
        Me.LayoutControlItem6.CustomizationFormText = StringTable.Decode(1240052)
        Me.LayoutControlItem6.Location = New System.Drawing.Point(231, 72)
        Me.LayoutControlItem6.Name = StringTable.Decode(1239681)
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(211, 24)
        Me.LayoutControlItem6.Text = StringTable.Decode(1376237)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(66, 14)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ctxtCorrPincode
        Me.LayoutControlItem7.CustomizationFormText = StringTable.Decode(1249953)
        Me.LayoutControlItem7.Location = New System.Drawing.Point(230, 96)
        Me.LayoutControlItem7.Name = StringTable.Decode(1239747)
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(212, 24)
        Me.LayoutControlItem7.Text = StringTable.Decode(1376304)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(66, 14)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtCorrAddress2
        Me.LayoutControlItem2.CustomizationFormText = StringTable.Decode(6572634)
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = StringTable.Decode(1239408)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(442, 24)
        Me.LayoutControlItem2.Text = StringTable.Decode(6572634)
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(79, 14)
        Me.LayoutControlItem2.TextToControlDistance = 5
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = StringTable.Decode(6572667)
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem16, Me.LayoutControlItem22, Me.LayoutControlItem18, Me.LayoutControlItem17})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 188)
        Me.LayoutControlGroup4.Name = StringTable.Decode(1283119)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(466, 92)
        Me.LayoutControlGroup4.Text = StringTable.Decode(6572667)
        Me.LayoutControlGroup4.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.leCorraddDocProof
        Me.LayoutControlItem16.CustomizationFormText = StringTable.Decode(1240434)
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem16.Name = StringTable.Decode(1242857)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(214, 24)
        Me.LayoutControlItem16.Text = StringTable.Decode(6572313)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(66, 13)
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.ctxtCorrAddProofId
        Me.LayoutControlItem22.CustomizationFormText = StringTable.Decode(1240486)
        Me.LayoutControlItem22.Location = New System.Drawing.Point(214, 0)
        Me.LayoutControlItem22.Name = StringTable.Decode(1251297)
        Me.LayoutControlItem22.Size = New System.Drawing.Size(228, 24)
        Me.LayoutControlItem22.Text = StringTable.Decode(6572334)
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(66, 13)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.ddpCorrAddIssueDate
        Me.LayoutControlItem18.CustomizationFormText = StringTable.Decode(6572355)
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem18.Name = StringTable.Decode(1251219)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(214, 24)
        Me.LayoutControlItem18.Text = StringTable.Decode(6572355)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(66, 13)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.ddpCorrAddExpiryDate
        Me.LayoutControlItem17.CustomizationFormText = StringTable.Decode(6572380)
        Me.LayoutControlItem17.Location = New System.Drawing.Point(214, 24)
        Me.LayoutControlItem17.Name = StringTable.Decode(1251102)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(228, 24)
        Me.LayoutControlItem17.Text = StringTable.Decode(6572380)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(66, 13)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font(StringTable.Decode(131162), 8.25!)
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font(StringTable.Decode(131162), 7.8!)
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.CustomizationFormText = StringTable.Decode(1375722)
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem12, Me.LayoutControlItem11, Me.LayoutControlItem9, Me.LayoutControlItem8, Me.LayoutControlItem24, Me.EmptySpaceItem3, Me.LayoutControlItem5, Me.LayoutControlItem14, Me.LayoutControlItem15})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(466, 0)
        Me.LayoutControlGroup3.Name = StringTable.Decode(1240243)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(456, 188)
        Me.LayoutControlGroup3.Text = StringTable.Decode(6572738)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.ctxtPerCountry
        Me.LayoutControlItem12.CustomizationFormText = StringTable.Decode(1239906)
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 119)
        Me.LayoutControlItem12.Name = StringTable.Decode(1240735)
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(216, 25)
        Me.LayoutControlItem12.Text = StringTable.Decode(1365405)
        Me.LayoutControlItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(40, 14)
        Me.LayoutControlItem12.TextToControlDistance = 38
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.ctxtPerAddress3
        Me.LayoutControlItem11.CustomizationFormText = StringTable.Decode(6572518)
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 71)
        Me.LayoutControlItem11.Name = StringTable.Decode(1240395)
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(432, 24)
        Me.LayoutControlItem11.Text = StringTable.Decode(1808389)
        Me.LayoutControlItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(73, 14)
        Me.LayoutControlItem11.TextToControlDistance = 5
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ctxtPerAddress2
        Me.LayoutControlItem9.CustomizationFormText = StringTable.Decode(6572775)
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 47)
        Me.LayoutControlItem9.Name = StringTable.Decode(1240358)
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(432, 24)
        Me.LayoutControlItem9.Text = StringTable.Decode(1808360)
        Me.LayoutControlItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(73, 14)
        Me.LayoutControlItem9.TextToControlDistance = 5
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtPerAddress1
        Me.LayoutControlItem8.CustomizationFormText = StringTable.Decode(6572806)
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 23)
        Me.LayoutControlItem8.Name = StringTable.Decode(1240282)
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(432, 24)
        Me.LayoutControlItem8.Text = StringTable.Decode(1808331)
        Me.LayoutControlItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(73, 14)
        Me.LayoutControlItem8.TextToControlDistance = 5
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.chkSameAsCorr
        Me.LayoutControlItem24.CustomizationFormText = StringTable.Decode(1251373)
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem24.Name = StringTable.Decode(1251373)
        Me.LayoutControlItem24.Size = New System.Drawing.Size(211, 23)
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem24.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = StringTable.Decode(1240805)
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(211, 0)
        Me.EmptySpaceItem3.Name = StringTable.Decode(1240805)
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(221, 23)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.lepermstate
        Me.LayoutControlItem5.CustomizationFormText = StringTable.Decode(1774023)
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 95)
        Me.LayoutControlItem5.Name = StringTable.Decode(1239869)
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(216, 24)
        Me.LayoutControlItem5.Text = StringTable.Decode(1241822)
        Me.LayoutControlItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(27, 14)
        Me.LayoutControlItem5.TextToControlDistance = 51
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.ctxtPerCity
        Me.LayoutControlItem14.CustomizationFormText = StringTable.Decode(1240052)
        Me.LayoutControlItem14.Location = New System.Drawing.Point(216, 95)
        Me.LayoutControlItem14.Name = StringTable.Decode(1242613)
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(216, 24)
        Me.LayoutControlItem14.Text = StringTable.Decode(1376237)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(66, 14)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.ctxtPerPincode
        Me.LayoutControlItem15.CustomizationFormText = StringTable.Decode(1249953)
        Me.LayoutControlItem15.Location = New System.Drawing.Point(216, 119)
        Me.LayoutControlItem15.Name = StringTable.Decode(1242795)
        Me.LayoutControlItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(216, 25)
        Me.LayoutControlItem15.Text = StringTable.Decode(1376304)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(66, 14)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = StringTable.Decode(1240774)
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 280)
        Me.EmptySpaceItem2.Name = StringTable.Decode(1240774)
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(922, 10)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtPerAddress2
        Me.LayoutControlItem10.CustomizationFormText = StringTable.Decode(1240358)
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 187)
        Me.LayoutControlItem10.Name = StringTable.Decode(1240358)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(796, 24)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(96, 13)
        '
        'usrAddressDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = StringTable.Decode(6572841)
        Me.Size = New System.Drawing.Size(959, 199)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ctxtCorrAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lepermstate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lecorrstate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpPerAddExpiryDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpPerAddExpiryDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpPerAddIssueDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpPerAddIssueDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpCorrAddExpiryDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpCorrAddExpiryDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpCorrAddIssueDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpCorrAddIssueDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leServiceState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtGstNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSameAsCorr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCorrAddProofId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPerAddProofId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lePeraddDocProof.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leCorraddDocProof.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPerPincode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPerCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPerCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPerAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPerAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPerAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCorrPincode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCorrCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCorrCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCorrAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCorrAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtCorrAddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lepermstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecorrstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ddpPerAddExpiryDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpPerAddIssueDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpCorrAddExpiryDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpCorrAddIssueDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents leServiceState As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtGstNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkSameAsCorr As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtCorrAddProofId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPerAddProofId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lePeraddDocProof As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leCorraddDocProof As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtPerPincode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPerCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPerCountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPerAddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPerAddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPerAddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCorrPincode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCorrCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCorrCountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCorrAddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCorrAddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
End Class

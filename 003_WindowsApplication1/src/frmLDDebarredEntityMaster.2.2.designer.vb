Partial Class frmLDDebarredEntityMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        '
        'DtDOB.Properties
        '
        Me.DtDOB.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.DtDOB.Properties.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.DtDOB.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.DtDOB.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtDOB.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.DtDOB.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.DtDOB.Properties.AppearanceFocused.Options.UseFont = True
        Me.DtDOB.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.DtDOB.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.DtDOB.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtDOB.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.DtDOB.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.DtDOB.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.DtDOB.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.DtDOB.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DtDOB.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DtDOB.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DtDOB.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.DtDOB.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.DtDOB.Properties.NullDate = "  "
        Me.DtDOB.Size = New System.Drawing.Size(208, 24)
        Me.DtDOB.StyleController = Me.LayoutControl1
        Me.DtDOB.TabIndex = 118
        '
        'DtOrderDate
        '
        Me.DtOrderDate.EditValue = Nothing
        Me.DtOrderDate.Location = New System.Drawing.Point(566, 177)
        Me.DtOrderDate.MenuManager = Me.LDBarManager
        Me.DtOrderDate.Name = "DtOrderDate"
        Me.DtOrderDate.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.DtOrderDate.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtOrderDate.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.DtOrderDate.Properties.Appearance.Options.UseBackColor = True
        Me.DtOrderDate.Properties.Appearance.Options.UseFont = True
        Me.DtOrderDate.Properties.Appearance.Options.UseForeColor = True
        Me.DtOrderDate.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.DtOrderDate.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtOrderDate.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.DtOrderDate.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.DtOrderDate.Properties.AppearanceDisabled.Options.UseFont = True
        Me.DtOrderDate.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.DtOrderDate.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.DtOrderDate.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtOrderDate.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.DtOrderDate.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.DtOrderDate.Properties.AppearanceDropDown.Options.UseFont = True
        Me.DtOrderDate.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.DtOrderDate.Properties.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.DtOrderDate.Properties.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Black
        Me.DtOrderDate.Properties.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.DtOrderDate.Properties.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.DtOrderDate.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.DtOrderDate.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtOrderDate.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.DtOrderDate.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.DtOrderDate.Properties.AppearanceFocused.Options.UseFont = True
        Me.DtOrderDate.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.DtOrderDate.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.DtOrderDate.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtOrderDate.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.DtOrderDate.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.DtOrderDate.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.DtOrderDate.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.DtOrderDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DtOrderDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DtOrderDate.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DtOrderDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.DtOrderDate.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.DtOrderDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.DtOrderDate.Size = New System.Drawing.Size(156, 24)
        Me.DtOrderDate.StyleController = Me.LayoutControl1
        Me.DtOrderDate.TabIndex = 117
        '
        'cTxtApprovedBy
        '
        Me.cTxtApprovedBy.Location = New System.Drawing.Point(566, 289)
        Me.cTxtApprovedBy.MenuManager = Me.LDBarManager
        Me.cTxtApprovedBy.Name = "cTxtApprovedBy"
        Me.cTxtApprovedBy.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtApprovedBy.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtApprovedBy.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtApprovedBy.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtApprovedBy.Properties.Appearance.Options.UseFont = True
        Me.cTxtApprovedBy.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtApprovedBy.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtApprovedBy.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtApprovedBy.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtApprovedBy.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtApprovedBy.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtApprovedBy.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtApprovedBy.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.cTxtApprovedBy.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtApprovedBy.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtApprovedBy.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtApprovedBy.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtApprovedBy.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtApprovedBy.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtApprovedBy.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtApprovedBy.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtApprovedBy.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtApprovedBy.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtApprovedBy.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtApprovedBy.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtApprovedBy.Properties.MaxLength = 50
        Me.cTxtApprovedBy.Size = New System.Drawing.Size(156, 24)
        Me.cTxtApprovedBy.StyleController = Me.LayoutControl1
        Me.cTxtApprovedBy.TabIndex = 116
        '
        'cTxtRaisedBy
        '
        Me.cTxtRaisedBy.Location = New System.Drawing.Point(193, 289)
        Me.cTxtRaisedBy.MenuManager = Me.LDBarManager
        Me.cTxtRaisedBy.Name = "cTxtRaisedBy"
        Me.cTxtRaisedBy.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtRaisedBy.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtRaisedBy.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtRaisedBy.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtRaisedBy.Properties.Appearance.Options.UseFont = True
        Me.cTxtRaisedBy.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtRaisedBy.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtRaisedBy.Properties.MaxLength = 50
        Me.cTxtRaisedBy.Size = New System.Drawing.Size(208, 24)
        Me.cTxtRaisedBy.StyleController = Me.LayoutControl1
        Me.cTxtRaisedBy.TabIndex = 115
        '
        'cTxtRemarks
        '
        Me.cTxtRemarks.Location = New System.Drawing.Point(193, 317)
        Me.cTxtRemarks.MenuManager = Me.LDBarManager
        Me.cTxtRemarks.Name = "cTxtRemarks"
        Me.cTxtRemarks.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtRemarks.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtRemarks.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtRemarks.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtRemarks.Properties.Appearance.Options.UseFont = True
        Me.cTxtRemarks.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtRemarks.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtRemarks.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtRemarks.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtRemarks.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtRemarks.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtRemarks.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtRemarks.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.cTxtRemarks.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtRemarks.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtRemarks.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtRemarks.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtRemarks.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtRemarks.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtRemarks.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtRemarks.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtRemarks.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtRemarks.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtRemarks.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtRemarks.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtRemarks.Properties.MaxLength = 1000
        Me.cTxtRemarks.Size = New System.Drawing.Size(529, 24)
        Me.cTxtRemarks.StyleController = Me.LayoutControl1
        Me.cTxtRemarks.TabIndex = 113
        '
        'cTxtBankAcNo
        '
        Me.cTxtBankAcNo.Location = New System.Drawing.Point(193, 233)
        Me.cTxtBankAcNo.MenuManager = Me.LDBarManager
        Me.cTxtBankAcNo.Name = "cTxtBankAcNo"
        Me.cTxtBankAcNo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtBankAcNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBankAcNo.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtBankAcNo.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtBankAcNo.Properties.Appearance.Options.UseFont = True
        Me.cTxtBankAcNo.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtBankAcNo.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtBankAcNo.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBankAcNo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtBankAcNo.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtBankAcNo.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtBankAcNo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtBankAcNo.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.cTxtBankAcNo.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBankAcNo.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtBankAcNo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtBankAcNo.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtBankAcNo.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtBankAcNo.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtBankAcNo.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBankAcNo.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtBankAcNo.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtBankAcNo.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtBankAcNo.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtBankAcNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtBankAcNo.Properties.MaxLength = 40
        Me.cTxtBankAcNo.Size = New System.Drawing.Size(208, 24)
        Me.cTxtBankAcNo.StyleController = Me.LayoutControl1
        Me.cTxtBankAcNo.TabIndex = 111
        '
        'cTxtPenalty
        '
        Me.cTxtPenalty.Location = New System.Drawing.Point(193, 205)
        Me.cTxtPenalty.MenuManager = Me.LDBarManager
        Me.cTxtPenalty.Name = "cTxtPenalty"
        Me.cTxtPenalty.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtPenalty.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPenalty.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtPenalty.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtPenalty.Properties.Appearance.Options.UseFont = True
        Me.cTxtPenalty.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtPenalty.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtPenalty.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPenalty.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPenalty.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtPenalty.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtPenalty.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtPenalty.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.cTxtPenalty.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPenalty.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtPenalty.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtPenalty.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtPenalty.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtPenalty.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtPenalty.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPenalty.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPenalty.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtPenalty.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtPenalty.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtPenalty.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtPenalty.Properties.MaxLength = 20
        Me.cTxtPenalty.Size = New System.Drawing.Size(208, 24)
        Me.cTxtPenalty.StyleController = Me.LayoutControl1
        Me.cTxtPenalty.TabIndex = 109
        '
        'cTxtOrderNo
        '
        Me.cTxtOrderNo.Location = New System.Drawing.Point(193, 177)
        Me.cTxtOrderNo.MenuManager = Me.LDBarManager
        Me.cTxtOrderNo.Name = "cTxtOrderNo"
        Me.cTxtOrderNo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtOrderNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtOrderNo.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtOrderNo.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtOrderNo.Properties.Appearance.Options.UseFont = True
        Me.cTxtOrderNo.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtOrderNo.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtOrderNo.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtOrderNo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtOrderNo.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtOrderNo.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtOrderNo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtOrderNo.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.cTxtOrderNo.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtOrderNo.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtOrderNo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtOrderNo.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtOrderNo.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtOrderNo.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtOrderNo.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtOrderNo.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtOrderNo.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtOrderNo.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtOrderNo.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtOrderNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtOrderNo.Properties.MaxLength = 40
        Me.cTxtOrderNo.Size = New System.Drawing.Size(208, 24)
        Me.cTxtOrderNo.StyleController = Me.LayoutControl1
        Me.cTxtOrderNo.TabIndex = 107
        '
        'cTxtOrderSource
        '
        Me.cTxtOrderSource.Location = New System.Drawing.Point(566, 115)
        Me.cTxtOrderSource.MenuManager = Me.LDBarManager
        Me.cTxtOrderSource.Name = "cTxtOrderSource"
        Me.cTxtOrderSource.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtOrderSource.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtOrderSource.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cTxtOrderSource.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtOrderSource.Properties.Appearance.Options.UseFont = True
        Me.cTxtOrderSource.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtOrderSource.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtOrderSource.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtOrderSource.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtOrderSource.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtOrderSource.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtOrderSource.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtOrderSource.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.cTxtOrderSource.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtOrderSource.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtOrderSource.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtOrderSource.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtOrderSource.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtOrderSource.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtOrderSource.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtOrderSource.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtOrderSource.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtOrderSource.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtOrderSource.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtOrderSource.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtOrderSource.Properties.MaxLength = 20
        Me.cTxtOrderSource.Size = New System.Drawing.Size(156, 24)
        Me.cTxtOrderSource.StyleController = Me.LayoutControl1
        Me.cTxtOrderSource.TabIndex = 106
        '
        'cTxtOtherActionBy
        '
        Me.cTxtOtherActionBy.Location = New System.Drawing.Point(358, 87)
        Me.cTxtOtherActionBy.MenuManager = Me.LDBarManager
        Me.cTxtOtherActionBy.Name = "cTxtOtherActionBy"
        Me.cTxtOtherActionBy.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtOtherActionBy.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtOtherActionBy.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cTxtOtherActionBy.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtOtherActionBy.Properties.Appearance.Options.UseFont = True
        Me.cTxtOtherActionBy.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtOtherActionBy.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtOtherActionBy.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtOtherActionBy.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtOtherActionBy.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtOtherActionBy.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtOtherActionBy.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtOtherActionBy.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.cTxtOtherActionBy.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtOtherActionBy.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cTxtOtherActionBy.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtOtherActionBy.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtOtherActionBy.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtOtherActionBy.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtOtherActionBy.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtOtherActionBy.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtOtherActionBy.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtOtherActionBy.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtOtherActionBy.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtOtherActionBy.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtOtherActionBy.Properties.MaxLength = 25
        Me.cTxtOtherActionBy.Size = New System.Drawing.Size(364, 24)
        Me.cTxtOtherActionBy.StyleController = Me.LayoutControl1
        Me.cTxtOtherActionBy.TabIndex = 104
        Me.cTxtOtherActionBy.ToolTip = "Enter Other Debarred Action By "
        '
        'cTxtRegistrationNo
        '
        Me.cTxtRegistrationNo.Location = New System.Drawing.Point(566, 233)
        Me.cTxtRegistrationNo.MenuManager = Me.LDBarManager
        Me.cTxtRegistrationNo.Name = "cTxtRegistrationNo"
        Me.cTxtRegistrationNo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtRegistrationNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtRegistrationNo.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtRegistrationNo.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtRegistrationNo.Properties.Appearance.Options.UseFont = True
        Me.cTxtRegistrationNo.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtRegistrationNo.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtRegistrationNo.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtRegistrationNo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtRegistrationNo.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtRegistrationNo.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtRegistrationNo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtRegistrationNo.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.cTxtRegistrationNo.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtRegistrationNo.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtRegistrationNo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtRegistrationNo.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtRegistrationNo.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtRegistrationNo.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtRegistrationNo.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtRegistrationNo.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtRegistrationNo.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtRegistrationNo.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtRegistrationNo.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtRegistrationNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtRegistrationNo.Properties.MaxLength = 20
        Me.cTxtRegistrationNo.Size = New System.Drawing.Size(156, 24)
        Me.cTxtRegistrationNo.StyleController = Me.LayoutControl1
        Me.cTxtRegistrationNo.TabIndex = 103
        '
        'LeCity
        '
        Me.LeCity.Location = New System.Drawing.Point(121, 265)
        Me.LeCity.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LeCity.MenuManager = Me.LDBarManager
        Me.LeCity.Name = "LeCity"
        Me.LeCity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LeCity.Properties.NullText = ""
        Me.LeCity.Properties.PopupSizeable = False
        Me.LeCity.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.LeCity.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.LeCity.Properties.ShowPopupShadow = False
        Me.LeCity.Size = New System.Drawing.Size(232, 24)
        Me.LeCity.StyleController = Me.LayoutControl1
        Me.LeCity.TabIndex = 102
        '
        'LabelControl27
        '
        Me.LabelControl27.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl27.Location = New System.Drawing.Point(363, 349)
        Me.LabelControl27.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl27.Size = New System.Drawing.Size(115, 20)
        Me.LabelControl27.StyleController = Me.LayoutControl1
        Me.LabelControl27.TabIndex = 95
        Me.LabelControl27.Text = "PAN Number"
        '
        'LabelControl26
        '
        Me.LabelControl26.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl26.Location = New System.Drawing.Point(14, 349)
        Me.LabelControl26.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl26.Size = New System.Drawing.Size(103, 20)
        Me.LabelControl26.StyleController = Me.LayoutControl1
        Me.LabelControl26.TabIndex = 94
        Me.LabelControl26.Text = "Reason"
        Me.LabelControl26.Visible = False
        '
        'LabelControl25
        '
        Me.LabelControl25.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl25.Location = New System.Drawing.Point(363, 321)
        Me.LabelControl25.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl25.Size = New System.Drawing.Size(115, 20)
        Me.LabelControl25.StyleController = Me.LayoutControl1
        Me.LabelControl25.TabIndex = 93
        Me.LabelControl25.Text = "End Date"
        '
        'LabelControl24
        '
        Me.LabelControl24.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl24.Location = New System.Drawing.Point(14, 321)
        Me.LabelControl24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl24.Size = New System.Drawing.Size(103, 20)
        Me.LabelControl24.StyleController = Me.LayoutControl1
        Me.LabelControl24.TabIndex = 92
        Me.LabelControl24.Text = "Start Date"
        '
        'LabelControl23
        '
        Me.LabelControl23.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl23.Location = New System.Drawing.Point(363, 293)
        Me.LabelControl23.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl23.Size = New System.Drawing.Size(115, 20)
        Me.LabelControl23.StyleController = Me.LayoutControl1
        Me.LabelControl23.TabIndex = 91
        Me.LabelControl23.Text = "Telephone No"
        '
        'LabelControl22
        '
        Me.LabelControl22.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl22.Location = New System.Drawing.Point(14, 293)
        Me.LabelControl22.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl22.Size = New System.Drawing.Size(103, 20)
        Me.LabelControl22.StyleController = Me.LayoutControl1
    End Sub

End Class

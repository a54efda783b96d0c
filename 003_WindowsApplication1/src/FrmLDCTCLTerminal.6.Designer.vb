Partial Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.DtValidUpto.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.DtValidUpto.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.DtValidUpto.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtValidUpto.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.DtValidUpto.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.DtValidUpto.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.DtValidUpto.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.DtValidUpto.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DtValidUpto.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.DtValidUpto.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.DtValidUpto.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.DtValidUpto.Size = New System.Drawing.Size(241, 24)
        Me.DtValidUpto.StyleController = Me.LayoutControl5
        Me.DtValidUpto.TabIndex = 39
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Location = New System.Drawing.Point(2, 282)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(158, 20)
        Me.LabelControl1.StyleController = Me.LayoutControl5
        Me.LabelControl1.TabIndex = 19
        Me.LabelControl1.Text = "  Success"
        '
        'ChkSuccess
        '
        Me.ChkSuccess.Location = New System.Drawing.Point(164, 282)
        Me.ChkSuccess.MenuManager = Me.LDBarManager
        Me.ChkSuccess.Name = "ChkSuccess"
        Me.ChkSuccess.Properties.Caption = ""
        Me.ChkSuccess.Size = New System.Drawing.Size(28, 19)
        Me.ChkSuccess.StyleController = Me.LayoutControl5
        Me.ChkSuccess.TabIndex = 45
        '
        'cTxtODMApInDet
        '
        Me.cTxtODMApInDet.Location = New System.Drawing.Point(164, 254)
        Me.cTxtODMApInDet.MenuManager = Me.LDBarManager
        Me.cTxtODMApInDet.Name = "cTxtODMApInDet"
        Me.cTxtODMApInDet.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODMApInDet.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtODMApInDet.Properties.Appearance.Options.UseFont = True
        Me.cTxtODMApInDet.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtODMApInDet.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtODMApInDet.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODMApInDet.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtODMApInDet.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtODMApInDet.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtODMApInDet.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtODMApInDet.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtODMApInDet.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODMApInDet.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtODMApInDet.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtODMApInDet.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtODMApInDet.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtODMApInDet.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtODMApInDet.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODMApInDet.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtODMApInDet.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtODMApInDet.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtODMApInDet.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtODMApInDet.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtODMApInDet.Properties.MaxLength = 9
        Me.cTxtODMApInDet.Size = New System.Drawing.Size(516, 24)
        Me.cTxtODMApInDet.StyleController = Me.LayoutControl5
        Me.cTxtODMApInDet.TabIndex = 44
        '
        'cTxtODAuthPerson
        '
        Me.cTxtODAuthPerson.Location = New System.Drawing.Point(164, 226)
        Me.cTxtODAuthPerson.MenuManager = Me.LDBarManager
        Me.cTxtODAuthPerson.Name = "cTxtODAuthPerson"
        Me.cTxtODAuthPerson.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODAuthPerson.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtODAuthPerson.Properties.Appearance.Options.UseFont = True
        Me.cTxtODAuthPerson.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtODAuthPerson.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtODAuthPerson.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODAuthPerson.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtODAuthPerson.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtODAuthPerson.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtODAuthPerson.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtODAuthPerson.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtODAuthPerson.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODAuthPerson.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtODAuthPerson.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtODAuthPerson.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtODAuthPerson.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtODAuthPerson.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtODAuthPerson.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODAuthPerson.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtODAuthPerson.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtODAuthPerson.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtODAuthPerson.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtODAuthPerson.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtODAuthPerson.Properties.MaxLength = 50
        Me.cTxtODAuthPerson.Size = New System.Drawing.Size(516, 24)
        Me.cTxtODAuthPerson.StyleController = Me.LayoutControl5
        Me.cTxtODAuthPerson.TabIndex = 43
        '
        'cTxtODRegNo
        '
        Me.cTxtODRegNo.Location = New System.Drawing.Point(164, 198)
        Me.cTxtODRegNo.MenuManager = Me.LDBarManager
        Me.cTxtODRegNo.Name = "cTxtODRegNo"
        Me.cTxtODRegNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODRegNo.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtODRegNo.Properties.Appearance.Options.UseFont = True
        Me.cTxtODRegNo.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtODRegNo.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtODRegNo.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODRegNo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtODRegNo.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtODRegNo.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtODRegNo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtODRegNo.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtODRegNo.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODRegNo.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtODRegNo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtODRegNo.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtODRegNo.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtODRegNo.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtODRegNo.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODRegNo.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtODRegNo.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtODRegNo.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtODRegNo.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtODRegNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtODRegNo.Properties.MaxLength = 12
        Me.cTxtODRegNo.Size = New System.Drawing.Size(516, 24)
        Me.cTxtODRegNo.StyleController = Me.LayoutControl5
        Me.cTxtODRegNo.TabIndex = 42
        '
        'cTxtODSubBroker
        '
        Me.cTxtODSubBroker.Location = New System.Drawing.Point(164, 170)
        Me.cTxtODSubBroker.MenuManager = Me.LDBarManager
        Me.cTxtODSubBroker.Name = "cTxtODSubBroker"
        Me.cTxtODSubBroker.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODSubBroker.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtODSubBroker.Properties.Appearance.Options.UseFont = True
        Me.cTxtODSubBroker.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtODSubBroker.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtODSubBroker.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODSubBroker.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtODSubBroker.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtODSubBroker.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtODSubBroker.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtODSubBroker.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtODSubBroker.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODSubBroker.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtODSubBroker.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtODSubBroker.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtODSubBroker.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtODSubBroker.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtODSubBroker.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODSubBroker.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtODSubBroker.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtODSubBroker.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtODSubBroker.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtODSubBroker.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtODSubBroker.Properties.MaxLength = 50
        Me.cTxtODSubBroker.Size = New System.Drawing.Size(516, 24)
        Me.cTxtODSubBroker.StyleController = Me.LayoutControl5
        Me.cTxtODSubBroker.TabIndex = 41
        '
        'CboODPurpose
        '
        Me.CboODPurpose.EditValue = "TRD"
        Me.CboODPurpose.Location = New System.Drawing.Point(535, 142)
        Me.CboODPurpose.MenuManager = Me.LDBarManager
        Me.CboODPurpose.Name = "CboODPurpose"
        Me.CboODPurpose.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboODPurpose.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CboODPurpose.Properties.Appearance.Options.UseFont = True
        Me.CboODPurpose.Properties.Appearance.Options.UseForeColor = True
        Me.CboODPurpose.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CboODPurpose.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboODPurpose.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CboODPurpose.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CboODPurpose.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CboODPurpose.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CboODPurpose.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CboODPurpose.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboODPurpose.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CboODPurpose.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.CboODPurpose.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CboODPurpose.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CboODPurpose.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CboODPurpose.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboODPurpose.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CboODPurpose.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CboODPurpose.Properties.AppearanceFocused.Options.UseFont = True
        Me.CboODPurpose.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CboODPurpose.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CboODPurpose.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboODPurpose.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CboODPurpose.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CboODPurpose.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CboODPurpose.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CboODPurpose.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CboODPurpose.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CboODPurpose.Properties.Items.AddRange(New Object() {"TRD", " TST", " ADM", " VEW"})
        Me.CboODPurpose.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CboODPurpose.Size = New System.Drawing.Size(145, 24)
        Me.CboODPurpose.StyleController = Me.LayoutControl5
        Me.CboODPurpose.TabIndex = 40
        '
        'cTxtODPayment
        '
        Me.cTxtODPayment.Location = New System.Drawing.Point(164, 86)
        Me.cTxtODPayment.MenuManager = Me.LDBarManager
        Me.cTxtODPayment.Name = "cTxtODPayment"
        Me.cTxtODPayment.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODPayment.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtODPayment.Properties.Appearance.Options.UseFont = True
        Me.cTxtODPayment.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtODPayment.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtODPayment.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODPayment.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtODPayment.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtODPayment.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtODPayment.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtODPayment.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtODPayment.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODPayment.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtODPayment.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtODPayment.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtODPayment.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtODPayment.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtODPayment.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODPayment.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtODPayment.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtODPayment.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtODPayment.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtODPayment.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtODPayment.Properties.MaxLength = 25
        Me.cTxtODPayment.Size = New System.Drawing.Size(516, 24)
        Me.cTxtODPayment.StyleController = Me.LayoutControl5
        Me.cTxtODPayment.TabIndex = 37
        Me.cTxtODPayment.ToolTip = "Enter the nature of payment to the Approved Person"
        Me.cTxtODPayment.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'cTxtODNcfm
        '
        Me.cTxtODNcfm.Location = New System.Drawing.Point(164, 114)
        Me.cTxtODNcfm.MenuManager = Me.LDBarManager
        Me.cTxtODNcfm.Name = "cTxtODNcfm"
        Me.cTxtODNcfm.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODNcfm.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtODNcfm.Properties.Appearance.Options.UseFont = True
        Me.cTxtODNcfm.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtODNcfm.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtODNcfm.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODNcfm.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtODNcfm.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtODNcfm.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtODNcfm.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtODNcfm.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtODNcfm.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODNcfm.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtODNcfm.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtODNcfm.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtODNcfm.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtODNcfm.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtODNcfm.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODNcfm.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtODNcfm.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtODNcfm.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtODNcfm.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtODNcfm.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtODNcfm.Size = New System.Drawing.Size(516, 24)
        Me.cTxtODNcfm.StyleController = Me.LayoutControl5
        Me.cTxtODNcfm.TabIndex = 38
        '
        'DtODDisable
        '
        Me.DtODDisable.AllowDrop = True
        Me.DtODDisable.EditValue = Nothing
        Me.DtODDisable.Enabled = False
        Me.DtODDisable.EnterMoveNextControl = True
        Me.DtODDisable.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.DtODDisable.Location = New System.Drawing.Point(533, 58)
        Me.DtODDisable.MenuManager = Me.LDBarManager
        Me.DtODDisable.Name = "DtODDisable"
        Me.DtODDisable.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtODDisable.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.DtODDisable.Properties.Appearance.Options.UseFont = True
        Me.DtODDisable.Properties.Appearance.Options.UseForeColor = True
        Me.DtODDisable.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.DtODDisable.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtODDisable.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.DtODDisable.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.DtODDisable.Properties.AppearanceDisabled.Options.UseFont = True
        Me.DtODDisable.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.DtODDisable.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.DtODDisable.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtODDisable.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.DtODDisable.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.DtODDisable.Properties.AppearanceDropDown.Options.UseFont = True
        Me.DtODDisable.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.DtODDisable.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.DtODDisable.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtODDisable.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.DtODDisable.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.DtODDisable.Properties.AppearanceFocused.Options.UseFont = True
        Me.DtODDisable.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.DtODDisable.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.DtODDisable.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtODDisable.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.DtODDisable.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.DtODDisable.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.DtODDisable.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.DtODDisable.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DtODDisable.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.DtODDisable.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.DtODDisable.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.DtODDisable.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.DtODDisable.Size = New System.Drawing.Size(147, 24)
        Me.DtODDisable.StyleController = Me.LayoutControl5
        Me.DtODDisable.TabIndex = 36
        Me.DtODDisable.ToolTip = "Enter Date of Diabling of the CTCL ID in MM/DD/yyyy Format"
        Me.DtODDisable.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'CmbODStatus
        '
        Me.CmbODStatus.EditValue = "ACTIVE"
        Me.CmbODStatus.Location = New System.Drawing.Point(164, 58)
        Me.CmbODStatus.MenuManager = Me.LDBarManager
        Me.CmbODStatus.Name = "CmbODStatus"
        Me.CmbODStatus.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbODStatus.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CmbODStatus.Properties.Appearance.Options.UseFont = True
        Me.CmbODStatus.Properties.Appearance.Options.UseForeColor = True
        Me.CmbODStatus.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CmbODStatus.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbODStatus.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CmbODStatus.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CmbODStatus.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CmbODStatus.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CmbODStatus.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CmbODStatus.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbODStatus.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CmbODStatus.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.CmbODStatus.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CmbODStatus.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CmbODStatus.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CmbODStatus.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbODStatus.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CmbODStatus.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbODStatus.Properties.AppearanceFocused.Options.UseFont = True
        Me.CmbODStatus.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbODStatus.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CmbODStatus.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbODStatus.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CmbODStatus.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CmbODStatus.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CmbODStatus.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CmbODStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbODStatus.Properties.Items.AddRange(New Object() {"ACTIVE", "DISABLED  "})
        Me.CmbODStatus.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CmbODStatus.Size = New System.Drawing.Size(239, 24)
        Me.CmbODStatus.StyleController = Me.LayoutControl5
        Me.CmbODStatus.TabIndex = 35
        Me.CmbODStatus.ToolTip = "Select Status of CTCL ID"
        Me.CmbODStatus.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'DtODAlloted
        '
        Me.DtODAlloted.AllowDrop = True
        Me.DtODAlloted.EditValue = Nothing
        Me.DtODAlloted.Enabled = False
        Me.DtODAlloted.EnterMoveNextControl = True
        Me.DtODAlloted.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.DtODAlloted.Location = New System.Drawing.Point(533, 30)
        Me.DtODAlloted.MenuManager = Me.LDBarManager
        Me.DtODAlloted.Name = "DtODAlloted"
        Me.DtODAlloted.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtODAlloted.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.DtODAlloted.Properties.Appearance.Options.UseFont = True
        Me.DtODAlloted.Properties.Appearance.Options.UseForeColor = True
        Me.DtODAlloted.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.DtODAlloted.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtODAlloted.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.DtODAlloted.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.DtODAlloted.Properties.AppearanceDisabled.Options.UseFont = True
        Me.DtODAlloted.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.DtODAlloted.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.DtODAlloted.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtODAlloted.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.DtODAlloted.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.DtODAlloted.Properties.AppearanceDropDown.Options.UseFont = True
        Me.DtODAlloted.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.DtODAlloted.Properties.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.DtODAlloted.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtODAlloted.Properties.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.DtODAlloted.Properties.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.DtODAlloted.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.DtODAlloted.Properties.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.DtODAlloted.Properties.AppearanceDropDownHeaderHighlight.BackColor = System.Drawing.Color.White
        Me.DtODAlloted.Properties.AppearanceDropDownHeaderHighlight.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtODAlloted.Properties.AppearanceDropDownHeaderHighlight.ForeColor = System.Drawing.Color.Blue
        Me.DtODAlloted.Properties.AppearanceDropDownHeaderHighlight.Options.UseBackColor = True
        Me.DtODAlloted.Properties.AppearanceDropDownHeaderHighlight.Options.UseFont = True
        Me.DtODAlloted.Properties.AppearanceDropDownHeaderHighlight.Options.UseForeColor = True
        Me.DtODAlloted.Properties.AppearanceDropDownHighlight.BackColor = System.Drawing.Color.White
        Me.DtODAlloted.Properties.AppearanceDropDownHighlight.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtODAlloted.Properties.AppearanceDropDownHighlight.ForeColor = System.Drawing.Color.Blue
        Me.DtODAlloted.Properties.AppearanceDropDownHighlight.Options.UseBackColor = True
        Me.DtODAlloted.Properties.AppearanceDropDownHighlight.Options.UseFont = True
        Me.DtODAlloted.Properties.AppearanceDropDownHighlight.Options.UseForeColor = True
        Me.DtODAlloted.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.DtODAlloted.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtODAlloted.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.DtODAlloted.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.DtODAlloted.Properties.AppearanceFocused.Options.UseFont = True
        Me.DtODAlloted.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.DtODAlloted.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.DtODAlloted.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtODAlloted.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.DtODAlloted.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.DtODAlloted.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.DtODAlloted.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.DtODAlloted.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.DtODAlloted.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.DtODAlloted.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.DtODAlloted.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.DtODAlloted.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.DtODAlloted.Size = New System.Drawing.Size(147, 24)
    End Sub
End Class

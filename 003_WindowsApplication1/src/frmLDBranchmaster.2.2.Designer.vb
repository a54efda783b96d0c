Partial Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        '
        'cTxtCTCLCurr
        '
        Me.cTxtCTCLCurr.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCTCLCurr.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.cTxtCTCLCurr.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtCTCLCurr.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtCTCLCurr.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtCTCLCurr.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cTxtCTCLCurr.Size = New System.Drawing.Size(251, 20)
        Me.cTxtCTCLCurr.StyleController = Me.LayoutControl1
        Me.cTxtCTCLCurr.TabIndex = 40
        '
        'cTxtCTCLFOCode
        '
        Me.cTxtCTCLFOCode.Enabled = False
        Me.cTxtCTCLFOCode.Location = New System.Drawing.Point(119, 271)
        Me.cTxtCTCLFOCode.MenuManager = Me.brMainMenu
        Me.cTxtCTCLFOCode.Name = "cTxtCTCLFOCode"
        Me.cTxtCTCLFOCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtCTCLFOCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCTCLFOCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtCTCLFOCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtCTCLFOCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtCTCLFOCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtCTCLFOCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtCTCLFOCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCTCLFOCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtCTCLFOCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtCTCLFOCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtCTCLFOCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtCTCLFOCode.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.cTxtCTCLFOCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCTCLFOCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtCTCLFOCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtCTCLFOCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtCTCLFOCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtCTCLFOCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtCTCLFOCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCTCLFOCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtCTCLFOCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtCTCLFOCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtCTCLFOCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtCTCLFOCode.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cTxtCTCLFOCode.Size = New System.Drawing.Size(263, 20)
        Me.cTxtCTCLFOCode.StyleController = Me.LayoutControl1
        Me.cTxtCTCLFOCode.TabIndex = 39
        '
        'ctxtServiceBranch
        '
        Me.ctxtServiceBranch.Enabled = False
        Me.ctxtServiceBranch.Location = New System.Drawing.Point(708, 127)
        Me.ctxtServiceBranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtServiceBranch.MenuManager = Me.brMainMenu
        Me.ctxtServiceBranch.Name = "ctxtServiceBranch"
        Me.ctxtServiceBranch.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtServiceBranch.Properties.Appearance.Options.UseFont = True
        Me.ctxtServiceBranch.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtServiceBranch.Properties.MaxLength = 4
        Me.ctxtServiceBranch.Size = New System.Drawing.Size(85, 20)
        Me.ctxtServiceBranch.StyleController = Me.LayoutControl1
        Me.ctxtServiceBranch.TabIndex = 38
        '
        'leBranchSubType
        '
        Me.leBranchSubType.Enabled = False
        Me.leBranchSubType.Location = New System.Drawing.Point(490, 247)
        Me.leBranchSubType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leBranchSubType.MenuManager = Me.brMainMenu
        Me.leBranchSubType.Name = "leBranchSubType"
        Me.leBranchSubType.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leBranchSubType.Properties.Appearance.Options.UseFont = True
        Me.leBranchSubType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leBranchSubType.Properties.NullText = ""
        Me.leBranchSubType.Size = New System.Drawing.Size(303, 20)
        Me.leBranchSubType.StyleController = Me.LayoutControl1
        Me.leBranchSubType.TabIndex = 37
        '
        'lebranchcmsyes
        '
        Me.lebranchcmsyes.Enabled = False
        Me.lebranchcmsyes.Location = New System.Drawing.Point(456, 446)
        Me.lebranchcmsyes.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lebranchcmsyes.MenuManager = Me.brMainMenu
        Me.lebranchcmsyes.Name = "lebranchcmsyes"
        Me.lebranchcmsyes.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lebranchcmsyes.Properties.Appearance.Options.UseFont = True
        Me.lebranchcmsyes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lebranchcmsyes.Properties.NullText = ""
        Me.lebranchcmsyes.Size = New System.Drawing.Size(143, 20)
        Me.lebranchcmsyes.StyleController = Me.LayoutControl1
        Me.lebranchcmsyes.TabIndex = 36
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(332, 295)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl2.Size = New System.Drawing.Size(78, 16)
        Me.LabelControl2.StyleController = Me.LayoutControl1
        Me.LabelControl2.TabIndex = 35
        Me.LabelControl2.Text = "  Save To NSDL"
        '
        'ccboDPID
        '
        Me.ccboDPID.Enabled = False
        Me.ccboDPID.Location = New System.Drawing.Point(172, 295)
        Me.ccboDPID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ccboDPID.MenuManager = Me.brMainMenu
        Me.ccboDPID.Name = "ccboDPID"
        Me.ccboDPID.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccboDPID.Properties.Appearance.Options.UseFont = True
        Me.ccboDPID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboDPID.Size = New System.Drawing.Size(156, 20)
        Me.ccboDPID.StyleController = Me.LayoutControl1
        Me.ccboDPID.TabIndex = 33
        '
        'chkSaveToNSDL
        '
        Me.chkSaveToNSDL.Location = New System.Drawing.Point(414, 295)
        Me.chkSaveToNSDL.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkSaveToNSDL.MenuManager = Me.brMainMenu
        Me.chkSaveToNSDL.Name = "chkSaveToNSDL"
        Me.chkSaveToNSDL.Properties.Caption = ""
        Me.chkSaveToNSDL.Size = New System.Drawing.Size(24, 19)
        Me.chkSaveToNSDL.StyleController = Me.LayoutControl1
        Me.chkSaveToNSDL.TabIndex = 32
        '
        'grconldfirmname
        '
        Me.grconldfirmname.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconldfirmname.Location = New System.Drawing.Point(526, 31)
        Me.grconldfirmname.MainView = Me.grvwldfirmname
        Me.grconldfirmname.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconldfirmname.MenuManager = Me.brMainMenu
        Me.grconldfirmname.Name = "grconldfirmname"
        Me.grconldfirmname.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repochk})
        Me.grconldfirmname.Size = New System.Drawing.Size(267, 68)
        Me.grconldfirmname.TabIndex = 27
        Me.grconldfirmname.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwldfirmname})
        '
        'grvwldfirmname
        '
        Me.grvwldfirmname.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3})
        Me.grvwldfirmname.GridControl = Me.grconldfirmname
        Me.grvwldfirmname.Name = "grvwldfirmname"
        Me.grvwldfirmname.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.Caption = "Sel"
        Me.GridColumn1.FieldName = "SEL"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 50
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.Caption = "Firm Number"
        Me.GridColumn2.FieldName = "CUSERFIRMCODE"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 155
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.Caption = "CSEL"
        Me.GridColumn3.FieldName = "CSEL"
        Me.GridColumn3.Name = "GridColumn3"
        '
        'Repochk
        '
        Me.Repochk.AutoHeight = False
        Me.Repochk.Caption = "Check"
        Me.Repochk.Name = "Repochk"
        Me.Repochk.ValueChecked = CType(1.0!, Single)
        Me.Repochk.ValueGrayed = CType(0.0!, Single)
        Me.Repochk.ValueUnchecked = CType(0.0!, Single)
        '
        'ctxtauthorisedsign2
        '
        Me.ctxtauthorisedsign2.Enabled = False
        Me.ctxtauthorisedsign2.Location = New System.Drawing.Point(415, 499)
        Me.ctxtauthorisedsign2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtauthorisedsign2.MenuManager = Me.brMainMenu
        Me.ctxtauthorisedsign2.Name = "ctxtauthorisedsign2"
        Me.ctxtauthorisedsign2.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtauthorisedsign2.Properties.Appearance.Options.UseFont = True
        Me.ctxtauthorisedsign2.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtauthorisedsign2.Size = New System.Drawing.Size(378, 20)
        Me.ctxtauthorisedsign2.StyleController = Me.LayoutControl1
        Me.ctxtauthorisedsign2.TabIndex = 26
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 295)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(78, 16)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 34
        Me.LabelControl1.Text = "  Save To CDSL"
        '
        'ctxtauthorisedsign1
        '
        Me.ctxtauthorisedsign1.Enabled = False
        Me.ctxtauthorisedsign1.Location = New System.Drawing.Point(26, 499)
        Me.ctxtauthorisedsign1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtauthorisedsign1.MenuManager = Me.brMainMenu
        Me.ctxtauthorisedsign1.Name = "ctxtauthorisedsign1"
        Me.ctxtauthorisedsign1.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtauthorisedsign1.Properties.Appearance.Options.UseFont = True
        Me.ctxtauthorisedsign1.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtauthorisedsign1.Size = New System.Drawing.Size(371, 20)
        Me.ctxtauthorisedsign1.StyleController = Me.LayoutControl1
        Me.ctxtauthorisedsign1.TabIndex = 25
        '
        'ddpbranchclosedate
        '
        Me.ddpbranchclosedate.EditValue = ""
        Me.ddpbranchclosedate.Enabled = False
        Me.ddpbranchclosedate.Location = New System.Drawing.Point(486, 151)
        Me.ddpbranchclosedate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpbranchclosedate.MenuManager = Me.brMainMenu
        Me.ddpbranchclosedate.Name = "ddpbranchclosedate"
        Me.ddpbranchclosedate.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpbranchclosedate.Properties.Appearance.Options.UseFont = True
        Me.ddpbranchclosedate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpbranchclosedate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpbranchclosedate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpbranchclosedate.Size = New System.Drawing.Size(154, 20)
        Me.ddpbranchclosedate.StyleController = Me.LayoutControl1
        Me.ddpbranchclosedate.TabIndex = 9
        '
        'chkSaveToCDSL
        '
        Me.chkSaveToCDSL.Location = New System.Drawing.Point(94, 295)
        Me.chkSaveToCDSL.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkSaveToCDSL.MenuManager = Me.brMainMenu
        Me.chkSaveToCDSL.Name = "chkSaveToCDSL"
        Me.chkSaveToCDSL.Properties.Caption = ""
        Me.chkSaveToCDSL.Size = New System.Drawing.Size(35, 19)
        Me.chkSaveToCDSL.StyleController = Me.LayoutControl1
        Me.chkSaveToCDSL.TabIndex = 31
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.grconldbranchdetails)
        Me.PanelControl1.Location = New System.Drawing.Point(7, 528)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(791, 89)
        Me.PanelControl1.TabIndex = 30
        '
        'grconldbranchdetails
        '
        Me.grconldbranchdetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconldbranchdetails.Location = New System.Drawing.Point(5, 4)
        Me.grconldbranchdetails.MainView = Me.grvwldbranchdetails
        Me.grconldbranchdetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconldbranchdetails.MenuManager = Me.brMainMenu
        Me.grconldbranchdetails.Name = "grconldbranchdetails"
        Me.grconldbranchdetails.Size = New System.Drawing.Size(755, 106)
        Me.grconldbranchdetails.TabIndex = 0
        Me.grconldbranchdetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwldbranchdetails})
        '
        'grvwldbranchdetails
        '
        Me.grvwldbranchdetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn25, Me.GridColumn26, Me.GridColumn27, Me.GridColumn28, Me.GridColumn29, Me.GridColumn30})
        Me.grvwldbranchdetails.GridControl = Me.grconldbranchdetails
        Me.grvwldbranchdetails.Name = "grvwldbranchdetails"
        Me.grvwldbranchdetails.OptionsView.ColumnAutoWidth = False
        Me.grvwldbranchdetails.OptionsView.ShowGroupPanel = False
        Me.grvwldbranchdetails.ScrollStyle = DevExpress.XtraGrid.Views.Grid.ScrollStyleFlags.LiveHorzScroll
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceCell.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceHeader.Options.UseFont = True
        Me.GridColumn4.Caption = "Br.Code"
        Me.GridColumn4.FieldName = "BRANCHCODE"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 0
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn5.AppearanceCell.Options.UseFont = True
        Me.GridColumn5.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn5.AppearanceHeader.Options.UseFont = True
        Me.GridColumn5.Caption = "Br. Name"
        Me.GridColumn5.FieldName = "BRANCHNAME"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 1
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn6.AppearanceCell.Options.UseFont = True
        Me.GridColumn6.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn6.AppearanceHeader.Options.UseFont = True
        Me.GridColumn6.Caption = "Default"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 2
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn7.AppearanceCell.Options.UseFont = True
        Me.GridColumn7.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn7.AppearanceHeader.Options.UseFont = True
        Me.GridColumn7.Caption = "Email"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 3
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn8.AppearanceCell.Options.UseFont = True
        Me.GridColumn8.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn8.AppearanceHeader.Options.UseFont = True
        Me.GridColumn8.Caption = "FTP Dir"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 4
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn9.AppearanceCell.Options.UseFont = True
        Me.GridColumn9.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn9.AppearanceHeader.Options.UseFont = True
        Me.GridColumn9.Caption = "Auth. Sign1"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 5
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn10.AppearanceCell.Options.UseFont = True
        Me.GridColumn10.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn10.AppearanceHeader.Options.UseFont = True
        Me.GridColumn10.Caption = "Auth. Sign2"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 6
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn11.AppearanceCell.Options.UseFont = True
        Me.GridColumn11.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn11.AppearanceHeader.Options.UseFont = True
        Me.GridColumn11.Caption = "Address1"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 7
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn12.AppearanceCell.Options.UseFont = True
        Me.GridColumn12.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn12.AppearanceHeader.Options.UseFont = True
        Me.GridColumn12.Caption = "Address2"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 8
        Me.GridColumn12.Width = 66
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn13.AppearanceCell.Options.UseFont = True
        Me.GridColumn13.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn13.AppearanceHeader.Options.UseFont = True
        Me.GridColumn13.Caption = "Address3"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 9
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn14.AppearanceCell.Options.UseFont = True
        Me.GridColumn14.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn14.AppearanceHeader.Options.UseFont = True
        Me.GridColumn14.Caption = "CTCL Br.Code"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 10
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn15.AppearanceCell.Options.UseFont = True
        Me.GridColumn15.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn15.AppearanceHeader.Options.UseFont = True
        Me.GridColumn15.Caption = "CTCL Dealer"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 11
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn16.AppearanceCell.Options.UseFont = True
        Me.GridColumn16.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn16.AppearanceHeader.Options.UseFont = True
        Me.GridColumn16.Caption = "RO Code"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 12
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn17.AppearanceCell.Options.UseFont = True
        Me.GridColumn17.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn17.AppearanceHeader.Options.UseFont = True
        Me.GridColumn17.Caption = "HDFC CMS"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 13
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn18.AppearanceCell.Options.UseFont = True
        Me.GridColumn18.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn18.AppearanceHeader.Options.UseFont = True
        Me.GridColumn18.Caption = "UTI CMS"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 14
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn19.AppearanceCell.Options.UseFont = True
        Me.GridColumn19.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn19.AppearanceHeader.Options.UseFont = True
        Me.GridColumn19.Caption = "CITI CMS"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 15
        '
        'GridColumn20
        '
        Me.GridColumn20.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn20.AppearanceCell.Options.UseFont = True
        Me.GridColumn20.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn20.AppearanceHeader.Options.UseFont = True
        Me.GridColumn20.Caption = "Active"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 16
        '
        'GridColumn21
        '
        Me.GridColumn21.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn21.AppearanceCell.Options.UseFont = True
        Me.GridColumn21.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn21.AppearanceHeader.Options.UseFont = True
        Me.GridColumn21.Caption = "Telephone"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 17
        '
        'GridColumn22
        '
        Me.GridColumn22.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn22.AppearanceCell.Options.UseFont = True
        Me.GridColumn22.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn22.AppearanceHeader.Options.UseFont = True
        Me.GridColumn22.Caption = "Br. Type"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 18
        '
        'GridColumn23
        '
        Me.GridColumn23.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn23.AppearanceCell.Options.UseFont = True
        Me.GridColumn23.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn23.AppearanceHeader.Options.UseFont = True
        Me.GridColumn23.Caption = "Contact Person"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 19
        '
        'GridColumn24
        '
        Me.GridColumn24.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn24.AppearanceCell.Options.UseFont = True
        Me.GridColumn24.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn24.AppearanceHeader.Options.UseFont = True
        Me.GridColumn24.Caption = "Open Dt."
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 20
        '
        'GridColumn25
        '
        Me.GridColumn25.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn25.AppearanceCell.Options.UseFont = True
        Me.GridColumn25.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn25.AppearanceHeader.Options.UseFont = True
        Me.GridColumn25.Caption = "Close Dt."
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 21
        '
        'GridColumn26
        '
        Me.GridColumn26.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn26.AppearanceCell.Options.UseFont = True
        Me.GridColumn26.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn26.AppearanceHeader.Options.UseFont = True
        Me.GridColumn26.Caption = "ICICI CMS"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 22
        '
        'GridColumn27
        '
        Me.GridColumn27.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn27.AppearanceCell.Options.UseFont = True
        Me.GridColumn27.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn27.AppearanceHeader.Options.UseFont = True
        Me.GridColumn27.Caption = "SCB CMS"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 23
        '
        'GridColumn28
        '
        Me.GridColumn28.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn28.AppearanceCell.Options.UseFont = True
        Me.GridColumn28.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn28.AppearanceHeader.Options.UseFont = True
        Me.GridColumn28.Caption = "NORBENO CMS"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 24
        '
        'GridColumn29
        '
        Me.GridColumn29.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn29.AppearanceCell.Options.UseFont = True
        Me.GridColumn29.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn29.AppearanceHeader.Options.UseFont = True
        Me.GridColumn29.Caption = "Mobile No."
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 25
        '
        'GridColumn30
        '
        Me.GridColumn30.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn30.AppearanceCell.Options.UseFont = True
        Me.GridColumn30.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn30.AppearanceHeader.Options.UseFont = True
        Me.GridColumn30.Caption = "IP Address"
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 26
        '
        'ddpbranchopendate
        '
        Me.ddpbranchopendate.EditValue = ""
        Me.ddpbranchopendate.Enabled = False
        Me.ddpbranchopendate.Location = New System.Drawing.Point(119, 151)
        Me.ddpbranchopendate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpbranchopendate.MenuManager = Me.brMainMenu
        Me.ddpbranchopendate.Name = "ddpbranchopendate"
        Me.ddpbranchopendate.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpbranchopendate.Properties.Appearance.Options.UseFont = True
        Me.ddpbranchopendate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpbranchopendate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpbranchopendate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpbranchopendate.Size = New System.Drawing.Size(262, 20)
        Me.ddpbranchopendate.StyleController = Me.LayoutControl1
        Me.ddpbranchopendate.TabIndex = 8
        '
        'lebranchcmsicici
        '
        Me.lebranchcmsicici.Enabled = False
        Me.lebranchcmsicici.Location = New System.Drawing.Point(249, 446)
        Me.lebranchcmsicici.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lebranchcmsicici.MenuManager = Me.brMainMenu
        Me.lebranchcmsicici.Name = "lebranchcmsicici"
        Me.lebranchcmsicici.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lebranchcmsicici.Properties.Appearance.Options.UseFont = True
        Me.lebranchcmsicici.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lebranchcmsicici.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.lebranchcmsicici.Properties.NullText = ""
        Me.lebranchcmsicici.Size = New System.Drawing.Size(159, 20)
        Me.lebranchcmsicici.StyleController = Me.LayoutControl1
        Me.lebranchcmsicici.TabIndex = 24
        '
        'lebranchcmsscb
        '
        Me.lebranchcmsscb.Enabled = False
        Me.lebranchcmsscb.Location = New System.Drawing.Point(44, 422)
        Me.lebranchcmsscb.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lebranchcmsscb.MenuManager = Me.brMainMenu
        Me.lebranchcmsscb.Name = "lebranchcmsscb"
        Me.lebranchcmsscb.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lebranchcmsscb.Properties.Appearance.Options.UseFont = True
        Me.lebranchcmsscb.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lebranchcmsscb.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.lebranchcmsscb.Properties.NullText = ""
        Me.lebranchcmsscb.Size = New System.Drawing.Size(165, 20)
        Me.lebranchcmsscb.StyleController = Me.LayoutControl1
        Me.lebranchcmsscb.TabIndex = 19
        '
        'lebranchcmsuti
        '
        Me.lebranchcmsuti.Enabled = False
        Me.lebranchcmsuti.Location = New System.Drawing.Point(44, 446)
        Me.lebranchcmsuti.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lebranchcmsuti.MenuManager = Me.brMainMenu
        Me.lebranchcmsuti.Name = "lebranchcmsuti"
        Me.lebranchcmsuti.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class

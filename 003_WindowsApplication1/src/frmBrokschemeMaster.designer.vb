Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBrokschemeMaster))
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repoldclosuredt = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.grcolturnoverprodcd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.stcLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stcTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl3 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl4 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl5 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl6 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl7 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl8 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl9 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl10 = New DevExpress.XtraBars.BarDockControl()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemDateEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn34 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn35 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl7 = New DevExpress.XtraEditors.PanelControl()
        Me.chkCheckWithDp = New DevExpress.XtraEditors.CheckEdit()
        Me.chkReverseBrokSlab = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtReversalSchemeCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl7 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.ntxtmarginmoneymax = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtmarginmoneymin = New DevExpress.XtraEditors.TextEdit()
        Me.ddpEndDate = New DevExpress.XtraEditors.DateEdit()
        Me.chkSEBI10000Retain = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.ddpStartDate = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtACOPcharges = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtSchemeDesc = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtSchemeCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.leFirm = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.BarDockControl11 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl12 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl13 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl14 = New DevExpress.XtraBars.BarDockControl()
        Me.imgBrokSchemeMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.stbarstatus = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem()
        Me.barStaticItemfrmInwardDate = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem3 = New DevExpress.XtraBars.BarStaticItem()
        Me.stbarMaker = New DevExpress.XtraBars.BarStaticItem()
        Me.tbpagecytevo = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.grconldjobbingbrokerage = New DevExpress.XtraGrid.GridControl()
        Me.grvwldjobbingbrokerage = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grcoljobbexchg = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoljobbbooktype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoljobbbrokcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoljobbvalidupto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoljobbproddesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoljobbgroupcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoljobbprodcd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.grconlddeliverybrokerage = New DevExpress.XtraGrid.GridControl()
        Me.grvwlddeliverybrokerage = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grcoldelivexchg = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoldelivbooktype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoldelivchargecode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoldelivvalidupto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repodtdeliveryvalidupto = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.grcoldelivproddesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoldelivgroupcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoldelivprodcd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl6 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.grconldturnoverbrokerage = New DevExpress.XtraGrid.GridControl()
        Me.grvwldturnoverbrokerage = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grcolturnoverexchg = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolturnoverbooktype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolturnoverchargecode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolturnovervalidupto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemDateEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.grcolturnoverproddesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolturnovergroupcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.grconldextrabrokerage = New DevExpress.XtraGrid.GridControl()
        Me.grvwextrabrokerage = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grcolextraexchg = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolextrabooktype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolextrachargecode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolextravalidupto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemDateEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.grcolextraproddesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolextragroupcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolextraprodcd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DataNavigator1 = New DevExpress.XtraEditors.DataNavigator()
        CType(Me.Repoldclosuredt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repoldclosuredt.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit4.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl7.SuspendLayout()
        CType(Me.chkCheckWithDp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkReverseBrokSlab.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtReversalSchemeCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl7.SuspendLayout()
        CType(Me.ntxtmarginmoneymax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtmarginmoneymin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpEndDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpEndDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSEBI10000Retain.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpStartDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpStartDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtACOPcharges.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSchemeDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSchemeCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leFirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBrokSchemeMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbpagecytevo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.grconldjobbingbrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwldjobbingbrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.grconlddeliverybrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwlddeliverybrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repodtdeliveryvalidupto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repodtdeliveryvalidupto.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl6.SuspendLayout()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.grconldturnoverbrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwldturnoverbrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit3.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.grconldextrabrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwextrabrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit2.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNFillDisplay.Appearance.ForeColor = System.Drawing.Color.Black
        Me.DNFillDisplay.Appearance.Options.UseBackColor = True
        Me.DNFillDisplay.Appearance.Options.UseFont = True
        Me.DNFillDisplay.Appearance.Options.UseForeColor = True
        Me.DNFillDisplay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.DNFillDisplay.Buttons.Append.Visible = False
        Me.DNFillDisplay.Buttons.CancelEdit.Visible = False
        Me.DNFillDisplay.Buttons.EndEdit.Visible = False
        Me.DNFillDisplay.Buttons.NextPage.Visible = False
        Me.DNFillDisplay.Buttons.PrevPage.Visible = False
        Me.DNFillDisplay.Buttons.Remove.Visible = False
        Me.DNFillDisplay.Location = New System.Drawing.Point(784, -36)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 25)
        Me.DNFillDisplay.TabIndex = 267
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DNFillDisplay.TextStringFormat = "Record {0} of {1}"
        '
        'GridColumn28
        '
        Me.GridColumn28.Caption = "Pick Up List Name"
        Me.GridColumn28.Name = "Pick Up List Name"
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 6
        '
        'GridColumn27
        '
        Me.GridColumn27.Caption = "Venue Name"
        Me.GridColumn27.Name = "Venue Name"
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 5
        '
        'GridColumn26
        '
        Me.GridColumn26.Caption = "Group Vertical Name"
        Me.GridColumn26.Name = "Group Vertical Name"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 4
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "Department Name"
        Me.GridColumn25.Name = "Department Name"
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 3
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "Invite Type"
        Me.GridColumn24.Name = "Invite Type"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 2
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "Invite Name"
        Me.GridColumn23.Name = "Invite Name"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 1
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "Invitaion Date"
        Me.GridColumn22.Name = "Invitaion Date"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 0
        '
        'Repoldclosuredt
        '
        Me.Repoldclosuredt.AutoHeight = False
        Me.Repoldclosuredt.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Repoldclosuredt.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Repoldclosuredt.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.Repoldclosuredt.Name = "Repoldclosuredt"
        '
        'grcolturnoverprodcd
        '
        Me.grcolturnoverprodcd.Caption = "Product Code"
        Me.grcolturnoverprodcd.FieldName = "PRODCD"
        Me.grcolturnoverprodcd.Name = "grcolturnoverprodcd"
        '
        'stcLabelController
        '
        Me.stcLabelController.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.Appearance.Options.UseFont = True
        Me.stcLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcLabelController.AppearanceFocused.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceFocused.Options.UseFont = True
        Me.stcLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'stcTextController
        '
        Me.stcTextController.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.stcTextController.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.Appearance.Options.UseBackColor = True
        Me.stcTextController.Appearance.Options.UseFont = True
        Me.stcTextController.Appearance.Options.UseForeColor = True
        Me.stcTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDisabled.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stcTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stcTextController.AppearanceDisabled.Options.UseFont = True
        Me.stcTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stcTextController.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDown.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceDropDown.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDown.Options.UseFont = True
        Me.stcTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stcTextController.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stcTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stcTextController.AppearanceFocused.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stcTextController.AppearanceFocused.Options.UseFont = True
        Me.stcTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stcTextController.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceReadOnly.Options.UseBackColor = True
        Me.stcTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stcTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Nothing
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 650)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1020, 29)
        Me.barDockControlRight.Manager = Nothing
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 650)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 679)
        Me.barDockControlBottom.Manager = Nothing
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1020, 0)
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlTop.Manager = Nothing
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1020, 0)
        '
        'BarDockControl1
        '
        Me.BarDockControl1.CausesValidation = False
        Me.BarDockControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl1.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl1.Manager = Nothing
        Me.BarDockControl1.Size = New System.Drawing.Size(0, 0)
        '
        'BarDockControl2
        '
        Me.BarDockControl2.CausesValidation = False
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl2.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl2.Manager = Nothing
        Me.BarDockControl2.Size = New System.Drawing.Size(0, 0)
        '
        'BarDockControl3
        '
        Me.BarDockControl3.CausesValidation = False
        Me.BarDockControl3.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl3.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl3.Manager = Nothing
        Me.BarDockControl3.Size = New System.Drawing.Size(0, 0)
        '
        'BarDockControl4
        '
        Me.BarDockControl4.CausesValidation = False
        Me.BarDockControl4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl4.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl4.Manager = Nothing
        Me.BarDockControl4.Size = New System.Drawing.Size(0, 0)
        '
        'BarDockControl5
        '
        Me.BarDockControl5.CausesValidation = False
        Me.BarDockControl5.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl5.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl5.Manager = Nothing
        Me.BarDockControl5.Size = New System.Drawing.Size(0, 0)
        '
        'BarDockControl6
        '
        Me.BarDockControl6.CausesValidation = False
        Me.BarDockControl6.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl6.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl6.Manager = Nothing
        Me.BarDockControl6.Size = New System.Drawing.Size(0, 0)
        '
        'BarDockControl7
        '
        Me.BarDockControl7.CausesValidation = False
        Me.BarDockControl7.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl7.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl7.Manager = Nothing
        Me.BarDockControl7.Size = New System.Drawing.Size(0, 0)
        '
        'BarDockControl8
        '
        Me.BarDockControl8.CausesValidation = False
        Me.BarDockControl8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl8.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl8.Manager = Nothing
        Me.BarDockControl8.Size = New System.Drawing.Size(0, 0)
        '
        'BarDockControl9
        '
        Me.BarDockControl9.CausesValidation = False
        Me.BarDockControl9.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl9.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl9.Manager = Nothing
        Me.BarDockControl9.Size = New System.Drawing.Size(0, 0)
        '
        'BarDockControl10
        '
        Me.BarDockControl10.CausesValidation = False
        Me.BarDockControl10.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl10.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl10.Manager = Nothing
        Me.BarDockControl10.Size = New System.Drawing.Size(0, 0)
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Pick Up List Name"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 6
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "Venue Name"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 5
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "Group Vertical Name"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 4
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "Department Name"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 3
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "Invite Type"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 2
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "Invite Name"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 1
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "Invitaion Date"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 0
        '
        'GridColumn29
        '
        Me.GridColumn29.Caption = "Product Code"
        Me.GridColumn29.FieldName = "PRODCD"
        Me.GridColumn29.Name = "GridColumn29"
        '
        'GridColumn30
        '
        Me.GridColumn30.Caption = "Group Code"
        Me.GridColumn30.FieldName = "GROUPCODE"
        Me.GridColumn30.Name = "GridColumn30"
        '
        'GridColumn31
        '
        Me.GridColumn31.Caption = "Product Description"
        Me.GridColumn31.FieldName = "PRODDESC"
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.Visible = True
        Me.GridColumn31.VisibleIndex = 4
        Me.GridColumn31.Width = 117
        '
        'RepositoryItemDateEdit4
        '
        Me.RepositoryItemDateEdit4.AutoHeight = False
        Me.RepositoryItemDateEdit4.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit4.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemDateEdit4.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.RepositoryItemDateEdit4.Name = "RepositoryItemDateEdit4"
        '
        'GridColumn32
        '
        Me.GridColumn32.Caption = "Valid Upto"
        Me.GridColumn32.ColumnEdit = Me.RepositoryItemDateEdit4
        Me.GridColumn32.FieldName = "VALIDUPTO"
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.Visible = True
        Me.GridColumn32.VisibleIndex = 3
        Me.GridColumn32.Width = 111
        '
        'GridColumn33
        '
        Me.GridColumn33.Caption = "Charge Code"
        Me.GridColumn33.FieldName = "CHARGECODE"
        Me.GridColumn33.Name = "GridColumn33"
        Me.GridColumn33.Visible = True
        Me.GridColumn33.VisibleIndex = 2
        Me.GridColumn33.Width = 111
        '
        'GridColumn34
        '
        Me.GridColumn34.Caption = "Book Type"
        Me.GridColumn34.FieldName = "BOOKTYPE"
        Me.GridColumn34.Name = "GridColumn34"
        Me.GridColumn34.Visible = True
        Me.GridColumn34.VisibleIndex = 1
        Me.GridColumn34.Width = 111
        '
        'GridColumn35
        '
        Me.GridColumn35.Caption = "Exchg"
        Me.GridColumn35.FieldName = "SLABEXCHG"
        Me.GridColumn35.Name = "GridColumn35"
        Me.GridColumn35.Visible = True
        Me.GridColumn35.VisibleIndex = 0
        Me.GridColumn35.Width = 50
        '
        'GridView3
        '
        Me.GridView3.Name = "GridView3"
        '
        'PanelControl7
        '
        Me.PanelControl7.Controls.Add(Me.chkCheckWithDp)
        Me.PanelControl7.Controls.Add(Me.chkReverseBrokSlab)
        Me.PanelControl7.Controls.Add(Me.ctxtReversalSchemeCode)
        Me.PanelControl7.Controls.Add(Me.LabelControl9)
        Me.PanelControl7.Controls.Add(Me.GroupControl7)
        Me.PanelControl7.Controls.Add(Me.ctxtSchemeDesc)
        Me.PanelControl7.Controls.Add(Me.ctxtSchemeCode)
        Me.PanelControl7.Controls.Add(Me.LabelControl3)
        Me.PanelControl7.Controls.Add(Me.LabelControl2)
        Me.PanelControl7.Controls.Add(Me.leFirm)
        Me.PanelControl7.Controls.Add(Me.LabelControl1)
        Me.PanelControl7.Location = New System.Drawing.Point(5, 32)
        Me.PanelControl7.Name = "PanelControl7"
        Me.PanelControl7.Size = New System.Drawing.Size(1041, 112)
        Me.PanelControl7.TabIndex = 266
        '
        'chkCheckWithDp
        '
        Me.chkCheckWithDp.Location = New System.Drawing.Point(934, 13)
        Me.chkCheckWithDp.Margin = New System.Windows.Forms.Padding(2)
        Me.chkCheckWithDp.Name = "chkCheckWithDp"
        Me.chkCheckWithDp.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCheckWithDp.Properties.Appearance.Options.UseFont = True
        Me.chkCheckWithDp.Properties.Caption = "Check With Dp"
        Me.chkCheckWithDp.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkCheckWithDp.Size = New System.Drawing.Size(101, 19)
        Me.chkCheckWithDp.TabIndex = 336
        '
        'chkReverseBrokSlab
        '
        Me.chkReverseBrokSlab.Location = New System.Drawing.Point(619, 13)
        Me.chkReverseBrokSlab.Margin = New System.Windows.Forms.Padding(2)
        Me.chkReverseBrokSlab.Name = "chkReverseBrokSlab"
        Me.chkReverseBrokSlab.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReverseBrokSlab.Properties.Appearance.Options.UseFont = True
        Me.chkReverseBrokSlab.Properties.Caption = "Reverse Brok Slab Applic"
        Me.chkReverseBrokSlab.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkReverseBrokSlab.Size = New System.Drawing.Size(112, 19)
        Me.chkReverseBrokSlab.TabIndex = 335
        '
        'ctxtReversalSchemeCode
        '
        Me.ctxtReversalSchemeCode.Location = New System.Drawing.Point(852, 13)
        Me.ctxtReversalSchemeCode.Name = "ctxtReversalSchemeCode"
        Me.ctxtReversalSchemeCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtReversalSchemeCode.Size = New System.Drawing.Size(81, 20)
        Me.ctxtReversalSchemeCode.StyleController = Me.stcTextController
        Me.ctxtReversalSchemeCode.TabIndex = 331
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!)
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Location = New System.Drawing.Point(735, 15)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(113, 14)
        Me.LabelControl9.TabIndex = 332
        Me.LabelControl9.Text = "Reversal Scheme Code"
        '
        'GroupControl7
        '
        Me.GroupControl7.AppearanceCaption.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl7.AppearanceCaption.Options.UseFont = True
        Me.GroupControl7.Controls.Add(Me.LabelControl8)
        Me.GroupControl7.Controls.Add(Me.ntxtmarginmoneymax)
        Me.GroupControl7.Controls.Add(Me.ntxtmarginmoneymin)
        Me.GroupControl7.Controls.Add(Me.ddpEndDate)
        Me.GroupControl7.Controls.Add(Me.chkSEBI10000Retain)
        Me.GroupControl7.Controls.Add(Me.LabelControl6)
        Me.GroupControl7.Controls.Add(Me.ddpStartDate)
        Me.GroupControl7.Controls.Add(Me.LabelControl7)
        Me.GroupControl7.Controls.Add(Me.LabelControl5)
        Me.GroupControl7.Controls.Add(Me.ctxtACOPcharges)
        Me.GroupControl7.Controls.Add(Me.LabelControl4)
        Me.GroupControl7.Location = New System.Drawing.Point(7, 39)
        Me.GroupControl7.Name = "GroupControl7"
        Me.GroupControl7.Size = New System.Drawing.Size(1024, 67)
        Me.GroupControl7.TabIndex = 330
        Me.GroupControl7.Text = "SEBI 10000 RETAIN"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!)
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Location = New System.Drawing.Point(206, 33)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(13, 14)
        Me.LabelControl8.TabIndex = 334
        Me.LabelControl8.Text = "To"
        '
        'ntxtmarginmoneymax
        '
        Me.ntxtmarginmoneymax.Location = New System.Drawing.Point(232, 30)
        Me.ntxtmarginmoneymax.Name = "ntxtmarginmoneymax"
        Me.ntxtmarginmoneymax.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtmarginmoneymax.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ntxtmarginmoneymax.Properties.Tag = "TwoDigitDate"
        Me.ntxtmarginmoneymax.Size = New System.Drawing.Size(104, 20)
        Me.ntxtmarginmoneymax.StyleController = Me.stcTextController
        Me.ntxtmarginmoneymax.TabIndex = 333
        Me.ntxtmarginmoneymax.Tag = ""
        '
        'ntxtmarginmoneymin
        '
        Me.ntxtmarginmoneymin.Location = New System.Drawing.Point(93, 30)
        Me.ntxtmarginmoneymin.Name = "ntxtmarginmoneymin"
        Me.ntxtmarginmoneymin.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtmarginmoneymin.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ntxtmarginmoneymin.Properties.Tag = "TwoDigitDate"
        Me.ntxtmarginmoneymin.Size = New System.Drawing.Size(98, 20)
        Me.ntxtmarginmoneymin.StyleController = Me.stcTextController
        Me.ntxtmarginmoneymin.TabIndex = 332
        Me.ntxtmarginmoneymin.Tag = ""
        '
        'ddpEndDate
        '
        Me.ddpEndDate.AllowDrop = True
        Me.ddpEndDate.EditValue = Nothing
        Me.ddpEndDate.EnterMoveNextControl = True
        Me.ddpEndDate.Location = New System.Drawing.Point(773, 28)
        Me.ddpEndDate.Margin = New System.Windows.Forms.Padding(2)
        Me.ddpEndDate.Name = "ddpEndDate"
        Me.ddpEndDate.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpEndDate.Properties.Appearance.Options.UseFont = True
        Me.ddpEndDate.Properties.AutoHeight = False
        Me.ddpEndDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpEndDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpEndDate.Properties.DisplayFormat.FormatString = "dd-MMM-yyyy"
        Me.ddpEndDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpEndDate.Properties.EditFormat.FormatString = "dd-MMM-yyyy"
        Me.ddpEndDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpEndDate.Properties.Mask.EditMask = "dd-MMM-yyyy"
        Me.ddpEndDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpEndDate.Size = New System.Drawing.Size(100, 22)
        Me.ddpEndDate.TabIndex = 330
        '
        'chkSEBI10000Retain
        '
        Me.chkSEBI10000Retain.Location = New System.Drawing.Point(881, 30)
        Me.chkSEBI10000Retain.Margin = New System.Windows.Forms.Padding(2)
        Me.chkSEBI10000Retain.Name = "chkSEBI10000Retain"
        Me.chkSEBI10000Retain.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSEBI10000Retain.Properties.Appearance.Options.UseFont = True
        Me.chkSEBI10000Retain.Properties.Caption = "SEBI 10000 Retain"
        Me.chkSEBI10000Retain.Size = New System.Drawing.Size(130, 19)
        Me.chkSEBI10000Retain.TabIndex = 328
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Location = New System.Drawing.Point(716, 32)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl6.TabIndex = 331
        Me.LabelControl6.Text = "End Date"
        '
        'ddpStartDate
        '
        Me.ddpStartDate.AllowDrop = True
        Me.ddpStartDate.EditValue = Nothing
        Me.ddpStartDate.EnterMoveNextControl = True
        Me.ddpStartDate.Location = New System.Drawing.Point(596, 29)
        Me.ddpStartDate.Margin = New System.Windows.Forms.Padding(2)
        Me.ddpStartDate.Name = "ddpStartDate"
        Me.ddpStartDate.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpStartDate.Properties.Appearance.Options.UseFont = True
        Me.ddpStartDate.Properties.AutoHeight = False
        Me.ddpStartDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpStartDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpStartDate.Properties.DisplayFormat.FormatString = "dd-MMM-yyyy"
        Me.ddpStartDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpStartDate.Properties.EditFormat.FormatString = "dd-MMM-yyyy"
        Me.ddpStartDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpStartDate.Properties.Mask.EditMask = "dd-MMM-yyyy"
        Me.ddpStartDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpStartDate.Size = New System.Drawing.Size(116, 20)
        Me.ddpStartDate.TabIndex = 327
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Location = New System.Drawing.Point(540, 32)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl7.TabIndex = 329
        Me.LabelControl7.Text = "Start Date"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!)
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(7, 32)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(72, 14)
        Me.LabelControl5.TabIndex = 326
        Me.LabelControl5.Text = "MarginMoney"
        '
        'ctxtACOPcharges
        '
        Me.ctxtACOPcharges.Location = New System.Drawing.Point(432, 30)
        Me.ctxtACOPcharges.Name = "ctxtACOPcharges"
        Me.ctxtACOPcharges.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtACOPcharges.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtACOPcharges.Properties.Tag = "TwoDigitDate"
        Me.ctxtACOPcharges.Size = New System.Drawing.Size(89, 20)
        Me.ctxtACOPcharges.StyleController = Me.stcTextController
        Me.ctxtACOPcharges.TabIndex = 1
        Me.ctxtACOPcharges.Tag = ""
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!)
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(342, 36)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(70, 14)
        Me.LabelControl4.TabIndex = 325
        Me.LabelControl4.Text = "ACOP Charge"
        '
        'ctxtSchemeDesc
        '
        Me.ctxtSchemeDesc.Location = New System.Drawing.Point(450, 12)
        Me.ctxtSchemeDesc.Name = "ctxtSchemeDesc"
        Me.ctxtSchemeDesc.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSchemeDesc.Size = New System.Drawing.Size(169, 20)
        Me.ctxtSchemeDesc.StyleController = Me.stcTextController
        Me.ctxtSchemeDesc.TabIndex = 2
        '
        'ctxtSchemeCode
        '
        Me.ctxtSchemeCode.Location = New System.Drawing.Point(239, 12)
        Me.ctxtSchemeCode.Name = "ctxtSchemeCode"
        Me.ctxtSchemeCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSchemeCode.Size = New System.Drawing.Size(104, 20)
        Me.ctxtSchemeCode.StyleController = Me.stcTextController
        Me.ctxtSchemeCode.TabIndex = 1
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!)
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(9, 14)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl3.TabIndex = 324
        Me.LabelControl3.Text = "Scheme Firm"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!)
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(346, 15)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(100, 14)
        Me.LabelControl2.TabIndex = 323
        Me.LabelControl2.Text = "Scheme Description"
        '
        'leFirm
        '
        Me.leFirm.Location = New System.Drawing.Point(81, 12)
        Me.leFirm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leFirm.Name = "leFirm"
        Me.leFirm.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leFirm.Properties.Appearance.Options.UseFont = True
        Me.leFirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leFirm.Properties.NullText = ""
        Me.leFirm.Size = New System.Drawing.Size(84, 20)
        Me.leFirm.StyleController = Me.stcTextController
        Me.leFirm.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!)
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(168, 15)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(68, 14)
        Me.LabelControl1.TabIndex = 322
        Me.LabelControl1.Text = "Scheme Code"
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar3})
        Me.brMainMenu.DockControls.Add(Me.BarDockControl11)
        Me.brMainMenu.DockControls.Add(Me.BarDockControl12)
        Me.brMainMenu.DockControls.Add(Me.BarDockControl13)
        Me.brMainMenu.DockControls.Add(Me.BarDockControl14)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.imgBrokSchemeMaster
        Me.brMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarStaticItem1, Me.stbarstatus, Me.BarStaticItem2, Me.barStaticItemfrmInwardDate, Me.BarStaticItem3, Me.stbarMaker})
        Me.brMainMenu.MaxItemId = 8
        '
        'Bar3
        '
        Me.Bar3.BarAppearance.Normal.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar3.BarAppearance.Normal.Options.UseFont = True
        Me.Bar3.BarName = "Status bar"
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DisableClose = True
        Me.Bar3.OptionsBar.DisableCustomization = True
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.MultiLine = True
        Me.Bar3.OptionsBar.RotateWhenVertical = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status bar"
        '
        'BarDockControl11
        '
        Me.BarDockControl11.CausesValidation = False
        Me.BarDockControl11.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl11.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl11.Manager = Me.brMainMenu
        Me.BarDockControl11.Margin = New System.Windows.Forms.Padding(2)
        Me.BarDockControl11.Size = New System.Drawing.Size(1020, 29)
        '
        'BarDockControl12
        '
        Me.BarDockControl12.CausesValidation = False
        Me.BarDockControl12.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl12.Location = New System.Drawing.Point(0, 679)
        Me.BarDockControl12.Manager = Me.brMainMenu
        Me.BarDockControl12.Margin = New System.Windows.Forms.Padding(2)
        Me.BarDockControl12.Size = New System.Drawing.Size(1020, 0)
        '
        'BarDockControl13
        '
        Me.BarDockControl13.CausesValidation = False
        Me.BarDockControl13.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl13.Location = New System.Drawing.Point(0, 29)
        Me.BarDockControl13.Manager = Me.brMainMenu
        Me.BarDockControl13.Margin = New System.Windows.Forms.Padding(2)
        Me.BarDockControl13.Size = New System.Drawing.Size(0, 650)
        '
        'BarDockControl14
        '
        Me.BarDockControl14.CausesValidation = False
        Me.BarDockControl14.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl14.Location = New System.Drawing.Point(1020, 29)
        Me.BarDockControl14.Manager = Me.brMainMenu
        Me.BarDockControl14.Margin = New System.Windows.Forms.Padding(2)
        Me.BarDockControl14.Size = New System.Drawing.Size(0, 650)
        '
        'imgBrokSchemeMaster
        '
        Me.imgBrokSchemeMaster.ImageStream = CType(resources.GetObject("imgBrokSchemeMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgBrokSchemeMaster.Images.SetKeyName(0, "Document.bmp")
        Me.imgBrokSchemeMaster.Images.SetKeyName(1, "ok.bmp")
        Me.imgBrokSchemeMaster.InsertGalleryImage("add_16x16.png", "images/actions/add_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/add_16x16.png"), 2)
        Me.imgBrokSchemeMaster.Images.SetKeyName(2, "add_16x16.png")
        Me.imgBrokSchemeMaster.Images.SetKeyName(3, "docu.ico")
        Me.imgBrokSchemeMaster.Images.SetKeyName(4, "print.bmp")
        Me.imgBrokSchemeMaster.Images.SetKeyName(5, "exit.bmp")
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = "BarStaticItem1"
        Me.BarStaticItem1.Id = 0
        Me.BarStaticItem1.Name = "BarStaticItem1"
        '
        'stbarstatus
        '
        Me.stbarstatus.Id = 1
        Me.stbarstatus.Name = "stbarstatus"
        '
        'BarStaticItem2
        '
        Me.BarStaticItem2.Caption = "BarStaticItem2"
        Me.BarStaticItem2.Id = 2
        Me.BarStaticItem2.Name = "BarStaticItem2"
        '
        'barStaticItemfrmInwardDate
        '
        Me.barStaticItemfrmInwardDate.Id = 3
        Me.barStaticItemfrmInwardDate.Name = "barStaticItemfrmInwardDate"
        '
        'BarStaticItem3
        '
        Me.BarStaticItem3.Caption = "User Id"
        Me.BarStaticItem3.Id = 4
        Me.BarStaticItem3.Name = "BarStaticItem3"
        '
        'stbarMaker
        '
        Me.stbarMaker.Id = 5
        Me.stbarMaker.Name = "stbarMaker"
        '
        'tbpagecytevo
        '
        Me.tbpagecytevo.AppearanceItemCaption.Font = New System.Drawing.Font("Calibri", 7.8!)
        Me.tbpagecytevo.AppearanceItemCaption.Options.UseFont = True
        Me.tbpagecytevo.AppearanceItemCaption.Options.UseTextOptions = True
        Me.tbpagecytevo.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpagecytevo.AppearanceTabPage.Header.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Bold)
        Me.tbpagecytevo.AppearanceTabPage.Header.Options.UseFont = True
        Me.tbpagecytevo.AppearanceTabPage.Header.Options.UseTextOptions = True
        Me.tbpagecytevo.AppearanceTabPage.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpagecytevo.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Calibri", 7.8!)
        Me.tbpagecytevo.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.tbpagecytevo.AppearanceTabPage.HeaderActive.Options.UseTextOptions = True
        Me.tbpagecytevo.AppearanceTabPage.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpagecytevo.AppearanceTabPage.HeaderDisabled.Font = New System.Drawing.Font("Calibri", 7.8!)
        Me.tbpagecytevo.AppearanceTabPage.HeaderDisabled.Options.UseFont = True
        Me.tbpagecytevo.AppearanceTabPage.HeaderDisabled.Options.UseTextOptions = True
        Me.tbpagecytevo.AppearanceTabPage.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpagecytevo.AppearanceTabPage.HeaderHotTracked.Font = New System.Drawing.Font("Calibri", 7.8!)
        Me.tbpagecytevo.AppearanceTabPage.HeaderHotTracked.Options.UseFont = True
        Me.tbpagecytevo.AppearanceTabPage.HeaderHotTracked.Options.UseTextOptions = True
        Me.tbpagecytevo.AppearanceTabPage.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpagecytevo.AppearanceTabPage.PageClient.Font = New System.Drawing.Font("Calibri", 7.8!)
        Me.tbpagecytevo.AppearanceTabPage.PageClient.Options.UseFont = True
        Me.tbpagecytevo.AppearanceTabPage.PageClient.Options.UseTextOptions = True
        Me.tbpagecytevo.AppearanceTabPage.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpagecytevo.CustomizationFormText = "tbscytevo"
        Me.tbpagecytevo.Location = New System.Drawing.Point(0, 39)
        Me.tbpagecytevo.Name = "tbpagecytevo"
        Me.tbpagecytevo.Size = New System.Drawing.Size(978, 477)
        Me.tbpagecytevo.Text = "LD Brokerage  "
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.GroupControl1)
        Me.PanelControl3.Location = New System.Drawing.Point(5, 150)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(517, 262)
        Me.PanelControl3.TabIndex = 275
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.grconldjobbingbrokerage)
        Me.GroupControl1.Location = New System.Drawing.Point(4, 5)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(507, 251)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Jobbing Brokerage"
        '
        'grconldjobbingbrokerage
        '
        Me.grconldjobbingbrokerage.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconldjobbingbrokerage.Location = New System.Drawing.Point(1, 21)
        Me.grconldjobbingbrokerage.MainView = Me.grvwldjobbingbrokerage
        Me.grconldjobbingbrokerage.Margin = New System.Windows.Forms.Padding(2)
        Me.grconldjobbingbrokerage.Name = "grconldjobbingbrokerage"
        Me.grconldjobbingbrokerage.Size = New System.Drawing.Size(507, 229)
        Me.grconldjobbingbrokerage.TabIndex = 280
        Me.grconldjobbingbrokerage.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwldjobbingbrokerage})
        '
        'grvwldjobbingbrokerage
        '
        Me.grvwldjobbingbrokerage.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grcoljobbexchg, Me.grcoljobbbooktype, Me.grcoljobbbrokcode, Me.grcoljobbvalidupto, Me.grcoljobbproddesc, Me.grcoljobbgroupcode, Me.grcoljobbprodcd})
        Me.grvwldjobbingbrokerage.GridControl = Me.grconldjobbingbrokerage
        Me.grvwldjobbingbrokerage.Name = "grvwldjobbingbrokerage"
        Me.grvwldjobbingbrokerage.OptionsBehavior.Editable = False
        Me.grvwldjobbingbrokerage.OptionsView.ShowGroupPanel = False
        '
        'grcoljobbexchg
        '
        Me.grcoljobbexchg.Caption = "Exchg"
        Me.grcoljobbexchg.FieldName = "SLABEXCHG"
        Me.grcoljobbexchg.Name = "grcoljobbexchg"
        Me.grcoljobbexchg.Visible = True
        Me.grcoljobbexchg.VisibleIndex = 0
        Me.grcoljobbexchg.Width = 50
        '
        'grcoljobbbooktype
        '
        Me.grcoljobbbooktype.Caption = "Book Type"
        Me.grcoljobbbooktype.FieldName = "BOOKTYPE"
        Me.grcoljobbbooktype.Name = "grcoljobbbooktype"
        Me.grcoljobbbooktype.Visible = True
        Me.grcoljobbbooktype.VisibleIndex = 1
        Me.grcoljobbbooktype.Width = 111
        '
        'grcoljobbbrokcode
        '
        Me.grcoljobbbrokcode.Caption = "Charge Code"
        Me.grcoljobbbrokcode.FieldName = "CHARGECODE"
        Me.grcoljobbbrokcode.Name = "grcoljobbbrokcode"
        Me.grcoljobbbrokcode.Visible = True
        Me.grcoljobbbrokcode.VisibleIndex = 2
        Me.grcoljobbbrokcode.Width = 111
        '
        'grcoljobbvalidupto
        '
        Me.grcoljobbvalidupto.Caption = "Valid Upto"
        Me.grcoljobbvalidupto.ColumnEdit = Me.Repoldclosuredt
        Me.grcoljobbvalidupto.FieldName = "VALIDUPTO"
        Me.grcoljobbvalidupto.Name = "grcoljobbvalidupto"
        Me.grcoljobbvalidupto.Visible = True
        Me.grcoljobbvalidupto.VisibleIndex = 3
        Me.grcoljobbvalidupto.Width = 111
        '
        'grcoljobbproddesc
        '
        Me.grcoljobbproddesc.Caption = "Product Description"
        Me.grcoljobbproddesc.FieldName = "PRODDESC"
        Me.grcoljobbproddesc.Name = "grcoljobbproddesc"
        Me.grcoljobbproddesc.Visible = True
        Me.grcoljobbproddesc.VisibleIndex = 4
        Me.grcoljobbproddesc.Width = 117
        '
        'grcoljobbgroupcode
        '
        Me.grcoljobbgroupcode.Caption = "Group Code"
        Me.grcoljobbgroupcode.FieldName = "GROUPCODE"
        Me.grcoljobbgroupcode.Name = "grcoljobbgroupcode"
        '
        'grcoljobbprodcd
        '
        Me.grcoljobbprodcd.Caption = "Product Code"
        Me.grcoljobbprodcd.FieldName = "PRODCD"
        Me.grcoljobbprodcd.Name = "grcoljobbprodcd"
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.GroupControl3)
        Me.PanelControl5.Location = New System.Drawing.Point(5, 417)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(517, 262)
        Me.PanelControl5.TabIndex = 277
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.grconlddeliverybrokerage)
        Me.GroupControl3.Location = New System.Drawing.Point(5, 5)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(507, 251)
        Me.GroupControl3.TabIndex = 1
        Me.GroupControl3.Text = "Deliver Brokerage"
        '
        'grconlddeliverybrokerage
        '
        Me.grconlddeliverybrokerage.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconlddeliverybrokerage.Location = New System.Drawing.Point(0, 18)
        Me.grconlddeliverybrokerage.MainView = Me.grvwlddeliverybrokerage
        Me.grconlddeliverybrokerage.Margin = New System.Windows.Forms.Padding(2)
        Me.grconlddeliverybrokerage.Name = "grconlddeliverybrokerage"
        Me.grconlddeliverybrokerage.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repodtdeliveryvalidupto})
        Me.grconlddeliverybrokerage.Size = New System.Drawing.Size(507, 233)
        Me.grconlddeliverybrokerage.TabIndex = 0
        Me.grconlddeliverybrokerage.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwlddeliverybrokerage})
        '
        'grvwlddeliverybrokerage
        '
        Me.grvwlddeliverybrokerage.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grcoldelivexchg, Me.grcoldelivbooktype, Me.grcoldelivchargecode, Me.grcoldelivvalidupto, Me.grcoldelivproddesc, Me.grcoldelivgroupcode, Me.grcoldelivprodcd})
        Me.grvwlddeliverybrokerage.GridControl = Me.grconlddeliverybrokerage
        Me.grvwlddeliverybrokerage.Name = "grvwlddeliverybrokerage"
        Me.grvwlddeliverybrokerage.OptionsBehavior.Editable = False
        Me.grvwlddeliverybrokerage.OptionsView.ShowGroupPanel = False
        '
        'grcoldelivexchg
        '
        Me.grcoldelivexchg.Caption = "Exchg"
        Me.grcoldelivexchg.FieldName = "SLABEXCHG"
        Me.grcoldelivexchg.Name = "grcoldelivexchg"
        Me.grcoldelivexchg.Visible = True
        Me.grcoldelivexchg.VisibleIndex = 0
        Me.grcoldelivexchg.Width = 50
        '
        'grcoldelivbooktype
        '
        Me.grcoldelivbooktype.Caption = "Book Type"
        Me.grcoldelivbooktype.FieldName = "BOOKTYPE"
        Me.grcoldelivbooktype.Name = "grcoldelivbooktype"
        Me.grcoldelivbooktype.Visible = True
        Me.grcoldelivbooktype.VisibleIndex = 1
        Me.grcoldelivbooktype.Width = 112
        '
        'grcoldelivchargecode
        '
        Me.grcoldelivchargecode.Caption = "Charge Code"
        Me.grcoldelivchargecode.FieldName = "CHARGECODE"
        Me.grcoldelivchargecode.Name = "grcoldelivchargecode"
        Me.grcoldelivchargecode.Visible = True
        Me.grcoldelivchargecode.VisibleIndex = 2
        Me.grcoldelivchargecode.Width = 112
        '
        'grcoldelivvalidupto
        '
        Me.grcoldelivvalidupto.Caption = "Valid Upto"
        Me.grcoldelivvalidupto.ColumnEdit = Me.repodtdeliveryvalidupto
        Me.grcoldelivvalidupto.FieldName = "VALIDUPTO"
        Me.grcoldelivvalidupto.Name = "grcoldelivvalidupto"
        Me.grcoldelivvalidupto.Visible = True
        Me.grcoldelivvalidupto.VisibleIndex = 3
        Me.grcoldelivvalidupto.Width = 112
        '
        'repodtdeliveryvalidupto
        '
        Me.repodtdeliveryvalidupto.AutoHeight = False
        Me.repodtdeliveryvalidupto.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repodtdeliveryvalidupto.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repodtdeliveryvalidupto.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.repodtdeliveryvalidupto.Name = "repodtdeliveryvalidupto"
        '
        'grcoldelivproddesc
        '
        Me.grcoldelivproddesc.Caption = "Product Description"
        Me.grcoldelivproddesc.FieldName = "PRODDESC"
        Me.grcoldelivproddesc.Name = "grcoldelivproddesc"
        Me.grcoldelivproddesc.Visible = True
        Me.grcoldelivproddesc.VisibleIndex = 4
        Me.grcoldelivproddesc.Width = 114
        '
        'grcoldelivgroupcode
        '
        Me.grcoldelivgroupcode.Caption = "Group Code"
        Me.grcoldelivgroupcode.FieldName = "GROUPCODE"
        Me.grcoldelivgroupcode.Name = "grcoldelivgroupcode"
        '
        'grcoldelivprodcd
        '
        Me.grcoldelivprodcd.Caption = "Product Code"
        Me.grcoldelivprodcd.FieldName = "PRODCD"
        Me.grcoldelivprodcd.Name = "grcoldelivprodcd"
        '
        'PanelControl6
        '
        Me.PanelControl6.Controls.Add(Me.GroupControl4)
        Me.PanelControl6.Location = New System.Drawing.Point(529, 417)
        Me.PanelControl6.Name = "PanelControl6"
        Me.PanelControl6.Size = New System.Drawing.Size(517, 262)
        Me.PanelControl6.TabIndex = 278
        '
        'GroupControl4
        '
        Me.GroupControl4.AppearanceCaption.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl4.AppearanceCaption.Options.UseFont = True
        Me.GroupControl4.Controls.Add(Me.grconldturnoverbrokerage)
        Me.GroupControl4.Location = New System.Drawing.Point(5, 5)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(507, 251)
        Me.GroupControl4.TabIndex = 1
        Me.GroupControl4.Text = "Turnover Brokerage"
        '
        'grconldturnoverbrokerage
        '
        Me.grconldturnoverbrokerage.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconldturnoverbrokerage.Location = New System.Drawing.Point(0, 21)
        Me.grconldturnoverbrokerage.MainView = Me.grvwldturnoverbrokerage
        Me.grconldturnoverbrokerage.Margin = New System.Windows.Forms.Padding(2)
        Me.grconldturnoverbrokerage.Name = "grconldturnoverbrokerage"
        Me.grconldturnoverbrokerage.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemDateEdit3})
        Me.grconldturnoverbrokerage.Size = New System.Drawing.Size(507, 230)
        Me.grconldturnoverbrokerage.TabIndex = 0
        Me.grconldturnoverbrokerage.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwldturnoverbrokerage})
        '
        'grvwldturnoverbrokerage
        '
        Me.grvwldturnoverbrokerage.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grcolturnoverexchg, Me.grcolturnoverbooktype, Me.grcolturnoverchargecode, Me.grcolturnovervalidupto, Me.grcolturnoverproddesc, Me.grcolturnovergroupcode, Me.GridColumn1})
        Me.grvwldturnoverbrokerage.GridControl = Me.grconldturnoverbrokerage
        Me.grvwldturnoverbrokerage.Name = "grvwldturnoverbrokerage"
        Me.grvwldturnoverbrokerage.OptionsBehavior.Editable = False
        Me.grvwldturnoverbrokerage.OptionsView.ShowGroupPanel = False
        '
        'grcolturnoverexchg
        '
        Me.grcolturnoverexchg.Caption = "Exchg"
        Me.grcolturnoverexchg.FieldName = "SLABEXCHG"
        Me.grcolturnoverexchg.Name = "grcolturnoverexchg"
        Me.grcolturnoverexchg.Visible = True
        Me.grcolturnoverexchg.VisibleIndex = 0
        Me.grcolturnoverexchg.Width = 50
        '
        'grcolturnoverbooktype
        '
        Me.grcolturnoverbooktype.Caption = "Book Type"
        Me.grcolturnoverbooktype.FieldName = "BOOKTYPE"
        Me.grcolturnoverbooktype.Name = "grcolturnoverbooktype"
        Me.grcolturnoverbooktype.Visible = True
        Me.grcolturnoverbooktype.VisibleIndex = 1
        Me.grcolturnoverbooktype.Width = 92
        '
        'grcolturnoverchargecode
        '
        Me.grcolturnoverchargecode.Caption = "Charge Code"
        Me.grcolturnoverchargecode.FieldName = "CHARGECODE"
        Me.grcolturnoverchargecode.Name = "grcolturnoverchargecode"
        Me.grcolturnoverchargecode.Visible = True
        Me.grcolturnoverchargecode.VisibleIndex = 2
        Me.grcolturnoverchargecode.Width = 92
        '
        'grcolturnovervalidupto
        '
        Me.grcolturnovervalidupto.Caption = "Valid Upto"
        Me.grcolturnovervalidupto.ColumnEdit = Me.RepositoryItemDateEdit3
        Me.grcolturnovervalidupto.FieldName = "VALIDUPTO"
        Me.grcolturnovervalidupto.Name = "grcolturnovervalidupto"
        Me.grcolturnovervalidupto.Visible = True
        Me.grcolturnovervalidupto.VisibleIndex = 3
        Me.grcolturnovervalidupto.Width = 92
        '
        'RepositoryItemDateEdit3
        '
        Me.RepositoryItemDateEdit3.AutoHeight = False
        Me.RepositoryItemDateEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit3.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemDateEdit3.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.RepositoryItemDateEdit3.Name = "RepositoryItemDateEdit3"
        '
        'grcolturnoverproddesc
        '
        Me.grcolturnoverproddesc.Caption = "Product Description"
        Me.grcolturnoverproddesc.FieldName = "PRODDESC"
        Me.grcolturnoverproddesc.Name = "grcolturnoverproddesc"
        Me.grcolturnoverproddesc.Visible = True
        Me.grcolturnoverproddesc.VisibleIndex = 4
        Me.grcolturnoverproddesc.Width = 97
        '
        'grcolturnovergroupcode
        '
        Me.grcolturnovergroupcode.Caption = "Group Code"
        Me.grcolturnovergroupcode.FieldName = "GROUPCODE"
        Me.grcolturnovergroupcode.Name = "grcolturnovergroupcode"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Product Code"
        Me.GridColumn1.FieldName = "PRODCD"
        Me.GridColumn1.Name = "GridColumn1"
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.GroupControl2)
        Me.PanelControl4.Location = New System.Drawing.Point(528, 150)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(517, 262)
        Me.PanelControl4.TabIndex = 279
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.grconldextrabrokerage)
        Me.GroupControl2.Location = New System.Drawing.Point(5, 4)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(507, 251)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Extra Brokerage"
        '
        'grconldextrabrokerage
        '
        Me.grconldextrabrokerage.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconldextrabrokerage.Location = New System.Drawing.Point(0, 22)
        Me.grconldextrabrokerage.MainView = Me.grvwextrabrokerage
        Me.grconldextrabrokerage.Name = "grconldextrabrokerage"
        Me.grconldextrabrokerage.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemDateEdit2})
        Me.grconldextrabrokerage.Size = New System.Drawing.Size(507, 229)
        Me.grconldextrabrokerage.TabIndex = 0
        Me.grconldextrabrokerage.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwextrabrokerage})
        '
        'grvwextrabrokerage
        '
        Me.grvwextrabrokerage.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grcolextraexchg, Me.grcolextrabooktype, Me.grcolextrachargecode, Me.grcolextravalidupto, Me.grcolextraproddesc, Me.grcolextragroupcode, Me.grcolextraprodcd})
        Me.grvwextrabrokerage.GridControl = Me.grconldextrabrokerage
        Me.grvwextrabrokerage.Name = "grvwextrabrokerage"
        Me.grvwextrabrokerage.OptionsBehavior.Editable = False
        Me.grvwextrabrokerage.OptionsView.ShowGroupPanel = False
        '
        'grcolextraexchg
        '
        Me.grcolextraexchg.Caption = "Exchg"
        Me.grcolextraexchg.FieldName = "SLABEXCHG"
        Me.grcolextraexchg.Name = "grcolextraexchg"
        Me.grcolextraexchg.Visible = True
        Me.grcolextraexchg.VisibleIndex = 0
        Me.grcolextraexchg.Width = 50
        '
        'grcolextrabooktype
        '
        Me.grcolextrabooktype.Caption = "Book Type"
        Me.grcolextrabooktype.FieldName = "BOOKTYPE"
        Me.grcolextrabooktype.Name = "grcolextrabooktype"
        Me.grcolextrabooktype.Visible = True
        Me.grcolextrabooktype.VisibleIndex = 1
        Me.grcolextrabooktype.Width = 92
        '
        'grcolextrachargecode
        '
        Me.grcolextrachargecode.Caption = "Charge Code"
        Me.grcolextrachargecode.FieldName = "CHARGECODE"
        Me.grcolextrachargecode.Name = "grcolextrachargecode"
        Me.grcolextrachargecode.Visible = True
        Me.grcolextrachargecode.VisibleIndex = 2
        Me.grcolextrachargecode.Width = 92
        '
        'grcolextravalidupto
        '
        Me.grcolextravalidupto.Caption = "Valid Upto"
        Me.grcolextravalidupto.ColumnEdit = Me.RepositoryItemDateEdit2
        Me.grcolextravalidupto.FieldName = "VALIDUPTO"
        Me.grcolextravalidupto.Name = "grcolextravalidupto"
        Me.grcolextravalidupto.Visible = True
        Me.grcolextravalidupto.VisibleIndex = 3
        Me.grcolextravalidupto.Width = 92
        '
        'RepositoryItemDateEdit2
        '
        Me.RepositoryItemDateEdit2.AutoHeight = False
        Me.RepositoryItemDateEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit2.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemDateEdit2.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.RepositoryItemDateEdit2.Name = "RepositoryItemDateEdit2"
        '
        'grcolextraproddesc
        '
        Me.grcolextraproddesc.Caption = "Product Description"
        Me.grcolextraproddesc.FieldName = "PRODDESC"
        Me.grcolextraproddesc.Name = "grcolextraproddesc"
        Me.grcolextraproddesc.Visible = True
        Me.grcolextraproddesc.VisibleIndex = 4
        Me.grcolextraproddesc.Width = 97
        '
        'grcolextragroupcode
        '
        Me.grcolextragroupcode.Caption = "Group Code"
        Me.grcolextragroupcode.FieldName = "GROUPCODE"
        Me.grcolextragroupcode.Name = "grcolextragroupcode"
        '
        'grcolextraprodcd
        '
        Me.grcolextraprodcd.Caption = "Product Code"
        Me.grcolextraprodcd.FieldName = "PRODCD"
        Me.grcolextraprodcd.Name = "grcolextraprodcd"
        '
        'DataNavigator1
        '
        Me.DataNavigator1.Appearance.BackColor = System.Drawing.Color.White
        Me.DataNavigator1.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataNavigator1.Appearance.Options.UseBackColor = True
        Me.DataNavigator1.Appearance.Options.UseFont = True
        Me.DataNavigator1.Buttons.Append.Visible = False
        Me.DataNavigator1.Buttons.CancelEdit.Visible = False
        Me.DataNavigator1.Buttons.EndEdit.Visible = False
        Me.DataNavigator1.Buttons.NextPage.Visible = False
        Me.DataNavigator1.Buttons.PrevPage.Visible = False
        Me.DataNavigator1.Buttons.Remove.Visible = False
        Me.DataNavigator1.Location = New System.Drawing.Point(864, -1)
        Me.DataNavigator1.Margin = New System.Windows.Forms.Padding(2)
        Me.DataNavigator1.Name = "DataNavigator1"
        Me.DataNavigator1.Size = New System.Drawing.Size(180, 27)
        Me.DataNavigator1.TabIndex = 288
        Me.DataNavigator1.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DataNavigator1.TextStringFormat = "Record {0} of {1}"
        Me.DataNavigator1.Visible = False
        '
        'frmBrokschemeMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1020, 679)
        Me.Controls.Add(Me.DataNavigator1)
        Me.Controls.Add(Me.PanelControl4)
        Me.Controls.Add(Me.PanelControl6)
        Me.Controls.Add(Me.PanelControl5)
        Me.Controls.Add(Me.PanelControl3)
        Me.Controls.Add(Me.PanelControl7)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Controls.Add(Me.BarDockControl13)
        Me.Controls.Add(Me.BarDockControl14)
        Me.Controls.Add(Me.BarDockControl12)
        Me.Controls.Add(Me.BarDockControl11)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBrokschemeMaster"
        Me.Text = "Broking Scheme Master"
        CType(Me.Repoldclosuredt.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repoldclosuredt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit4.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl7.ResumeLayout(False)
        Me.PanelControl7.PerformLayout()
        CType(Me.chkCheckWithDp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkReverseBrokSlab.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtReversalSchemeCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl7.ResumeLayout(False)
        Me.GroupControl7.PerformLayout()
        CType(Me.ntxtmarginmoneymax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtmarginmoneymin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpEndDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpEndDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSEBI10000Retain.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpStartDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpStartDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtACOPcharges.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSchemeDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSchemeCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leFirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBrokSchemeMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbpagecytevo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.grconldjobbingbrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwldjobbingbrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.grconlddeliverybrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwlddeliverybrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repodtdeliveryvalidupto.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repodtdeliveryvalidupto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl6.ResumeLayout(False)
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        CType(Me.grconldturnoverbrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwldturnoverbrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit3.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.grconldextrabrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwextrabrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit2.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

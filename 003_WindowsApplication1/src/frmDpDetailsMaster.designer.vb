Partial Class frmDpDetailsMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDpDetailsMaster))
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar
        Me.Bar3 = New DevExpress.XtraBars.Bar
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem
        Me.stbarstatus = New DevExpress.XtraBars.BarStaticItem
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem
        Me.barStaticItemfrmInwardDate = New DevExpress.XtraBars.BarStaticItem
        Me.BarStaticItem3 = New DevExpress.XtraBars.BarStaticItem
        Me.stbarMaker = New DevExpress.XtraBars.BarStaticItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.stcTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stcLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.CmdShowSign = New DevExpress.XtraEditors.SimpleButton
        Me.cTxtNsdlStatus = New DevExpress.XtraEditors.TextEdit
        Me.LblNsdlStatus = New DevExpress.XtraEditors.LabelControl
        Me.cTxtCdslStatus = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl106 = New DevExpress.XtraEditors.LabelControl
        Me.cTxtLdStatus = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl105 = New DevExpress.XtraEditors.LabelControl
        Me.btnTransmitInLD = New DevExpress.XtraEditors.SimpleButton
        Me.BtnRefresh = New DevExpress.XtraEditors.SimpleButton
        Me.leFirm = New DevExpress.XtraEditors.LookUpEdit
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl
        Me.ctxtNsdlBoId = New DevExpress.XtraEditors.TextEdit
        Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit
        Me.ctxtCdslBoId = New DevExpress.XtraEditors.TextEdit
        Me.ctxtclientcode = New DevExpress.XtraEditors.TextEdit
        Me.ctxtLdCode = New DevExpress.XtraEditors.TextEdit
        Me.leAcType = New DevExpress.XtraEditors.LookUpEdit
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.chkDefaultDPChange = New DevExpress.XtraEditors.CheckEdit
        Me.ctxtlduserdefinedremarks = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl
        Me.ctxtbeneficiaryac = New DevExpress.XtraEditors.TextEdit
        Me.lbldpcode = New DevExpress.XtraEditors.LabelControl
        Me.lbllddepositoryname = New DevExpress.XtraEditors.LabelControl
        Me.lblbeneficiaryac = New DevExpress.XtraEditors.LabelControl
        Me.ctxtdpid = New DevExpress.XtraEditors.TextEdit
        Me.ctxtdpcode = New DevExpress.XtraEditors.TextEdit
        Me.lbldpID = New DevExpress.XtraEditors.LabelControl
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.grConDpDetails = New DevExpress.XtraGrid.GridControl
        Me.grVwdpdetails = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.grColdpid = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemdpid = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.grColdpcode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemdpcode = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.grColbenac = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItembenac = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.grColexchg = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grColbenacflag = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grColpoaflag = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grColrestrict = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grColproddescrip = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grColmb = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grColprodcode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grColdeleteflag = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn157 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grColWMSField = New DevExpress.XtraGrid.Columns.GridColumn
        Me.repCboWmsField = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.grColDpRecoveryFlag = New DevExpress.XtraGrid.Columns.GridColumn
        Me.repCboDpRecovery = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.grColDpRecoveryDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grColSpicePoa = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grColNonSpicePoa = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grColdpidflag = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grcolstandinstruction = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grcolfreeze = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grColdelete = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grColSetDefault = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.grpDpDetailsgrid = New DevExpress.XtraLayout.LayoutControlItem
        Me.CcmdxValidationProvider1 = New WindowsApplication1.CCMDXValidationProvider(Me.components)
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.ImgBankMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BehaviorManager1 = New DevExpress.Utils.Behaviors.BehaviorManager(Me.components)
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.cTxtNsdlStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtCdslStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtLdStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leFirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNsdlBoId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCdslBoId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtclientcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLdCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAcType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.chkDefaultDPChange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtlduserdefinedremarks.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtbeneficiaryac.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtdpid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtdpcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.grConDpDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwdpdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemdpid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemdpcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItembenac, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repCboWmsField, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repCboDpRecovery, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpDpDetailsgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CcmdxValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgBankMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2, Me.Bar3})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarStaticItem1, Me.stbarstatus, Me.BarStaticItem2, Me.barStaticItemfrmInwardDate, Me.BarStaticItem3, Me.stbarMaker})
        Me.brMainMenu.MaxItemId = 8
        Me.brMainMenu.StatusBar = Me.Bar3
        '
        'Bar2
        '
        Me.Bar2.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar2.BarAppearance.Normal.Options.UseFont = True
        Me.Bar2.BarName = "Tool bar 2"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.HideWhenMerging = DevExpress.Utils.DefaultBoolean.[False]
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.RotateWhenVertical = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Tool bar 2"
        '
        'Bar3
        '
        Me.Bar3.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar3.BarAppearance.Normal.Options.UseFont = True
        Me.Bar3.BarName = "Status bar"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.stbarstatus), New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.barStaticItemfrmInwardDate), New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem3), New DevExpress.XtraBars.LinkPersistInfo(Me.stbarMaker)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DisableClose = True
        Me.Bar3.OptionsBar.DisableCustomization = True
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.RotateWhenVertical = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status bar"
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = "NAV."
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
        Me.BarStaticItem2.Caption = "Loading .....Pl Wait !"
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
        Me.BarStaticItem3.Caption = "     "
        Me.BarStaticItem3.Id = 4
        Me.BarStaticItem3.Name = "BarStaticItem3"
        '
        'stbarMaker
        '
        Me.stbarMaker.Id = 5
        Me.stbarMaker.Name = "stbarMaker"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(998, 20)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 558)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(998, 22)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 20)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 538)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(998, 20)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 538)
        '
        'stcTextController
        '
        Me.stcTextController.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.stcTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.Appearance.Options.UseBackColor = True
        Me.stcTextController.Appearance.Options.UseFont = True
        Me.stcTextController.Appearance.Options.UseForeColor = True
        Me.stcTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stcTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stcTextController.AppearanceDisabled.Options.UseFont = True
        Me.stcTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stcTextController.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceDropDown.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDown.Options.UseFont = True
        Me.stcTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stcTextController.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stcTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stcTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stcTextController.AppearanceFocused.Options.UseFont = True
        Me.stcTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stcTextController.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceReadOnly.Options.UseBackColor = True
        Me.stcTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stcTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stcLabelController
        '
        Me.stcLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.Appearance.Options.UseFont = True
        Me.stcLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceFocused.Options.UseFont = True
        Me.stcLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(769, 1)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 25)
        Me.DNFillDisplay.TabIndex = 264
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        Me.DNFillDisplay.TextStringFormat = "Record  {0}  of  {1}"
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.CmdShowSign)
        Me.GroupControl2.Controls.Add(Me.cTxtNsdlStatus)
        Me.GroupControl2.Controls.Add(Me.LblNsdlStatus)
        Me.GroupControl2.Controls.Add(Me.cTxtCdslStatus)
        Me.GroupControl2.Controls.Add(Me.LabelControl106)
        Me.GroupControl2.Controls.Add(Me.cTxtLdStatus)
        Me.GroupControl2.Controls.Add(Me.LabelControl105)
        Me.GroupControl2.Controls.Add(Me.btnTransmitInLD)
        Me.GroupControl2.Controls.Add(Me.BtnRefresh)
        Me.GroupControl2.Controls.Add(Me.leFirm)
        Me.GroupControl2.Controls.Add(Me.LabelControl7)
        Me.GroupControl2.Controls.Add(Me.ctxtNsdlBoId)
        Me.GroupControl2.Controls.Add(Me.ctxtClientName)
        Me.GroupControl2.Controls.Add(Me.ctxtCdslBoId)
        Me.GroupControl2.Controls.Add(Me.ctxtclientcode)
        Me.GroupControl2.Controls.Add(Me.ctxtLdCode)
        Me.GroupControl2.Controls.Add(Me.leAcType)
        Me.GroupControl2.Controls.Add(Me.LabelControl6)
        Me.GroupControl2.Controls.Add(Me.LabelControl5)
        Me.GroupControl2.Controls.Add(Me.LabelControl4)
        Me.GroupControl2.Controls.Add(Me.LabelControl3)
        Me.GroupControl2.Controls.Add(Me.LabelControl2)
        Me.GroupControl2.Controls.Add(Me.LabelControl1)
        Me.GroupControl2.Controls.Add(Me.GroupControl1)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl2.Location = New System.Drawing.Point(0, 20)
        Me.GroupControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(998, 245)
        Me.GroupControl2.TabIndex = 265
        Me.GroupControl2.Text = "DP Master"
        '
        'CmdShowSign
        '
        Me.CmdShowSign.Location = New System.Drawing.Point(712, 85)
        Me.CmdShowSign.Margin = New System.Windows.Forms.Padding(2)
        Me.CmdShowSign.Name = "CmdShowSign"
        Me.CmdShowSign.Size = New System.Drawing.Size(158, 22)
        Me.CmdShowSign.StyleController = Me.stcLabelController
        Me.CmdShowSign.TabIndex = 312
        Me.CmdShowSign.Text = "Show Signature"
        '
        'cTxtNsdlStatus
        '
        Me.cTxtNsdlStatus.Location = New System.Drawing.Point(542, 78)
        Me.cTxtNsdlStatus.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtNsdlStatus.Name = "cTxtNsdlStatus"
        Me.cTxtNsdlStatus.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtNsdlStatus.Size = New System.Drawing.Size(164, 20)
        Me.cTxtNsdlStatus.StyleController = Me.stcTextController
        Me.cTxtNsdlStatus.TabIndex = 310
        '
        'LblNsdlStatus
        '
        Me.LblNsdlStatus.Location = New System.Drawing.Point(465, 81)
        Me.LblNsdlStatus.Margin = New System.Windows.Forms.Padding(2)
        Me.LblNsdlStatus.Name = "LblNsdlStatus"
        Me.LblNsdlStatus.Size = New System.Drawing.Size(53, 13)
        Me.LblNsdlStatus.StyleController = Me.stcLabelController
        Me.LblNsdlStatus.TabIndex = 311
        Me.LblNsdlStatus.Text = "NSDL Status"
        '
        'cTxtCdslStatus
        '
        Me.cTxtCdslStatus.Location = New System.Drawing.Point(305, 78)
        Me.cTxtCdslStatus.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtCdslStatus.Name = "cTxtCdslStatus"
        Me.cTxtCdslStatus.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtCdslStatus.Size = New System.Drawing.Size(149, 20)
        Me.cTxtCdslStatus.StyleController = Me.stcTextController
        Me.cTxtCdslStatus.TabIndex = 308
        '
        'LabelControl106
        '
        Me.LabelControl106.Location = New System.Drawing.Point(234, 81)
        Me.LabelControl106.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl106.Name = "LabelControl106"
        Me.LabelControl106.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl106.StyleController = Me.stcLabelController
        Me.LabelControl106.TabIndex = 309
        Me.LabelControl106.Text = "CDSL Status"
        '
        'cTxtLdStatus
        '
        Me.cTxtLdStatus.Location = New System.Drawing.Point(84, 78)
        Me.cTxtLdStatus.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtLdStatus.Name = "cTxtLdStatus"
        Me.cTxtLdStatus.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtLdStatus.Size = New System.Drawing.Size(142, 20)
        Me.cTxtLdStatus.StyleController = Me.stcTextController
        Me.cTxtLdStatus.TabIndex = 306
        '
        'LabelControl105
        '
        Me.LabelControl105.Location = New System.Drawing.Point(12, 81)
        Me.LabelControl105.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl105.Name = "LabelControl105"
        Me.LabelControl105.Size = New System.Drawing.Size(47, 13)
        Me.LabelControl105.StyleController = Me.stcLabelController
        Me.LabelControl105.TabIndex = 307
        Me.LabelControl105.Text = "LD Status"
        '
        'btnTransmitInLD
        '
        Me.btnTransmitInLD.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTransmitInLD.Appearance.Options.UseFont = True
        Me.btnTransmitInLD.Location = New System.Drawing.Point(712, 57)
        Me.btnTransmitInLD.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnTransmitInLD.Name = "btnTransmitInLD"
        Me.btnTransmitInLD.Size = New System.Drawing.Size(158, 24)
        Me.btnTransmitInLD.TabIndex = 305
        Me.btnTransmitInLD.Text = "Transmit In LD"
        '
        'BtnRefresh
        '
        Me.BtnRefresh.ImageOptions.Image = Global.WindowsApplication1.My.Resources.Resources.LD_REFRESH
        Me.BtnRefresh.ImageOptions.Location = CType(2, DevExpress.XtraEditors.ImageLocation)
        Me.BtnRefresh.ImeMode = System.Windows.Forms.ImeMode.Close
        Me.BtnRefresh.Location = New System.Drawing.Point(427, 102)
        Me.BtnRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(30, 26)
        Me.BtnRefresh.TabIndex = 289
        '
        'leFirm
        '
        Me.leFirm.Enabled = False
        Me.leFirm.Location = New System.Drawing.Point(84, 101)
        Me.leFirm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leFirm.MenuManager = Me.brMainMenu
        Me.leFirm.Name = "leFirm"
        Me.leFirm.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leFirm.Properties.Appearance.Options.UseFont = True
        Me.leFirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leFirm.Properties.NullText = ""
        Me.leFirm.Size = New System.Drawing.Size(337, 20)
        Me.leFirm.StyleController = Me.stcTextController
        Me.leFirm.TabIndex = 304
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Location = New System.Drawing.Point(12, 104)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(49, 13)
        Me.LabelControl7.StyleController = Me.stcLabelController
        Me.LabelControl7.TabIndex = 303
        Me.LabelControl7.Text = "Firm Code"
        '
        'ctxtNsdlBoId
        '
        Me.ctxtNsdlBoId.Enabled = False
        Me.ctxtNsdlBoId.Location = New System.Drawing.Point(542, 56)
        Me.ctxtNsdlBoId.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtNsdlBoId.MenuManager = Me.brMainMenu
        Me.ctxtNsdlBoId.Name = "ctxtNsdlBoId"
        Me.ctxtNsdlBoId.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtNsdlBoId.Properties.Appearance.Options.UseFont = True
        Me.ctxtNsdlBoId.Size = New System.Drawing.Size(164, 20)
        Me.ctxtNsdlBoId.StyleController = Me.stcTextController
        Me.ctxtNsdlBoId.TabIndex = 301
        '
        'ctxtClientName
        '
        Me.ctxtClientName.Enabled = False
        Me.ctxtClientName.Location = New System.Drawing.Point(542, 33)
        Me.ctxtClientName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtClientName.MenuManager = Me.brMainMenu
        Me.ctxtClientName.Name = "ctxtClientName"
        Me.ctxtClientName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtClientName.Properties.Appearance.Options.UseFont = True
        Me.ctxtClientName.Size = New System.Drawing.Size(328, 20)
        Me.ctxtClientName.StyleController = Me.stcTextController
        Me.ctxtClientName.TabIndex = 300
        '
        'ctxtCdslBoId
        '
        Me.ctxtCdslBoId.Enabled = False
        Me.ctxtCdslBoId.Location = New System.Drawing.Point(305, 56)
        Me.ctxtCdslBoId.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCdslBoId.MenuManager = Me.brMainMenu
        Me.ctxtCdslBoId.Name = "ctxtCdslBoId"
        Me.ctxtCdslBoId.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCdslBoId.Properties.Appearance.Options.UseFont = True
        Me.ctxtCdslBoId.Size = New System.Drawing.Size(149, 20)
        Me.ctxtCdslBoId.StyleController = Me.stcTextController
        Me.ctxtCdslBoId.TabIndex = 299
        '
        'ctxtclientcode
        '
        Me.ctxtclientcode.Enabled = False
        Me.ctxtclientcode.Location = New System.Drawing.Point(305, 33)
        Me.ctxtclientcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtclientcode.MenuManager = Me.brMainMenu
        Me.ctxtclientcode.Name = "ctxtclientcode"
        Me.ctxtclientcode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtclientcode.Properties.Appearance.Options.UseFont = True
        Me.ctxtclientcode.Size = New System.Drawing.Size(149, 20)
        Me.ctxtclientcode.StyleController = Me.stcTextController
        Me.ctxtclientcode.TabIndex = 298
        '
        'ctxtLdCode
        '
        Me.ctxtLdCode.Enabled = False
        Me.ctxtLdCode.Location = New System.Drawing.Point(84, 56)
        Me.ctxtLdCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtLdCode.MenuManager = Me.brMainMenu
        Me.ctxtLdCode.Name = "ctxtLdCode"
        Me.ctxtLdCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtLdCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtLdCode.Size = New System.Drawing.Size(142, 20)
        Me.ctxtLdCode.StyleController = Me.stcTextController
        Me.ctxtLdCode.TabIndex = 297
        '
        'leAcType
        '
        Me.leAcType.Enabled = False
        Me.leAcType.Location = New System.Drawing.Point(84, 33)
        Me.leAcType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leAcType.MenuManager = Me.brMainMenu
        Me.leAcType.Name = "leAcType"
        Me.leAcType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leAcType.Properties.Appearance.Options.UseFont = True
        Me.leAcType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAcType.Properties.NullText = ""
        Me.leAcType.Size = New System.Drawing.Size(142, 20)
        Me.leAcType.StyleController = Me.stcTextController
        Me.leAcType.TabIndex = 296
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Location = New System.Drawing.Point(465, 59)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl6.StyleController = Me.stcLabelController
        Me.LabelControl6.TabIndex = 295
        Me.LabelControl6.Text = "NSDL ID"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(465, 36)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(56, 13)
        Me.LabelControl5.StyleController = Me.stcLabelController
        Me.LabelControl5.TabIndex = 294
        Me.LabelControl5.Text = "BO Name"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(234, 59)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl4.StyleController = Me.stcLabelController
        Me.LabelControl4.TabIndex = 293
        Me.LabelControl4.Text = "CDSL ID"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(234, 36)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl3.StyleController = Me.stcLabelController
        Me.LabelControl3.TabIndex = 292
        Me.LabelControl3.Text = "Client Code"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(12, 59)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(42, 13)
        Me.LabelControl2.StyleController = Me.stcLabelController
        Me.LabelControl2.TabIndex = 291
        Me.LabelControl2.Text = "LD Code"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(12, 36)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl1.StyleController = Me.stcLabelController
        Me.LabelControl1.TabIndex = 290
        Me.LabelControl1.Text = "AC Type"
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.chkDefaultDPChange)
        Me.GroupControl1.Controls.Add(Me.ctxtlduserdefinedremarks)
        Me.GroupControl1.Controls.Add(Me.LabelControl8)
        Me.GroupControl1.Controls.Add(Me.ctxtbeneficiaryac)
        Me.GroupControl1.Controls.Add(Me.lbldpcode)
        Me.GroupControl1.Controls.Add(Me.lbllddepositoryname)
        Me.GroupControl1.Controls.Add(Me.lblbeneficiaryac)
        Me.GroupControl1.Controls.Add(Me.ctxtdpid)
        Me.GroupControl1.Controls.Add(Me.ctxtdpcode)
        Me.GroupControl1.Controls.Add(Me.lbldpID)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl1.Location = New System.Drawing.Point(2, 131)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(994, 112)
        Me.GroupControl1.TabIndex = 289
        Me.GroupControl1.Text = "DP Information"
        '
        'chkDefaultDPChange
        '
        Me.chkDefaultDPChange.Location = New System.Drawing.Point(562, 59)
        Me.chkDefaultDPChange.MenuManager = Me.brMainMenu
        Me.chkDefaultDPChange.Name = "chkDefaultDPChange"
        Me.chkDefaultDPChange.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDefaultDPChange.Properties.Appearance.Options.UseFont = True
        Me.chkDefaultDPChange.Properties.Caption = "Set As Default DP"
        Me.chkDefaultDPChange.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkDefaultDPChange.Size = New System.Drawing.Size(121, 20)
        Me.chkDefaultDPChange.TabIndex = 291
        '
        'ctxtlduserdefinedremarks
        '
        Me.ctxtlduserdefinedremarks.Enabled = False
        Me.ctxtlduserdefinedremarks.Location = New System.Drawing.Point(96, 81)
        Me.ctxtlduserdefinedremarks.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtlduserdefinedremarks.MenuManager = Me.brMainMenu
        Me.ctxtlduserdefinedremarks.Name = "ctxtlduserdefinedremarks"
        Me.ctxtlduserdefinedremarks.Size = New System.Drawing.Size(460, 20)
        Me.ctxtlduserdefinedremarks.StyleController = Me.stcTextController
        Me.ctxtlduserdefinedremarks.TabIndex = 290
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Location = New System.Drawing.Point(12, 83)
        Me.LabelControl8.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl8.TabIndex = 289
        Me.LabelControl8.Text = "Remark"
        '
        'ctxtbeneficiaryac
        '
        Me.ctxtbeneficiaryac.Enabled = False
        Me.ctxtbeneficiaryac.Location = New System.Drawing.Point(96, 58)
        Me.ctxtbeneficiaryac.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtbeneficiaryac.MenuManager = Me.brMainMenu
        Me.ctxtbeneficiaryac.Name = "ctxtbeneficiaryac"
        Me.ctxtbeneficiaryac.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtbeneficiaryac.Properties.Appearance.Options.UseFont = True
        Me.ctxtbeneficiaryac.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtbeneficiaryac.Properties.MaxLength = 30
        Me.ctxtbeneficiaryac.Size = New System.Drawing.Size(460, 20)
        Me.ctxtbeneficiaryac.StyleController = Me.stcTextController
        Me.ctxtbeneficiaryac.TabIndex = 287
        Me.ctxtbeneficiaryac.Tag = "EMAIL_ADD"
        '
        'lbldpcode
        '
        Me.lbldpcode.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldpcode.Appearance.Options.UseFont = True
        Me.lbldpcode.Location = New System.Drawing.Point(12, 37)
        Me.lbldpcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbldpcode.Name = "lbldpcode"
        Me.lbldpcode.Size = New System.Drawing.Size(72, 13)
        Me.lbldpcode.StyleController = Me.stcLabelController
        Me.lbldpcode.TabIndex = 12
        Me.lbldpcode.Text = "Bene. A/C No."
        '
        'lbllddepositoryname
        '
        Me.lbllddepositoryname.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllddepositoryname.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.lbllddepositoryname.Appearance.Options.UseFont = True
        Me.lbllddepositoryname.Appearance.Options.UseForeColor = True
        Me.lbllddepositoryname.Location = New System.Drawing.Point(617, 41)
        Me.lbllddepositoryname.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbllddepositoryname.Name = "lbllddepositoryname"
        Me.lbllddepositoryname.Size = New System.Drawing.Size(0, 13)
        Me.lbllddepositoryname.TabIndex = 288
        '
        'lblbeneficiaryac
        '
        Me.lblbeneficiaryac.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbeneficiaryac.Appearance.Options.UseFont = True
        Me.lblbeneficiaryac.Location = New System.Drawing.Point(12, 61)
        Me.lblbeneficiaryac.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblbeneficiaryac.Name = "lblbeneficiaryac"
        Me.lblbeneficiaryac.Size = New System.Drawing.Size(71, 13)
        Me.lblbeneficiaryac.StyleController = Me.stcLabelController
        Me.lblbeneficiaryac.TabIndex = 280
        Me.lblbeneficiaryac.Text = "Beneficiary A/C"
        '
        'ctxtdpid
        '
        Me.ctxtdpid.Enabled = False
        Me.ctxtdpid.Location = New System.Drawing.Point(349, 35)
        Me.ctxtdpid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtdpid.MenuManager = Me.brMainMenu
        Me.ctxtdpid.Name = "ctxtdpid"
        Me.ctxtdpid.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtdpid.Properties.Appearance.Options.UseFont = True
        Me.ctxtdpid.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtdpid.Properties.MaxLength = 8
        Me.ctxtdpid.Size = New System.Drawing.Size(207, 20)
        Me.ctxtdpid.StyleController = Me.stcTextController
        Me.ctxtdpid.TabIndex = 286
        Me.ctxtdpid.Tag = "dpid"
        Me.ctxtdpid.ToolTip = "Please Enter DPID with this Client will Do the Transactions in Depository Partici" &
            "pant."
        '
        'ctxtdpcode
        '
        Me.ctxtdpcode.Enabled = False
        Me.ctxtdpcode.Location = New System.Drawing.Point(96, 34)
        Me.ctxtdpcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtdpcode.MenuManager = Me.brMainMenu
        Me.ctxtdpcode.Name = "ctxtdpcode"
        Me.ctxtdpcode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtdpcode.Properties.Appearance.Options.UseFont = True
        Me.ctxtdpcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtdpcode.Properties.MaxLength = 8
        Me.ctxtdpcode.Properties.Tag = "EMAIL_ADD"
        Me.ctxtdpcode.Size = New System.Drawing.Size(180, 20)
        Me.ctxtdpcode.StyleController = Me.stcTextController
        Me.ctxtdpcode.TabIndex = 285
        Me.ctxtdpcode.Tag = "dpcode"
        '
        'lbldpID
        '
        Me.lbldpID.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldpID.Appearance.Options.UseFont = True
        Me.lbldpID.Location = New System.Drawing.Point(282, 37)
        Me.lbldpID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbldpID.Name = "lbldpID"
        Me.lbldpID.Size = New System.Drawing.Size(58, 13)
        Me.lbldpID.StyleController = Me.stcLabelController
        Me.lbldpID.TabIndex = 14
        Me.lbldpID.Text = "Depository"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.grConDpDetails)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 265)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup2
        Me.LayoutControl1.Size = New System.Drawing.Size(998, 293)
        Me.LayoutControl1.TabIndex = 270
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'grConDpDetails
        '
        Me.grConDpDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConDpDetails.Location = New System.Drawing.Point(12, 28)
        Me.grConDpDetails.MainView = Me.grVwdpdetails
        Me.grConDpDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConDpDetails.MenuManager = Me.brMainMenu
        Me.grConDpDetails.Name = "grConDpDetails"
        Me.grConDpDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemdpcode, Me.RepositoryItemdpid, Me.RepositoryItembenac, Me.repCboWmsField, Me.repCboDpRecovery, Me.RepositoryItemDateEdit1})
        Me.grConDpDetails.Size = New System.Drawing.Size(974, 253)
        Me.grConDpDetails.TabIndex = 4
        Me.grConDpDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwdpdetails})
        '
        'grVwdpdetails
        '
        Me.grVwdpdetails.Appearance.ColumnFilterButton.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grVwdpdetails.Appearance.ColumnFilterButton.Options.UseFont = True
        Me.grVwdpdetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grColdpid, Me.grColdpcode, Me.grColbenac, Me.grColexchg, Me.grColbenacflag, Me.grColpoaflag, Me.grColrestrict, Me.grColproddescrip, Me.grColmb, Me.grColprodcode, Me.grColdeleteflag, Me.GridColumn157, Me.grColWMSField, Me.grColDpRecoveryFlag, Me.grColDpRecoveryDate, Me.grColSpicePoa, Me.grColNonSpicePoa, Me.grColdpidflag, Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.grcolstandinstruction, Me.grcolfreeze, Me.grColdelete, Me.grColSetDefault})
        Me.grVwdpdetails.GridControl = Me.grConDpDetails
        Me.grVwdpdetails.Name = "grVwdpdetails"
        Me.grVwdpdetails.OptionsBehavior.Editable = False
        Me.grVwdpdetails.OptionsView.ShowGroupPanel = False
        '
        'grColdpid
        '
        Me.grColdpid.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColdpid.AppearanceCell.Options.UseFont = True
        Me.grColdpid.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColdpid.AppearanceHeader.Options.UseFont = True
        Me.grColdpid.Caption = "DP Id"
        Me.grColdpid.ColumnEdit = Me.RepositoryItemdpid
        Me.grColdpid.FieldName = "dpId"
        Me.grColdpid.Name = "grColdpid"
        Me.grColdpid.OptionsColumn.AllowMove = False
        Me.grColdpid.OptionsColumn.AllowShowHide = False
        Me.grColdpid.Visible = True
        Me.grColdpid.VisibleIndex = 1
        Me.grColdpid.Width = 118
        '
        'RepositoryItemdpid
        '
        Me.RepositoryItemdpid.AutoHeight = False
        Me.RepositoryItemdpid.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RepositoryItemdpid.MaxLength = 8
        Me.RepositoryItemdpid.Name = "RepositoryItemdpid"
        '
        'grColdpcode
        '
        Me.grColdpcode.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColdpcode.AppearanceCell.Options.UseFont = True
        Me.grColdpcode.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColdpcode.AppearanceHeader.Options.UseFont = True
        Me.grColdpcode.Caption = "DP Code"
        Me.grColdpcode.ColumnEdit = Me.RepositoryItemdpcode
        Me.grColdpcode.FieldName = "dpCode"
        Me.grColdpcode.Name = "grColdpcode"
        Me.grColdpcode.Visible = True
        Me.grColdpcode.VisibleIndex = 0
        Me.grColdpcode.Width = 104
        '
        'RepositoryItemdpcode
        '
        Me.RepositoryItemdpcode.AutoHeight = False
        Me.RepositoryItemdpcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RepositoryItemdpcode.MaxLength = 8
        Me.RepositoryItemdpcode.Name = "RepositoryItemdpcode"
        '
        'grColbenac
        '
        Me.grColbenac.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColbenac.AppearanceCell.Options.UseFont = True
        Me.grColbenac.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColbenac.AppearanceHeader.Options.UseFont = True
        Me.grColbenac.Caption = "Bene. Ac no."
        Me.grColbenac.ColumnEdit = Me.RepositoryItembenac
        Me.grColbenac.FieldName = "benAc"
        Me.grColbenac.Name = "grColbenac"
        Me.grColbenac.OptionsColumn.AllowMove = False
        Me.grColbenac.OptionsColumn.AllowShowHide = False
        Me.grColbenac.Visible = True
        Me.grColbenac.VisibleIndex = 2
        Me.grColbenac.Width = 113
        '
        'RepositoryItembenac
        '
        Me.RepositoryItembenac.AutoHeight = False
        Me.RepositoryItembenac.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RepositoryItembenac.MaxLength = 30
        Me.RepositoryItembenac.Name = "RepositoryItembenac"
        '
        'grColexchg
        '
        Me.grColexchg.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColexchg.AppearanceCell.Options.UseFont = True
        Me.grColexchg.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColexchg.AppearanceHeader.Options.UseFont = True
        Me.grColexchg.Caption = "Exch"
        Me.grColexchg.FieldName = "exchg"
        Me.grColexchg.Name = "grColexchg"
        Me.grColexchg.OptionsColumn.AllowMove = False
        Me.grColexchg.OptionsColumn.AllowShowHide = False
        Me.grColexchg.Visible = True
        Me.grColexchg.VisibleIndex = 3
        Me.grColexchg.Width = 65
        '
        'grColbenacflag
        '
        Me.grColbenacflag.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColbenacflag.AppearanceCell.Options.UseFont = True
        Me.grColbenacflag.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColbenacflag.AppearanceHeader.Options.UseFont = True
        Me.grColbenacflag.Caption = "CTCL ID"
        Me.grColbenacflag.FieldName = "benacflag"
        Me.grColbenacflag.Name = "grColbenacflag"
        Me.grColbenacflag.OptionsColumn.AllowMove = False
        Me.grColbenacflag.OptionsColumn.AllowShowHide = False
        Me.grColbenacflag.Visible = True
        Me.grColbenacflag.VisibleIndex = 4
        Me.grColbenacflag.Width = 63
        '
        'grColpoaflag
        '
        Me.grColpoaflag.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColpoaflag.AppearanceCell.Options.UseFont = True
        Me.grColpoaflag.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColpoaflag.AppearanceHeader.Options.UseFont = True
        Me.grColpoaflag.Caption = "POA"
        Me.grColpoaflag.FieldName = "poaflag"
        Me.grColpoaflag.Name = "grColpoaflag"
        Me.grColpoaflag.OptionsColumn.AllowMove = False
        Me.grColpoaflag.OptionsColumn.AllowShowHide = False
        Me.grColpoaflag.Visible = True
        Me.grColpoaflag.VisibleIndex = 5
        Me.grColpoaflag.Width = 55
        '
        'grColrestrict
        '
        Me.grColrestrict.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColrestrict.AppearanceCell.Options.UseFont = True
        Me.grColrestrict.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColrestrict.AppearanceHeader.Options.UseFont = True
        Me.grColrestrict.Caption = "Restrict"
        Me.grColrestrict.FieldName = "restrict"
        Me.grColrestrict.Name = "grColrestrict"
        Me.grColrestrict.OptionsColumn.AllowMove = False
        Me.grColrestrict.OptionsColumn.AllowShowHide = False
        Me.grColrestrict.Visible = True
        Me.grColrestrict.VisibleIndex = 6
        '
        'grColproddescrip
        '
        Me.grColproddescrip.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColproddescrip.AppearanceCell.Options.UseFont = True
        Me.grColproddescrip.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColproddescrip.AppearanceHeader.Options.UseFont = True
        Me.grColproddescrip.Caption = "Product Desc."
        Me.grColproddescrip.FieldName = "proddescrip"
        Me.grColproddescrip.Name = "grColproddescrip"
        Me.grColproddescrip.OptionsColumn.AllowMove = False
        Me.grColproddescrip.OptionsColumn.AllowShowHide = False
        Me.grColproddescrip.Visible = True
        Me.grColproddescrip.VisibleIndex = 7
        Me.grColproddescrip.Width = 128
        '
        'grColmb
        '
        Me.grColmb.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColmb.AppearanceCell.Options.UseFont = True
        Me.grColmb.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColmb.AppearanceHeader.Options.UseFont = True
        Me.grColmb.Caption = "MB"
        Me.grColmb.FieldName = "mb"
        Me.grColmb.Name = "grColmb"
        Me.grColmb.OptionsColumn.AllowShowHide = False
        Me.grColmb.Visible = True
        Me.grColmb.VisibleIndex = 8
        Me.grColmb.Width = 67
        '
        'grColprodcode
        '
        Me.grColprodcode.Caption = "Product Code"
        Me.grColprodcode.FieldName = "prodcode"
        Me.grColprodcode.Name = "grColprodcode"
        '
        'grColdeleteflag
        '
        Me.grColdeleteflag.Caption = "Delete Flag"
        Me.grColdeleteflag.FieldName = "deleteflag"
        Me.grColdeleteflag.Name = "grColdeleteflag"
        '
        'GridColumn157
        '
        Me.GridColumn157.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn157.AppearanceCell.Options.UseFont = True
        Me.GridColumn157.Caption = "SPICE FLAG"
        Me.GridColumn157.FieldName = "spiceflag"
        Me.GridColumn157.Name = "GridColumn157"
        '
        'grColWMSField
        '
        Me.grColWMSField.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColWMSField.AppearanceCell.Options.UseFont = True
        Me.grColWMSField.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColWMSField.AppearanceHeader.Options.UseFont = True
        Me.grColWMSField.Caption = "Om Short Code"
        Me.grColWMSField.ColumnEdit = Me.repCboWmsField
        Me.grColWMSField.FieldName = "omshortcode"
        Me.grColWMSField.Name = "grColWMSField"
        Me.grColWMSField.Visible = True
        Me.grColWMSField.VisibleIndex = 9
        Me.grColWMSField.Width = 89
        '
        'repCboWmsField
        '
        Me.repCboWmsField.AutoHeight = False
        Me.repCboWmsField.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repCboWmsField.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repCboWmsField.Name = "repCboWmsField"
        '
        'grColDpRecoveryFlag
        '
        Me.grColDpRecoveryFlag.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColDpRecoveryFlag.AppearanceCell.Options.UseFont = True
        Me.grColDpRecoveryFlag.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColDpRecoveryFlag.AppearanceHeader.Options.UseFont = True
        Me.grColDpRecoveryFlag.Caption = "DP Recovery Flag"
        Me.grColDpRecoveryFlag.ColumnEdit = Me.repCboDpRecovery
        Me.grColDpRecoveryFlag.FieldName = "dprecoveryflag"
        Me.grColDpRecoveryFlag.Name = "grColDpRecoveryFlag"
        Me.grColDpRecoveryFlag.Visible = True
        Me.grColDpRecoveryFlag.VisibleIndex = 10
        '
        'repCboDpRecovery
        '
        Me.repCboDpRecovery.AutoHeight = False
        Me.repCboDpRecovery.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repCboDpRecovery.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repCboDpRecovery.Items.AddRange(New Object() {"Y", "N"})
        Me.repCboDpRecovery.Name = "repCboDpRecovery"
        Me.repCboDpRecovery.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'grColDpRecoveryDate
        '
        Me.grColDpRecoveryDate.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColDpRecoveryDate.AppearanceCell.Options.UseFont = True
        Me.grColDpRecoveryDate.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColDpRecoveryDate.AppearanceHeader.Options.UseFont = True
        Me.grColDpRecoveryDate.Caption = "DP Recovery Date"
        Me.grColDpRecoveryDate.FieldName = "dprecoverydate"
        Me.grColDpRecoveryDate.Name = "grColDpRecoveryDate"
        Me.grColDpRecoveryDate.Visible = True
        Me.grColDpRecoveryDate.VisibleIndex = 11
        '
        'grColSpicePoa
        '
        Me.grColSpicePoa.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColSpicePoa.AppearanceCell.Options.UseFont = True
        Me.grColSpicePoa.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColSpicePoa.AppearanceHeader.Options.UseFont = True
        Me.grColSpicePoa.Caption = "SPICE POA"
        Me.grColSpicePoa.FieldName = "spicepoa"
        Me.grColSpicePoa.MinWidth = 10
        Me.grColSpicePoa.Name = "grColSpicePoa"
        Me.grColSpicePoa.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.grColSpicePoa.Visible = True
        Me.grColSpicePoa.VisibleIndex = 12
        '
        'grColNonSpicePoa
        '
        Me.grColNonSpicePoa.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColNonSpicePoa.AppearanceCell.Options.UseFont = True
        Me.grColNonSpicePoa.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColNonSpicePoa.AppearanceHeader.Options.UseFont = True
        Me.grColNonSpicePoa.Caption = "NON-SPICE POA"
        Me.grColNonSpicePoa.FieldName = "nonspicepoa"
        Me.grColNonSpicePoa.MinWidth = 10
        Me.grColNonSpicePoa.Name = "grColNonSpicePoa"
        Me.grColNonSpicePoa.OptionsColumn.AllowMove = False
        Me.grColNonSpicePoa.OptionsColumn.AllowShowHide = False
        Me.grColNonSpicePoa.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.grColNonSpicePoa.Visible = True
        Me.grColNonSpicePoa.VisibleIndex = 13
        '
        'grColdpidflag
        '
        Me.grColdpidflag.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColdpidflag.AppearanceCell.Options.UseFont = True
        Me.grColdpidflag.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColdpidflag.AppearanceHeader.Options.UseFont = True
        Me.grColdpidflag.Caption = "DP FLAG"
        Me.grColdpidflag.ColumnEdit = Me.repCboWmsField
        Me.grColdpidflag.FieldName = "dpidflag"
        Me.grColdpidflag.Name = "grColdpidflag"
        Me.grColdpidflag.OptionsColumn.AllowMove = False
        Me.grColdpidflag.OptionsColumn.AllowShowHide = False
        Me.grColdpidflag.Visible = True
        Me.grColdpidflag.VisibleIndex = 14
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Demat Ac"
        Me.GridColumn1.FieldName = "dmatac"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 15
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "CTCL Id"
        Me.GridColumn2.FieldName = "ctclid"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 16
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Firm Code"
        Me.GridColumn3.FieldName = "firmCode"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 17
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Remark"
        Me.GridColumn4.FieldName = "userdefinedremark"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 18
        '
        'grcolstandinstruction
        '
        Me.grcolstandinstruction.Caption = "Standing Instruction No."
        Me.grcolstandinstruction.FieldName = "siflag"
        Me.grcolstandinstruction.Name = "grcolstandinstruction"
        Me.grcolstandinstruction.Visible = True
        Me.grcolstandinstruction.VisibleIndex = 19
        '
        'grcolfreeze
        '
        Me.grcolfreeze.Caption = "Freeze"
        Me.grcolfreeze.FieldName = "freeze"
        Me.grcolfreeze.Name = "grcolfreeze"
        Me.grcolfreeze.Visible = True
        Me.grcolfreeze.VisibleIndex = 20
        '
        'grColdelete
        '
        Me.grColdelete.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColdelete.AppearanceCell.Options.UseFont = True
        Me.grColdelete.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColdelete.AppearanceHeader.Options.UseFont = True
        Me.grColdelete.Caption = "Delete"
        Me.grColdelete.FieldName = "delete"
        Me.grColdelete.Name = "grColdelete"
        Me.grColdelete.OptionsColumn.AllowMove = False
        Me.grColdelete.OptionsColumn.AllowShowHide = False
        Me.grColdelete.Visible = True
        Me.grColdelete.VisibleIndex = 21
        Me.grColdelete.Width = 71
        '
        'grColSetDefault
        '
        Me.grColSetDefault.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColSetDefault.AppearanceCell.Options.UseFont = True
        Me.grColSetDefault.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColSetDefault.AppearanceHeader.Options.UseFont = True
        Me.grColSetDefault.Caption = "Default DP"
        Me.grColSetDefault.FieldName = "freeendTrans"
        Me.grColSetDefault.Name = "grColSetDefault"
        Me.grColSetDefault.Visible = True
        Me.grColSetDefault.VisibleIndex = 22
        '
        'RepositoryItemDateEdit1
        '
        Me.RepositoryItemDateEdit1.AutoHeight = False
        Me.RepositoryItemDateEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit1.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit1.Name = "RepositoryItemDateEdit1"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.grpDpDetailsgrid})
        Me.LayoutControlGroup2.Name = "Root"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(998, 293)
        Me.LayoutControlGroup2.TextVisible = False
        '
        'grpDpDetailsgrid
        '
        Me.grpDpDetailsgrid.AllowHide = False
        Me.grpDpDetailsgrid.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDpDetailsgrid.AppearanceItemCaption.Options.UseBorderColor = True
        Me.grpDpDetailsgrid.AppearanceItemCaption.Options.UseFont = True
        Me.grpDpDetailsgrid.Control = Me.grConDpDetails
        Me.grpDpDetailsgrid.CustomizationFormText = "DP Details : "
        Me.grpDpDetailsgrid.Location = New System.Drawing.Point(0, 0)
        Me.grpDpDetailsgrid.Name = "grpDpDetailsgrid"
        Me.grpDpDetailsgrid.Size = New System.Drawing.Size(978, 273)
        Me.grpDpDetailsgrid.Text = "DP Details : "
        Me.grpDpDetailsgrid.TextLocation = DevExpress.Utils.Locations.Top
        Me.grpDpDetailsgrid.TextSize = New System.Drawing.Size(60, 13)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(180, 120)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'ImgBankMaster
        '
        Me.ImgBankMaster.ImageStream = CType(resources.GetObject("ImgBankMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgBankMaster.Images.SetKeyName(0, "4_blue_back_16x16.gif")
        Me.ImgBankMaster.Images.SetKeyName(1, "4_popup_16x16.gif")
        Me.ImgBankMaster.Images.SetKeyName(2, "X.ico")
        Me.ImgBankMaster.Images.SetKeyName(3, "arrowdown.gif")
        Me.ImgBankMaster.InsertImage(Global.WindowsApplication1.My.Resources.Resources.LD_SEARCH, "LD_SEARCH.bmp", GetType(Global.WindowsApplication1.My.Resources.Resources), 4)
        Me.ImgBankMaster.Images.SetKeyName(4, "LD_SEARCH.bmp")
        Me.ImgBankMaster.Images.SetKeyName(5, "BuBa2.gif")
        '
        'frmDpDetailsMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(998, 580)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.DNFillDisplay)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Icon = CType(resources.GetObject("frmDpDetailsMaster.IconOptions.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MinimumSize = New System.Drawing.Size(1000, 612)
        Me.Name = "frmDpDetailsMaster"
        Me.Text = "Beneficiary Details."
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.cTxtNsdlStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtCdslStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtLdStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leFirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNsdlBoId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCdslBoId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtclientcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLdCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAcType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.chkDefaultDPChange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtlduserdefinedremarks.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtbeneficiaryac.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtdpid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtdpcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.grConDpDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwdpdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemdpid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemdpcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItembenac, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repCboWmsField, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repCboDpRecovery, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpDpDetailsgrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CcmdxValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgBankMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

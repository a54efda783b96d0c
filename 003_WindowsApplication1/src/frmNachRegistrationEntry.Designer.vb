Partial Class frmNachRegistrationEntry
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNachRegistrationEntry))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.CboStatus = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.imgNachrRegEntry = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.stbarstatus = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem()
        Me.barStaticItemfrmInwardDate = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem3 = New DevExpress.XtraBars.BarStaticItem()
        Me.stbarMaker = New DevExpress.XtraBars.BarStaticItem()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.leBankActype = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtNoOfinstallments = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtrefno2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtrefno1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAmount = New DevExpress.XtraEditors.TextEdit()
        Me.ddpenddate = New DevExpress.XtraEditors.DateEdit()
        Me.ddpstartdate = New DevExpress.XtraEditors.DateEdit()
        Me.leDebitType = New DevExpress.XtraEditors.LookUpEdit()
        Me.leFrequency = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkUntilcancel = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtRTGSName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtbankacno = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtphoneno = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtemailid = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtbankname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtSponserBankCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtUtilityCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtUMRN = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtIFSCcode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtMicrcode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtbranchname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtbankacholdername = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtApplicantName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtUCC = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtRemark = New DevExpress.XtraEditors.TextEdit()
        Me.dModdate = New DevExpress.XtraEditors.DateEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.lblModdate = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.FilteringUIContext1 = New DevExpress.Utils.Filtering.FilteringUIContext(Me.components)
        Me.DxValidationProvider1 = New WindowsApplication1.CCMDXValidationProvider(Me.components)
        Me.DxValidationProvider2 = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.CboStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgNachrRegEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leBankActype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNoOfinstallments.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtrefno2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtrefno1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAmount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpenddate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpenddate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpstartdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpstartdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leDebitType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leFrequency.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkUntilcancel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRTGSName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtbankacno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtphoneno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtemailid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtbankname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSponserBankCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtUtilityCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtUMRN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtIFSCcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMicrcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtbranchname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtbankacholdername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtApplicantName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtUCC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dModdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dModdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblModdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilteringUIContext1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.CboStatus)
        Me.LayoutControl1.Controls.Add(Me.leBankActype)
        Me.LayoutControl1.Controls.Add(Me.ctxtNoOfinstallments)
        Me.LayoutControl1.Controls.Add(Me.ctxtrefno2)
        Me.LayoutControl1.Controls.Add(Me.ctxtrefno1)
        Me.LayoutControl1.Controls.Add(Me.ctxtAmount)
        Me.LayoutControl1.Controls.Add(Me.ddpenddate)
        Me.LayoutControl1.Controls.Add(Me.ddpstartdate)
        Me.LayoutControl1.Controls.Add(Me.leDebitType)
        Me.LayoutControl1.Controls.Add(Me.leFrequency)
        Me.LayoutControl1.Controls.Add(Me.chkUntilcancel)
        Me.LayoutControl1.Controls.Add(Me.ctxtRTGSName)
        Me.LayoutControl1.Controls.Add(Me.ctxtbankacno)
        Me.LayoutControl1.Controls.Add(Me.ctxtphoneno)
        Me.LayoutControl1.Controls.Add(Me.ctxtemailid)
        Me.LayoutControl1.Controls.Add(Me.ctxtbankname)
        Me.LayoutControl1.Controls.Add(Me.ctxtSponserBankCode)
        Me.LayoutControl1.Controls.Add(Me.ctxtUtilityCode)
        Me.LayoutControl1.Controls.Add(Me.ctxtUMRN)
        Me.LayoutControl1.Controls.Add(Me.ctxtIFSCcode)
        Me.LayoutControl1.Controls.Add(Me.ctxtMicrcode)
        Me.LayoutControl1.Controls.Add(Me.ctxtbranchname)
        Me.LayoutControl1.Controls.Add(Me.ctxtbankacholdername)
        Me.LayoutControl1.Controls.Add(Me.ctxtClientName)
        Me.LayoutControl1.Controls.Add(Me.ctxtApplicantName)
        Me.LayoutControl1.Controls.Add(Me.ctxtUCC)
        Me.LayoutControl1.Controls.Add(Me.ctxtRemark)
        Me.LayoutControl1.Controls.Add(Me.dModdate)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Name = "cmnLayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(735, 410)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "cmnLayoutControl1"
        '
        'CboStatus
        '
        Me.CboStatus.Location = New System.Drawing.Point(174, 324)
        Me.CboStatus.MenuManager = Me.brMainMenu
        Me.CboStatus.Name = "Cbo_Status"
        Me.CboStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CboStatus.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.CboStatus.Size = New System.Drawing.Size(206, 22)
        Me.CboStatus.StyleController = Me.stccTextController
        Me.CboStatus.TabIndex = 30
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.imgNachrRegEntry
        Me.brMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarStaticItem1, Me.stbarstatus, Me.BarStaticItem2, Me.barStaticItemfrmInwardDate, Me.BarStaticItem3, Me.stbarMaker})
        Me.brMainMenu.LargeImages = Me.imgNachrRegEntry
        Me.brMainMenu.MaxItemId = 8
        '
        'Bar2
        '
        Me.Bar2.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar2.BarAppearance.Normal.Options.UseFont = True
        Me.Bar2.BarName = "Tools"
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
        Me.Bar2.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(735, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 439)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(735, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 410)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(735, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 410)
        '
        'imgNachrRegEntry
        '
        Me.imgNachrRegEntry.ImageStream = CType(resources.GetObject("imgNachrRegEntry.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgNachrRegEntry.Images.SetKeyName(0, "Apply")
        Me.imgNachrRegEntry.Images.SetKeyName(1, "Filter")
        Me.imgNachrRegEntry.Images.SetKeyName(2, "FirstRecord")
        Me.imgNachrRegEntry.Images.SetKeyName(3, "New")
        Me.imgNachrRegEntry.Images.SetKeyName(4, "Refresh")
        Me.imgNachrRegEntry.Images.SetKeyName(5, "Deactive")
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = "Status :"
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
        Me.BarStaticItem2.Caption = "Make On"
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
        Me.BarStaticItem3.Caption = "Batch No"
        Me.BarStaticItem3.Id = 4
        Me.BarStaticItem3.Name = "BarStaticItem3"
        '
        'stbarMaker
        '
        Me.stbarMaker.Id = 5
        Me.stbarMaker.Name = "stbarMaker"
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'leBankActype
        '
        Me.leBankActype.Location = New System.Drawing.Point(160, 142)
        Me.leBankActype.MenuManager = Me.brMainMenu
        Me.leBankActype.Name = "leBankActype"
        Me.leBankActype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leBankActype.Properties.NullText = ""
        Me.leBankActype.Size = New System.Drawing.Size(220, 22)
        Me.leBankActype.StyleController = Me.stccTextController
        Me.leBankActype.TabIndex = 29
        '
        'ctxtNoOfinstallments
        '
        Me.ctxtNoOfinstallments.Location = New System.Drawing.Point(532, 324)
        Me.ctxtNoOfinstallments.Name = "ctxtNoOfinstallments"
        Me.ctxtNoOfinstallments.Size = New System.Drawing.Size(174, 22)
        Me.ctxtNoOfinstallments.StyleController = Me.stccTextController
        Me.ctxtNoOfinstallments.TabIndex = 28
        '
        'ctxtrefno2
        '
        Me.ctxtrefno2.Location = New System.Drawing.Point(532, 298)
        Me.ctxtrefno2.Name = "ctxtrefno2"
        Me.ctxtrefno2.Properties.MaxLength = 20
        Me.ctxtrefno2.Properties.Tag = "TEXT"
        Me.ctxtrefno2.Size = New System.Drawing.Size(174, 22)
        Me.ctxtrefno2.StyleController = Me.stccTextController
        Me.ctxtrefno2.TabIndex = 27
        '
        'ctxtrefno1
        '
        Me.ctxtrefno1.Location = New System.Drawing.Point(532, 272)
        Me.ctxtrefno1.Name = "ctxtrefno1"
        Me.ctxtrefno1.Properties.MaxLength = 20
        Me.ctxtrefno1.Properties.Tag = "TEXT"
        Me.ctxtrefno1.Size = New System.Drawing.Size(174, 22)
        Me.ctxtrefno1.StyleController = Me.stccTextController
        Me.ctxtrefno1.TabIndex = 26
        '
        'ctxtAmount
        '
        Me.ctxtAmount.Location = New System.Drawing.Point(532, 220)
        Me.ctxtAmount.Name = "ctxtAmount"
        Me.ctxtAmount.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtAmount.Properties.Mask.EditMask = "d"
        Me.ctxtAmount.Properties.Tag = "Auto_Num"
        Me.ctxtAmount.Size = New System.Drawing.Size(174, 22)
        Me.ctxtAmount.StyleController = Me.stccTextController
        Me.ctxtAmount.TabIndex = 25
        '
        'ddpenddate
        '
        Me.ddpenddate.AllowDrop = True
        Me.ddpenddate.EditValue = Nothing
        Me.ddpenddate.Location = New System.Drawing.Point(160, 298)
        Me.ddpenddate.Name = "ddpenddate"
        Me.ddpenddate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpenddate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpenddate.Properties.MaxValue = New Date(9999, 12, 31, 0, 0, 0, 0)
        Me.ddpenddate.Size = New System.Drawing.Size(220, 22)
        Me.ddpenddate.StyleController = Me.stccTextController
        Me.ddpenddate.TabIndex = 24
        '
        'ddpstartdate
        '
        Me.ddpstartdate.AllowDrop = True
        Me.ddpstartdate.EditValue = Nothing
        Me.ddpstartdate.Location = New System.Drawing.Point(160, 272)
        Me.ddpstartdate.Name = "ddpstartdate"
        Me.ddpstartdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpstartdate.Properties.CalendarTimeProperties.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.ddpstartdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpstartdate.Properties.CalendarTimeProperties.ContextImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.ddpstartdate.Properties.MaxValue = New Date(9998, 12, 31, 0, 0, 0, 0)
        Me.ddpstartdate.Size = New System.Drawing.Size(220, 22)
        Me.ddpstartdate.StyleController = Me.stccTextController
        Me.ddpstartdate.TabIndex = 23
        '
        'leDebitType
        '
        Me.leDebitType.Location = New System.Drawing.Point(532, 246)
        Me.leDebitType.Name = "leDebitType"
        Me.leDebitType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDebitType.Properties.NullText = ""
        Me.leDebitType.Size = New System.Drawing.Size(174, 22)
        Me.leDebitType.StyleController = Me.stccTextController
        Me.leDebitType.TabIndex = 22
        '
        'leFrequency
        '
        Me.leFrequency.Location = New System.Drawing.Point(160, 246)
        Me.leFrequency.Name = "leFrequency"
        Me.leFrequency.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leFrequency.Properties.NullText = ""
        Me.leFrequency.Size = New System.Drawing.Size(220, 22)
        Me.leFrequency.StyleController = Me.stccTextController
        Me.leFrequency.TabIndex = 21
        '
        'chkUntilcancel
        '
        Me.chkUntilcancel.Location = New System.Drawing.Point(20, 324)
        Me.chkUntilcancel.Name = "chkUntilcancel"
        Me.chkUntilcancel.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUntilcancel.Properties.Appearance.Options.UseFont = True
        Me.chkUntilcancel.Properties.Caption = "Until Cancel"
        Me.chkUntilcancel.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkUntilcancel.Size = New System.Drawing.Size(97, 20)
        Me.chkUntilcancel.StyleController = Me.LayoutControl1
        Me.chkUntilcancel.TabIndex = 20
        '
        'ctxtRTGSName
        '
        Me.ctxtRTGSName.Location = New System.Drawing.Point(532, 142)
        Me.ctxtRTGSName.Name = "ctxtRTGSName"
        Me.ctxtRTGSName.Size = New System.Drawing.Size(174, 22)
        Me.ctxtRTGSName.StyleController = Me.stccTextController
        Me.ctxtRTGSName.TabIndex = 19
        '
        'ctxtbankacno
        '
        Me.ctxtbankacno.Location = New System.Drawing.Point(532, 116)
        Me.ctxtbankacno.Name = "ctxtbankacno"
        Me.ctxtbankacno.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtbankacno.Properties.Mask.EditMask = "d"
        Me.ctxtbankacno.Properties.MaxLength = 25
        Me.ctxtbankacno.Properties.Tag = "Auto_Num"
        Me.ctxtbankacno.Size = New System.Drawing.Size(174, 22)
        Me.ctxtbankacno.StyleController = Me.stccTextController
        Me.ctxtbankacno.TabIndex = 18
        '
        'ctxtphoneno
        '
        Me.ctxtphoneno.Location = New System.Drawing.Point(532, 38)
        Me.ctxtphoneno.Name = "ctxtphoneno"
        Me.ctxtphoneno.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtphoneno.Properties.Mask.EditMask = "d"
        Me.ctxtphoneno.Properties.MaxLength = 12
        Me.ctxtphoneno.Properties.Tag = "Auto_Num"
        Me.ctxtphoneno.Size = New System.Drawing.Size(174, 22)
        Me.ctxtphoneno.StyleController = Me.stccTextController
        Me.ctxtphoneno.TabIndex = 17
        '
        'ctxtemailid
        '
        Me.ctxtemailid.Location = New System.Drawing.Point(532, 64)
        Me.ctxtemailid.Name = "ctxtemailid"
        Me.ctxtemailid.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.ctxtemailid.Properties.MaxLength = 80
        Me.ctxtemailid.Properties.Tag = "Email"
        Me.ctxtemailid.Size = New System.Drawing.Size(174, 22)
        Me.ctxtemailid.StyleController = Me.stccTextController
        Me.ctxtemailid.TabIndex = 16
        '
        'ctxtbankname
        '
        Me.ctxtbankname.Location = New System.Drawing.Point(160, 116)
        Me.ctxtbankname.Name = "ctxtbankname"
        Me.ctxtbankname.Size = New System.Drawing.Size(220, 22)
        Me.ctxtbankname.StyleController = Me.stccTextController
        Me.ctxtbankname.TabIndex = 15
        '
        'ctxtSponserBankCode
        '
        Me.ctxtSponserBankCode.Location = New System.Drawing.Point(160, 220)
        Me.ctxtSponserBankCode.Name = "ctxtSponserBankCode"
        Me.ctxtSponserBankCode.Properties.MaxLength = 11
        Me.ctxtSponserBankCode.Properties.Tag = "TEXT"
        Me.ctxtSponserBankCode.Size = New System.Drawing.Size(220, 22)
        Me.ctxtSponserBankCode.StyleController = Me.stccTextController
        Me.ctxtSponserBankCode.TabIndex = 14
        '
        'ctxtUtilityCode
        '
        Me.ctxtUtilityCode.Location = New System.Drawing.Point(532, 194)
        Me.ctxtUtilityCode.Name = "ctxtUtilityCode"
        Me.ctxtUtilityCode.Properties.MaxLength = 18
        Me.ctxtUtilityCode.Properties.Tag = "TEXT"
        Me.ctxtUtilityCode.Size = New System.Drawing.Size(174, 22)
        Me.ctxtUtilityCode.StyleController = Me.stccTextController
        Me.ctxtUtilityCode.TabIndex = 13
        '
        'ctxtUMRN
        '
        Me.ctxtUMRN.Location = New System.Drawing.Point(160, 194)
        Me.ctxtUMRN.Name = "ctxtUMRN"
        Me.ctxtUMRN.Properties.MaxLength = 20
        Me.ctxtUMRN.Properties.Tag = "TEXT"
        Me.ctxtUMRN.Size = New System.Drawing.Size(220, 22)
        Me.ctxtUMRN.StyleController = Me.stccTextController
        Me.ctxtUMRN.TabIndex = 12
        '
        'ctxtIFSCcode
        '
        Me.ctxtIFSCcode.Location = New System.Drawing.Point(532, 168)
        Me.ctxtIFSCcode.Name = "ctxtIFSCcode"
        Me.ctxtIFSCcode.Size = New System.Drawing.Size(174, 22)
        Me.ctxtIFSCcode.StyleController = Me.stccTextController
        Me.ctxtIFSCcode.TabIndex = 11
        '
        'ctxtMicrcode
        '
        Me.ctxtMicrcode.Location = New System.Drawing.Point(160, 168)
        Me.ctxtMicrcode.Name = "ctxtMicrcode"
        Me.ctxtMicrcode.Size = New System.Drawing.Size(220, 22)
        Me.ctxtMicrcode.StyleController = Me.stccTextController
        Me.ctxtMicrcode.TabIndex = 10
        '
        'ctxtbranchname
        '
        Me.ctxtbranchname.Location = New System.Drawing.Point(532, 90)
        Me.ctxtbranchname.Name = "ctxtbranchname"
        Me.ctxtbranchname.Size = New System.Drawing.Size(174, 22)
        Me.ctxtbranchname.StyleController = Me.stccTextController
        Me.ctxtbranchname.TabIndex = 8
        '
        'ctxtbankacholdername
        '
        Me.ctxtbankacholdername.Location = New System.Drawing.Point(160, 90)
        Me.ctxtbankacholdername.Name = "ctxtbankacholdername"
        Me.ctxtbankacholdername.Properties.MaxLength = 100
        Me.ctxtbankacholdername.Properties.Tag = "TEXT"
        Me.ctxtbankacholdername.Size = New System.Drawing.Size(220, 22)
        Me.ctxtbankacholdername.StyleController = Me.stccTextController
        Me.ctxtbankacholdername.TabIndex = 7
        '
        'ctxtClientName
        '
        Me.ctxtClientName.Location = New System.Drawing.Point(160, 64)
        Me.ctxtClientName.Name = "ctxtClientName"
        Me.ctxtClientName.Properties.MaxLength = 100
        Me.ctxtClientName.Properties.Tag = "TEXT"
        Me.ctxtClientName.Size = New System.Drawing.Size(220, 22)
        Me.ctxtClientName.StyleController = Me.stccTextController
        Me.ctxtClientName.TabIndex = 6
        '
        'ctxtApplicantName
        '
        Me.ctxtApplicantName.Location = New System.Drawing.Point(160, 38)
        Me.ctxtApplicantName.Name = "ctxtApplicantName"
        Me.ctxtApplicantName.Properties.MaxLength = 100
        Me.ctxtApplicantName.Properties.Tag = "TEXT"
        Me.ctxtApplicantName.Size = New System.Drawing.Size(220, 22)
        Me.ctxtApplicantName.StyleController = Me.stccTextController
        Me.ctxtApplicantName.TabIndex = 5
        '
        'ctxtUCC
        '
        Me.ctxtUCC.Location = New System.Drawing.Point(160, 12)
        Me.ctxtUCC.Name = "ctxtUCC"
        Me.ctxtUCC.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtUCC.Properties.MaxLength = 10
        Me.ctxtUCC.Properties.Tag = "UCC"
        Me.ctxtUCC.Size = New System.Drawing.Size(220, 22)
        Me.ctxtUCC.StyleController = Me.stccTextController
        Me.ctxtUCC.TabIndex = 4
        '
        'ctxtRemark
        '
        Me.ctxtRemark.Location = New System.Drawing.Point(160, 350)
        Me.ctxtRemark.Name = "ctxtRemark"
        Me.ctxtRemark.Properties.MaxLength = 20
        Me.ctxtRemark.Properties.Tag = "TEXT"
        Me.ctxtRemark.Size = New System.Drawing.Size(546, 22)
        Me.ctxtRemark.StyleController = Me.stccTextController
        Me.ctxtRemark.TabIndex = 26
        '
        'dModdate
        '
        Me.dModdate.EditValue = Nothing
        Me.dModdate.Location = New System.Drawing.Point(161, 376)
        Me.dModdate.MenuManager = Me.brMainMenu
        Me.dModdate.Name = "dModdate"
        Me.dModdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dModdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dModdate.Properties.DisplayFormat.FormatString = ""
        Me.dModdate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dModdate.Properties.EditFormat.FormatString = ""
        Me.dModdate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dModdate.Properties.Mask.EditMask = ""
        Me.dModdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dModdate.Properties.ReadOnly = True
        Me.dModdate.Size = New System.Drawing.Size(222, 22)
        Me.dModdate.StyleController = Me.stccTextController
        Me.dModdate.TabIndex = 31
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7, Me.LayoutControlItem9, Me.LayoutControlItem11, Me.LayoutControlItem15, Me.LayoutControlItem2, Me.LayoutControlItem1, Me.EmptySpaceItem2, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.LayoutControlItem12, Me.LayoutControlItem5, Me.LayoutControlItem8, Me.LayoutControlItem14, Me.LayoutControlItem13, Me.LayoutControlItem16, Me.LayoutControlItem10, Me.LayoutControlItem22, Me.LayoutControlItem20, Me.LayoutControlItem18, Me.LayoutControlItem19, Me.LayoutControlItem24, Me.LayoutControlItem21, Me.LayoutControlItem26, Me.LayoutControlItem17, Me.LayoutControlItem23, Me.LayoutControlItem25, Me.LayoutControlItem6, Me.LayoutControlItem27, Me.LayoutControlItem28, Me.EmptySpaceItem1, Me.lblModdate, Me.EmptySpaceItem3})
        Me.LayoutControlGroup1.Name = "Main"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(718, 420)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ctxtMicrcode
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 156)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(372, 26)
        Me.LayoutControlItem7.Text = "Micr Code :"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ctxtUMRN
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 182)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(372, 26)
        Me.LayoutControlItem9.Text = "Umrn No :"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.ctxtSponserBankCode
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 208)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(372, 26)
        Me.LayoutControlItem11.Text = "Sponser Bank Code :"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.ctxtbankacno
        Me.LayoutControlItem15.Location = New System.Drawing.Point(372, 104)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(326, 26)
        Me.LayoutControlItem15.Text = "Bank A/c No :"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtApplicantName
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(372, 26)
        Me.LayoutControlItem2.Text = "Applicant Name :"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ctxtUCC
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(372, 26)
        Me.LayoutControlItem1.Text = "UCC :"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(137, 16)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(372, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(326, 26)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtbankacholdername
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 78)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(372, 26)
        Me.LayoutControlItem4.Text = "Bank A/c Hoder Name :"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtClientName
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(372, 26)
        Me.LayoutControlItem3.Text = "Client Name :"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.ctxtbankname
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 104)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(372, 26)
        Me.LayoutControlItem12.Text = "Bank Name :"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtbranchname
        Me.LayoutControlItem5.Location = New System.Drawing.Point(372, 78)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(326, 26)
        Me.LayoutControlItem5.Text = "Branch Name :"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtIFSCcode
        Me.LayoutControlItem8.Location = New System.Drawing.Point(372, 156)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(326, 26)
        Me.LayoutControlItem8.Text = "IFSC code :"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.ctxtphoneno
        Me.LayoutControlItem14.Location = New System.Drawing.Point(372, 26)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(326, 26)
        Me.LayoutControlItem14.Text = "Phone No :"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.ctxtemailid
        Me.LayoutControlItem13.Location = New System.Drawing.Point(372, 52)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(326, 26)
        Me.LayoutControlItem13.Text = "Email Id :"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.ctxtRTGSName
        Me.LayoutControlItem16.Location = New System.Drawing.Point(372, 130)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(326, 26)
        Me.LayoutControlItem16.Text = "RTGS Name :"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtUtilityCode
        Me.LayoutControlItem10.Location = New System.Drawing.Point(372, 182)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(326, 26)
        Me.LayoutControlItem10.Text = "Utility Code :"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.ctxtAmount
        Me.LayoutControlItem22.Location = New System.Drawing.Point(372, 208)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem22.Size = New System.Drawing.Size(326, 26)
        Me.LayoutControlItem22.Text = "Amount :"
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.ddpstartdate
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 260)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem20.Size = New System.Drawing.Size(372, 26)
        Me.LayoutControlItem20.Text = "Start Date :"
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.leFrequency
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 234)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(372, 26)
        Me.LayoutControlItem18.Text = "Depb/As per Bill/Cpin :"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.leDebitType
        Me.LayoutControlItem19.Location = New System.Drawing.Point(372, 234)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem19.Size = New System.Drawing.Size(326, 26)
        Me.LayoutControlItem19.Text = "Debit Type :"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.ctxtrefno2
        Me.LayoutControlItem24.Location = New System.Drawing.Point(372, 286)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem24.Size = New System.Drawing.Size(326, 26)
        Me.LayoutControlItem24.Text = "Ref No 2 :"
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.ddpenddate
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 286)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem21.Size = New System.Drawing.Size(372, 26)
        Me.LayoutControlItem21.Text = "End Date :"
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.leBankActype
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 130)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem26.Size = New System.Drawing.Size(372, 26)
        Me.LayoutControlItem26.Text = "Bank Account Type :"
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.chkUntilcancel
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 312)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(109, 26)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.ctxtrefno1
        Me.LayoutControlItem23.Location = New System.Drawing.Point(372, 260)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem23.Size = New System.Drawing.Size(326, 26)
        Me.LayoutControlItem23.Text = "Ref No 1 :"
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.ctxtNoOfinstallments
        Me.LayoutControlItem25.Location = New System.Drawing.Point(372, 312)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem25.Size = New System.Drawing.Size(326, 26)
        Me.LayoutControlItem25.Text = "Number Of Installment  :"
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.CboStatus
        Me.LayoutControlItem6.Location = New System.Drawing.Point(109, 312)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(263, 26)
        Me.LayoutControlItem6.Text = "Status :"
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(40, 16)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.ctxtRemark
        Me.LayoutControlItem27.CustomizationFormText = "Remark :"
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 338)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem27.Size = New System.Drawing.Size(698, 26)
        Me.LayoutControlItem27.Text = "Remark :"
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(137, 16)
        '
        'LayoutControlItem28
        '
        Me.LayoutControlItem28.Control = Me.dModdate
        Me.LayoutControlItem28.Location = New System.Drawing.Point(149, 364)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(226, 26)
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem28.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(375, 364)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(323, 26)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'lblModdate
        '
        Me.lblModdate.AllowHotTrack = False
        Me.lblModdate.Location = New System.Drawing.Point(0, 364)
        Me.lblModdate.Name = "lblModdate"
        Me.lblModdate.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblModdate.Size = New System.Drawing.Size(149, 26)
        Me.lblModdate.Text = "Modification Date :"
        Me.lblModdate.TextSize = New System.Drawing.Size(137, 16)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 390)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(698, 10)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'DxValidationProvider1
        '
        Me.DxValidationProvider1.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'DxValidationProvider2
        '
        Me.DxValidationProvider2.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'frmNachRegistrationEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(735, 439)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNachRegistrationEntry"
        Me.Text = "Nach Registration Entry"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.CboStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgNachrRegEntry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leBankActype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNoOfinstallments.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtrefno2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtrefno1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAmount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpenddate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpenddate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpstartdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpstartdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leDebitType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leFrequency.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkUntilcancel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRTGSName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtbankacno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtphoneno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtemailid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtbankname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSponserBankCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtUtilityCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtUMRN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtIFSCcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMicrcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtbranchname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtbankacholdername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtApplicantName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtUCC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dModdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dModdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblModdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilteringUIContext1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

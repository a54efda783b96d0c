Partial Class frmexpdata
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim XyDiagram1 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram
        Dim RectangleGradientFillOptions1 As DevExpress.XtraCharts.RectangleGradientFillOptions = New DevExpress.XtraCharts.RectangleGradientFillOptions
        Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel1 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim SeriesPoint1 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("Total", New Object() {CType(100.0R, Object)})
        Dim SeriesPoint2 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("Signature", New Object() {CType(80.0R, Object)})
        Dim SeriesPoint3 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("Unreconcil", New Object() {CType(20.0R, Object)})
        Dim SideBySideBarSeriesView1 As DevExpress.XtraCharts.SideBySideBarSeriesView = New DevExpress.XtraCharts.SideBySideBarSeriesView
        Dim RectangleGradientFillOptions2 As DevExpress.XtraCharts.RectangleGradientFillOptions = New DevExpress.XtraCharts.RectangleGradientFillOptions
        Dim SideBySideBarSeriesLabel2 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmexpdata))
        Me.pcMain = New DevExpress.XtraEditors.PanelControl
        Me.lblDpcode = New DevExpress.XtraEditors.LabelControl
        Me.Stylelbl = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ledpcode = New DevExpress.XtraEditors.LookUpEdit
        Me.pnlckycEmpCode = New DevExpress.XtraEditors.PanelControl
        Me.lblTriggerDate = New DevExpress.XtraEditors.LabelControl
        Me.lblckycempcode = New DevExpress.XtraEditors.LabelControl
        Me.leckycempcdoe = New DevExpress.XtraEditors.LookUpEdit
        Me.leTriggerDate = New DevExpress.XtraEditors.LookUpEdit
        Me.BarManagerExpData = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ImgList = New DevExpress.Utils.ImageCollection(Me.components)
        Me.chkSelectAll = New DevExpress.XtraEditors.CheckEdit
        Me.pcdate = New DevExpress.XtraEditors.PanelControl
        Me.ddpDateTo = New DevExpress.XtraEditors.DateEdit
        Me.lbltodate = New DevExpress.XtraEditors.LabelControl
        Me.ddpDateFrom = New DevExpress.XtraEditors.DateEdit
        Me.lblFromdate = New DevExpress.XtraEditors.LabelControl
        Me.grpMain = New DevExpress.XtraEditors.GroupControl
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.lblUrec = New DevExpress.XtraEditors.LabelControl
        Me.lblPercent = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.lblSrec = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.lblTrec = New DevExpress.XtraEditors.LabelControl
        Me.ChartBar = New DevExpress.XtraCharts.ChartControl
        Me.dtKRAappdt = New DevExpress.XtraEditors.DateEdit
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.pnlKRADetails = New DevExpress.XtraEditors.PanelControl
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.leucccategory = New DevExpress.XtraEditors.LookUpEdit
        Me.nchksignmodified = New DevExpress.XtraEditors.CheckEdit
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl
        Me.nchkpoaModified = New DevExpress.XtraEditors.CheckEdit
        Me.pnlpoamodification = New DevExpress.XtraEditors.PanelControl
        Me.lblkramodifed = New DevExpress.XtraEditors.LabelControl
        Me.chkkramodified = New DevExpress.XtraEditors.CheckEdit
        Me.cmdImportPANList = New DevExpress.XtraEditors.SimpleButton
        Me.chkInstaClient = New DevExpress.XtraEditors.CheckEdit
        Me.pnlUserID = New DevExpress.XtraEditors.PanelControl
        Me.ctxtOperator = New DevExpress.XtraEditors.TextEdit
        Me.lblUserID = New DevExpress.XtraEditors.LabelControl
        Me.cmbckycoption = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cboclientstatus = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lblclstatus = New DevExpress.XtraEditors.LabelControl
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl
        Me.pnlkrastatus = New DevExpress.XtraEditors.PanelControl
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl
        Me.lekraupdateFlag = New DevExpress.XtraEditors.LookUpEdit
        Me.cmbDateCriteria = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lblkradate = New DevExpress.XtraEditors.LabelControl
        Me.GrMain = New DevExpress.XtraEditors.GroupControl
        Me.chknewformat = New DevExpress.XtraEditors.CheckEdit
        Me.PicEdit = New DevExpress.XtraEditors.PictureEdit
        Me.grConMain = New DevExpress.XtraGrid.GridControl
        Me.grVwMain = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.chkpcr = New System.Windows.Forms.CheckBox
        CType(Me.pcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pcMain.SuspendLayout()
        CType(Me.Stylelbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledpcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlckycEmpCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlckycEmpCode.SuspendLayout()
        CType(Me.leckycempcdoe.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leTriggerDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManagerExpData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSelectAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcdate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pcdate.SuspendLayout()
        CType(Me.ddpDateTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpDateTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpDateFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpDateFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMain.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.ChartBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtKRAappdt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtKRAappdt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlKRADetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlKRADetails.SuspendLayout()
        CType(Me.leucccategory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchksignmodified.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkpoaModified.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlpoamodification, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlpoamodification.SuspendLayout()
        CType(Me.chkkramodified.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkInstaClient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlUserID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUserID.SuspendLayout()
        CType(Me.ctxtOperator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbckycoption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboclientstatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.pnlkrastatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlkrastatus.SuspendLayout()
        CType(Me.lekraupdateFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDateCriteria.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrMain.SuspendLayout()
        CType(Me.chknewformat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pcMain
        '
        Me.pcMain.Controls.Add(Me.lblDpcode)
        Me.pcMain.Controls.Add(Me.ledpcode)
        Me.pcMain.Controls.Add(Me.pnlckycEmpCode)
        Me.pcMain.Location = New System.Drawing.Point(6, 45)
        Me.pcMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pcMain.Name = "pcMain"
        Me.pcMain.Size = New System.Drawing.Size(226, 33)
        Me.pcMain.TabIndex = 3
        '
        'lblDpcode
        '
        Me.lblDpcode.Location = New System.Drawing.Point(8, 8)
        Me.lblDpcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblDpcode.Name = "lblDpcode"
        Me.lblDpcode.Size = New System.Drawing.Size(51, 14)
        Me.lblDpcode.StyleController = Me.Stylelbl
        Me.lblDpcode.TabIndex = 1
        Me.lblDpcode.Text = "DP Code"
        '
        'Stylelbl
        '
        Me.Stylelbl.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stylelbl.Appearance.Options.UseFont = True
        Me.Stylelbl.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Stylelbl.AppearanceDisabled.Options.UseFont = True
        Me.Stylelbl.AppearanceDropDown.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Stylelbl.AppearanceDropDown.Options.UseFont = True
        Me.Stylelbl.AppearanceDropDownHeader.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Stylelbl.AppearanceDropDownHeader.Options.UseFont = True
        Me.Stylelbl.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Stylelbl.AppearanceFocused.Options.UseFont = True
        '
        'ledpcode
        '
        Me.ledpcode.Location = New System.Drawing.Point(124, 5)
        Me.ledpcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ledpcode.Name = "ledpcode"
        Me.ledpcode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ledpcode.Size = New System.Drawing.Size(97, 20)
        Me.ledpcode.StyleController = Me.Stylelbl
        Me.ledpcode.TabIndex = 0
        '
        'pnlckycEmpCode
        '
        Me.pnlckycEmpCode.Controls.Add(Me.lblTriggerDate)
        Me.pnlckycEmpCode.Controls.Add(Me.lblckycempcode)
        Me.pnlckycEmpCode.Controls.Add(Me.leckycempcdoe)
        Me.pnlckycEmpCode.Controls.Add(Me.leTriggerDate)
        Me.pnlckycEmpCode.Location = New System.Drawing.Point(0, 0)
        Me.pnlckycEmpCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlckycEmpCode.Name = "pnlckycEmpCode"
        Me.pnlckycEmpCode.Size = New System.Drawing.Size(226, 33)
        Me.pnlckycEmpCode.TabIndex = 4
        Me.pnlckycEmpCode.Visible = False
        '
        'lblTriggerDate
        '
        Me.lblTriggerDate.Location = New System.Drawing.Point(8, 9)
        Me.lblTriggerDate.Name = "lblTriggerDate"
        Me.lblTriggerDate.Size = New System.Drawing.Size(73, 14)
        Me.lblTriggerDate.StyleController = Me.Stylelbl
        Me.lblTriggerDate.TabIndex = 66
        Me.lblTriggerDate.Text = "Trigger Date"
        Me.lblTriggerDate.Visible = False
        '
        'lblckycempcode
        '
        Me.lblckycempcode.Location = New System.Drawing.Point(8, 10)
        Me.lblckycempcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblckycempcode.Name = "lblckycempcode"
        Me.lblckycempcode.Size = New System.Drawing.Size(99, 14)
        Me.lblckycempcode.StyleController = Me.Stylelbl
        Me.lblckycempcode.TabIndex = 1
        Me.lblckycempcode.Text = "CKYC Emp Code"
        '
        'leckycempcdoe
        '
        Me.leckycempcdoe.Location = New System.Drawing.Point(124, 6)
        Me.leckycempcdoe.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leckycempcdoe.Name = "leckycempcdoe"
        Me.leckycempcdoe.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leckycempcdoe.Size = New System.Drawing.Size(97, 20)
        Me.leckycempcdoe.StyleController = Me.Stylelbl
        Me.leckycempcdoe.TabIndex = 0
        '
        'leTriggerDate
        '
        Me.leTriggerDate.Location = New System.Drawing.Point(124, 6)
        Me.leTriggerDate.Name = "leTriggerDate"
        Me.leTriggerDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leTriggerDate.Properties.NullText = ""
        Me.leTriggerDate.Size = New System.Drawing.Size(97, 20)
        Me.leTriggerDate.TabIndex = 66
        Me.leTriggerDate.Visible = False
        '
        'BarManagerExpData
        '
        Me.BarManagerExpData.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManagerExpData.DockControls.Add(Me.barDockControlTop)
        Me.BarManagerExpData.DockControls.Add(Me.barDockControlBottom)
        Me.BarManagerExpData.DockControls.Add(Me.barDockControlLeft)
        Me.BarManagerExpData.DockControls.Add(Me.barDockControlRight)
        Me.BarManagerExpData.Form = Me
        Me.BarManagerExpData.HideBarsWhenMerging = False
        Me.BarManagerExpData.Images = Me.ImageCollectionNew
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Custom 3"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.Text = "Custom 3"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManagerExpData
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1034, 20)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 498)
        Me.barDockControlBottom.Manager = Me.BarManagerExpData
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1034, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 20)
        Me.barDockControlLeft.Manager = Me.BarManagerExpData
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 478)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1034, 20)
        Me.barDockControlRight.Manager = Me.BarManagerExpData
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 478)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.InsertGalleryImage("exporttoxlsx_16x16.png", "images/export/exporttoxlsx_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/export/exporttoxlsx_16x16.png"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, "exporttoxlsx_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("actions_cancel.png", "images/actions/actions_cancel.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/actions_cancel.png"), 1)
        Me.ImageCollectionNew.Images.SetKeyName(1, "actions_cancel.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "new_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "exporttoxls_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "export.png")
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgList.Images.SetKeyName(0, "save_and_close.png")
        Me.ImgList.Images.SetKeyName(1, "delete.png")
        Me.ImgList.Images.SetKeyName(2, "list.png")
        Me.ImgList.Images.SetKeyName(3, "users_online.png")
        '
        'chkSelectAll
        '
        Me.chkSelectAll.Location = New System.Drawing.Point(572, 0)
        Me.chkSelectAll.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkSelectAll.MenuManager = Me.BarManagerExpData
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSelectAll.Properties.Appearance.Options.UseFont = True
        Me.chkSelectAll.Properties.Caption = "All/None"
        Me.chkSelectAll.Size = New System.Drawing.Size(119, 20)
        Me.chkSelectAll.TabIndex = 14
        Me.chkSelectAll.Visible = False
        '
        'pcdate
        '
        Me.pcdate.Controls.Add(Me.ddpDateTo)
        Me.pcdate.Controls.Add(Me.lbltodate)
        Me.pcdate.Controls.Add(Me.ddpDateFrom)
        Me.pcdate.Controls.Add(Me.lblFromdate)
        Me.pcdate.Location = New System.Drawing.Point(238, 45)
        Me.pcdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pcdate.Name = "pcdate"
        Me.pcdate.Size = New System.Drawing.Size(436, 33)
        Me.pcdate.TabIndex = 7
        '
        'ddpDateTo
        '
        Me.ddpDateTo.EditValue = Nothing
        Me.ddpDateTo.Location = New System.Drawing.Point(299, 6)
        Me.ddpDateTo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpDateTo.MenuManager = Me.BarManagerExpData
        Me.ddpDateTo.Name = "ddpDateTo"
        Me.ddpDateTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpDateTo.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpDateTo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpDateTo.Size = New System.Drawing.Size(101, 20)
        Me.ddpDateTo.StyleController = Me.Stylelbl
        Me.ddpDateTo.TabIndex = 3
        '
        'lbltodate
        '
        Me.lbltodate.Location = New System.Drawing.Point(213, 9)
        Me.lbltodate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbltodate.Name = "lbltodate"
        Me.lbltodate.Size = New System.Drawing.Size(47, 14)
        Me.lbltodate.StyleController = Me.Stylelbl
        Me.lbltodate.TabIndex = 2
        Me.lbltodate.Text = "To Date"
        '
        'ddpDateFrom
        '
        Me.ddpDateFrom.EditValue = Nothing
        Me.ddpDateFrom.Location = New System.Drawing.Point(97, 6)
        Me.ddpDateFrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpDateFrom.MenuManager = Me.BarManagerExpData
        Me.ddpDateFrom.Name = "ddpDateFrom"
        Me.ddpDateFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpDateFrom.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpDateFrom.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpDateFrom.Size = New System.Drawing.Size(101, 20)
        Me.ddpDateFrom.StyleController = Me.Stylelbl
        Me.ddpDateFrom.TabIndex = 1
        '
        'lblFromdate
        '
        Me.lblFromdate.Location = New System.Drawing.Point(8, 9)
        Me.lblFromdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblFromdate.Name = "lblFromdate"
        Me.lblFromdate.Size = New System.Drawing.Size(63, 14)
        Me.lblFromdate.StyleController = Me.Stylelbl
        Me.lblFromdate.TabIndex = 0
        Me.lblFromdate.Text = "From Date"
        '
        'grpMain
        '
        Me.grpMain.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMain.Appearance.Options.UseFont = True
        Me.grpMain.AppearanceCaption.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMain.AppearanceCaption.Options.UseFont = True
        Me.grpMain.Controls.Add(Me.PanelControl1)
        Me.grpMain.Controls.Add(Me.ChartBar)
        Me.grpMain.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.grpMain.Location = New System.Drawing.Point(0, 354)
        Me.grpMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(1034, 144)
        Me.grpMain.TabIndex = 14
        Me.grpMain.Text = "Dashboard"
        '
        'PanelControl1
        '
        Me.PanelControl1.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.PanelControl1.Appearance.Options.UseBackColor = True
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Controls.Add(Me.lblUrec)
        Me.PanelControl1.Controls.Add(Me.lblPercent)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.lblSrec)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.lblTrec)
        Me.PanelControl1.Location = New System.Drawing.Point(4, 117)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(670, 19)
        Me.PanelControl1.TabIndex = 20
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(503, 2)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(63, 12)
        Me.LabelControl3.StyleController = Me.Stylelbl
        Me.LabelControl3.TabIndex = 19
        Me.LabelControl3.Text = "Unreconcil"
        '
        'lblUrec
        '
        Me.lblUrec.Location = New System.Drawing.Point(579, 0)
        Me.lblUrec.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblUrec.Name = "lblUrec"
        Me.lblUrec.Size = New System.Drawing.Size(7, 14)
        Me.lblUrec.StyleController = Me.Stylelbl
        Me.lblUrec.TabIndex = 19
        Me.lblUrec.Text = "0"
        '
        'lblPercent
        '
        Me.lblPercent.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.lblPercent.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblPercent.Appearance.Options.UseFont = True
        Me.lblPercent.Appearance.Options.UseForeColor = True
        Me.lblPercent.Location = New System.Drawing.Point(4, 2)
        Me.lblPercent.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(76, 12)
        Me.lblPercent.StyleController = Me.Stylelbl
        Me.lblPercent.TabIndex = 16
        Me.lblPercent.Text = "Base Total:"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(290, 2)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(51, 12)
        Me.LabelControl2.StyleController = Me.Stylelbl
        Me.LabelControl2.TabIndex = 18
        Me.LabelControl2.Text = "Signature"
        '
        'lblSrec
        '
        Me.lblSrec.Location = New System.Drawing.Point(353, 0)
        Me.lblSrec.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblSrec.Name = "lblSrec"
        Me.lblSrec.Size = New System.Drawing.Size(7, 14)
        Me.lblSrec.StyleController = Me.Stylelbl
        Me.lblSrec.TabIndex = 18
        Me.lblSrec.Text = "0"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(97, 2)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(26, 12)
        Me.LabelControl1.StyleController = Me.Stylelbl
        Me.LabelControl1.TabIndex = 17
        Me.LabelControl1.Text = "Total"
        '
        'lblTrec
        '
        Me.lblTrec.Location = New System.Drawing.Point(134, 0)
        Me.lblTrec.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTrec.Name = "lblTrec"
        Me.lblTrec.Size = New System.Drawing.Size(7, 14)
        Me.lblTrec.StyleController = Me.Stylelbl
        Me.lblTrec.TabIndex = 17
        Me.lblTrec.Text = "0"
        '
        'ChartBar
        '
        Me.ChartBar.AppearanceNameSerializable = "Office 2003 Blue"
        Me.ChartBar.BackColor = System.Drawing.SystemColors.Window
        XyDiagram1.AxisX.Label.DXFont = New DevExpress.Drawing.DXFont("Verdana", 7.0!, DevExpress.Drawing.DXFontStyle.Bold)
        XyDiagram1.AxisX.Label.TextColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        XyDiagram1.AxisX.Reverse = True
        XyDiagram1.AxisX.ScaleBreakOptions.Style = DevExpress.XtraCharts.ScaleBreakStyle.Straight
        XyDiagram1.AxisX.VisibleInPanesSerializable = "-1"
        XyDiagram1.AxisX.VisualRange.Auto = False
        XyDiagram1.AxisX.VisualRange.MaxValueSerializable = "1000"
        XyDiagram1.AxisX.VisualRange.MinValueSerializable = "0"
        XyDiagram1.AxisX.WholeRange.Auto = False
        XyDiagram1.AxisX.WholeRange.MaxValueSerializable = "1000"
        XyDiagram1.AxisX.WholeRange.MinValueSerializable = "0"
        XyDiagram1.AxisY.DateTimeScaleOptions.AutoGrid = False
        XyDiagram1.AxisY.DateTimeScaleOptions.GridSpacing = 20.0R
        XyDiagram1.AxisY.NumericScaleOptions.AutoGrid = False
        XyDiagram1.AxisY.NumericScaleOptions.GridSpacing = 20.0R
        XyDiagram1.AxisY.Visibility = DevExpress.Utils.DefaultBoolean.[False]
        XyDiagram1.AxisY.VisibleInPanesSerializable = "-1"
        XyDiagram1.DefaultPane.BackColor = System.Drawing.Color.WhiteSmoke
        XyDiagram1.DefaultPane.BorderColor = System.Drawing.SystemColors.MenuText
        XyDiagram1.DefaultPane.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Gradient
        RectangleGradientFillOptions1.Color2 = System.Drawing.Color.Snow
        RectangleGradientFillOptions1.GradientMode = DevExpress.XtraCharts.RectangleGradientMode.TopLeftToBottomRight
        XyDiagram1.DefaultPane.FillStyle.Options = RectangleGradientFillOptions1
        XyDiagram1.DefaultPane.Shadow.Color = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        XyDiagram1.DefaultPane.Shadow.Size = 3
        XyDiagram1.DefaultPane.Shadow.Visible = True
        XyDiagram1.Rotated = True
        Me.ChartBar.Diagram = XyDiagram1
        Me.ChartBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChartBar.EmptyChartText.DXFont = New DevExpress.Drawing.DXFont("Verdana", 12.0!)
        Me.ChartBar.EmptyChartText.Text = "No Records Found to Display Chart View"
        Me.ChartBar.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Gradient
        Me.ChartBar.Legend.LegendID = -1
        Me.ChartBar.Legend.Name = "Default Legend"
        Me.ChartBar.Legend.Visibility = DevExpress.Utils.DefaultBoolean.[False]
        Me.ChartBar.Location = New System.Drawing.Point(2, 23)
        Me.ChartBar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ChartBar.Name = "ChartBar"
        Me.ChartBar.PaletteBaseColorNumber = 1
        Me.ChartBar.PaletteName = "Light"
        Me.ChartBar.PaletteRepository.Add("My SimplePalette", New DevExpress.XtraCharts.Palette("My SimplePalette", DevExpress.XtraCharts.PaletteScaleMode.Repeat, New DevExpress.XtraCharts.PaletteEntry() {New DevExpress.XtraCharts.PaletteEntry(System.Drawing.Color.Silver, System.Drawing.Color.Silver)}))
        SideBySideBarSeriesLabel1.Border.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        SideBySideBarSeriesLabel1.Border.Visibility = DevExpress.Utils.DefaultBoolean.[False]
        SideBySideBarSeriesLabel1.DXFont = New DevExpress.Drawing.DXFont("Verdana", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        SideBySideBarSeriesLabel1.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Empty
        SideBySideBarSeriesLabel1.LineVisibility = DevExpress.Utils.DefaultBoolean.[True]
        SideBySideBarSeriesLabel1.ShowForZeroValues = True
        Series1.Label = SideBySideBarSeriesLabel1
        Series1.Name = "Details"
        Series1.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint1, SeriesPoint2, SeriesPoint3})
        Series1.SeriesID = 0
        SideBySideBarSeriesView1.BarWidth = 0.5R
        SideBySideBarSeriesView1.Border.Color = System.Drawing.Color.Transparent
        SideBySideBarSeriesView1.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Gradient
        RectangleGradientFillOptions2.Color2 = System.Drawing.Color.White
        RectangleGradientFillOptions2.GradientMode = DevExpress.XtraCharts.RectangleGradientMode.TopLeftToBottomRight
        SideBySideBarSeriesView1.FillStyle.Options = RectangleGradientFillOptions2
        SideBySideBarSeriesView1.Shadow.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SideBySideBarSeriesView1.Shadow.Visible = True
        SideBySideBarSeriesView1.Transparency = CType(3, Byte)
        Series1.View = SideBySideBarSeriesView1
        Me.ChartBar.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1}
        SideBySideBarSeriesLabel2.LineVisibility = DevExpress.Utils.DefaultBoolean.[True]
        Me.ChartBar.SeriesTemplate.Label = SideBySideBarSeriesLabel2
        Me.ChartBar.Size = New System.Drawing.Size(1030, 91)
        Me.ChartBar.TabIndex = 15
        '
        'dtKRAappdt
        '
        Me.dtKRAappdt.EditValue = Nothing
        Me.dtKRAappdt.Location = New System.Drawing.Point(74, 32)
        Me.dtKRAappdt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtKRAappdt.MenuManager = Me.BarManagerExpData
        Me.dtKRAappdt.Name = "dtKRAappdt"
        Me.dtKRAappdt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtKRAappdt.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtKRAappdt.Size = New System.Drawing.Size(99, 20)
        Me.dtKRAappdt.StyleController = Me.Stylelbl
        Me.dtKRAappdt.TabIndex = 20
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(5, 34)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl4.StyleController = Me.Stylelbl
        Me.LabelControl4.TabIndex = 19
        Me.LabelControl4.Text = "App Date"
        '
        'pnlKRADetails
        '
        Me.pnlKRADetails.Controls.Add(Me.LabelControl5)
        Me.pnlKRADetails.Controls.Add(Me.leucccategory)
        Me.pnlKRADetails.Controls.Add(Me.dtKRAappdt)
        Me.pnlKRADetails.Controls.Add(Me.LabelControl4)
        Me.pnlKRADetails.Location = New System.Drawing.Point(776, 8)
        Me.pnlKRADetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlKRADetails.Name = "pnlKRADetails"
        Me.pnlKRADetails.Size = New System.Drawing.Size(181, 58)
        Me.pnlKRADetails.TabIndex = 21
        Me.pnlKRADetails.Visible = False
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(5, 11)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl5.StyleController = Me.Stylelbl
        Me.LabelControl5.TabIndex = 22
        Me.LabelControl5.Text = "Category"
        '
        'leucccategory
        '
        Me.leucccategory.Location = New System.Drawing.Point(74, 5)
        Me.leucccategory.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leucccategory.Name = "leucccategory"
        Me.leucccategory.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leucccategory.Properties.NullText = ""
        Me.leucccategory.Size = New System.Drawing.Size(98, 20)
        Me.leucccategory.StyleController = Me.Stylelbl
        Me.leucccategory.TabIndex = 21
        '
        'nchksignmodified
        '
        Me.nchksignmodified.Location = New System.Drawing.Point(254, 7)
        Me.nchksignmodified.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchksignmodified.Name = "nchksignmodified"
        Me.nchksignmodified.Properties.Caption = ""
        Me.nchksignmodified.Size = New System.Drawing.Size(18, 20)
        Me.nchksignmodified.TabIndex = 26
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(136, 9)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(113, 14)
        Me.LabelControl6.StyleController = Me.Stylelbl
        Me.LabelControl6.TabIndex = 27
        Me.LabelControl6.Text = "Signature Modified"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(8, 9)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(81, 14)
        Me.LabelControl7.StyleController = Me.Stylelbl
        Me.LabelControl7.TabIndex = 33
        Me.LabelControl7.Text = "PAN Modified"
        '
        'nchkpoaModified
        '
        Me.nchkpoaModified.Location = New System.Drawing.Point(101, 7)
        Me.nchkpoaModified.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkpoaModified.Name = "nchkpoaModified"
        Me.nchkpoaModified.Properties.Caption = ""
        Me.nchkpoaModified.Size = New System.Drawing.Size(21, 20)
        Me.nchkpoaModified.TabIndex = 32
        '
        'pnlpoamodification
        '
        Me.pnlpoamodification.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnlpoamodification.Appearance.Options.UseBackColor = True
        Me.pnlpoamodification.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.pnlpoamodification.Controls.Add(Me.LabelControl7)
        Me.pnlpoamodification.Controls.Add(Me.nchksignmodified)
        Me.pnlpoamodification.Controls.Add(Me.nchkpoaModified)
        Me.pnlpoamodification.Controls.Add(Me.LabelControl6)
        Me.pnlpoamodification.Location = New System.Drawing.Point(238, 8)
        Me.pnlpoamodification.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlpoamodification.Name = "pnlpoamodification"
        Me.pnlpoamodification.Size = New System.Drawing.Size(279, 33)
        Me.pnlpoamodification.TabIndex = 38
        Me.pnlpoamodification.Visible = False
        '
        'lblkramodifed
        '
        Me.lblkramodifed.Location = New System.Drawing.Point(8, 9)
        Me.lblkramodifed.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblkramodifed.Name = "lblkramodifed"
        Me.lblkramodifed.Size = New System.Drawing.Size(81, 14)
        Me.lblkramodifed.StyleController = Me.Stylelbl
        Me.lblkramodifed.TabIndex = 35
        Me.lblkramodifed.Text = "KRA Modified"
        Me.lblkramodifed.Visible = False
        '
        'chkkramodified
        '
        Me.chkkramodified.Location = New System.Drawing.Point(124, 6)
        Me.chkkramodified.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkkramodified.Name = "chkkramodified"
        Me.chkkramodified.Properties.Caption = ""
        Me.chkkramodified.Size = New System.Drawing.Size(21, 20)
        Me.chkkramodified.TabIndex = 34
        Me.chkkramodified.Visible = False
        '
        'cmdImportPANList
        '
        Me.cmdImportPANList.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImportPANList.Appearance.Options.UseFont = True
        Me.cmdImportPANList.Enabled = False
        Me.cmdImportPANList.ImageOptions.Image = CType(resources.GetObject("cmdImportPANList.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdImportPANList.Location = New System.Drawing.Point(816, 3)
        Me.cmdImportPANList.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdImportPANList.Name = "cmdImportPANList"
        Me.cmdImportPANList.Size = New System.Drawing.Size(141, 22)
        Me.cmdImportPANList.TabIndex = 55
        Me.cmdImportPANList.Text = "Import PAN List"
        Me.cmdImportPANList.Visible = False
        '
        'chkInstaClient
        '
        Me.chkInstaClient.Location = New System.Drawing.Point(129, 7)
        Me.chkInstaClient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkInstaClient.Name = "chkInstaClient"
        Me.chkInstaClient.Properties.Caption = ""
        Me.chkInstaClient.Size = New System.Drawing.Size(21, 20)
        Me.chkInstaClient.TabIndex = 60
        Me.chkInstaClient.Visible = False
        '
        'pnlUserID
        '
        Me.pnlUserID.Controls.Add(Me.ctxtOperator)
        Me.pnlUserID.Controls.Add(Me.lblUserID)
        Me.pnlUserID.Location = New System.Drawing.Point(238, 45)
        Me.pnlUserID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlUserID.Name = "pnlUserID"
        Me.pnlUserID.Size = New System.Drawing.Size(187, 33)
        Me.pnlUserID.TabIndex = 65
        Me.pnlUserID.Visible = False
        '
        'ctxtOperator
        '
        Me.ctxtOperator.Location = New System.Drawing.Point(76, 6)
        Me.ctxtOperator.MenuManager = Me.BarManagerExpData
        Me.ctxtOperator.Name = "ctxtOperator"
        Me.ctxtOperator.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtOperator.Properties.MaxLength = 6
        Me.ctxtOperator.Size = New System.Drawing.Size(92, 20)
        Me.ctxtOperator.StyleController = Me.Stylelbl
        Me.ctxtOperator.TabIndex = 2
        '
        'lblUserID
        '
        Me.lblUserID.Location = New System.Drawing.Point(7, 9)
        Me.lblUserID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblUserID.Name = "lblUserID"
        Me.lblUserID.Size = New System.Drawing.Size(53, 14)
        Me.lblUserID.StyleController = Me.Stylelbl
        Me.lblUserID.TabIndex = 1
        Me.lblUserID.Text = "Broker ID"
        '
        'cmbckycoption
        '
        Me.cmbckycoption.Location = New System.Drawing.Point(124, 5)
        Me.cmbckycoption.MenuManager = Me.BarManagerExpData
        Me.cmbckycoption.Name = "cmbckycoption"
        Me.cmbckycoption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbckycoption.Properties.Items.AddRange(New Object() {"eKYC", "Physical"})
        Me.cmbckycoption.Size = New System.Drawing.Size(84, 20)
        Me.cmbckycoption.StyleController = Me.Stylelbl
        Me.cmbckycoption.TabIndex = 34
        Me.cmbckycoption.Visible = False
        '
        'cboclientstatus
        '
        Me.cboclientstatus.Location = New System.Drawing.Point(76, 6)
        Me.cboclientstatus.MenuManager = Me.BarManagerExpData
        Me.cboclientstatus.Name = "cboclientstatus"
        Me.cboclientstatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboclientstatus.Properties.Items.AddRange(New Object() {"", "Active", "DeActive", "No Case"})
        Me.cboclientstatus.Size = New System.Drawing.Size(101, 20)
        Me.cboclientstatus.StyleController = Me.Stylelbl
        Me.cboclientstatus.TabIndex = 70
        '
        'lblclstatus
        '
        Me.lblclstatus.Location = New System.Drawing.Point(8, 9)
        Me.lblclstatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblclstatus.Name = "lblclstatus"
        Me.lblclstatus.Size = New System.Drawing.Size(40, 14)
        Me.lblclstatus.StyleController = Me.Stylelbl
        Me.lblclstatus.TabIndex = 71
        Me.lblclstatus.Text = "Status"
        '
        'PanelControl2
        '
        Me.PanelControl2.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PanelControl2.Appearance.Options.UseBackColor = True
        Me.PanelControl2.Controls.Add(Me.PanelControl3)
        Me.PanelControl2.Controls.Add(Me.pnlkrastatus)
        Me.PanelControl2.Controls.Add(Me.pnlUserID)
        Me.PanelControl2.Controls.Add(Me.pcdate)
        Me.PanelControl2.Controls.Add(Me.pnlKRADetails)
        Me.PanelControl2.Controls.Add(Me.pnlpoamodification)
        Me.PanelControl2.Controls.Add(Me.pcMain)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(0, 20)
        Me.PanelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1034, 87)
        Me.PanelControl2.TabIndex = 76
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.cmbckycoption)
        Me.PanelControl3.Controls.Add(Me.lblkramodifed)
        Me.PanelControl3.Controls.Add(Me.chkkramodified)
        Me.PanelControl3.Controls.Add(Me.chkInstaClient)
        Me.PanelControl3.Location = New System.Drawing.Point(6, 8)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(226, 33)
        Me.PanelControl3.TabIndex = 66
        '
        'pnlkrastatus
        '
        Me.pnlkrastatus.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnlkrastatus.Appearance.Options.UseBackColor = True
        Me.pnlkrastatus.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.pnlkrastatus.Controls.Add(Me.chkpcr)
        Me.pnlkrastatus.Controls.Add(Me.LabelControl8)
        Me.pnlkrastatus.Controls.Add(Me.lekraupdateFlag)
        Me.pnlkrastatus.Controls.Add(Me.cboclientstatus)
        Me.pnlkrastatus.Controls.Add(Me.cmbDateCriteria)
        Me.pnlkrastatus.Controls.Add(Me.lblclstatus)
        Me.pnlkrastatus.Controls.Add(Me.lblkradate)
        Me.pnlkrastatus.Location = New System.Drawing.Point(238, 8)
        Me.pnlkrastatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlkrastatus.Name = "pnlkrastatus"
        Me.pnlkrastatus.Size = New System.Drawing.Size(534, 33)
        Me.pnlkrastatus.TabIndex = 39
        Me.pnlkrastatus.Visible = False
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(376, 9)
        Me.LabelControl8.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(71, 14)
        Me.LabelControl8.StyleController = Me.Stylelbl
        Me.LabelControl8.TabIndex = 72
        Me.LabelControl8.Text = "Report Type"
        '
        'lekraupdateFlag
        '
        Me.lekraupdateFlag.Location = New System.Drawing.Point(453, 6)
        Me.lekraupdateFlag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lekraupdateFlag.Name = "lekraupdateFlag"
        Me.lekraupdateFlag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lekraupdateFlag.Properties.NullText = ""
        Me.lekraupdateFlag.Size = New System.Drawing.Size(73, 20)
        Me.lekraupdateFlag.StyleController = Me.Stylelbl
        Me.lekraupdateFlag.TabIndex = 66
        '
        'cmbDateCriteria
        '
        Me.cmbDateCriteria.Location = New System.Drawing.Point(268, 6)
        Me.cmbDateCriteria.MenuManager = Me.BarManagerExpData
        Me.cmbDateCriteria.Name = "cmbDateCriteria"
        Me.cmbDateCriteria.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDateCriteria.Properties.Items.AddRange(New Object() {"KRA App Date", "Last Updated On", "PAN Status Change Date"})
        Me.cmbDateCriteria.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbDateCriteria.Size = New System.Drawing.Size(101, 20)
        Me.cmbDateCriteria.StyleController = Me.Stylelbl
        Me.cmbDateCriteria.TabIndex = 36
        '
        'lblkradate
        '
        Me.lblkradate.Location = New System.Drawing.Point(182, 9)
        Me.lblkradate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblkradate.Name = "lblkradate"
        Me.lblkradate.Size = New System.Drawing.Size(80, 14)
        Me.lblkradate.StyleController = Me.Stylelbl
        Me.lblkradate.TabIndex = 37
        Me.lblkradate.Text = "Date Criteria  "
        '
        'GrMain
        '
        Me.GrMain.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrMain.Appearance.Options.UseFont = True
        Me.GrMain.AppearanceCaption.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrMain.AppearanceCaption.Options.UseFont = True
        Me.GrMain.Controls.Add(Me.chknewformat)
        Me.GrMain.Controls.Add(Me.PicEdit)
        Me.GrMain.Controls.Add(Me.chkSelectAll)
        Me.GrMain.Controls.Add(Me.grConMain)
        Me.GrMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrMain.Location = New System.Drawing.Point(0, 107)
        Me.GrMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrMain.Name = "GrMain"
        Me.GrMain.Size = New System.Drawing.Size(1034, 247)
        Me.GrMain.TabIndex = 77
        Me.GrMain.Text = "Results"
        '
        'chknewformat
        '
        Me.chknewformat.Location = New System.Drawing.Point(721, 0)
        Me.chknewformat.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chknewformat.MenuManager = Me.BarManagerExpData
        Me.chknewformat.Name = "chknewformat"
        Me.chknewformat.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chknewformat.Properties.Appearance.Options.UseFont = True
        Me.chknewformat.Properties.Caption = "New Format"
        Me.chknewformat.Size = New System.Drawing.Size(119, 20)
        Me.chknewformat.TabIndex = 15
        Me.chknewformat.Visible = False
        '
        'PicEdit
        '
        Me.PicEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicEdit.EditValue = resources.GetObject("PicEdit.EditValue")
        Me.PicEdit.Location = New System.Drawing.Point(297, 136)
        Me.PicEdit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PicEdit.Name = "PicEdit"
        Me.PicEdit.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PicEdit.Properties.Appearance.Options.UseBackColor = True
        Me.PicEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PicEdit.Size = New System.Drawing.Size(44, 37)
        Me.PicEdit.TabIndex = 13
        '
        'grConMain
        '
        Me.grConMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConMain.EmbeddedNavigator.Buttons.Edit.Enabled = False
        Me.grConMain.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConMain.Location = New System.Drawing.Point(2, 23)
        Me.grConMain.MainView = Me.grVwMain
        Me.grConMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConMain.MenuManager = Me.BarManagerExpData
        Me.grConMain.Name = "grConMain"
        Me.grConMain.Size = New System.Drawing.Size(1030, 222)
        Me.grConMain.TabIndex = 0
        Me.grConMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwMain})
        '
        'grVwMain
        '
        Me.grVwMain.ColumnPanelRowHeight = 40
        Me.grVwMain.GridControl = Me.grConMain
        Me.grVwMain.Name = "grVwMain"
        Me.grVwMain.OptionsBehavior.Editable = False
        Me.grVwMain.OptionsView.ShowFooter = True
        '
        'chkpcr
        '
        Me.chkpcr.AutoSize = True
        Me.chkpcr.Location = New System.Drawing.Point(111, 9)
        Me.chkpcr.Name = "chkpcr"
        Me.chkpcr.Size = New System.Drawing.Size(15, 14)
        Me.chkpcr.TabIndex = 73
        Me.chkpcr.UseVisualStyleBackColor = True
        Me.chkpcr.Visible = False
        '
        'frmexpdata
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1034, 498)
        Me.Controls.Add(Me.GrMain)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.cmdImportPANList)
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Icon = CType(resources.GetObject("frmexpdata.IconOptions.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmexpdata"
        Me.Text = "Report"
        CType(Me.pcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pcMain.ResumeLayout(False)
        Me.pcMain.PerformLayout()
        CType(Me.Stylelbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledpcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlckycEmpCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlckycEmpCode.ResumeLayout(False)
        Me.pnlckycEmpCode.PerformLayout()
        CType(Me.leckycempcdoe.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leTriggerDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManagerExpData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSelectAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcdate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pcdate.ResumeLayout(False)
        Me.pcdate.PerformLayout()
        CType(Me.ddpDateTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpDateTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpDateFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpDateFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMain.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtKRAappdt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtKRAappdt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlKRADetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlKRADetails.ResumeLayout(False)
        Me.pnlKRADetails.PerformLayout()
        CType(Me.leucccategory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchksignmodified.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkpoaModified.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlpoamodification, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlpoamodification.ResumeLayout(False)
        Me.pnlpoamodification.PerformLayout()
        CType(Me.chkkramodified.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkInstaClient.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlUserID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUserID.ResumeLayout(False)
        Me.pnlUserID.PerformLayout()
        CType(Me.ctxtOperator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbckycoption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboclientstatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.pnlkrastatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlkrastatus.ResumeLayout(False)
        Me.pnlkrastatus.PerformLayout()
        CType(Me.lekraupdateFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDateCriteria.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrMain.ResumeLayout(False)
        CType(Me.chknewformat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

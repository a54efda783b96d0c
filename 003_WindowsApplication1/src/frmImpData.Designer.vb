Partial Class frmImpData
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImpData))
        Dim XYDiagram1 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram
        Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SideBySideBarSeriesLabel1 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim SeriesPoint1 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("Total", New Object() {CType(100, Double)})
        Dim SeriesPoint2 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("Sucessful", New Object() {CType(80, Double)})
        Dim SeriesPoint3 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("UnSuccess", New Object() {CType(20, Double)})
        Me.grpMain = New DevExpress.XtraEditors.GroupControl
        Me.lblTUSRecno = New DevExpress.XtraEditors.LabelControl
        Me.Stylelbl = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblTSRecno = New DevExpress.XtraEditors.LabelControl
        Me.lblTrecno = New DevExpress.XtraEditors.LabelControl
        Me.picedit = New DevExpress.XtraEditors.PictureEdit
        Me.lblLoading = New DevExpress.XtraEditors.LabelControl
        Me.lblUnsucess = New DevExpress.XtraEditors.LabelControl
        Me.lblsucess = New DevExpress.XtraEditors.LabelControl
        Me.lbltotal = New DevExpress.XtraEditors.LabelControl
        Me.lblTUSRec = New DevExpress.XtraEditors.LabelControl
        Me.lblTRec = New DevExpress.XtraEditors.LabelControl
        Me.lblTSRec = New DevExpress.XtraEditors.LabelControl
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ledpcode = New DevExpress.XtraEditors.LookUpEdit
        Me.lblDpId = New DevExpress.XtraEditors.LabelControl
        Me.LblCaption = New DevExpress.XtraEditors.LabelControl
        Me.ChartBar = New DevExpress.XtraCharts.ChartControl
        Me.BarManagerImpdata = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar = New DevExpress.XtraBars.Bar
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.DtOldExpDate = New DevExpress.XtraEditors.DateEdit
        Me.lbldate = New DevExpress.XtraEditors.LabelControl
        Me.lefirm = New DevExpress.XtraEditors.LookUpEdit
        Me.leexchange = New DevExpress.XtraEditors.LookUpEdit
        Me.cbokraoption = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cmbCallConfirmation = New DevExpress.XtraEditors.ComboBoxEdit
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.lblclstatus = New DevExpress.XtraEditors.LabelControl
        Me.cmbclstatus = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lebatchno = New DevExpress.XtraEditors.LookUpEdit
        Me.hylnkSampleFile = New DevExpress.XtraEditors.HyperLinkEdit
        Me.cmbNSDLCorporatesign = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cboUIDOption = New DevExpress.XtraEditors.ComboBoxEdit
        Me.chkCheck = New System.Windows.Forms.CheckBox
        Me.GrImpexp = New DevExpress.XtraEditors.GroupControl
        Me.grConImpExp = New DevExpress.XtraGrid.GridControl
        Me.grVwImpExp = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.Grmain = New DevExpress.XtraEditors.GroupControl
        Me.tabMaindetails = New DevExpress.XtraTab.XtraTabControl
        Me.tabImportstatus = New DevExpress.XtraTab.XtraTabPage
        Me.grconImportstatus = New DevExpress.XtraGrid.GridControl
        Me.grvImportstatus = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.tabfileStatus = New DevExpress.XtraTab.XtraTabPage
        Me.grConMain = New DevExpress.XtraGrid.GridControl
        Me.grVwMain = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage
        CType(Me.grpMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMain.SuspendLayout()
        CType(Me.Stylelbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picedit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ledpcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XYDiagram1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManagerImpdata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtOldExpDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtOldExpDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lefirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leexchange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbokraoption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCallConfirmation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.cmbclstatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lebatchno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hylnkSampleFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbNSDLCorporatesign.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboUIDOption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrImpexp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrImpexp.SuspendLayout()
        CType(Me.grConImpExp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwImpExp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grmain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Grmain.SuspendLayout()
        CType(Me.tabMaindetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMaindetails.SuspendLayout()
        Me.tabImportstatus.SuspendLayout()
        CType(Me.grconImportstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvImportstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabfileStatus.SuspendLayout()
        CType(Me.grConMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpMain
        '
        Me.grpMain.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.grpMain.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grpMain.Appearance.Options.UseBackColor = True
        Me.grpMain.Appearance.Options.UseFont = True
        Me.grpMain.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMain.AppearanceCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.grpMain.AppearanceCaption.Options.UseFont = True
        Me.grpMain.Controls.Add(Me.lblTUSRecno)
        Me.grpMain.Controls.Add(Me.lblTSRecno)
        Me.grpMain.Controls.Add(Me.lblTrecno)
        Me.grpMain.Controls.Add(Me.picedit)
        Me.grpMain.Controls.Add(Me.lblLoading)
        Me.grpMain.Controls.Add(Me.lblUnsucess)
        Me.grpMain.Controls.Add(Me.lblsucess)
        Me.grpMain.Controls.Add(Me.lbltotal)
        Me.grpMain.Controls.Add(Me.lblTUSRec)
        Me.grpMain.Controls.Add(Me.lblTRec)
        Me.grpMain.Controls.Add(Me.lblTSRec)
        Me.grpMain.Location = New System.Drawing.Point(4, 4)
        Me.grpMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(209, 119)
        Me.grpMain.TabIndex = 1
        Me.grpMain.Text = "Summary"
        '
        'lblTUSRecno
        '
        Me.lblTUSRecno.Location = New System.Drawing.Point(91, 75)
        Me.lblTUSRecno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTUSRecno.Name = "lblTUSRecno"
        Me.lblTUSRecno.Size = New System.Drawing.Size(11, 14)
        Me.lblTUSRecno.StyleController = Me.Stylelbl
        Me.lblTUSRecno.TabIndex = 28
        Me.lblTUSRecno.Text = "0"
        '
        'Stylelbl
        '
        Me.Stylelbl.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stylelbl.Appearance.Options.UseFont = True
        Me.Stylelbl.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Stylelbl.AppearanceDisabled.Options.UseFont = True
        Me.Stylelbl.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Stylelbl.AppearanceDropDown.Options.UseFont = True
        Me.Stylelbl.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Stylelbl.AppearanceDropDownHeader.Options.UseFont = True
        Me.Stylelbl.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Stylelbl.AppearanceFocused.Options.UseFont = True
        Me.Stylelbl.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Stylelbl.AppearanceReadOnly.Options.UseFont = True
        '
        'lblTSRecno
        '
        Me.lblTSRecno.Location = New System.Drawing.Point(91, 53)
        Me.lblTSRecno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTSRecno.Name = "lblTSRecno"
        Me.lblTSRecno.Size = New System.Drawing.Size(11, 14)
        Me.lblTSRecno.StyleController = Me.Stylelbl
        Me.lblTSRecno.TabIndex = 27
        Me.lblTSRecno.Text = "0"
        '
        'lblTrecno
        '
        Me.lblTrecno.Location = New System.Drawing.Point(91, 31)
        Me.lblTrecno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTrecno.Name = "lblTrecno"
        Me.lblTrecno.Size = New System.Drawing.Size(11, 14)
        Me.lblTrecno.StyleController = Me.Stylelbl
        Me.lblTrecno.TabIndex = 26
        Me.lblTrecno.Text = "0"
        '
        'picedit
        '
        Me.picedit.Cursor = System.Windows.Forms.Cursors.Default
        Me.picedit.EditValue = CType(resources.GetObject("picedit.EditValue"), Object)
        Me.picedit.Location = New System.Drawing.Point(147, 69)
        Me.picedit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.picedit.Name = "picedit"
        Me.picedit.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.picedit.Properties.Appearance.Options.UseBackColor = True
        Me.picedit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picedit.Size = New System.Drawing.Size(47, 38)
        Me.picedit.TabIndex = 12
        '
        'lblLoading
        '
        Me.lblLoading.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLoading.Appearance.Options.UseForeColor = True
        Me.lblLoading.Location = New System.Drawing.Point(15, 79)
        Me.lblLoading.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(95, 13)
        Me.lblLoading.TabIndex = 16
        Me.lblLoading.Text = "Loading Details....."
        Me.lblLoading.Visible = False
        '
        'lblUnsucess
        '
        Me.lblUnsucess.Location = New System.Drawing.Point(15, 75)
        Me.lblUnsucess.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblUnsucess.Name = "lblUnsucess"
        Me.lblUnsucess.Size = New System.Drawing.Size(66, 14)
        Me.lblUnsucess.StyleController = Me.Stylelbl
        Me.lblUnsucess.TabIndex = 25
        Me.lblUnsucess.Text = "UnSucessful"
        '
        'lblsucess
        '
        Me.lblsucess.Location = New System.Drawing.Point(15, 53)
        Me.lblsucess.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblsucess.Name = "lblsucess"
        Me.lblsucess.Size = New System.Drawing.Size(49, 14)
        Me.lblsucess.StyleController = Me.Stylelbl
        Me.lblsucess.TabIndex = 24
        Me.lblsucess.Text = "Sucessful"
        '
        'lbltotal
        '
        Me.lbltotal.Location = New System.Drawing.Point(15, 31)
        Me.lbltotal.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Size = New System.Drawing.Size(30, 14)
        Me.lbltotal.StyleController = Me.Stylelbl
        Me.lbltotal.TabIndex = 23
        Me.lbltotal.Text = "Total"
        '
        'lblTUSRec
        '
        Me.lblTUSRec.Location = New System.Drawing.Point(165, 75)
        Me.lblTUSRec.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTUSRec.Name = "lblTUSRec"
        Me.lblTUSRec.Size = New System.Drawing.Size(11, 14)
        Me.lblTUSRec.StyleController = Me.Stylelbl
        Me.lblTUSRec.TabIndex = 18
        Me.lblTUSRec.Text = "0"
        '
        'lblTRec
        '
        Me.lblTRec.Location = New System.Drawing.Point(165, 31)
        Me.lblTRec.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTRec.Name = "lblTRec"
        Me.lblTRec.Size = New System.Drawing.Size(11, 14)
        Me.lblTRec.StyleController = Me.Stylelbl
        Me.lblTRec.TabIndex = 15
        Me.lblTRec.Text = "0"
        '
        'lblTSRec
        '
        Me.lblTSRec.Location = New System.Drawing.Point(165, 53)
        Me.lblTSRec.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTSRec.Name = "lblTSRec"
        Me.lblTSRec.Size = New System.Drawing.Size(11, 14)
        Me.lblTSRec.StyleController = Me.Stylelbl
        Me.lblTSRec.TabIndex = 16
        Me.lblTSRec.Text = "0"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "Left")
        Me.ImageList.Images.SetKeyName(1, "Right")
        Me.ImageList.Images.SetKeyName(2, "Col")
        Me.ImageList.Images.SetKeyName(3, "Save.gif")
        '
        'ledpcode
        '
        Me.ledpcode.Location = New System.Drawing.Point(266, 8)
        Me.ledpcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ledpcode.Name = "ledpcode"
        Me.ledpcode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ledpcode.Size = New System.Drawing.Size(116, 20)
        Me.ledpcode.TabIndex = 0
        '
        'lblDpId
        '
        Me.lblDpId.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblDpId.Appearance.ForeColor = System.Drawing.Color.Brown
        Me.lblDpId.Appearance.Options.UseFont = True
        Me.lblDpId.Appearance.Options.UseForeColor = True
        Me.lblDpId.Location = New System.Drawing.Point(221, 11)
        Me.lblDpId.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblDpId.Name = "lblDpId"
        Me.lblDpId.Size = New System.Drawing.Size(37, 14)
        Me.lblDpId.StyleController = Me.Stylelbl
        Me.lblDpId.TabIndex = 2
        Me.lblDpId.Text = "DP Id"
        '
        'LblCaption
        '
        Me.LblCaption.Location = New System.Drawing.Point(6, 364)
        Me.LblCaption.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LblCaption.Name = "LblCaption"
        Me.LblCaption.Size = New System.Drawing.Size(90, 13)
        Me.LblCaption.TabIndex = 8
        Me.LblCaption.Text = "Import from FIle :"
        '
        'ChartBar
        '
        Me.ChartBar.BackColor = System.Drawing.Color.WhiteSmoke
        XYDiagram1.AxisX.DateTimeScaleOptions.AutoGrid = False
        XYDiagram1.AxisX.Label.DXFont = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        XYDiagram1.AxisX.MinorCount = 1
        XYDiagram1.AxisX.NumericScaleOptions.AutoGrid = False
        XYDiagram1.AxisX.QualitativeScaleOptions.AutoGrid = False
        XYDiagram1.AxisX.Reverse = True
        XYDiagram1.AxisX.Tickmarks.MinorVisible = False
        XYDiagram1.AxisX.Title.DXFont = New DevExpress.Drawing.DXFont("Tahoma", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        XYDiagram1.AxisX.VisibleInPanesSerializable = "-1"
        XYDiagram1.AxisX.VisualRange.Auto = False
        XYDiagram1.AxisX.VisualRange.MaxValueSerializable = "Sucessful"
        XYDiagram1.AxisX.VisualRange.MinValueSerializable = "Total"
        XYDiagram1.AxisX.WholeRange.Auto = False
        XYDiagram1.AxisX.WholeRange.MaxValueSerializable = "Sucessful"
        XYDiagram1.AxisX.WholeRange.MinValueSerializable = "Total"
        XYDiagram1.AxisY.DateTimeScaleOptions.AutoGrid = False
        XYDiagram1.AxisY.DateTimeScaleOptions.GridSpacing = 20
        XYDiagram1.AxisY.Label.DXFont = New DevExpress.Drawing.DXFont("Tahoma", 8.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        XYDiagram1.AxisY.NumericScaleOptions.AutoGrid = False
        XYDiagram1.AxisY.NumericScaleOptions.GridSpacing = 20
        XYDiagram1.AxisY.Thickness = 2
        XYDiagram1.AxisY.Visibility = DevExpress.Utils.DefaultBoolean.[False]
        XYDiagram1.AxisY.VisibleInPanesSerializable = "-1"
        CType(XYDiagram1, DevExpress.XtraCharts.XYDiagram2D).PaneLayout.Direction = DevExpress.XtraCharts.PaneLayoutDirection.Horizontal
        XYDiagram1.Rotated = True
        Me.ChartBar.Diagram = XYDiagram1
        Me.ChartBar.Legend.LegendID = -1
        Me.ChartBar.Legend.Name = "Default Legend"
        Me.ChartBar.Legend.Visibility = DevExpress.Utils.DefaultBoolean.[False]
        Me.ChartBar.Location = New System.Drawing.Point(221, 36)
        Me.ChartBar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ChartBar.Name = "ChartBar"
        SideBySideBarSeriesLabel1.DXFont = New DevExpress.Drawing.DXFont("Tahoma", 8.0!)
        Series1.Label = SideBySideBarSeriesLabel1
        Series1.Name = "Series 1"
        Series1.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint1, SeriesPoint2, SeriesPoint3})
        Series1.SeriesID = 0
        Me.ChartBar.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1}
        Me.ChartBar.Size = New System.Drawing.Size(602, 86)
        Me.ChartBar.TabIndex = 23
        Me.ChartBar.Visible = False
        '
        'BarManagerImpdata
        '
        Me.BarManagerImpdata.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar})
        Me.BarManagerImpdata.DockControls.Add(Me.barDockControlTop)
        Me.BarManagerImpdata.DockControls.Add(Me.barDockControlBottom)
        Me.BarManagerImpdata.DockControls.Add(Me.barDockControlLeft)
        Me.BarManagerImpdata.DockControls.Add(Me.barDockControlRight)
        Me.BarManagerImpdata.Form = Me
        Me.BarManagerImpdata.HideBarsWhenMerging = False
        Me.BarManagerImpdata.Images = Me.ImageCollectionNew
        '
        'Bar
        '
        Me.Bar.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar.BarAppearance.Normal.Options.UseFont = True
        Me.Bar.BarName = "Main Menu"
        Me.Bar.DockCol = 0
        Me.Bar.DockRow = 0
        Me.Bar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar.OptionsBar.AllowQuickCustomization = False
        Me.Bar.OptionsBar.DrawDragBorder = False
        Me.Bar.OptionsBar.RotateWhenVertical = False
        Me.Bar.Text = "Main Menu"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManagerImpdata
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(883, 20)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 564)
        Me.barDockControlBottom.Manager = Me.BarManagerImpdata
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(883, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 20)
        Me.barDockControlLeft.Manager = Me.BarManagerImpdata
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 544)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(883, 20)
        Me.barDockControlRight.Manager = Me.BarManagerImpdata
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 544)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.InsertGalleryImage("addfile_16x16.png", "images/actions/addfile_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/addfile_16x16.png"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, "addfile_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("apply_16x16.png", "images/actions/apply_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/apply_16x16.png"), 1)
        Me.ImageCollectionNew.Images.SetKeyName(1, "apply_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "refresh2_16x16.gif")
        Me.ImageCollectionNew.Images.SetKeyName(3, "preview_16x16.gif")
        Me.ImageCollectionNew.InsertGalleryImage("printpreview_16x16.png", "images/print/printpreview_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/print/printpreview_16x16.png"), 4)
        Me.ImageCollectionNew.Images.SetKeyName(4, "printpreview_16x16.png")
        '
        'DtOldExpDate
        '
        Me.DtOldExpDate.EditValue = Nothing
        Me.DtOldExpDate.Location = New System.Drawing.Point(489, 8)
        Me.DtOldExpDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DtOldExpDate.MenuManager = Me.BarManagerImpdata
        Me.DtOldExpDate.Name = "DtOldExpDate"
        Me.DtOldExpDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DtOldExpDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DtOldExpDate.Size = New System.Drawing.Size(109, 20)
        Me.DtOldExpDate.TabIndex = 28
        Me.DtOldExpDate.Visible = False
        '
        'lbldate
        '
        Me.lbldate.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbldate.Appearance.ForeColor = System.Drawing.Color.Brown
        Me.lbldate.Appearance.Options.UseFont = True
        Me.lbldate.Appearance.Options.UseForeColor = True
        Me.lbldate.Location = New System.Drawing.Point(409, 11)
        Me.lbldate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbldate.Name = "lbldate"
        Me.lbldate.Size = New System.Drawing.Size(129, 14)
        Me.lbldate.StyleController = Me.Stylelbl
        Me.lbldate.TabIndex = 29
        Me.lbldate.Text = "Old Expiry Date For DD-MM"
        Me.lbldate.Visible = False
        '
        'lefirm
        '
        Me.lefirm.Location = New System.Drawing.Point(266, 8)
        Me.lefirm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lefirm.MenuManager = Me.BarManagerImpdata
        Me.lefirm.Name = "lefirm"
        Me.lefirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lefirm.Properties.NullText = ""
        Me.lefirm.Size = New System.Drawing.Size(129, 20)
        Me.lefirm.TabIndex = 50
        Me.lefirm.Visible = False
        '
        'leexchange
        '
        Me.leexchange.Location = New System.Drawing.Point(489, 7)
        Me.leexchange.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leexchange.MenuManager = Me.BarManagerImpdata
        Me.leexchange.Name = "leexchange"
        Me.leexchange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leexchange.Properties.DropDownRows = 10
        Me.leexchange.Properties.NullText = ""
        Me.leexchange.Size = New System.Drawing.Size(106, 20)
        Me.leexchange.TabIndex = 51
        Me.leexchange.Visible = False
        '
        'cbokraoption
        '
        Me.cbokraoption.Location = New System.Drawing.Point(273, 8)
        Me.cbokraoption.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbokraoption.MenuManager = Me.BarManagerImpdata
        Me.cbokraoption.Name = "cbokraoption"
        Me.cbokraoption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbokraoption.Properties.Items.AddRange(New Object() {"--Select--", "ALL", "CHEN", "KARV", "FINC", "FRCH", "CAME", "CPAE", "CVLR", "SUND", "PFCL"})
        Me.cbokraoption.Size = New System.Drawing.Size(100, 20)
        Me.cbokraoption.TabIndex = 29
        Me.cbokraoption.Visible = False
        '
        'cmbCallConfirmation
        '
        Me.cmbCallConfirmation.Location = New System.Drawing.Point(539, 8)
        Me.cmbCallConfirmation.MenuManager = Me.BarManagerImpdata
        Me.cmbCallConfirmation.Name = "cmbCallConfirmation"
        Me.cmbCallConfirmation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbCallConfirmation.Properties.Items.AddRange(New Object() {"ALL", "Y", "N"})
        Me.cmbCallConfirmation.Size = New System.Drawing.Size(100, 20)
        Me.cmbCallConfirmation.TabIndex = 56
        Me.cmbCallConfirmation.Visible = False
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GroupControl1.Appearance.Options.UseBackColor = True
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.lblclstatus)
        Me.GroupControl1.Controls.Add(Me.cmbclstatus)
        Me.GroupControl1.Controls.Add(Me.lebatchno)
        Me.GroupControl1.Controls.Add(Me.hylnkSampleFile)
        Me.GroupControl1.Controls.Add(Me.cmbNSDLCorporatesign)
        Me.GroupControl1.Controls.Add(Me.grpMain)
        Me.GroupControl1.Controls.Add(Me.ChartBar)
        Me.GroupControl1.Controls.Add(Me.DtOldExpDate)
        Me.GroupControl1.Controls.Add(Me.leexchange)
        Me.GroupControl1.Controls.Add(Me.cmbCallConfirmation)
        Me.GroupControl1.Controls.Add(Me.cboUIDOption)
        Me.GroupControl1.Controls.Add(Me.lblDpId)
        Me.GroupControl1.Controls.Add(Me.cbokraoption)
        Me.GroupControl1.Controls.Add(Me.lefirm)
        Me.GroupControl1.Controls.Add(Me.lbldate)
        Me.GroupControl1.Controls.Add(Me.ledpcode)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Location = New System.Drawing.Point(0, 20)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.ShowCaption = False
        Me.GroupControl1.Size = New System.Drawing.Size(883, 126)
        Me.GroupControl1.TabIndex = 61
        Me.GroupControl1.Text = "Summary"
        '
        'lblclstatus
        '
        Me.lblclstatus.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblclstatus.Appearance.ForeColor = System.Drawing.Color.Brown
        Me.lblclstatus.Appearance.Options.UseFont = True
        Me.lblclstatus.Appearance.Options.UseForeColor = True
        Me.lblclstatus.Location = New System.Drawing.Point(645, 11)
        Me.lblclstatus.Name = "lblclstatus"
        Me.lblclstatus.Size = New System.Drawing.Size(81, 14)
        Me.lblclstatus.StyleController = Me.Stylelbl
        Me.lblclstatus.TabIndex = 85
        Me.lblclstatus.Text = "Client Status"
        '
        'cmbclstatus
        '
        Me.cmbclstatus.Location = New System.Drawing.Point(754, 7)
        Me.cmbclstatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbclstatus.MenuManager = Me.BarManagerImpdata
        Me.cmbclstatus.Name = "cmbclstatus"
        Me.cmbclstatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbclstatus.Properties.Items.AddRange(New Object() {"Y", "N"})
        Me.cmbclstatus.Size = New System.Drawing.Size(79, 20)
        Me.cmbclstatus.TabIndex = 84
        '
        'lebatchno
        '
        Me.lebatchno.Location = New System.Drawing.Point(505, 8)
        Me.lebatchno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lebatchno.MenuManager = Me.BarManagerImpdata
        Me.lebatchno.Name = "lebatchno"
        Me.lebatchno.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lebatchno.Properties.NullText = ""
        Me.lebatchno.Size = New System.Drawing.Size(106, 20)
        Me.lebatchno.TabIndex = 83
        Me.lebatchno.Visible = False
        '
        'hylnkSampleFile
        '
        Me.hylnkSampleFile.EditValue = "Download Sample Demat File"
        Me.hylnkSampleFile.Location = New System.Drawing.Point(654, 9)
        Me.hylnkSampleFile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.hylnkSampleFile.Name = "hylnkSampleFile"
        Me.hylnkSampleFile.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hylnkSampleFile.Properties.Appearance.Options.UseFont = True
        Me.hylnkSampleFile.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hylnkSampleFile.Size = New System.Drawing.Size(99, 18)
        Me.hylnkSampleFile.TabIndex = 81
        Me.hylnkSampleFile.Visible = False
        '
        'cmbNSDLCorporatesign
        '
        Me.cmbNSDLCorporatesign.Location = New System.Drawing.Point(492, 7)
        Me.cmbNSDLCorporatesign.MenuManager = Me.BarManagerImpdata
        Me.cmbNSDLCorporatesign.Name = "cmbNSDLCorporatesign"
        Me.cmbNSDLCorporatesign.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbNSDLCorporatesign.Properties.Items.AddRange(New Object() {"ALL", "CHEN", "FRCH"})
        Me.cmbNSDLCorporatesign.Size = New System.Drawing.Size(108, 20)
        Me.cmbNSDLCorporatesign.TabIndex = 77
        Me.cmbNSDLCorporatesign.Visible = False
        '
        'cboUIDOption
        '
        Me.cboUIDOption.Location = New System.Drawing.Point(539, 8)
        Me.cboUIDOption.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboUIDOption.MenuManager = Me.BarManagerImpdata
        Me.cboUIDOption.Name = "cboUIDOption"
        Me.cboUIDOption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboUIDOption.Properties.Items.AddRange(New Object() {"All Clients", "With UID"})
        Me.cboUIDOption.Size = New System.Drawing.Size(100, 20)
        Me.cboUIDOption.TabIndex = 72
        Me.cboUIDOption.Visible = False
        '
        'chkCheck
        '
        Me.chkCheck.AutoSize = True
        Me.chkCheck.BackColor = System.Drawing.Color.Transparent
        Me.chkCheck.Location = New System.Drawing.Point(94, -1)
        Me.chkCheck.Name = "chkCheck"
        Me.chkCheck.Size = New System.Drawing.Size(93, 17)
        Me.chkCheck.TabIndex = 82
        Me.chkCheck.Text = "Select All Rows"
        Me.chkCheck.UseVisualStyleBackColor = False
        Me.chkCheck.Visible = False
        '
        'GrImpexp
        '
        Me.GrImpexp.Controls.Add(Me.grConImpExp)
        Me.GrImpexp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GrImpexp.Location = New System.Drawing.Point(0, 381)
        Me.GrImpexp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrImpexp.Name = "GrImpexp"
        Me.GrImpexp.Size = New System.Drawing.Size(883, 183)
        Me.GrImpexp.TabIndex = 62
        Me.GrImpexp.Text = "GroupControl1"
        '
        'grConImpExp
        '
        Me.grConImpExp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConImpExp.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConImpExp.Location = New System.Drawing.Point(2, 23)
        Me.grConImpExp.MainView = Me.grVwImpExp
        Me.grConImpExp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConImpExp.Name = "grConImpExp"
        Me.grConImpExp.Size = New System.Drawing.Size(879, 158)
        Me.grConImpExp.TabIndex = 10
        Me.grConImpExp.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwImpExp})
        '
        'grVwImpExp
        '
        Me.grVwImpExp.GridControl = Me.grConImpExp
        Me.grVwImpExp.Name = "grVwImpExp"
        '
        'Grmain
        '
        Me.Grmain.Controls.Add(Me.tabMaindetails)
        Me.Grmain.Controls.Add(Me.chkCheck)
        Me.Grmain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grmain.Location = New System.Drawing.Point(0, 0)
        Me.Grmain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Grmain.Name = "Grmain"
        Me.Grmain.Size = New System.Drawing.Size(881, 233)
        Me.Grmain.TabIndex = 67
        Me.Grmain.Text = "GroupControl1"
        '
        'tabMaindetails
        '
        Me.tabMaindetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMaindetails.Location = New System.Drawing.Point(2, 23)
        Me.tabMaindetails.Name = "tabMaindetails"
        Me.tabMaindetails.SelectedTabPage = Me.tabImportstatus
        Me.tabMaindetails.Size = New System.Drawing.Size(877, 208)
        Me.tabMaindetails.TabIndex = 12
        Me.tabMaindetails.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabfileStatus, Me.tabImportstatus})
        '
        'tabImportstatus
        '
        Me.tabImportstatus.Controls.Add(Me.grconImportstatus)
        Me.tabImportstatus.Name = "tabImportstatus"
        Me.tabImportstatus.Size = New System.Drawing.Size(875, 183)
        Me.tabImportstatus.Text = "Import Status"
        '
        'grconImportstatus
        '
        Me.grconImportstatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconImportstatus.Location = New System.Drawing.Point(0, 0)
        Me.grconImportstatus.MainView = Me.grvImportstatus
        Me.grconImportstatus.MenuManager = Me.BarManagerImpdata
        Me.grconImportstatus.Name = "grconImportstatus"
        Me.grconImportstatus.Size = New System.Drawing.Size(875, 183)
        Me.grconImportstatus.TabIndex = 0
        Me.grconImportstatus.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvImportstatus})
        '
        'grvImportstatus
        '
        Me.grvImportstatus.GridControl = Me.grconImportstatus
        Me.grvImportstatus.Name = "grvImportstatus"
        '
        'tabfileStatus
        '
        Me.tabfileStatus.Controls.Add(Me.grConMain)
        Me.tabfileStatus.Name = "tabfileStatus"
        Me.tabfileStatus.Size = New System.Drawing.Size(875, 183)
        Me.tabfileStatus.Text = "File Status"
        '
        'grConMain
        '
        Me.grConMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConMain.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConMain.Location = New System.Drawing.Point(0, 0)
        Me.grConMain.MainView = Me.grVwMain
        Me.grConMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConMain.Name = "grConMain"
        Me.grConMain.Size = New System.Drawing.Size(875, 183)
        Me.grConMain.TabIndex = 11
        Me.grConMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwMain})
        '
        'grVwMain
        '
        Me.grVwMain.GridControl = Me.grConMain
        Me.grVwMain.Name = "grVwMain"
        Me.grVwMain.OptionsView.ColumnAutoWidth = False
        Me.grVwMain.OptionsView.RowAutoHeight = True
        Me.grVwMain.OptionsView.ShowAutoFilterRow = True
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 146)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[False]
        Me.XtraTabControl1.Size = New System.Drawing.Size(883, 235)
        Me.XtraTabControl1.TabIndex = 24
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.Grmain)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(881, 233)
        Me.XtraTabPage1.Text = "XtraTabPage1"
        '
        'frmImpData
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(883, 564)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.GrImpexp)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.LblCaption)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IconOptions.Icon = CType(resources.GetObject("frmImpData.IconOptions.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmImpData"
        Me.Text = "Import Shareholders Folio Details"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grpMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMain.ResumeLayout(False)
        Me.grpMain.PerformLayout()
        CType(Me.Stylelbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picedit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ledpcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(XYDiagram1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManagerImpdata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtOldExpDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtOldExpDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lefirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leexchange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbokraoption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCallConfirmation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.cmbclstatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lebatchno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hylnkSampleFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbNSDLCorporatesign.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboUIDOption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrImpexp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrImpexp.ResumeLayout(False)
        CType(Me.grConImpExp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwImpExp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grmain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Grmain.ResumeLayout(False)
        Me.Grmain.PerformLayout()
        CType(Me.tabMaindetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMaindetails.ResumeLayout(False)
        Me.tabImportstatus.ResumeLayout(False)
        CType(Me.grconImportstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvImportstatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabfileStatus.ResumeLayout(False)
        CType(Me.grConMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

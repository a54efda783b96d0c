<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPcrChangesDetailsNew
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPcrChangesDetailsNew))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.tabmain = New DevExpress.XtraTab.XtraTabControl()
        Me.tbpagPCRChanges = New DevExpress.XtraTab.XtraTabPage()
        Me.grconpcrchangesdt = New DevExpress.XtraGrid.GridControl()
        Me.grvwpcrchangesdt = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tbpagBank = New DevExpress.XtraTab.XtraTabPage()
        Me.GrconBankdetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwbankdetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tbpagDPdetails = New DevExpress.XtraTab.XtraTabPage()
        Me.grconDPdetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwDPdetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tbpagSegment = New DevExpress.XtraTab.XtraTabPage()
        Me.grconSegment = New DevExpress.XtraGrid.GridControl()
        Me.grvwSegment = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tbpagepdf = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdnext = New DevExpress.XtraEditors.SimpleButton()
        Me.ctxtpdfdesc = New DevExpress.XtraEditors.TextEdit()
        Me.cmdpdfsave = New DevExpress.XtraEditors.SimpleButton()
        Me.PdfViewer1 = New DevExpress.XtraPdfViewer.PdfViewer()
        Me.tbpagedocument = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdRotate = New DevExpress.XtraEditors.SimpleButton()
        Me.ZoomTrackBarControl1 = New DevExpress.XtraEditors.ZoomTrackBarControl()
        Me.cmdNextImage = New DevExpress.XtraEditors.SimpleButton()
        Me.PctImage = New DevExpress.XtraEditors.PictureEdit()
        Me.ctxtclientname = New DevExpress.XtraEditors.TextEdit()
        Me.BarManagerRptAll = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ctxtclientcode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtEkycDocId = New DevExpress.XtraEditors.TextEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.tabmain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabmain.SuspendLayout()
        Me.tbpagPCRChanges.SuspendLayout()
        CType(Me.grconpcrchangesdt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwpcrchangesdt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagBank.SuspendLayout()
        CType(Me.GrconBankdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwbankdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagDPdetails.SuspendLayout()
        CType(Me.grconDPdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwDPdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagSegment.SuspendLayout()
        CType(Me.grconSegment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwSegment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagepdf.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.ctxtpdfdesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagedocument.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.ZoomTrackBarControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZoomTrackBarControl1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PctImage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtclientname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManagerRptAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtclientcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEkycDocId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.tabmain)
        Me.LayoutControl1.Controls.Add(Me.ctxtclientname)
        Me.LayoutControl1.Controls.Add(Me.ctxtclientcode)
        Me.LayoutControl1.Controls.Add(Me.ctxtEkycDocId)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(742, 496)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'tabmain
        '
        Me.tabmain.AppearancePage.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabmain.AppearancePage.Header.Options.UseFont = True
        Me.tabmain.Location = New System.Drawing.Point(12, 60)
        Me.tabmain.Name = "tabmain"
        Me.tabmain.SelectedTabPage = Me.tbpagPCRChanges
        Me.tabmain.Size = New System.Drawing.Size(718, 424)
        Me.tabmain.TabIndex = 5
        Me.tabmain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpagPCRChanges, Me.tbpagBank, Me.tbpagDPdetails, Me.tbpagSegment, Me.tbpagepdf, Me.tbpagedocument})
        '
        'tbpagPCRChanges
        '
        Me.tbpagPCRChanges.Controls.Add(Me.grconpcrchangesdt)
        Me.tbpagPCRChanges.Name = "tbpagPCRChanges"
        Me.tbpagPCRChanges.Size = New System.Drawing.Size(712, 394)
        Me.tbpagPCRChanges.Text = "PCR Changes"
        '
        'grconpcrchangesdt
        '
        Me.grconpcrchangesdt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconpcrchangesdt.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconpcrchangesdt.Font = New System.Drawing.Font("Tahoma", 7.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grconpcrchangesdt.Location = New System.Drawing.Point(0, 0)
        Me.grconpcrchangesdt.MainView = Me.grvwpcrchangesdt
        Me.grconpcrchangesdt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconpcrchangesdt.Name = "grconpcrchangesdt"
        Me.grconpcrchangesdt.Size = New System.Drawing.Size(712, 394)
        Me.grconpcrchangesdt.TabIndex = 1
        Me.grconpcrchangesdt.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwpcrchangesdt})
        '
        'grvwpcrchangesdt
        '
        Me.grvwpcrchangesdt.ColumnPanelRowHeight = 40
        Me.grvwpcrchangesdt.GridControl = Me.grconpcrchangesdt
        Me.grvwpcrchangesdt.Name = "grvwpcrchangesdt"
        Me.grvwpcrchangesdt.OptionsBehavior.Editable = False
        Me.grvwpcrchangesdt.OptionsClipboard.ClipboardMode = DevExpress.Export.ClipboardMode.Formatted
        Me.grvwpcrchangesdt.OptionsClipboard.CopyColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwpcrchangesdt.OptionsCustomization.AllowGroup = False
        Me.grvwpcrchangesdt.OptionsSelection.InvertSelection = True
        Me.grvwpcrchangesdt.OptionsSelection.MultiSelect = True
        Me.grvwpcrchangesdt.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.grvwpcrchangesdt.OptionsView.ColumnAutoWidth = False
        Me.grvwpcrchangesdt.OptionsView.ShowAutoFilterRow = True
        Me.grvwpcrchangesdt.OptionsView.ShowFooter = True
        Me.grvwpcrchangesdt.OptionsView.ShowGroupPanel = False
        '
        'tbpagBank
        '
        Me.tbpagBank.Controls.Add(Me.GrconBankdetails)
        Me.tbpagBank.Name = "tbpagBank"
        Me.tbpagBank.Size = New System.Drawing.Size(712, 394)
        Me.tbpagBank.Text = "Bank Details"
        '
        'GrconBankdetails
        '
        Me.GrconBankdetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrconBankdetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrconBankdetails.Location = New System.Drawing.Point(0, 0)
        Me.GrconBankdetails.MainView = Me.grvwbankdetails
        Me.GrconBankdetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrconBankdetails.Name = "GrconBankdetails"
        Me.GrconBankdetails.Size = New System.Drawing.Size(712, 394)
        Me.GrconBankdetails.TabIndex = 4
        Me.GrconBankdetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwbankdetails})
        '
        'grvwbankdetails
        '
        Me.grvwbankdetails.ColumnPanelRowHeight = 50
        Me.grvwbankdetails.GridControl = Me.GrconBankdetails
        Me.grvwbankdetails.Name = "grvwbankdetails"
        Me.grvwbankdetails.OptionsBehavior.Editable = False
        Me.grvwbankdetails.OptionsClipboard.ClipboardMode = DevExpress.Export.ClipboardMode.Formatted
        Me.grvwbankdetails.OptionsClipboard.CopyColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwbankdetails.OptionsCustomization.AllowGroup = False
        Me.grvwbankdetails.OptionsSelection.InvertSelection = True
        Me.grvwbankdetails.OptionsSelection.MultiSelect = True
        Me.grvwbankdetails.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.grvwbankdetails.OptionsView.ColumnAutoWidth = False
        Me.grvwbankdetails.OptionsView.ShowAutoFilterRow = True
        Me.grvwbankdetails.OptionsView.ShowFooter = True
        Me.grvwbankdetails.OptionsView.ShowGroupPanel = False
        '
        'tbpagDPdetails
        '
        Me.tbpagDPdetails.Controls.Add(Me.grconDPdetails)
        Me.tbpagDPdetails.Name = "tbpagDPdetails"
        Me.tbpagDPdetails.Size = New System.Drawing.Size(712, 394)
        Me.tbpagDPdetails.Text = "DP Details"
        '
        'grconDPdetails
        '
        Me.grconDPdetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconDPdetails.Location = New System.Drawing.Point(0, 0)
        Me.grconDPdetails.MainView = Me.grvwDPdetails
        Me.grconDPdetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconDPdetails.Name = "grconDPdetails"
        Me.grconDPdetails.Size = New System.Drawing.Size(872, 432)
        Me.grconDPdetails.TabIndex = 4
        Me.grconDPdetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwDPdetails})
        '
        'grvwDPdetails
        '
        Me.grvwDPdetails.GridControl = Me.grconDPdetails
        Me.grvwDPdetails.Name = "grvwDPdetails"
        '
        'tbpagSegment
        '
        Me.tbpagSegment.Controls.Add(Me.grconSegment)
        Me.tbpagSegment.Name = "tbpagSegment"
        Me.tbpagSegment.Size = New System.Drawing.Size(712, 394)
        Me.tbpagSegment.Text = "Segment Details"
        '
        'grconSegment
        '
        Me.grconSegment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconSegment.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconSegment.Location = New System.Drawing.Point(0, 0)
        Me.grconSegment.MainView = Me.grvwSegment
        Me.grconSegment.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconSegment.Name = "grconSegment"
        Me.grconSegment.Size = New System.Drawing.Size(712, 394)
        Me.grconSegment.TabIndex = 5
        Me.grconSegment.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwSegment})
        '
        'grvwSegment
        '
        Me.grvwSegment.GridControl = Me.grconSegment
        Me.grvwSegment.Name = "grvwSegment"
        '
        'tbpagepdf
        '
        Me.tbpagepdf.Controls.Add(Me.PanelControl4)
        Me.tbpagepdf.Controls.Add(Me.PdfViewer1)
        Me.tbpagepdf.Name = "tbpagepdf"
        Me.tbpagepdf.Size = New System.Drawing.Size(712, 394)
        Me.tbpagepdf.Text = "e-KYC Documents"
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.cmdnext)
        Me.PanelControl4.Controls.Add(Me.ctxtpdfdesc)
        Me.PanelControl4.Controls.Add(Me.cmdpdfsave)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl4.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(712, 25)
        Me.PanelControl4.TabIndex = 7
        '
        'cmdnext
        '
        Me.cmdnext.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdnext.ImageOptions.Image = CType(resources.GetObject("cmdnext.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdnext.Location = New System.Drawing.Point(656, 2)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.Size = New System.Drawing.Size(27, 21)
        Me.cmdnext.TabIndex = 3
        '
        'ctxtpdfdesc
        '
        Me.ctxtpdfdesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctxtpdfdesc.Location = New System.Drawing.Point(2, 2)
        Me.ctxtpdfdesc.Name = "ctxtpdfdesc"
        Me.ctxtpdfdesc.Size = New System.Drawing.Size(681, 20)
        Me.ctxtpdfdesc.TabIndex = 2
        '
        'cmdpdfsave
        '
        Me.cmdpdfsave.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdpdfsave.ImageOptions.Image = CType(resources.GetObject("cmdpdfsave.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdpdfsave.Location = New System.Drawing.Point(683, 2)
        Me.cmdpdfsave.Name = "cmdpdfsave"
        Me.cmdpdfsave.Size = New System.Drawing.Size(27, 21)
        Me.cmdpdfsave.TabIndex = 1
        '
        'PdfViewer1
        '
        Me.PdfViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfViewer1.Location = New System.Drawing.Point(0, 0)
        Me.PdfViewer1.Name = "PdfViewer1"
        Me.PdfViewer1.Size = New System.Drawing.Size(712, 394)
        Me.PdfViewer1.TabIndex = 6
        '
        'tbpagedocument
        '
        Me.tbpagedocument.Controls.Add(Me.PanelControl2)
        Me.tbpagedocument.Controls.Add(Me.PctImage)
        Me.tbpagedocument.Name = "tbpagedocument"
        Me.tbpagedocument.Size = New System.Drawing.Size(712, 394)
        Me.tbpagedocument.Text = "View Images"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.cmdRotate)
        Me.PanelControl2.Controls.Add(Me.ZoomTrackBarControl1)
        Me.PanelControl2.Controls.Add(Me.cmdNextImage)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(712, 37)
        Me.PanelControl2.TabIndex = 4
        '
        'cmdRotate
        '
        Me.cmdRotate.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdRotate.ImageOptions.Image = CType(resources.GetObject("cmdRotate.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRotate.Location = New System.Drawing.Point(634, 2)
        Me.cmdRotate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRotate.Name = "cmdRotate"
        Me.cmdRotate.Size = New System.Drawing.Size(36, 33)
        Me.cmdRotate.TabIndex = 32
        Me.cmdRotate.ToolTip = "Image Rotate"
        '
        'ZoomTrackBarControl1
        '
        Me.ZoomTrackBarControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZoomTrackBarControl1.EditValue = 5
        Me.ZoomTrackBarControl1.Location = New System.Drawing.Point(2, 2)
        Me.ZoomTrackBarControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ZoomTrackBarControl1.Name = "ZoomTrackBarControl1"
        Me.ZoomTrackBarControl1.Properties.Alignment = DevExpress.Utils.VertAlignment.Center
        Me.ZoomTrackBarControl1.Properties.Middle = 5
        Me.ZoomTrackBarControl1.Size = New System.Drawing.Size(668, 33)
        Me.ZoomTrackBarControl1.TabIndex = 31
        Me.ZoomTrackBarControl1.Value = 5
        '
        'cmdNextImage
        '
        Me.cmdNextImage.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdNextImage.ImageOptions.Image = CType(resources.GetObject("cmdNextImage.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdNextImage.Location = New System.Drawing.Point(670, 2)
        Me.cmdNextImage.Name = "cmdNextImage"
        Me.cmdNextImage.Size = New System.Drawing.Size(40, 33)
        Me.cmdNextImage.TabIndex = 30
        Me.cmdNextImage.ToolTip = "Next Image"
        '
        'PctImage
        '
        Me.PctImage.Cursor = System.Windows.Forms.Cursors.Default
        Me.PctImage.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PctImage.Location = New System.Drawing.Point(0, -3)
        Me.PctImage.Name = "PctImage"
        Me.PctImage.Properties.AllowScrollViaMouseDrag = True
        Me.PctImage.Properties.AllowZoomOnMouseWheel = DevExpress.Utils.DefaultBoolean.[True]
        Me.PctImage.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.PctImage.Size = New System.Drawing.Size(712, 397)
        Me.PctImage.TabIndex = 2
        '
        'ctxtclientname
        '
        Me.ctxtclientname.Location = New System.Drawing.Point(341, 24)
        Me.ctxtclientname.MenuManager = Me.BarManagerRptAll
        Me.ctxtclientname.Name = "ctxtclientname"
        Me.ctxtclientname.Size = New System.Drawing.Size(155, 20)
        Me.ctxtclientname.StyleController = Me.LayoutControl1
        Me.ctxtclientname.TabIndex = 4
        '
        'BarManagerRptAll
        '
        Me.BarManagerRptAll.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlTop)
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlBottom)
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlLeft)
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlRight)
        Me.BarManagerRptAll.Form = Me
        Me.BarManagerRptAll.HideBarsWhenMerging = False
        Me.BarManagerRptAll.Images = Me.ImageCollectionNew
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barDockControlTop.Appearance.Options.UseFont = True
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManagerRptAll
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(742, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 525)
        Me.barDockControlBottom.Manager = Me.BarManagerRptAll
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(742, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.BarManagerRptAll
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 496)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(742, 29)
        Me.barDockControlRight.Manager = Me.BarManagerRptAll
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 496)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.InsertGalleryImage("save_16x16.png", "images/save/save_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/save/save_16x16.png"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, "save_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "close16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("trash_16x16.png", "images/edit/delete_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/edit/delete_16x16.png"), 2)
        Me.ImageCollectionNew.Images.SetKeyName(2, "trash_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("zoom_16x16.png", "images/zoom/zoom_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/zoom/zoom_16x16.png"), 3)
        Me.ImageCollectionNew.Images.SetKeyName(3, "zoom_16x16.png")
        '
        'ctxtclientcode
        '
        Me.ctxtclientcode.Location = New System.Drawing.Point(132, 24)
        Me.ctxtclientcode.Name = "ctxtclientcode"
        Me.ctxtclientcode.Size = New System.Drawing.Size(97, 20)
        Me.ctxtclientcode.StyleController = Me.LayoutControl1
        Me.ctxtclientcode.TabIndex = 4
        '
        'ctxtEkycDocId
        '
        Me.ctxtEkycDocId.Location = New System.Drawing.Point(618, 24)
        Me.ctxtEkycDocId.Name = "ctxtEkycDocId"
        Me.ctxtEkycDocId.Size = New System.Drawing.Size(100, 20)
        Me.ctxtEkycDocId.StyleController = Me.LayoutControl1
        Me.ctxtEkycDocId.TabIndex = 4
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1, Me.LayoutControlItem3})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(742, 496)
        Me.Root.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem4})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(722, 48)
        Me.LayoutControlGroup1.TextVisible = False
        Me.LayoutControlGroup1.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ctxtclientname
        Me.LayoutControlItem1.Location = New System.Drawing.Point(209, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(267, 24)
        Me.LayoutControlItem1.Text = "Client Name"
        Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(95, 16)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtclientcode
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(209, 24)
        Me.LayoutControlItem2.Text = "Client Code"
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(95, 16)
        Me.LayoutControlItem2.TextToControlDistance = 5
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtEkycDocId
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(476, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(222, 24)
        Me.LayoutControlItem4.Text = "eKyc Document Id"
        Me.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(95, 16)
        Me.LayoutControlItem4.TextToControlDistance = 15
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.tabmain
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(722, 428)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.Appearance.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDisabled.Options.UseFont = True
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDropDown.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceFocused.Options.UseFont = True
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
        '
        'frmPcrChangesDetailsNew
        '
        Me.AllowMdiBar = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(742, 525)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPcrChangesDetailsNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmPcrChangesDetailsNew"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.tabmain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabmain.ResumeLayout(False)
        Me.tbpagPCRChanges.ResumeLayout(False)
        CType(Me.grconpcrchangesdt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwpcrchangesdt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagBank.ResumeLayout(False)
        CType(Me.GrconBankdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwbankdetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagDPdetails.ResumeLayout(False)
        CType(Me.grconDPdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwDPdetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagSegment.ResumeLayout(False)
        CType(Me.grconSegment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwSegment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagepdf.ResumeLayout(False)
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.ctxtpdfdesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagedocument.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.ZoomTrackBarControl1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZoomTrackBarControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PctImage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtclientname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManagerRptAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtclientcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEkycDocId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents BarManagerRptAll As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ctxtclientname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtclientcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tabmain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpagPCRChanges As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grconpcrchangesdt As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwpcrchangesdt As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tbpagBank As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpagDPdetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grconDPdetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwDPdetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tbpagSegment As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grconSegment As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwSegment As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tbpagepdf As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PdfViewer1 As DevExpress.XtraPdfViewer.PdfViewer
    Friend WithEvents tbpagedocument As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdRotate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ZoomTrackBarControl1 As DevExpress.XtraEditors.ZoomTrackBarControl
    Friend WithEvents cmdNextImage As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PctImage As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ctxtpdfdesc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdpdfsave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdnext As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtEkycDocId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GrconBankdetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwbankdetails As DevExpress.XtraGrid.Views.Grid.GridView
End Class

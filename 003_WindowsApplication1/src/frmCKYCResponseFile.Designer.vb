<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCKYCResponseFile
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCKYCResponseFile))
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImgCKYC = New DevExpress.Utils.ImageCollection(Me.components)
        Me.btnTransmit = New DevExpress.XtraEditors.SimpleButton()
        Me.chkTransmittoNSDL = New DevExpress.XtraEditors.CheckEdit()
        Me.chkTransmittoCDSL = New DevExpress.XtraEditors.CheckEdit()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.btnImport = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.TabCKYCDet = New DevExpress.XtraTab.XtraTabControl()
        Me.tabShowData = New DevExpress.XtraTab.XtraTabPage()
        Me.GrConCKYC = New DevExpress.XtraGrid.GridControl()
        Me.grvwCKYC = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tabDataWithoutConcent = New DevExpress.XtraTab.XtraTabPage()
        Me.GrconDataWithoutConcent = New DevExpress.XtraGrid.GridControl()
        Me.GrvwDataWithoutConcent = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tabDataWithConcent = New DevExpress.XtraTab.XtraTabPage()
        Me.GrconDataWithConcent = New DevExpress.XtraGrid.GridControl()
        Me.GrvwDataWithConcent = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tabConsent = New DevExpress.XtraTab.XtraTabPage()
        Me.grconConsent = New DevExpress.XtraGrid.GridControl()
        Me.grvwConsent = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.btnSearchExport = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgCKYC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTransmittoNSDL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTransmittoCDSL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.TabCKYCDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCKYCDet.SuspendLayout()
        Me.tabShowData.SuspendLayout()
        CType(Me.GrConCKYC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwCKYC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDataWithoutConcent.SuspendLayout()
        CType(Me.GrconDataWithoutConcent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrvwDataWithoutConcent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDataWithConcent.SuspendLayout()
        CType(Me.GrconDataWithConcent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrvwDataWithConcent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabConsent.SuspendLayout()
        CType(Me.grconConsent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwConsent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Bar2
        '
        Me.Bar2.BarName = "Tools"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.FloatLocation = New System.Drawing.Point(456, 145)
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawBorder = False
        Me.Bar2.OptionsBar.RotateWhenVertical = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Tools"
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.FloatLocation = New System.Drawing.Point(456, 145)
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.DockWindowTabFont = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImgCKYC
        Me.brMainMenu.LargeImages = Me.ImgCKYC
        Me.brMainMenu.MaxItemId = 0
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Size = New System.Drawing.Size(1210, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 455)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Size = New System.Drawing.Size(1210, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 455)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1210, 0)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 455)
        '
        'ImgCKYC
        '
        Me.ImgCKYC.ImageStream = CType(resources.GetObject("ImgCKYC.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgCKYC.InsertGalleryImage("apply_16x16.png", "images/actions/apply_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/apply_16x16.png"), 0)
        Me.ImgCKYC.Images.SetKeyName(0, "apply_16x16.png")
        Me.ImgCKYC.InsertGalleryImage("item_32x32.png", "images/content/item_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/content/item_32x32.png"), 1)
        Me.ImgCKYC.Images.SetKeyName(1, "item_32x32.png")
        Me.ImgCKYC.InsertImage(Global.WindowsApplication1.My.Resources.Resources.LD_EXIT2, "Exit.png", GetType(Global.WindowsApplication1.My.Resources.Resources), 2)
        Me.ImgCKYC.Images.SetKeyName(2, "Exit.png")
        '
        'btnTransmit
        '
        Me.btnTransmit.Appearance.Font = New System.Drawing.Font("Trebuchet MS", 9.75!)
        Me.btnTransmit.Appearance.Options.UseFont = True
        Me.btnTransmit.Location = New System.Drawing.Point(719, 12)
        Me.btnTransmit.Name = "btnTransmit"
        Me.btnTransmit.Size = New System.Drawing.Size(94, 28)
        Me.btnTransmit.TabIndex = 6
        Me.btnTransmit.Text = "&Transmit"
        Me.btnTransmit.ToolTip = "Transmit"
        '
        'chkTransmittoNSDL
        '
        Me.chkTransmittoNSDL.Location = New System.Drawing.Point(563, 17)
        Me.chkTransmittoNSDL.MenuManager = Me.brMainMenu
        Me.chkTransmittoNSDL.Name = "chkTransmittoNSDL"
        Me.chkTransmittoNSDL.Properties.Appearance.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTransmittoNSDL.Properties.Appearance.Options.UseFont = True
        Me.chkTransmittoNSDL.Properties.Caption = "Transmit to NSDL"
        Me.chkTransmittoNSDL.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkTransmittoNSDL.Size = New System.Drawing.Size(137, 20)
        Me.chkTransmittoNSDL.TabIndex = 5
        '
        'chkTransmittoCDSL
        '
        Me.chkTransmittoCDSL.Location = New System.Drawing.Point(404, 16)
        Me.chkTransmittoCDSL.MenuManager = Me.brMainMenu
        Me.chkTransmittoCDSL.Name = "chkTransmittoCDSL"
        Me.chkTransmittoCDSL.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkTransmittoCDSL.Properties.Appearance.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTransmittoCDSL.Properties.Appearance.Options.UseBackColor = True
        Me.chkTransmittoCDSL.Properties.Appearance.Options.UseFont = True
        Me.chkTransmittoCDSL.Properties.Caption = "Transmit to CDSL"
        Me.chkTransmittoCDSL.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkTransmittoCDSL.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Inactive
        Me.chkTransmittoCDSL.Size = New System.Drawing.Size(137, 20)
        Me.chkTransmittoCDSL.TabIndex = 4
        '
        'btnSave
        '
        Me.btnSave.Appearance.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Appearance.Options.UseFont = True
        Me.btnSave.ImageOptions.Image = CType(resources.GetObject("btnSave.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSave.Location = New System.Drawing.Point(93, 13)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 28)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "&Save"
        Me.btnSave.ToolTip = "Save"
        '
        'btnImport
        '
        Me.btnImport.Appearance.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImport.Appearance.Options.UseFont = True
        Me.btnImport.ImageOptions.Image = CType(resources.GetObject("btnImport.ImageOptions.Image"), System.Drawing.Image)
        Me.btnImport.Location = New System.Drawing.Point(10, 13)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(75, 28)
        Me.btnImport.TabIndex = 0
        Me.btnImport.Text = "&Import"
        Me.btnImport.ToolTip = "Import"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btnSearchExport)
        Me.PanelControl1.Controls.Add(Me.btnExit)
        Me.PanelControl1.Controls.Add(Me.btnTransmit)
        Me.PanelControl1.Controls.Add(Me.chkTransmittoNSDL)
        Me.PanelControl1.Controls.Add(Me.btnSave)
        Me.PanelControl1.Controls.Add(Me.chkTransmittoCDSL)
        Me.PanelControl1.Controls.Add(Me.btnImport)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1210, 51)
        Me.PanelControl1.TabIndex = 14
        '
        'btnExit
        '
        Me.btnExit.Appearance.Font = New System.Drawing.Font("Trebuchet MS", 9.75!)
        Me.btnExit.Appearance.Options.UseFont = True
        Me.btnExit.ImageOptions.Image = CType(resources.GetObject("btnExit.ImageOptions.Image"), System.Drawing.Image)
        Me.btnExit.Location = New System.Drawing.Point(310, 14)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 28)
        Me.btnExit.TabIndex = 7
        Me.btnExit.Text = "E&xit"
        Me.btnExit.ToolTip = "Exit"
        '
        'TabCKYCDet
        '
        Me.TabCKYCDet.AppearancePage.Header.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabCKYCDet.AppearancePage.Header.Options.UseFont = True
        Me.TabCKYCDet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabCKYCDet.Location = New System.Drawing.Point(0, 51)
        Me.TabCKYCDet.Name = "TabCKYCDet"
        Me.TabCKYCDet.SelectedTabPage = Me.tabShowData
        Me.TabCKYCDet.Size = New System.Drawing.Size(1210, 404)
        Me.TabCKYCDet.TabIndex = 15
        Me.TabCKYCDet.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabShowData, Me.tabDataWithoutConcent, Me.tabDataWithConcent, Me.tabConsent})
        '
        'tabShowData
        '
        Me.tabShowData.Appearance.Header.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabShowData.Appearance.Header.Options.UseFont = True
        Me.tabShowData.Appearance.HeaderActive.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabShowData.Appearance.HeaderActive.Options.UseFont = True
        Me.tabShowData.Controls.Add(Me.GrConCKYC)
        Me.tabShowData.Name = "tabShowData"
        Me.tabShowData.Size = New System.Drawing.Size(1204, 374)
        Me.tabShowData.Text = "Show Data"
        '
        'GrConCKYC
        '
        Me.GrConCKYC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConCKYC.Location = New System.Drawing.Point(0, 0)
        Me.GrConCKYC.MainView = Me.grvwCKYC
        Me.GrConCKYC.MenuManager = Me.brMainMenu
        Me.GrConCKYC.Name = "GrConCKYC"
        Me.GrConCKYC.Size = New System.Drawing.Size(1204, 374)
        Me.GrConCKYC.TabIndex = 4
        Me.GrConCKYC.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwCKYC})
        '
        'grvwCKYC
        '
        Me.grvwCKYC.ColumnPanelRowHeight = 40
        Me.grvwCKYC.GridControl = Me.GrConCKYC
        Me.grvwCKYC.Name = "grvwCKYC"
        Me.grvwCKYC.OptionsBehavior.Editable = False
        Me.grvwCKYC.OptionsView.ColumnAutoWidth = False
        Me.grvwCKYC.OptionsView.RowAutoHeight = True
        Me.grvwCKYC.OptionsView.ShowAutoFilterRow = True
        Me.grvwCKYC.OptionsView.ShowFooter = True
        Me.grvwCKYC.OptionsView.ShowGroupPanel = False
        '
        'tabDataWithoutConcent
        '
        Me.tabDataWithoutConcent.Controls.Add(Me.GrconDataWithoutConcent)
        Me.tabDataWithoutConcent.Name = "tabDataWithoutConcent"
        Me.tabDataWithoutConcent.Size = New System.Drawing.Size(1204, 374)
        Me.tabDataWithoutConcent.Text = "Data Without Concent"
        '
        'GrconDataWithoutConcent
        '
        Me.GrconDataWithoutConcent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrconDataWithoutConcent.Location = New System.Drawing.Point(0, 0)
        Me.GrconDataWithoutConcent.MainView = Me.GrvwDataWithoutConcent
        Me.GrconDataWithoutConcent.MenuManager = Me.brMainMenu
        Me.GrconDataWithoutConcent.Name = "GrconDataWithoutConcent"
        Me.GrconDataWithoutConcent.Size = New System.Drawing.Size(1204, 374)
        Me.GrconDataWithoutConcent.TabIndex = 5
        Me.GrconDataWithoutConcent.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrvwDataWithoutConcent})
        '
        'GrvwDataWithoutConcent
        '
        Me.GrvwDataWithoutConcent.ColumnPanelRowHeight = 40
        Me.GrvwDataWithoutConcent.GridControl = Me.GrconDataWithoutConcent
        Me.GrvwDataWithoutConcent.Name = "GrvwDataWithoutConcent"
        Me.GrvwDataWithoutConcent.OptionsBehavior.Editable = False
        Me.GrvwDataWithoutConcent.OptionsView.ColumnAutoWidth = False
        Me.GrvwDataWithoutConcent.OptionsView.RowAutoHeight = True
        Me.GrvwDataWithoutConcent.OptionsView.ShowAutoFilterRow = True
        Me.GrvwDataWithoutConcent.OptionsView.ShowFooter = True
        Me.GrvwDataWithoutConcent.OptionsView.ShowGroupPanel = False
        '
        'tabDataWithConcent
        '
        Me.tabDataWithConcent.Controls.Add(Me.GrconDataWithConcent)
        Me.tabDataWithConcent.Name = "tabDataWithConcent"
        Me.tabDataWithConcent.Size = New System.Drawing.Size(1204, 374)
        Me.tabDataWithConcent.Text = "Data With Concent"
        '
        'GrconDataWithConcent
        '
        Me.GrconDataWithConcent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrconDataWithConcent.Location = New System.Drawing.Point(0, 0)
        Me.GrconDataWithConcent.MainView = Me.GrvwDataWithConcent
        Me.GrconDataWithConcent.MenuManager = Me.brMainMenu
        Me.GrconDataWithConcent.Name = "GrconDataWithConcent"
        Me.GrconDataWithConcent.Size = New System.Drawing.Size(1204, 374)
        Me.GrconDataWithConcent.TabIndex = 5
        Me.GrconDataWithConcent.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrvwDataWithConcent})
        '
        'GrvwDataWithConcent
        '
        Me.GrvwDataWithConcent.ColumnPanelRowHeight = 40
        Me.GrvwDataWithConcent.GridControl = Me.GrconDataWithConcent
        Me.GrvwDataWithConcent.Name = "GrvwDataWithConcent"
        Me.GrvwDataWithConcent.OptionsBehavior.Editable = False
        Me.GrvwDataWithConcent.OptionsView.ColumnAutoWidth = False
        Me.GrvwDataWithConcent.OptionsView.RowAutoHeight = True
        Me.GrvwDataWithConcent.OptionsView.ShowAutoFilterRow = True
        Me.GrvwDataWithConcent.OptionsView.ShowFooter = True
        Me.GrvwDataWithConcent.OptionsView.ShowGroupPanel = False
        '
        'tabConsent
        '
        Me.tabConsent.Appearance.Header.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabConsent.Appearance.Header.Options.UseFont = True
        Me.tabConsent.Appearance.HeaderActive.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabConsent.Appearance.HeaderActive.Options.UseFont = True
        Me.tabConsent.Appearance.PageClient.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabConsent.Appearance.PageClient.Options.UseFont = True
        Me.tabConsent.Controls.Add(Me.grconConsent)
        Me.tabConsent.Name = "tabConsent"
        Me.tabConsent.Size = New System.Drawing.Size(1204, 374)
        Me.tabConsent.Text = "File To Transmit"
        '
        'grconConsent
        '
        Me.grconConsent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconConsent.Location = New System.Drawing.Point(0, 0)
        Me.grconConsent.MainView = Me.grvwConsent
        Me.grconConsent.MenuManager = Me.brMainMenu
        Me.grconConsent.Name = "grconConsent"
        Me.grconConsent.Size = New System.Drawing.Size(1204, 374)
        Me.grconConsent.TabIndex = 0
        Me.grconConsent.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwConsent})
        '
        'grvwConsent
        '
        Me.grvwConsent.ColumnPanelRowHeight = 40
        Me.grvwConsent.GridControl = Me.grconConsent
        Me.grvwConsent.Name = "grvwConsent"
        Me.grvwConsent.OptionsBehavior.Editable = False
        Me.grvwConsent.OptionsView.RowAutoHeight = True
        Me.grvwConsent.OptionsView.ShowAutoFilterRow = True
        Me.grvwConsent.OptionsView.ShowFooter = True
        Me.grvwConsent.OptionsView.ShowGroupPanel = False
        '
        'btnSearchExport
        '
        Me.btnSearchExport.Appearance.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearchExport.Appearance.Options.UseFont = True
        Me.btnSearchExport.ImageOptions.Image = CType(resources.GetObject("btnSearchExport.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSearchExport.Location = New System.Drawing.Point(175, 13)
        Me.btnSearchExport.Name = "btnSearchExport"
        Me.btnSearchExport.Size = New System.Drawing.Size(129, 28)
        Me.btnSearchExport.TabIndex = 8
        Me.btnSearchExport.Text = "&Export Search"
        Me.btnSearchExport.ToolTip = "Export Search Data"
        '
        'frmCKYCResponseFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1210, 455)
        Me.Controls.Add(Me.TabCKYCDet)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmCKYCResponseFile"
        Me.Text = "CKYC Response File"
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgCKYC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTransmittoNSDL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTransmittoCDSL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.TabCKYCDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCKYCDet.ResumeLayout(False)
        Me.tabShowData.ResumeLayout(False)
        CType(Me.GrConCKYC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwCKYC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDataWithoutConcent.ResumeLayout(False)
        CType(Me.GrconDataWithoutConcent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrvwDataWithoutConcent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDataWithConcent.ResumeLayout(False)
        CType(Me.GrconDataWithConcent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrvwDataWithConcent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabConsent.ResumeLayout(False)
        CType(Me.grconConsent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwConsent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

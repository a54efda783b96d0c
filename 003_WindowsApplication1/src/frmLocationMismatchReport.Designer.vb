<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLocationMismatchReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLocationMismatchReport))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.tabmain = New DevExpress.XtraTab.XtraTabControl()
        Me.tbpagelocation1 = New DevExpress.XtraTab.XtraTabPage()
        Me.grcononline = New DevExpress.XtraGrid.GridControl()
        Me.grvwonline = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.repochkedit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.tbpagLocation2 = New DevExpress.XtraTab.XtraTabPage()
        Me.GrconNeo = New DevExpress.XtraGrid.GridControl()
        Me.grvwneo = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tbpaglocation3 = New DevExpress.XtraTab.XtraTabPage()
        Me.grconOdin = New DevExpress.XtraGrid.GridControl()
        Me.grvwOdin = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.BarManagerRptAll = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.tabmain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabmain.SuspendLayout()
        Me.tbpagelocation1.SuspendLayout()
        CType(Me.grcononline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwonline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repochkedit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagLocation2.SuspendLayout()
        CType(Me.GrconNeo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwneo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpaglocation3.SuspendLayout()
        CType(Me.grconOdin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwOdin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManagerRptAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.tabmain)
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
        Me.tabmain.Location = New System.Drawing.Point(12, 12)
        Me.tabmain.Name = "tabmain"
        Me.tabmain.SelectedTabPage = Me.tbpagelocation1
        Me.tabmain.Size = New System.Drawing.Size(718, 472)
        Me.tabmain.TabIndex = 5
        Me.tabmain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpagelocation1, Me.tbpagLocation2, Me.tbpaglocation3})
        '
        'tbpagelocation1
        '
        Me.tbpagelocation1.Controls.Add(Me.grcononline)
        Me.tbpagelocation1.Name = "tbpagelocation1"
        Me.tbpagelocation1.Size = New System.Drawing.Size(712, 444)
        Me.tbpagelocation1.Text = "Cache"
        '
        'grcononline
        '
        Me.grcononline.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcononline.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grcononline.Font = New System.Drawing.Font("Tahoma", 7.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcononline.Location = New System.Drawing.Point(0, 0)
        Me.grcononline.MainView = Me.grvwonline
        Me.grcononline.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grcononline.Name = "grcononline"
        Me.grcononline.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repochkedit})
        Me.grcononline.Size = New System.Drawing.Size(712, 444)
        Me.grcononline.TabIndex = 1
        Me.grcononline.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwonline})
        '
        'grvwonline
        '
        Me.grvwonline.ColumnPanelRowHeight = 40
        Me.grvwonline.GridControl = Me.grcononline
        Me.grvwonline.Name = "grvwonline"
        Me.grvwonline.OptionsBehavior.Editable = False
        Me.grvwonline.OptionsClipboard.ClipboardMode = DevExpress.Export.ClipboardMode.Formatted
        Me.grvwonline.OptionsClipboard.CopyColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwonline.OptionsCustomization.AllowGroup = False
        Me.grvwonline.OptionsSelection.InvertSelection = True
        Me.grvwonline.OptionsSelection.MultiSelect = True
        Me.grvwonline.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.grvwonline.OptionsView.ShowAutoFilterRow = True
        Me.grvwonline.OptionsView.ShowFooter = True
        Me.grvwonline.OptionsView.ShowGroupPanel = False
        '
        'repochkedit
        '
        Me.repochkedit.AutoHeight = False
        Me.repochkedit.Name = "repochkedit"
        '
        'tbpagLocation2
        '
        Me.tbpagLocation2.Controls.Add(Me.GrconNeo)
        Me.tbpagLocation2.Name = "tbpagLocation2"
        Me.tbpagLocation2.Size = New System.Drawing.Size(712, 444)
        Me.tbpagLocation2.Text = "Cache 1ST 'ION"
        '
        'GrconNeo
        '
        Me.GrconNeo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrconNeo.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrconNeo.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrconNeo.Location = New System.Drawing.Point(0, 0)
        Me.GrconNeo.MainView = Me.grvwneo
        Me.GrconNeo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrconNeo.Name = "GrconNeo"
        Me.GrconNeo.Size = New System.Drawing.Size(712, 444)
        Me.GrconNeo.TabIndex = 4
        Me.GrconNeo.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwneo})
        '
        'grvwneo
        '
        Me.grvwneo.ColumnPanelRowHeight = 50
        Me.grvwneo.GridControl = Me.GrconNeo
        Me.grvwneo.Name = "grvwneo"
        Me.grvwneo.OptionsBehavior.Editable = False
        Me.grvwneo.OptionsClipboard.ClipboardMode = DevExpress.Export.ClipboardMode.Formatted
        Me.grvwneo.OptionsClipboard.CopyColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwneo.OptionsCustomization.AllowGroup = False
        Me.grvwneo.OptionsSelection.InvertSelection = True
        Me.grvwneo.OptionsSelection.MultiSelect = True
        Me.grvwneo.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.grvwneo.OptionsView.ShowAutoFilterRow = True
        Me.grvwneo.OptionsView.ShowFooter = True
        Me.grvwneo.OptionsView.ShowGroupPanel = False
        '
        'tbpaglocation3
        '
        Me.tbpaglocation3.Controls.Add(Me.grconOdin)
        Me.tbpaglocation3.Name = "tbpaglocation3"
        Me.tbpaglocation3.Size = New System.Drawing.Size(712, 444)
        Me.tbpaglocation3.Text = "PCHN"
        '
        'grconOdin
        '
        Me.grconOdin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconOdin.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconOdin.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grconOdin.Location = New System.Drawing.Point(0, 0)
        Me.grconOdin.MainView = Me.grvwOdin
        Me.grconOdin.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconOdin.Name = "grconOdin"
        Me.grconOdin.Size = New System.Drawing.Size(712, 444)
        Me.grconOdin.TabIndex = 4
        Me.grconOdin.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwOdin})
        '
        'grvwOdin
        '
        Me.grvwOdin.GridControl = Me.grconOdin
        Me.grvwOdin.Name = "grvwOdin"
        Me.grvwOdin.OptionsBehavior.Editable = False
        Me.grvwOdin.OptionsClipboard.ClipboardMode = DevExpress.Export.ClipboardMode.Formatted
        Me.grvwOdin.OptionsClipboard.CopyColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwOdin.OptionsCustomization.AllowGroup = False
        Me.grvwOdin.OptionsSelection.InvertSelection = True
        Me.grvwOdin.OptionsSelection.MultiSelect = True
        Me.grvwOdin.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.grvwOdin.OptionsView.ShowAutoFilterRow = True
        Me.grvwOdin.OptionsView.ShowFooter = True
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(742, 496)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.tabmain
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(722, 476)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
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
        Me.ImageCollectionNew.Images.SetKeyName(0, "PointerArrow_black_3D.png")
        Me.ImageCollectionNew.InsertGalleryImage("refresh2_16x16.png", "images/support/refresh2_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/support/refresh2_16x16.png"), 1)
        Me.ImageCollectionNew.Images.SetKeyName(1, "refresh2_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "grid_16x16.gif")
        Me.ImageCollectionNew.Images.SetKeyName(3, "image_16x16.gif")
        Me.ImageCollectionNew.InsertGalleryImage("filter_16x16.png", "images/reports/filter_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/reports/filter_16x16.png"), 4)
        Me.ImageCollectionNew.Images.SetKeyName(4, "filter_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("customsort_16x16.png", "images/arrange/customsort_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/arrange/customsort_16x16.png"), 5)
        Me.ImageCollectionNew.Images.SetKeyName(5, "customsort_16x16.png")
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
        'frmLocationMismatchReport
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
        Me.Name = "frmLocationMismatchReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Location Mismatch Report"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.tabmain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabmain.ResumeLayout(False)
        Me.tbpagelocation1.ResumeLayout(False)
        CType(Me.grcononline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwonline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repochkedit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagLocation2.ResumeLayout(False)
        CType(Me.GrconNeo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwneo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpaglocation3.ResumeLayout(False)
        CType(Me.grconOdin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwOdin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManagerRptAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents tabmain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpagelocation1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grcononline As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwonline As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tbpagLocation2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpaglocation3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grconOdin As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwOdin As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents GrconNeo As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwneo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents repochkedit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
End Class

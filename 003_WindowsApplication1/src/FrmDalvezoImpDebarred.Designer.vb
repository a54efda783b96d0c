<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDalvezoImpDebarred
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDalvezoImpDebarred))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNewM = New DevExpress.Utils.ImageCollection(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.but_Import = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.butedit_ImportFile = New DevExpress.XtraEditors.ButtonEdit()
        Me.hylnkSampleFile = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPageDetails = New DevExpress.XtraTab.XtraTabPage()
        Me.GrConDetails = New DevExpress.XtraGrid.GridControl()
        Me.GrVwDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TabPgFileContent = New DevExpress.XtraTab.XtraTabPage()
        Me.WebBroFileContent = New System.Windows.Forms.WebBrowser()
        Me.TabPgTable = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.GrConDalvezoImport = New DevExpress.XtraGrid.GridControl()
        Me.GrVwDalvezoImport = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Cmdlg = New System.Windows.Forms.OpenFileDialog()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNewM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.butedit_ImportFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hylnkSampleFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPageDetails.SuspendLayout()
        CType(Me.GrConDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPgFileContent.SuspendLayout()
        Me.TabPgTable.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GrConDalvezoImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwDalvezoImport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DockManager1
        '
        Me.DockManager1.Form = Me
        Me.DockManager1.MenuManager = Me.BarManager1
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanel1})
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl"})
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.Bar3})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockManager = Me.DockManager1
        Me.BarManager1.Form = Me
        Me.BarManager1.HideBarsWhenMerging = False
        Me.BarManager1.Images = Me.ImageCollectionNewM
        Me.BarManager1.LargeImages = Me.ImageCollectionNewM
        Me.BarManager1.MaxItemId = 0
        Me.BarManager1.StatusBar = Me.Bar3
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'Bar3
        '
        Me.Bar3.BarName = "Status bar"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status bar"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(888, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 560)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(888, 23)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 531)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(888, 29)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 531)
        '
        'ImageCollectionNewM
        '
        Me.ImageCollectionNewM.ImageStream = CType(resources.GetObject("ImageCollectionNewM.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNewM.InsertGalleryImage("exporttoxls_16x16.png", "images/export/exporttoxls_16x16.png", DevExpress.Images.ImageResourceCache.[Default].GetImage("images/export/exporttoxls_16x16.png"), 0)
        Me.ImageCollectionNewM.Images.SetKeyName(0, "exporttoxls_16x16.png")
        Me.ImageCollectionNewM.Images.SetKeyName(1, "LD_DELETE.png")
        '
        'DockPanel1
        '
        Me.DockPanel1.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.DockPanel1.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DockPanel1.ID = New System.Guid("14776e1d-5264-473e-93a1-b5a28f5d5bbe")
        Me.DockPanel1.Location = New System.Drawing.Point(0, 29)
        Me.DockPanel1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(310, 200)
        Me.DockPanel1.Size = New System.Drawing.Size(310, 531)
        Me.DockPanel1.Text = "Import Options"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.GroupBox1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(4, 23)
        Me.DockPanel1_Container.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(301, 504)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.but_Import)
        Me.GroupBox1.Controls.Add(Me.LabelControl1)
        Me.GroupBox1.Controls.Add(Me.butedit_ImportFile)
        Me.GroupBox1.Controls.Add(Me.hylnkSampleFile)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(301, 95)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "IMPORT"
        '
        'but_Import
        '
        Me.but_Import.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.but_Import.Appearance.Options.UseFont = True
        Me.but_Import.ImageOptions.Image = CType(resources.GetObject("but_Import.ImageOptions.Image"), System.Drawing.Image)
        Me.but_Import.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.but_Import.Location = New System.Drawing.Point(178, 44)
        Me.but_Import.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.but_Import.Name = "but_Import"
        Me.but_Import.Size = New System.Drawing.Size(112, 40)
        Me.but_Import.TabIndex = 16
        Me.but_Import.Text = "Import"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(7, 22)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(74, 16)
        Me.LabelControl1.TabIndex = 14
        Me.LabelControl1.Text = "Import File :"
        '
        'butedit_ImportFile
        '
        Me.butedit_ImportFile.AllowDrop = True
        Me.butedit_ImportFile.Location = New System.Drawing.Point(88, 18)
        Me.butedit_ImportFile.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.butedit_ImportFile.Name = "butedit_ImportFile"
        Me.butedit_ImportFile.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butedit_ImportFile.Properties.Appearance.Options.UseFont = True
        Me.butedit_ImportFile.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.butedit_ImportFile.Size = New System.Drawing.Size(202, 22)
        Me.butedit_ImportFile.TabIndex = 13
        '
        'hylnkSampleFile
        '
        Me.hylnkSampleFile.EditValue = "( Sample File )"
        Me.hylnkSampleFile.Location = New System.Drawing.Point(2, 54)
        Me.hylnkSampleFile.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.hylnkSampleFile.Name = "hylnkSampleFile"
        Me.hylnkSampleFile.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hylnkSampleFile.Properties.Appearance.Options.UseFont = True
        Me.hylnkSampleFile.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hylnkSampleFile.Size = New System.Drawing.Size(109, 20)
        Me.hylnkSampleFile.TabIndex = 15
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Bottom
        Me.XtraTabControl1.Location = New System.Drawing.Point(310, 29)
        Me.XtraTabControl1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPageDetails
        Me.XtraTabControl1.Size = New System.Drawing.Size(578, 531)
        Me.XtraTabControl1.TabIndex = 5
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.TabPgFileContent, Me.TabPgTable, Me.XtraTabPageDetails})
        '
        'XtraTabPageDetails
        '
        Me.XtraTabPageDetails.Controls.Add(Me.GrConDetails)
        Me.XtraTabPageDetails.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.XtraTabPageDetails.Name = "XtraTabPageDetails"
        Me.XtraTabPageDetails.Size = New System.Drawing.Size(572, 502)
        Me.XtraTabPageDetails.Text = "DETAILS"
        '
        'GrConDetails
        '
        Me.GrConDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GrConDetails.Location = New System.Drawing.Point(0, 0)
        Me.GrConDetails.MainView = Me.GrVwDetails
        Me.GrConDetails.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GrConDetails.MenuManager = Me.BarManager1
        Me.GrConDetails.Name = "GrConDetails"
        Me.GrConDetails.Size = New System.Drawing.Size(572, 502)
        Me.GrConDetails.TabIndex = 3
        Me.GrConDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwDetails})
        '
        'GrVwDetails
        '
        Me.GrVwDetails.Appearance.HeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrVwDetails.Appearance.HeaderPanel.Options.UseFont = True
        Me.GrVwDetails.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GrVwDetails.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GrVwDetails.ColumnPanelRowHeight = 45
        Me.GrVwDetails.GridControl = Me.GrConDetails
        Me.GrVwDetails.Name = "GrVwDetails"
        Me.GrVwDetails.OptionsBehavior.Editable = False
        Me.GrVwDetails.OptionsView.ColumnAutoWidth = False
        Me.GrVwDetails.OptionsView.ShowAutoFilterRow = True
        Me.GrVwDetails.OptionsView.ShowGroupPanel = False
        '
        'TabPgFileContent
        '
        Me.TabPgFileContent.Appearance.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPgFileContent.Appearance.Header.Options.UseFont = True
        Me.TabPgFileContent.Controls.Add(Me.WebBroFileContent)
        Me.TabPgFileContent.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPgFileContent.Name = "TabPgFileContent"
        Me.TabPgFileContent.Size = New System.Drawing.Size(650, 533)
        Me.TabPgFileContent.Text = "File Content"
        '
        'WebBroFileContent
        '
        Me.WebBroFileContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBroFileContent.Location = New System.Drawing.Point(0, 0)
        Me.WebBroFileContent.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.WebBroFileContent.MinimumSize = New System.Drawing.Size(15, 16)
        Me.WebBroFileContent.Name = "WebBroFileContent"
        Me.WebBroFileContent.Size = New System.Drawing.Size(650, 533)
        Me.WebBroFileContent.TabIndex = 0
        '
        'TabPgTable
        '
        Me.TabPgTable.Appearance.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPgTable.Appearance.Header.Options.UseFont = True
        Me.TabPgTable.Controls.Add(Me.PanelControl1)
        Me.TabPgTable.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPgTable.Name = "TabPgTable"
        Me.TabPgTable.Size = New System.Drawing.Size(650, 533)
        Me.TabPgTable.Text = "TABLE"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.GrConDalvezoImport)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(650, 533)
        Me.PanelControl1.TabIndex = 3
        '
        'GrConDalvezoImport
        '
        Me.GrConDalvezoImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConDalvezoImport.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GrConDalvezoImport.Location = New System.Drawing.Point(2, 2)
        Me.GrConDalvezoImport.MainView = Me.GrVwDalvezoImport
        Me.GrConDalvezoImport.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.GrConDalvezoImport.MenuManager = Me.BarManager1
        Me.GrConDalvezoImport.Name = "GrConDalvezoImport"
        Me.GrConDalvezoImport.Size = New System.Drawing.Size(646, 529)
        Me.GrConDalvezoImport.TabIndex = 2
        Me.GrConDalvezoImport.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwDalvezoImport})
        '
        'GrVwDalvezoImport
        '
        Me.GrVwDalvezoImport.Appearance.HeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrVwDalvezoImport.Appearance.HeaderPanel.Options.UseFont = True
        Me.GrVwDalvezoImport.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GrVwDalvezoImport.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GrVwDalvezoImport.ColumnPanelRowHeight = 45
        Me.GrVwDalvezoImport.GridControl = Me.GrConDalvezoImport
        Me.GrVwDalvezoImport.Name = "GrVwDalvezoImport"
        Me.GrVwDalvezoImport.OptionsBehavior.Editable = False
        Me.GrVwDalvezoImport.OptionsView.ColumnAutoWidth = False
        Me.GrVwDalvezoImport.OptionsView.ShowAutoFilterRow = True
        '
        'Cmdlg
        '
        Me.Cmdlg.FileName = "OpenFileDialog1"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'FrmDalvezoImpDebarred
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(888, 583)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "FrmDalvezoImpDebarred"
        Me.Text = "Import Debarred"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNewM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.butedit_ImportFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hylnkSampleFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPageDetails.ResumeLayout(False)
        CType(Me.GrConDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPgFileContent.ResumeLayout(False)
        Me.TabPgTable.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GrConDalvezoImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwDalvezoImport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents TabPgFileContent As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TabPgTable As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents GrConDalvezoImport As DevExpress.XtraGrid.GridControl
    Friend WithEvents GrVwDalvezoImport As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ImageCollectionNewM As DevExpress.Utils.ImageCollection
    Friend WithEvents Cmdlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents WebBroFileContent As System.Windows.Forms.WebBrowser
    Friend WithEvents XtraTabPageDetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GrConDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents GrVwDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents but_Import As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents butedit_ImportFile As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents hylnkSampleFile As DevExpress.XtraEditors.HyperLinkEdit
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRgrBulkimpdata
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRgrBulkimpdata))
        Dim XyDiagram2 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram()
        Dim Series5 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel9 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim SeriesPoint11 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("Total", New Object() {CType(100.0R, Double)})
        Dim SeriesPoint12 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("Success", New Object() {CType(80.0R, Double)})
        Dim SeriesPoint13 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("Fail", New Object() {CType(20.0R, Double)})
        Dim SideBySideBarSeriesLabel10 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Me.cmbBulkOption = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.BarManagerImpdata = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.grpMain = New DevExpress.XtraEditors.GroupControl()
        Me.lblTUSRecno = New DevExpress.XtraEditors.LabelControl()
        Me.Stylelbl = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblTSRecno = New DevExpress.XtraEditors.LabelControl()
        Me.lblTrecno = New DevExpress.XtraEditors.LabelControl()
        Me.picedit = New DevExpress.XtraEditors.PictureEdit()
        Me.lblLoading = New DevExpress.XtraEditors.LabelControl()
        Me.lblUnsucess = New DevExpress.XtraEditors.LabelControl()
        Me.lblsucess = New DevExpress.XtraEditors.LabelControl()
        Me.lbltotal = New DevExpress.XtraEditors.LabelControl()
        Me.lblTUSRec = New DevExpress.XtraEditors.LabelControl()
        Me.lblTRec = New DevExpress.XtraEditors.LabelControl()
        Me.lblTSRec = New DevExpress.XtraEditors.LabelControl()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.LblCaption = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.hylnkSampleFile = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.hylnkBankMaster = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.lefirm = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblFirm = New DevExpress.XtraEditors.LabelControl()
        Me.leMaster = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.tmImport = New System.Windows.Forms.Timer(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.ChartBar = New DevExpress.XtraCharts.ChartControl()
        Me.Grmain = New DevExpress.XtraEditors.GroupControl()
        Me.grConMain = New DevExpress.XtraGrid.GridControl()
        Me.grVwMain = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.cmbBulkOption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManagerImpdata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMain.SuspendLayout()
        CType(Me.Stylelbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picedit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hylnkSampleFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hylnkBankMaster.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lefirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leMaster.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.ChartBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grmain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Grmain.SuspendLayout()
        CType(Me.grConMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbBulkOption
        '
        Me.cmbBulkOption.AllowDrop = True
        Me.cmbBulkOption.Location = New System.Drawing.Point(87, 9)
        Me.cmbBulkOption.MenuManager = Me.BarManagerImpdata
        Me.cmbBulkOption.Name = "cmbBulkOption"
        Me.cmbBulkOption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBulkOption.Properties.Items.AddRange(New Object() {"Authorization Type                                  ", "Referred By", "IBT Diet Client", "IBT Mobile Client", "IBT Web Portal Client", "IBT Tablet Client", "Internet Trading Client", "CTCL Software Provider", "Charge MTM Margin tagging", "Interest Rate", "Change Demat payout Status", "ECN Tagging", "Client Status Change", "Active status Change", "Initial tagging marking for Span DPC", "Email ID", "Margin Code", "Update POA Date", "RM & Dealer Details", "Payout hold tagging", "Segment Activation", "User Defined fields", "Sub Broker & BDR Sharing", "Address Details", "Contact Details", "KRA Details", "Bank Details", "DP Details", "DP Bank Master"})
        Me.cmbBulkOption.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cmbBulkOption.Size = New System.Drawing.Size(125, 20)
        Me.cmbBulkOption.TabIndex = 69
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
        Me.BarManagerImpdata.MaxItemId = 0
        '
        'Bar
        '
        Me.Bar.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar.BarAppearance.Normal.Options.UseFont = True
        Me.Bar.BarName = "Tools"
        Me.Bar.DockCol = 0
        Me.Bar.DockRow = 0
        Me.Bar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar.OptionsBar.AllowQuickCustomization = False
        Me.Bar.OptionsBar.DrawDragBorder = False
        Me.Bar.OptionsBar.RotateWhenVertical = False
        Me.Bar.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManagerImpdata
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(749, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 506)
        Me.barDockControlBottom.Manager = Me.BarManagerImpdata
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(749, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.BarManagerImpdata
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 477)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(749, 29)
        Me.barDockControlRight.Manager = Me.BarManagerImpdata
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 477)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.InsertGalleryImage("download_16x16.png", "images/actions/download_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/download_16x16.png"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, "download_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("next_16x16.png", "images/navigation/next_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/navigation/next_16x16.png"), 1)
        Me.ImageCollectionNew.Images.SetKeyName(1, "next_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "sendxls_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "cancel_16x16.png")
        '
        'grpMain
        '
        Me.grpMain.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.grpMain.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.grpMain.Appearance.Options.UseBackColor = True
        Me.grpMain.Appearance.Options.UseFont = True
        Me.grpMain.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.grpMain.Dock = System.Windows.Forms.DockStyle.Left
        Me.grpMain.Location = New System.Drawing.Point(2, 2)
        Me.grpMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(219, 119)
        Me.grpMain.TabIndex = 58
        Me.grpMain.Text = "Statistical Information"
        '
        'lblTUSRecno
        '
        Me.lblTUSRecno.Location = New System.Drawing.Point(93, 81)
        Me.lblTUSRecno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTUSRecno.Name = "lblTUSRecno"
        Me.lblTUSRecno.Size = New System.Drawing.Size(11, 16)
        Me.lblTUSRecno.StyleController = Me.Stylelbl
        Me.lblTUSRecno.TabIndex = 28
        Me.lblTUSRecno.Text = " 1"
        '
        'Stylelbl
        '
        Me.Stylelbl.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stylelbl.Appearance.Options.UseFont = True
        '
        'lblTSRecno
        '
        Me.lblTSRecno.Location = New System.Drawing.Point(93, 56)
        Me.lblTSRecno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTSRecno.Name = "lblTSRecno"
        Me.lblTSRecno.Size = New System.Drawing.Size(11, 16)
        Me.lblTSRecno.StyleController = Me.Stylelbl
        Me.lblTSRecno.TabIndex = 27
        Me.lblTSRecno.Text = " 1"
        '
        'lblTrecno
        '
        Me.lblTrecno.Location = New System.Drawing.Point(93, 31)
        Me.lblTrecno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTrecno.Name = "lblTrecno"
        Me.lblTrecno.Size = New System.Drawing.Size(11, 16)
        Me.lblTrecno.StyleController = Me.Stylelbl
        Me.lblTrecno.TabIndex = 26
        Me.lblTrecno.Text = " 1"
        '
        'picedit
        '
        Me.picedit.Cursor = System.Windows.Forms.Cursors.Default
        Me.picedit.EditValue = CType(resources.GetObject("picedit.EditValue"), Object)
        Me.picedit.Location = New System.Drawing.Point(147, 72)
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
        Me.lblLoading.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoading.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLoading.Appearance.Options.UseFont = True
        Me.lblLoading.Appearance.Options.UseForeColor = True
        Me.lblLoading.Location = New System.Drawing.Point(15, 86)
        Me.lblLoading.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(118, 16)
        Me.lblLoading.TabIndex = 16
        Me.lblLoading.Text = "Loading Details ....."
        Me.lblLoading.Visible = False
        '
        'lblUnsucess
        '
        Me.lblUnsucess.Location = New System.Drawing.Point(15, 81)
        Me.lblUnsucess.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblUnsucess.Name = "lblUnsucess"
        Me.lblUnsucess.Size = New System.Drawing.Size(66, 16)
        Me.lblUnsucess.StyleController = Me.Stylelbl
        Me.lblUnsucess.TabIndex = 25
        Me.lblUnsucess.Text = "UnSuccess"
        '
        'lblsucess
        '
        Me.lblsucess.Location = New System.Drawing.Point(15, 56)
        Me.lblsucess.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblsucess.Name = "lblsucess"
        Me.lblsucess.Size = New System.Drawing.Size(49, 16)
        Me.lblsucess.StyleController = Me.Stylelbl
        Me.lblsucess.TabIndex = 24
        Me.lblsucess.Text = "Success"
        '
        'lbltotal
        '
        Me.lbltotal.Location = New System.Drawing.Point(15, 31)
        Me.lbltotal.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Size = New System.Drawing.Size(30, 16)
        Me.lbltotal.StyleController = Me.Stylelbl
        Me.lbltotal.TabIndex = 23
        Me.lbltotal.Text = "Total"
        '
        'lblTUSRec
        '
        Me.lblTUSRec.Location = New System.Drawing.Point(165, 81)
        Me.lblTUSRec.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTUSRec.Name = "lblTUSRec"
        Me.lblTUSRec.Size = New System.Drawing.Size(11, 16)
        Me.lblTUSRec.StyleController = Me.Stylelbl
        Me.lblTUSRec.TabIndex = 18
        Me.lblTUSRec.Text = " 1"
        '
        'lblTRec
        '
        Me.lblTRec.Location = New System.Drawing.Point(165, 31)
        Me.lblTRec.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTRec.Name = "lblTRec"
        Me.lblTRec.Size = New System.Drawing.Size(11, 16)
        Me.lblTRec.StyleController = Me.Stylelbl
        Me.lblTRec.TabIndex = 15
        Me.lblTRec.Text = " 1"
        '
        'lblTSRec
        '
        Me.lblTSRec.Location = New System.Drawing.Point(165, 56)
        Me.lblTSRec.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTSRec.Name = "lblTSRec"
        Me.lblTSRec.Size = New System.Drawing.Size(11, 16)
        Me.lblTSRec.StyleController = Me.Stylelbl
        Me.lblTSRec.TabIndex = 16
        Me.lblTSRec.Text = " 1"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "Down.png")
        Me.ImageList.Images.SetKeyName(1, "LD_IMPORT.png")
        Me.ImageList.Images.SetKeyName(2, "LD_EXCEL.png")
        Me.ImageList.Images.SetKeyName(3, "LD_EXIT.png")
        '
        'LblCaption
        '
        Me.LblCaption.Location = New System.Drawing.Point(25, 389)
        Me.LblCaption.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LblCaption.Name = "LblCaption"
        Me.LblCaption.Size = New System.Drawing.Size(90, 13)
        Me.LblCaption.TabIndex = 60
        Me.LblCaption.Text = "                              "
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Red
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(9, 10)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(72, 16)
        Me.LabelControl1.StyleController = Me.Stylelbl
        Me.LabelControl1.TabIndex = 74
        Me.LabelControl1.Text = "Bulk Option"
        '
        'hylnkSampleFile
        '
        Me.hylnkSampleFile.EditValue = "( Sample File )"
        Me.hylnkSampleFile.Location = New System.Drawing.Point(224, 8)
        Me.hylnkSampleFile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.hylnkSampleFile.Name = "hylnkSampleFile"
        Me.hylnkSampleFile.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hylnkSampleFile.Size = New System.Drawing.Size(96, 20)
        Me.hylnkSampleFile.StyleController = Me.Stylelbl
        Me.hylnkSampleFile.TabIndex = 79
        '
        'hylnkBankMaster
        '
        Me.hylnkBankMaster.EditValue = " Export"
        Me.hylnkBankMaster.Location = New System.Drawing.Point(489, 7)
        Me.hylnkBankMaster.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.hylnkBankMaster.Name = "hylnkBankMaster"
        Me.hylnkBankMaster.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hylnkBankMaster.Size = New System.Drawing.Size(69, 20)
        Me.hylnkBankMaster.StyleController = Me.Stylelbl
        Me.hylnkBankMaster.TabIndex = 84
        '
        'lefirm
        '
        Me.lefirm.Location = New System.Drawing.Point(604, 9)
        Me.lefirm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lefirm.MenuManager = Me.BarManagerImpdata
        Me.lefirm.Name = "lefirm"
        Me.lefirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lefirm.Properties.NullText = ""
        Me.lefirm.Size = New System.Drawing.Size(129, 20)
        Me.lefirm.TabIndex = 89
        '
        'lblFirm
        '
        Me.lblFirm.Location = New System.Drawing.Point(564, 10)
        Me.lblFirm.Name = "lblFirm"
        Me.lblFirm.Size = New System.Drawing.Size(27, 16)
        Me.lblFirm.StyleController = Me.Stylelbl
        Me.lblFirm.TabIndex = 90
        Me.lblFirm.Text = "Firm"
        '
        'leMaster
        '
        Me.leMaster.Location = New System.Drawing.Point(376, 9)
        Me.leMaster.MenuManager = Me.BarManagerImpdata
        Me.leMaster.Name = "leMaster"
        Me.leMaster.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leMaster.Properties.NullText = ""
        Me.leMaster.Size = New System.Drawing.Size(100, 20)
        Me.leMaster.TabIndex = 95
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(324, 10)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(42, 16)
        Me.LabelControl2.StyleController = Me.Stylelbl
        Me.LabelControl2.TabIndex = 96
        Me.LabelControl2.Text = "Master"
        '
        'tmImport
        '
        Me.tmImport.Interval = 1000
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Controls.Add(Me.lefirm)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.cmbBulkOption)
        Me.PanelControl1.Controls.Add(Me.leMaster)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.lblFirm)
        Me.PanelControl1.Controls.Add(Me.hylnkSampleFile)
        Me.PanelControl1.Controls.Add(Me.hylnkBankMaster)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 29)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(749, 162)
        Me.PanelControl1.TabIndex = 101
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.ChartBar)
        Me.PanelControl2.Controls.Add(Me.grpMain)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(2, 37)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(745, 123)
        Me.PanelControl2.TabIndex = 97
        '
        'ChartBar
        '
        Me.ChartBar.BackColor = System.Drawing.Color.WhiteSmoke
        XyDiagram2.AxisX.DateTimeScaleOptions.AutoGrid = False
        XyDiagram2.AxisX.Label.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        XyDiagram2.AxisX.MinorCount = 1
        XyDiagram2.AxisX.NumericScaleOptions.AutoGrid = False
        XyDiagram2.AxisX.QualitativeScaleOptions.AutoGrid = False
        XyDiagram2.AxisX.Reverse = True
        XyDiagram2.AxisX.Tickmarks.MinorVisible = False
        XyDiagram2.AxisX.Title.Font = New System.Drawing.Font("Times New Roman", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        XyDiagram2.AxisX.VisibleInPanesSerializable = "-1"
        XyDiagram2.AxisX.VisualRange.Auto = False
        XyDiagram2.AxisX.VisualRange.MaxValueSerializable = "Success"
        XyDiagram2.AxisX.VisualRange.MinValueSerializable = "Total"
        XyDiagram2.AxisX.WholeRange.Auto = False
        XyDiagram2.AxisX.WholeRange.MaxValueSerializable = "Success"
        XyDiagram2.AxisX.WholeRange.MinValueSerializable = "Total"
        XyDiagram2.AxisY.DateTimeScaleOptions.AutoGrid = False
        XyDiagram2.AxisY.DateTimeScaleOptions.GridSpacing = 20.0R
        XyDiagram2.AxisY.Label.Font = New System.Drawing.Font("Bookman Old Style", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        XyDiagram2.AxisY.NumericScaleOptions.AutoGrid = False
        XyDiagram2.AxisY.NumericScaleOptions.GridSpacing = 20.0R
        XyDiagram2.AxisY.Thickness = 2
        XyDiagram2.AxisY.Visibility = DevExpress.Utils.DefaultBoolean.[False]
        XyDiagram2.AxisY.VisibleInPanesSerializable = "-1"
        XyDiagram2.PaneLayoutDirection = DevExpress.XtraCharts.PaneLayoutDirection.Horizontal
        XyDiagram2.Rotated = True
        Me.ChartBar.Diagram = XyDiagram2
        Me.ChartBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartBar.Legend.Name = "Default Legend"
        Me.ChartBar.Legend.Visibility = DevExpress.Utils.DefaultBoolean.[False]
        Me.ChartBar.Location = New System.Drawing.Point(221, 2)
        Me.ChartBar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ChartBar.Name = "ChartBar"
        SideBySideBarSeriesLabel9.Font = New System.Drawing.Font("Bookman Old Style", 8.0!)
        SideBySideBarSeriesLabel9.LineVisibility = DevExpress.Utils.DefaultBoolean.[True]
        Series5.Label = SideBySideBarSeriesLabel9
        Series5.Name = "Series1"
        Series5.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint11, SeriesPoint12, SeriesPoint13})
        Me.ChartBar.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series5}
        SideBySideBarSeriesLabel10.LineVisibility = DevExpress.Utils.DefaultBoolean.[True]
        Me.ChartBar.SeriesTemplate.Label = SideBySideBarSeriesLabel10
        Me.ChartBar.Size = New System.Drawing.Size(522, 119)
        Me.ChartBar.TabIndex = 64
        Me.ChartBar.Visible = False
        '
        'Grmain
        '
        Me.Grmain.Controls.Add(Me.grConMain)
        Me.Grmain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grmain.Location = New System.Drawing.Point(0, 191)
        Me.Grmain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Grmain.Name = "Grmain"
        Me.Grmain.Size = New System.Drawing.Size(749, 315)
        Me.Grmain.TabIndex = 102
        Me.Grmain.Text = "GroupControl1"
        '
        'grConMain
        '
        Me.grConMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConMain.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConMain.Location = New System.Drawing.Point(2, 20)
        Me.grConMain.MainView = Me.grVwMain
        Me.grConMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConMain.Name = "grConMain"
        Me.grConMain.Size = New System.Drawing.Size(745, 293)
        Me.grConMain.TabIndex = 9
        Me.grConMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwMain})
        '
        'grVwMain
        '
        Me.grVwMain.GridControl = Me.grConMain
        Me.grVwMain.Name = "grVwMain"
        Me.grVwMain.OptionsView.ShowAutoFilterRow = True
        '
        'frmRgrBulkimpdata
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(749, 506)
        Me.Controls.Add(Me.Grmain)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.LblCaption)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRgrBulkimpdata"
        Me.Text = "Bulk Import"
        CType(Me.cmbBulkOption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManagerImpdata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMain.ResumeLayout(False)
        Me.grpMain.PerformLayout()
        CType(Me.Stylelbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picedit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hylnkSampleFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hylnkBankMaster.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lefirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leMaster.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(XyDiagram2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grmain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Grmain.ResumeLayout(False)
        CType(Me.grConMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents cmbBulkOption As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents BarManagerImpdata As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents grpMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblTUSRecno As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Stylelbl As DevExpress.XtraEditors.StyleController
    Friend WithEvents lblTSRecno As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTrecno As DevExpress.XtraEditors.LabelControl
    Friend WithEvents picedit As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents lblLoading As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblUnsucess As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblsucess As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbltotal As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTUSRec As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTRec As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTSRec As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblCaption As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents hylnkSampleFile As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents hylnkBankMaster As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents lblFirm As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lefirm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leMaster As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents tmImport As System.Windows.Forms.Timer
    Friend WithEvents Grmain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grConMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ChartBar As DevExpress.XtraCharts.ChartControl
End Class

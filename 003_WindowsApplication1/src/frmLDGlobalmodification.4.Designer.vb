Partial Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLDGlobalmodification))
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.imgcollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.cmdsave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdexit = New DevExpress.XtraEditors.SimpleButton()
        Me.leldfirmname = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl30 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmdImportClientList = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.ctxtClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.cboOption = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.tbpage = New DevExpress.XtraTab.XtraTabControl()
        Me.tbpageSelectedfields = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.grConImportData = New DevExpress.XtraGrid.GridControl()
        Me.grVwImportData = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.hylnkMaster = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.hylnkSampleFile = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.leFieldList = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnImportFile = New DevExpress.XtraEditors.SimpleButton()
        Me.lblImportFile = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctrlLookUpEdit1 = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblLookupEdit = New DevExpress.XtraEditors.LabelControl()
        Me.ctrlTextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.lblTextEdit = New DevExpress.XtraEditors.LabelControl()
        Me.lblcheckedit = New DevExpress.XtraEditors.LabelControl()
        Me.ctrlCheckedit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.tbpageselectioncriteria = New DevExpress.XtraTab.XtraTabPage()
        Me.nchkSelectAllClient = New DevExpress.XtraEditors.CheckEdit()
        Me.grconselect = New DevExpress.XtraGrid.GridControl()
        Me.grvwselect = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgcollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leldfirmname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboOption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbpage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpage.SuspendLayout()
        Me.tbpageSelectedfields.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.grConImportData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwImportData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.hylnkMaster.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hylnkSampleFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leFieldList.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrlLookUpEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrlTextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrlCheckedit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpageselectioncriteria.SuspendLayout()
        CType(Me.nchkSelectAllClient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconselect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwselect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'imgcollection
        '
        Me.imgcollection.ImageSize = New System.Drawing.Size(24, 24)
        Me.imgcollection.ImageStream = CType(resources.GetObject("imgcollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgcollection.Images.SetKeyName(0, "LD_EXIT.png")
        Me.imgcollection.Images.SetKeyName(1, "LD_SAVE.png")
        Me.imgcollection.Images.SetKeyName(2, "LD_REFRESH.png")
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'cmdsave
        '
        Me.cmdsave.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsave.Appearance.Options.UseFont = True
        Me.cmdsave.ImageOptions.Image = CType(resources.GetObject("cmdsave.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdsave.ImageOptions.ImageIndex = 1
        Me.cmdsave.ImageOptions.ImageList = Me.imgcollection
        Me.cmdsave.Location = New System.Drawing.Point(807, 7)
        Me.cmdsave.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(38, 31)
        Me.cmdsave.StyleController = Me.stccLabelController
        Me.cmdsave.TabIndex = 46
        '
        'cmdexit
        '
        Me.cmdexit.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdexit.Appearance.Options.UseFont = True
        Me.cmdexit.ImageOptions.Image = CType(resources.GetObject("cmdexit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdexit.ImageOptions.ImageIndex = 0
        Me.cmdexit.ImageOptions.ImageList = Me.imgcollection
        Me.cmdexit.Location = New System.Drawing.Point(888, 7)
        Me.cmdexit.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdexit.Name = "cmdexit"
        Me.cmdexit.Size = New System.Drawing.Size(38, 31)
        Me.cmdexit.StyleController = Me.stccLabelController
        Me.cmdexit.TabIndex = 47
        '
        'leldfirmname
        '
        Me.leldfirmname.Enabled = False
        Me.leldfirmname.Location = New System.Drawing.Point(248, 14)
        Me.leldfirmname.Margin = New System.Windows.Forms.Padding(2)
        Me.leldfirmname.Name = "leldfirmname"
        Me.leldfirmname.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldfirmname.Properties.NullText = ""
        Me.leldfirmname.Size = New System.Drawing.Size(223, 22)
        Me.leldfirmname.StyleController = Me.stccTextController
        Me.leldfirmname.TabIndex = 51
        '
        'LabelControl30
        '
        Me.LabelControl30.Location = New System.Drawing.Point(161, 16)
        Me.LabelControl30.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(81, 16)
        Me.LabelControl30.StyleController = Me.stccLabelController
        Me.LabelControl30.TabIndex = 52
        Me.LabelControl30.Text = "LD Firmname"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefresh.Appearance.Options.UseFont = True
        Me.cmdRefresh.ImageOptions.Image = CType(resources.GetObject("cmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageOptions.ImageIndex = 2
        Me.cmdRefresh.ImageOptions.ImageList = Me.imgcollection
        Me.cmdRefresh.Location = New System.Drawing.Point(720, 7)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(39, 31)
        Me.cmdRefresh.StyleController = Me.stccLabelController
        Me.cmdRefresh.TabIndex = 53
        '
        'GridView1
        '
        Me.GridView1.Name = "GridView1"
        '
        'GridView2
        '
        Me.GridView2.Name = "GridView2"
        '
        'GridView3
        '
        Me.GridView3.Name = "GridView3"
        '
        'cmdImportClientList
        '
        Me.cmdImportClientList.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImportClientList.Appearance.Options.UseFont = True
        Me.cmdImportClientList.ImageOptions.Image = CType(resources.GetObject("cmdImportClientList.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdImportClientList.Location = New System.Drawing.Point(763, 7)
        Me.cmdImportClientList.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdImportClientList.Name = "cmdImportClientList"
        Me.cmdImportClientList.Size = New System.Drawing.Size(39, 31)
        Me.cmdImportClientList.TabIndex = 54
        Me.cmdImportClientList.ToolTip = "Import Back Office Code List"
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.cmdExcel)
        Me.PanelControl3.Controls.Add(Me.ctxtClientCode)
        Me.PanelControl3.Controls.Add(Me.LabelControl3)
        Me.PanelControl3.Controls.Add(Me.LabelControl2)
        Me.PanelControl3.Controls.Add(Me.cboOption)
        Me.PanelControl3.Controls.Add(Me.cmdRefresh)
        Me.PanelControl3.Controls.Add(Me.leldfirmname)
        Me.PanelControl3.Controls.Add(Me.LabelControl30)
        Me.PanelControl3.Controls.Add(Me.cmdImportClientList)
        Me.PanelControl3.Controls.Add(Me.cmdsave)
        Me.PanelControl3.Controls.Add(Me.cmdexit)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl3.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(932, 45)
        Me.PanelControl3.TabIndex = 55
        '
        'cmdExcel
        '
        Me.cmdExcel.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExcel.Appearance.Options.UseFont = True
        Me.cmdExcel.ImageOptions.Image = My.Resources.LD_EXCEL
        Me.cmdExcel.ImageOptions.ImageIndex = 2
        Me.cmdExcel.ImageOptions.ImageList = Me.imgcollection
        Me.cmdExcel.Location = New System.Drawing.Point(849, 7)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(35, 31)
        Me.cmdExcel.StyleController = Me.stccLabelController
        Me.cmdExcel.TabIndex = 59
        '
        'ctxtClientCode
        '
        Me.ctxtClientCode.Location = New System.Drawing.Point(554, 14)
        Me.ctxtClientCode.Name = "ctxtClientCode"
        Me.ctxtClientCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientCode.Size = New System.Drawing.Size(133, 22)
        Me.ctxtClientCode.StyleController = Me.stccTextController
        Me.ctxtClientCode.TabIndex = 58
        Me.ctxtClientCode.ToolTip = "Find Single Record"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(477, 16)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(71, 16)
        Me.LabelControl3.StyleController = Me.stccLabelController
        Me.LabelControl3.TabIndex = 57
        Me.LabelControl3.Text = "Client Code"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(17, 16)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(41, 16)
        Me.LabelControl2.StyleController = Me.stccLabelController
        Me.LabelControl2.TabIndex = 56
        Me.LabelControl2.Text = "Option"
        '
        'cboOption
        '
        Me.cboOption.Location = New System.Drawing.Point(64, 14)
        Me.cboOption.Name = "cboOption"
        Me.cboOption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboOption.Properties.Items.AddRange(New Object() {"LD", "CDSL", "NSDL"})
        Me.cboOption.Size = New System.Drawing.Size(91, 22)
        Me.cboOption.StyleController = Me.stccTextController
        Me.cboOption.TabIndex = 55
        '
        'tbpage
        '
        Me.tbpage.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tbpage.Appearance.Options.UseFont = True
        Me.tbpage.AppearancePage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpage.AppearancePage.Header.Options.UseFont = True
        Me.tbpage.AppearancePage.HeaderActive.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tbpage.AppearancePage.HeaderActive.Options.UseFont = True
        Me.tbpage.AppearancePage.HeaderDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tbpage.AppearancePage.HeaderDisabled.Options.UseFont = True
        Me.tbpage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbpage.Location = New System.Drawing.Point(0, 45)
        Me.tbpage.Margin = New System.Windows.Forms.Padding(2)
        Me.tbpage.Name = "tbpage"
        Me.tbpage.SelectedTabPage = Me.tbpageSelectedfields
        Me.tbpage.Size = New System.Drawing.Size(932, 510)
        Me.tbpage.TabIndex = 56
        Me.tbpage.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpageselectioncriteria, Me.tbpageSelectedfields})
        '
        'tbpageSelectedfields
        '
        Me.tbpageSelectedfields.Controls.Add(Me.PanelControl2)
        Me.tbpageSelectedfields.Margin = New System.Windows.Forms.Padding(2)
        Me.tbpageSelectedfields.Name = "tbpageSelectedfields"
        Me.tbpageSelectedfields.Size = New System.Drawing.Size(926, 481)
        Me.tbpageSelectedfields.Text = "Fields Selection for Modification"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.grConImportData)
        Me.PanelControl2.Controls.Add(Me.PanelControl1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(926, 481)
        Me.PanelControl2.TabIndex = 253
        '
        'grConImportData
        '
        Me.grConImportData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConImportData.Location = New System.Drawing.Point(2, 159)
        Me.grConImportData.MainView = Me.grVwImportData
        Me.grConImportData.Name = "grConImportData"
        Me.grConImportData.Size = New System.Drawing.Size(922, 320)
        Me.grConImportData.TabIndex = 58
        Me.grConImportData.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwImportData})
        Me.grConImportData.Visible = False
        '
        'grVwImportData
        '
        Me.grVwImportData.GridControl = Me.grConImportData
        Me.grVwImportData.Name = "grVwImportData"
        Me.grVwImportData.OptionsView.ShowGroupPanel = False
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.hylnkMaster)
        Me.PanelControl1.Controls.Add(Me.hylnkSampleFile)
        Me.PanelControl1.Controls.Add(Me.leFieldList)
        Me.PanelControl1.Controls.Add(Me.btnImportFile)
        Me.PanelControl1.Controls.Add(Me.lblImportFile)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.ctrlLookUpEdit1)
        Me.PanelControl1.Controls.Add(Me.lblLookupEdit)
        Me.PanelControl1.Controls.Add(Me.ctrlTextEdit1)
        Me.PanelControl1.Controls.Add(Me.lblTextEdit)
        Me.PanelControl1.Controls.Add(Me.lblcheckedit)
        Me.PanelControl1.Controls.Add(Me.ctrlCheckedit1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(922, 157)
        Me.PanelControl1.TabIndex = 57
        '
        'hylnkMaster
        '
        Me.hylnkMaster.EditValue = "( Master)"
        Me.hylnkMaster.Location = New System.Drawing.Point(591, 124)
        Me.hylnkMaster.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.hylnkMaster.Name = "hylnkMaster"
        Me.hylnkMaster.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hylnkMaster.Properties.Appearance.Options.UseFont = True
        Me.hylnkMaster.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hylnkMaster.Size = New System.Drawing.Size(165, 20)
        Me.hylnkMaster.TabIndex = 81
        '
        'hylnkSampleFile
        '
        Me.hylnkSampleFile.EditValue = "( Sample File )"
        Me.hylnkSampleFile.Location = New System.Drawing.Point(474, 124)
        Me.hylnkSampleFile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.hylnkSampleFile.Name = "hylnkSampleFile"
        Me.hylnkSampleFile.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hylnkSampleFile.Properties.Appearance.Options.UseFont = True
        Me.hylnkSampleFile.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hylnkSampleFile.Size = New System.Drawing.Size(111, 20)
        Me.hylnkSampleFile.TabIndex = 80
        '
        'leFieldList
        '
        Me.leFieldList.Location = New System.Drawing.Point(185, 15)
        Me.leFieldList.Name = "leFieldList"
        Me.leFieldList.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leFieldList.Properties.NullText = ""
        Me.leFieldList.Size = New System.Drawing.Size(257, 22)
        Me.leFieldList.StyleController = Me.stccTextController
        Me.leFieldList.TabIndex = 65
        '
        'btnImportFile
        '
        Me.btnImportFile.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportFile.Appearance.Options.UseFont = True
        Me.btnImportFile.Location = New System.Drawing.Point(185, 124)
        Me.btnImportFile.Name = "btnImportFile"
        Me.btnImportFile.Size = New System.Drawing.Size(257, 23)
        Me.btnImportFile.TabIndex = 64
        Me.btnImportFile.Text = "Import File"
        '
        'lblImportFile
        '
        Me.lblImportFile.Location = New System.Drawing.Point(13, 128)
        Me.lblImportFile.Margin = New System.Windows.Forms.Padding(2)
        Me.lblImportFile.Name = "lblImportFile"
        Me.lblImportFile.Size = New System.Drawing.Size(68, 16)
        Me.lblImportFile.StyleController = Me.stccLabelController
        Me.lblImportFile.TabIndex = 63
        Me.lblImportFile.Text = "Field Name"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(14, 17)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(68, 16)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 54
        Me.LabelControl1.Text = "Field Name"
        '
        'ctrlLookUpEdit1
        '
        Me.ctrlLookUpEdit1.Location = New System.Drawing.Point(185, 99)
        Me.ctrlLookUpEdit1.Margin = New System.Windows.Forms.Padding(2)
        Me.ctrlLookUpEdit1.Name = "ctrlLookUpEdit1"
        Me.ctrlLookUpEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ctrlLookUpEdit1.Properties.NullText = ""
        Me.ctrlLookUpEdit1.Size = New System.Drawing.Size(257, 22)
        Me.ctrlLookUpEdit1.StyleController = Me.stccTextController
        Me.ctrlLookUpEdit1.TabIndex = 60
        '
        'lblLookupEdit
        '
        Me.lblLookupEdit.Location = New System.Drawing.Point(13, 102)
        Me.lblLookupEdit.Margin = New System.Windows.Forms.Padding(2)
        Me.lblLookupEdit.Name = "lblLookupEdit"
        Me.lblLookupEdit.Size = New System.Drawing.Size(68, 16)
        Me.lblLookupEdit.StyleController = Me.stccLabelController
        Me.lblLookupEdit.TabIndex = 59
        Me.lblLookupEdit.Text = "Field Name"
        '
        'ctrlTextEdit1
        '
        Me.ctrlTextEdit1.Location = New System.Drawing.Point(185, 73)
        Me.ctrlTextEdit1.Margin = New System.Windows.Forms.Padding(2)
        Me.ctrlTextEdit1.Name = "ctrlTextEdit1"
        Me.ctrlTextEdit1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrlTextEdit1.Size = New System.Drawing.Size(257, 22)
        Me.ctrlTextEdit1.StyleController = Me.stccTextController
        Me.ctrlTextEdit1.TabIndex = 58
        '
        'lblTextEdit
        '
        Me.lblTextEdit.Location = New System.Drawing.Point(13, 77)
        Me.lblTextEdit.Margin = New System.Windows.Forms.Padding(2)
        Me.lblTextEdit.Name = "lblTextEdit"
        Me.lblTextEdit.Size = New System.Drawing.Size(68, 16)
        Me.lblTextEdit.StyleController = Me.stccLabelController
        Me.lblTextEdit.TabIndex = 57
        Me.lblTextEdit.Text = "Field Name"
        '
        'lblcheckedit
        '
        Me.lblcheckedit.Location = New System.Drawing.Point(13, 53)
        Me.lblcheckedit.Margin = New System.Windows.Forms.Padding(2)
        Me.lblcheckedit.Name = "lblcheckedit"
        Me.lblcheckedit.Size = New System.Drawing.Size(68, 16)
        Me.lblcheckedit.StyleController = Me.stccLabelController
        Me.lblcheckedit.TabIndex = 56
        Me.lblcheckedit.Text = "Field Name"
        '
        'ctrlCheckedit1
        '
        Me.ctrlCheckedit1.Location = New System.Drawing.Point(304, 50)
        Me.ctrlCheckedit1.Margin = New System.Windows.Forms.Padding(2)
        Me.ctrlCheckedit1.Name = "ctrlCheckedit1"
        Me.ctrlCheckedit1.Properties.Caption = ""
        Me.ctrlCheckedit1.Size = New System.Drawing.Size(18, 19)
        Me.ctrlCheckedit1.TabIndex = 55
        '
        'tbpageselectioncriteria
        '
        Me.tbpageselectioncriteria.Controls.Add(Me.nchkSelectAllClient)
        Me.tbpageselectioncriteria.Controls.Add(Me.grconselect)
        Me.tbpageselectioncriteria.Margin = New System.Windows.Forms.Padding(2)
        Me.tbpageselectioncriteria.Name = "tbpageselectioncriteria"
        Me.tbpageselectioncriteria.Size = New System.Drawing.Size(926, 481)
        Me.tbpageselectioncriteria.Text = "Client List"
        '
        'nchkSelectAllClient
        '
        Me.nchkSelectAllClient.Location = New System.Drawing.Point(35, 31)
        Me.nchkSelectAllClient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkSelectAllClient.Name = "nchkSelectAllClient"
        Me.nchkSelectAllClient.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 6.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nchkSelectAllClient.Properties.Appearance.Options.UseFont = True
        Me.nchkSelectAllClient.Properties.Caption = ""
        Me.nchkSelectAllClient.Size = New System.Drawing.Size(20, 19)
        Me.nchkSelectAllClient.TabIndex = 245
        '
        'grconselect
        '
        Me.grconselect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconselect.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconselect.Location = New System.Drawing.Point(0, 0)
        Me.grconselect.MainView = Me.grvwselect
        Me.grconselect.Margin = New System.Windows.Forms.Padding(2)
        Me.grconselect.Name = "grconselect"
        Me.grconselect.Size = New System.Drawing.Size(926, 481)
        Me.grconselect.TabIndex = 244
        Me.grconselect.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwselect})
        '
        'grvwselect
        '
        Me.grvwselect.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grvwselect.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvwselect.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grvwselect.ColumnPanelRowHeight = 50
        Me.grvwselect.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn2, Me.GridColumn12, Me.GridColumn1})
        Me.grvwselect.GridControl = Me.grconselect
        Me.grvwselect.Name = "grvwselect"
        Me.grvwselect.OptionsMenu.EnableColumnMenu = False
        Me.grvwselect.OptionsSelection.MultiSelect = True
        Me.grvwselect.OptionsView.ColumnAutoWidth = False
        Me.grvwselect.OptionsView.ShowAutoFilterRow = True
        Me.grvwselect.OptionsView.ShowFooter = True
        Me.grvwselect.OptionsView.ShowGroupPanel = False
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GridColumn7.AppearanceCell.Options.UseFont = True
        Me.GridColumn7.Caption = "Select"
        Me.GridColumn7.FieldName = "Select"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 0
        Me.GridColumn7.Width = 65
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GridColumn8.AppearanceCell.Options.UseFont = True
        Me.GridColumn8.Caption = "Client Code"
        Me.GridColumn8.FieldName = "Client Code"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 1
        Me.GridColumn8.Width = 117
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GridColumn9.AppearanceCell.Options.UseFont = True
        Me.GridColumn9.Caption = "Client Name"
        Me.GridColumn9.FieldName = "Client Name"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowEdit = False
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 2
        Me.GridColumn9.Width = 306
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GridColumn10.AppearanceCell.Options.UseFont = True
        Me.GridColumn10.Caption = "ZENSATRO Number"
        Me.GridColumn10.FieldName = "ZENSATRO Number"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 3
        Me.GridColumn10.Width = 110
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GridColumn11.AppearanceCell.Options.UseFont = True
        Me.GridColumn11.Caption = "LD Backoffice Code"
        Me.GridColumn11.FieldName = "LD Backoffice Code"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowEdit = False
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 4
        Me.GridColumn11.Width = 119
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "LD UCC Code"
        Me.GridColumn2.FieldName = "LD UCC Code"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 5
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GridColumn12.AppearanceCell.Options.UseFont = True
        Me.GridColumn12.Caption = "LD Firm"
        Me.GridColumn12.FieldName = "LD Firm"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.AllowEdit = False
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 6
        Me.GridColumn12.Width = 131
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.Caption = "Branch Code"
        Me.GridColumn1.FieldName = "Branch Code"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 7
        '
        'frmLDGlobalmodification
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(932, 555)
        Me.Controls.Add(Me.tbpage)
        Me.Controls.Add(Me.PanelControl3)
        Me.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmLDGlobalmodification"
        Me.Text = "Global Modification In LD"
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgcollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leldfirmname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboOption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbpage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpage.ResumeLayout(False)
        Me.tbpageSelectedfields.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.grConImportData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwImportData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.hylnkMaster.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hylnkSampleFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leFieldList.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrlLookUpEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrlTextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrlCheckedit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpageselectioncriteria.ResumeLayout(False)
        CType(Me.nchkSelectAllClient.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconselect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwselect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgcollection As DevExpress.Utils.ImageCollection
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents cmdexit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdsave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents leldfirmname As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdImportClientList As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tbpage As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpageSelectedfields As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ctrlLookUpEdit1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblLookupEdit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctrlTextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblTextEdit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblcheckedit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctrlCheckedit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tbpageselectioncriteria As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grconselect As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwselect As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cboOption As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnImportFile As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblImportFile As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConImportData As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwImportData As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ctxtClientCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leFieldList As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents hylnkSampleFile As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents nchkSelectAllClient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents hylnkMaster As DevExpress.XtraEditors.HyperLinkEdit
End Class

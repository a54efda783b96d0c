Partial Class FrmLdBeneficiaryMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLdBeneficiaryMaster))
        Me.LDBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.imgBeneficiaryMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.ChkPledgeAccount = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtBenCode = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtBeneficiaryId = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LeMarginExchange = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LeProductCategory = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.ChkNBFCApproved = New DevExpress.XtraEditors.CheckEdit()
        Me.grConFirmNumber = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmNumber = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemSearchLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit()
        Me.RepositoryItemSearchLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.ChkMarginAcc = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.CmbSegmentSelection = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cTxtAccDescription = New DevExpress.XtraEditors.TextEdit()
        Me.CmbFirmName = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.chkCMaccount = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cTxtBenefID = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.grConBeneficiaryDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwBenefiaryAcc = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBeneficiaryMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ChkPledgeAccount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtBenCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtBeneficiaryId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeMarginExchange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeProductCategory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkNBFCApproved.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirmNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSearchLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSearchLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkMarginAcc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbSegmentSelection.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtAccDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbFirmName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCMaccount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtBenefID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConBeneficiaryDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwBenefiaryAcc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LDBarManager
        '
        Me.LDBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.LDBarManager.DockControls.Add(Me.barDockControlTop)
        Me.LDBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.LDBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.LDBarManager.DockControls.Add(Me.barDockControlRight)
        Me.LDBarManager.Form = Me
        Me.LDBarManager.HideBarsWhenMerging = False
        Me.LDBarManager.Images = Me.ImageCollectionNew
        Me.LDBarManager.MaxItemId = 0
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.LDBarManager
        Me.barDockControlTop.Size = New System.Drawing.Size(686, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 451)
        Me.barDockControlBottom.Manager = Me.LDBarManager
        Me.barDockControlBottom.Size = New System.Drawing.Size(686, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.LDBarManager
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 422)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(686, 29)
        Me.barDockControlRight.Manager = Me.LDBarManager
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 422)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "add_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "edit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "delete_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "saveall_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "sendxls_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "findcustomers_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "viewonweb_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "cancel_16x16.png")
        '
        'imgBeneficiaryMaster
        '
        Me.imgBeneficiaryMaster.ImageStream = CType(resources.GetObject("imgBeneficiaryMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgBeneficiaryMaster.Images.SetKeyName(0, "ADD.png")
        Me.imgBeneficiaryMaster.Images.SetKeyName(1, "EDIT.png")
        Me.imgBeneficiaryMaster.Images.SetKeyName(2, "DELETE.png")
        Me.imgBeneficiaryMaster.Images.SetKeyName(3, "SAVE.png")
        Me.imgBeneficiaryMaster.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.imgBeneficiaryMaster.Images.SetKeyName(5, "SEARCH.png")
        Me.imgBeneficiaryMaster.Images.SetKeyName(6, "LD_Browse.png")
        Me.imgBeneficiaryMaster.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.LabelControl10)
        Me.LayoutControl1.Controls.Add(Me.ChkPledgeAccount)
        Me.LayoutControl1.Controls.Add(Me.LabelControl2)
        Me.LayoutControl1.Controls.Add(Me.cTxtBenCode)
        Me.LayoutControl1.Controls.Add(Me.cTxtBeneficiaryId)
        Me.LayoutControl1.Controls.Add(Me.LabelControl8)
        Me.LayoutControl1.Controls.Add(Me.LabelControl6)
        Me.LayoutControl1.Controls.Add(Me.LeMarginExchange)
        Me.LayoutControl1.Controls.Add(Me.LabelControl9)
        Me.LayoutControl1.Controls.Add(Me.LeProductCategory)
        Me.LayoutControl1.Controls.Add(Me.LabelControl7)
        Me.LayoutControl1.Controls.Add(Me.ChkNBFCApproved)
        Me.LayoutControl1.Controls.Add(Me.grConFirmNumber)
        Me.LayoutControl1.Controls.Add(Me.LabelControl4)
        Me.LayoutControl1.Controls.Add(Me.ChkMarginAcc)
        Me.LayoutControl1.Controls.Add(Me.LabelControl3)
        Me.LayoutControl1.Controls.Add(Me.LabelControl5)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.CmbSegmentSelection)
        Me.LayoutControl1.Controls.Add(Me.cTxtAccDescription)
        Me.LayoutControl1.Controls.Add(Me.CmbFirmName)
        Me.LayoutControl1.Controls.Add(Me.chkCMaccount)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(531, 223, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(686, 172)
        Me.LayoutControl1.StyleController = Me.stccLabelController
        Me.LayoutControl1.TabIndex = 4
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl10.Location = New System.Drawing.Point(10, 181)
        Me.LabelControl10.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl10.Size = New System.Drawing.Size(111, 16)
        Me.LabelControl10.StyleController = Me.LayoutControl1
        Me.LabelControl10.TabIndex = 51
        Me.LabelControl10.Text = "CM Account"
        '
        'ChkPledgeAccount
        '
        Me.ChkPledgeAccount.Location = New System.Drawing.Point(385, 130)
        Me.ChkPledgeAccount.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ChkPledgeAccount.MenuManager = Me.LDBarManager
        Me.ChkPledgeAccount.Name = "ChkPledgeAccount"
        Me.ChkPledgeAccount.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ChkPledgeAccount.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkPledgeAccount.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.ChkPledgeAccount.Properties.Appearance.Options.UseBackColor = True
        Me.ChkPledgeAccount.Properties.Appearance.Options.UseFont = True
        Me.ChkPledgeAccount.Properties.Appearance.Options.UseForeColor = True
        Me.ChkPledgeAccount.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.Transparent
        Me.ChkPledgeAccount.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkPledgeAccount.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.ChkPledgeAccount.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.ChkPledgeAccount.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ChkPledgeAccount.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ChkPledgeAccount.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.ChkPledgeAccount.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkPledgeAccount.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Transparent
        Me.ChkPledgeAccount.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ChkPledgeAccount.Properties.AppearanceFocused.Options.UseFont = True
        Me.ChkPledgeAccount.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ChkPledgeAccount.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.Transparent
        Me.ChkPledgeAccount.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkPledgeAccount.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.ChkPledgeAccount.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.ChkPledgeAccount.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ChkPledgeAccount.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ChkPledgeAccount.Properties.Caption = ""
        Me.ChkPledgeAccount.Size = New System.Drawing.Size(90, 19)
        Me.ChkPledgeAccount.StyleController = Me.LayoutControl1
        Me.ChkPledgeAccount.TabIndex = 49
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Location = New System.Drawing.Point(263, 58)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl2.Size = New System.Drawing.Size(116, 16)
        Me.LabelControl2.StyleController = Me.LayoutControl1
        Me.LabelControl2.TabIndex = 44
        Me.LabelControl2.Text = "Beneficiary DP Code"
        '
        'cTxtBenCode
        '
        Me.cTxtBenCode.Location = New System.Drawing.Point(383, 58)
        Me.cTxtBenCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtBenCode.MenuManager = Me.LDBarManager
        Me.cTxtBenCode.Name = "cTxtBenCode"
        Me.cTxtBenCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtBenCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBenCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtBenCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtBenCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtBenCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtBenCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtBenCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBenCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtBenCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtBenCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtBenCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtBenCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtBenCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBenCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cTxtBenCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtBenCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtBenCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtBenCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtBenCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBenCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtBenCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtBenCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtBenCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtBenCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtBenCode.Properties.MaxLength = 10
        Me.cTxtBenCode.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtBenCode.Size = New System.Drawing.Size(92, 20)
        Me.cTxtBenCode.StyleController = Me.LayoutControl1
        Me.cTxtBenCode.TabIndex = 43
        '
        'cTxtBeneficiaryId
        '
        Me.cTxtBeneficiaryId.Location = New System.Drawing.Point(125, 58)
        Me.cTxtBeneficiaryId.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtBeneficiaryId.MenuManager = Me.LDBarManager
        Me.cTxtBeneficiaryId.Name = "cTxtBeneficiaryId"
        Me.cTxtBeneficiaryId.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtBeneficiaryId.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBeneficiaryId.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtBeneficiaryId.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtBeneficiaryId.Properties.Appearance.Options.UseFont = True
        Me.cTxtBeneficiaryId.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtBeneficiaryId.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtBeneficiaryId.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBeneficiaryId.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtBeneficiaryId.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtBeneficiaryId.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtBeneficiaryId.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtBeneficiaryId.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtBeneficiaryId.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBeneficiaryId.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cTxtBeneficiaryId.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtBeneficiaryId.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtBeneficiaryId.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtBeneficiaryId.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtBeneficiaryId.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBeneficiaryId.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtBeneficiaryId.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtBeneficiaryId.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtBeneficiaryId.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtBeneficiaryId.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtBeneficiaryId.Properties.MaxLength = 10
        Me.cTxtBeneficiaryId.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]"
        Me.cTxtBeneficiaryId.Size = New System.Drawing.Size(134, 20)
        Me.cTxtBeneficiaryId.StyleController = Me.LayoutControl1
        Me.cTxtBeneficiaryId.TabIndex = 42
        Me.cTxtBeneficiaryId.ToolTip = "Press F2 for Beneficiary ID"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl8.Location = New System.Drawing.Point(10, 34)
        Me.LabelControl8.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl8.Size = New System.Drawing.Size(111, 16)
        Me.LabelControl8.StyleController = Me.LayoutControl1
        Me.LabelControl8.TabIndex = 39
        Me.LabelControl8.Text = "Firm Name"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl6.Location = New System.Drawing.Point(10, 157)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl6.Size = New System.Drawing.Size(111, 16)
        Me.LabelControl6.StyleController = Me.LayoutControl1
        Me.LabelControl6.TabIndex = 37
        Me.LabelControl6.Text = "Margin Exchange"
        '
        'LeMarginExchange
        '
        Me.LeMarginExchange.Location = New System.Drawing.Point(125, 157)
        Me.LeMarginExchange.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LeMarginExchange.MenuManager = Me.LDBarManager
        Me.LeMarginExchange.Name = "LeMarginExchange"
        Me.LeMarginExchange.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.LeMarginExchange.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeMarginExchange.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LeMarginExchange.Properties.Appearance.Options.UseBackColor = True
        Me.LeMarginExchange.Properties.Appearance.Options.UseFont = True
        Me.LeMarginExchange.Properties.Appearance.Options.UseForeColor = True
        Me.LeMarginExchange.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.LeMarginExchange.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeMarginExchange.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.LeMarginExchange.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.LeMarginExchange.Properties.AppearanceDisabled.Options.UseFont = True
        Me.LeMarginExchange.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.LeMarginExchange.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.LeMarginExchange.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeMarginExchange.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.LeMarginExchange.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.LeMarginExchange.Properties.AppearanceDropDown.Options.UseFont = True
        Me.LeMarginExchange.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.LeMarginExchange.Properties.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.LeMarginExchange.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeMarginExchange.Properties.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.LeMarginExchange.Properties.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.LeMarginExchange.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.LeMarginExchange.Properties.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.LeMarginExchange.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.LeMarginExchange.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeMarginExchange.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LeMarginExchange.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.LeMarginExchange.Properties.AppearanceFocused.Options.UseFont = True
        Me.LeMarginExchange.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.LeMarginExchange.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.LeMarginExchange.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeMarginExchange.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.LeMarginExchange.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.LeMarginExchange.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.LeMarginExchange.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.LeMarginExchange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LeMarginExchange.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.LeMarginExchange.Properties.NullText = ""
        Me.LeMarginExchange.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.LeMarginExchange.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.LeMarginExchange.Properties.ShowPopupShadow = False
        Me.LeMarginExchange.Size = New System.Drawing.Size(135, 20)
        Me.LeMarginExchange.StyleController = Me.LayoutControl1
        Me.LeMarginExchange.TabIndex = 36
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl9.Location = New System.Drawing.Point(10, 130)
        Me.LabelControl9.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl9.Size = New System.Drawing.Size(111, 16)
        Me.LabelControl9.StyleController = Me.LayoutControl1
        Me.LabelControl9.TabIndex = 35
        Me.LabelControl9.Text = "Product Category"
        '
        'LeProductCategory
        '
        Me.LeProductCategory.Location = New System.Drawing.Point(125, 133)
        Me.LeProductCategory.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LeProductCategory.MenuManager = Me.LDBarManager
        Me.LeProductCategory.Name = "LeProductCategory"
        Me.LeProductCategory.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.LeProductCategory.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductCategory.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LeProductCategory.Properties.Appearance.Options.UseBackColor = True
        Me.LeProductCategory.Properties.Appearance.Options.UseFont = True
        Me.LeProductCategory.Properties.Appearance.Options.UseForeColor = True
        Me.LeProductCategory.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.LeProductCategory.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductCategory.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.LeProductCategory.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.LeProductCategory.Properties.AppearanceDisabled.Options.UseFont = True
        Me.LeProductCategory.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.LeProductCategory.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.LeProductCategory.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductCategory.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.LeProductCategory.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.LeProductCategory.Properties.AppearanceDropDown.Options.UseFont = True
        Me.LeProductCategory.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.LeProductCategory.Properties.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.LeProductCategory.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductCategory.Properties.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.LeProductCategory.Properties.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.LeProductCategory.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.LeProductCategory.Properties.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.LeProductCategory.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.LeProductCategory.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductCategory.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LeProductCategory.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.LeProductCategory.Properties.AppearanceFocused.Options.UseFont = True
        Me.LeProductCategory.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.LeProductCategory.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.LeProductCategory.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeProductCategory.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.LeProductCategory.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.LeProductCategory.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.LeProductCategory.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.LeProductCategory.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LeProductCategory.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.LeProductCategory.Properties.NullText = ""
        Me.LeProductCategory.Properties.PopupSizeable = False
        Me.LeProductCategory.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.LeProductCategory.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.LeProductCategory.Properties.ShowPopupShadow = False
        Me.LeProductCategory.Size = New System.Drawing.Size(135, 20)
        Me.LeProductCategory.StyleController = Me.LayoutControl1
        Me.LeProductCategory.TabIndex = 34
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl7.Location = New System.Drawing.Point(264, 157)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl7.Size = New System.Drawing.Size(117, 16)
        Me.LabelControl7.StyleController = Me.LayoutControl1
        Me.LabelControl7.TabIndex = 33
        Me.LabelControl7.Text = "NBFC Approved"
        '
        'ChkNBFCApproved
        '
        Me.ChkNBFCApproved.Location = New System.Drawing.Point(385, 157)
        Me.ChkNBFCApproved.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ChkNBFCApproved.MenuManager = Me.LDBarManager
        Me.ChkNBFCApproved.Name = "ChkNBFCApproved"
        Me.ChkNBFCApproved.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ChkNBFCApproved.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkNBFCApproved.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.ChkNBFCApproved.Properties.Appearance.Options.UseBackColor = True
        Me.ChkNBFCApproved.Properties.Appearance.Options.UseFont = True
        Me.ChkNBFCApproved.Properties.Appearance.Options.UseForeColor = True
        Me.ChkNBFCApproved.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.Transparent
        Me.ChkNBFCApproved.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkNBFCApproved.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.ChkNBFCApproved.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.ChkNBFCApproved.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ChkNBFCApproved.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ChkNBFCApproved.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.ChkNBFCApproved.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkNBFCApproved.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Transparent
        Me.ChkNBFCApproved.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ChkNBFCApproved.Properties.AppearanceFocused.Options.UseFont = True
        Me.ChkNBFCApproved.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ChkNBFCApproved.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.Transparent
        Me.ChkNBFCApproved.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkNBFCApproved.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.ChkNBFCApproved.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.ChkNBFCApproved.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ChkNBFCApproved.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ChkNBFCApproved.Properties.Caption = ""
        Me.ChkNBFCApproved.Size = New System.Drawing.Size(90, 19)
        Me.ChkNBFCApproved.StyleController = Me.LayoutControl1
        Me.ChkNBFCApproved.TabIndex = 32
        '
        'grConFirmNumber
        '
        Me.grConFirmNumber.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirmNumber.Location = New System.Drawing.Point(482, 55)
        Me.grConFirmNumber.MainView = Me.grVwFirmNumber
        Me.grConFirmNumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirmNumber.MenuManager = Me.LDBarManager
        Me.grConFirmNumber.Name = "grConFirmNumber"
        Me.grConFirmNumber.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemSearchLookUpEdit1, Me.RepositoryItemCheckEdit1, Me.RepositoryItemCheckEdit2})
        Me.grConFirmNumber.Size = New System.Drawing.Size(174, 119)
        Me.grConFirmNumber.TabIndex = 31
        Me.grConFirmNumber.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmNumber})
        '
        'grVwFirmNumber
        '
        Me.grVwFirmNumber.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn3, Me.GridColumn2})
        Me.grVwFirmNumber.GridControl = Me.grConFirmNumber
        Me.grVwFirmNumber.Name = "grVwFirmNumber"
        Me.grVwFirmNumber.OptionsView.ShowAutoFilterRow = True
        Me.grVwFirmNumber.OptionsView.ShowGroupPanel = False
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.Caption = "Select"
        Me.GridColumn3.ColumnEdit = Me.RepositoryItemCheckEdit2
        Me.GridColumn3.FieldName = "Select"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 0
        Me.GridColumn3.Width = 50
        '
        'RepositoryItemCheckEdit2
        '
        Me.RepositoryItemCheckEdit2.AutoHeight = False
        Me.RepositoryItemCheckEdit2.Caption = "Check"
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.Caption = "Firm Name"
        Me.GridColumn2.FieldName = "Firm"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 177
        '
        'RepositoryItemSearchLookUpEdit1
        '
        Me.RepositoryItemSearchLookUpEdit1.AutoHeight = False
        Me.RepositoryItemSearchLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemSearchLookUpEdit1.Name = "RepositoryItemSearchLookUpEdit1"
        Me.RepositoryItemSearchLookUpEdit1.PopupView = Me.RepositoryItemSearchLookUpEdit1View
        '
        'RepositoryItemSearchLookUpEdit1View
        '
        Me.RepositoryItemSearchLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.RepositoryItemSearchLookUpEdit1View.Name = "RepositoryItemSearchLookUpEdit1View"
        Me.RepositoryItemSearchLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.RepositoryItemSearchLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl4.Location = New System.Drawing.Point(264, 106)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl4.Size = New System.Drawing.Size(117, 16)
        Me.LabelControl4.StyleController = Me.LayoutControl1
        Me.LabelControl4.TabIndex = 28
        Me.LabelControl4.Text = "Margin Account"
        '
        'ChkMarginAcc
        '
        Me.ChkMarginAcc.Location = New System.Drawing.Point(385, 106)
        Me.ChkMarginAcc.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ChkMarginAcc.MenuManager = Me.LDBarManager
        Me.ChkMarginAcc.Name = "ChkMarginAcc"
        Me.ChkMarginAcc.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ChkMarginAcc.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkMarginAcc.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.ChkMarginAcc.Properties.Appearance.Options.UseBackColor = True
        Me.ChkMarginAcc.Properties.Appearance.Options.UseFont = True
        Me.ChkMarginAcc.Properties.Appearance.Options.UseForeColor = True
        Me.ChkMarginAcc.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.Transparent
        Me.ChkMarginAcc.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkMarginAcc.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.ChkMarginAcc.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.ChkMarginAcc.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ChkMarginAcc.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ChkMarginAcc.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.ChkMarginAcc.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkMarginAcc.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Transparent
        Me.ChkMarginAcc.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ChkMarginAcc.Properties.AppearanceFocused.Options.UseFont = True
        Me.ChkMarginAcc.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ChkMarginAcc.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.Transparent
        Me.ChkMarginAcc.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkMarginAcc.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.ChkMarginAcc.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.ChkMarginAcc.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ChkMarginAcc.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ChkMarginAcc.Properties.Caption = ""
        Me.ChkMarginAcc.Size = New System.Drawing.Size(90, 19)
        Me.ChkMarginAcc.StyleController = Me.LayoutControl1
        Me.ChkMarginAcc.TabIndex = 27
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.Location = New System.Drawing.Point(10, 82)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl3.Size = New System.Drawing.Size(111, 16)
        Me.LabelControl3.StyleController = Me.LayoutControl1
        Me.LabelControl3.TabIndex = 26
        Me.LabelControl3.Text = "Account Description"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl5.Location = New System.Drawing.Point(10, 106)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl5.Size = New System.Drawing.Size(111, 16)
        Me.LabelControl5.StyleController = Me.LayoutControl1
        Me.LabelControl5.TabIndex = 21
        Me.LabelControl5.Text = "Segment Selection"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Location = New System.Drawing.Point(10, 58)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(111, 16)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 17
        Me.LabelControl1.Text = "Beneficiary DP Id"
        '
        'CmbSegmentSelection
        '
        Me.CmbSegmentSelection.EditValue = "A"
        Me.CmbSegmentSelection.Location = New System.Drawing.Point(125, 106)
        Me.CmbSegmentSelection.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbSegmentSelection.MenuManager = Me.LDBarManager
        Me.CmbSegmentSelection.Name = "CmbSegmentSelection"
        Me.CmbSegmentSelection.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CmbSegmentSelection.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSegmentSelection.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CmbSegmentSelection.Properties.Appearance.Options.UseBackColor = True
        Me.CmbSegmentSelection.Properties.Appearance.Options.UseFont = True
        Me.CmbSegmentSelection.Properties.Appearance.Options.UseForeColor = True
        Me.CmbSegmentSelection.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CmbSegmentSelection.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSegmentSelection.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CmbSegmentSelection.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CmbSegmentSelection.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CmbSegmentSelection.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CmbSegmentSelection.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CmbSegmentSelection.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSegmentSelection.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CmbSegmentSelection.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.CmbSegmentSelection.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CmbSegmentSelection.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CmbSegmentSelection.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CmbSegmentSelection.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSegmentSelection.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CmbSegmentSelection.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbSegmentSelection.Properties.AppearanceFocused.Options.UseFont = True
        Me.CmbSegmentSelection.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbSegmentSelection.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CmbSegmentSelection.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSegmentSelection.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CmbSegmentSelection.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CmbSegmentSelection.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CmbSegmentSelection.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CmbSegmentSelection.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbSegmentSelection.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CmbSegmentSelection.Properties.Items.AddRange(New Object() {"A", "C", "D"})
        Me.CmbSegmentSelection.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CmbSegmentSelection.Size = New System.Drawing.Size(135, 20)
        Me.CmbSegmentSelection.StyleController = Me.LayoutControl1
        Me.CmbSegmentSelection.TabIndex = 15
        '
        'cTxtAccDescription
        '
        Me.cTxtAccDescription.Location = New System.Drawing.Point(125, 82)
        Me.cTxtAccDescription.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtAccDescription.MenuManager = Me.LDBarManager
        Me.cTxtAccDescription.Name = "cTxtAccDescription"
        Me.cTxtAccDescription.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtAccDescription.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAccDescription.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAccDescription.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtAccDescription.Properties.Appearance.Options.UseFont = True
        Me.cTxtAccDescription.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAccDescription.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAccDescription.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAccDescription.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAccDescription.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAccDescription.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAccDescription.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAccDescription.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAccDescription.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAccDescription.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cTxtAccDescription.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAccDescription.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAccDescription.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAccDescription.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAccDescription.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAccDescription.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAccDescription.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAccDescription.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAccDescription.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAccDescription.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtAccDescription.Properties.MaxLength = 30
        Me.cTxtAccDescription.Properties.Tag = "!@#$%^&*+~`<>?':;,{}[]"
        Me.cTxtAccDescription.Size = New System.Drawing.Size(350, 20)
        Me.cTxtAccDescription.StyleController = Me.LayoutControl1
        Me.cTxtAccDescription.TabIndex = 9
        '
        'CmbFirmName
        '
        Me.CmbFirmName.Location = New System.Drawing.Point(125, 34)
        Me.CmbFirmName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbFirmName.MenuManager = Me.LDBarManager
        Me.CmbFirmName.Name = "CmbFirmName"
        Me.CmbFirmName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CmbFirmName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmName.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CmbFirmName.Properties.Appearance.Options.UseBackColor = True
        Me.CmbFirmName.Properties.Appearance.Options.UseFont = True
        Me.CmbFirmName.Properties.Appearance.Options.UseForeColor = True
        Me.CmbFirmName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CmbFirmName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CmbFirmName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CmbFirmName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CmbFirmName.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CmbFirmName.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmName.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmName.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.CmbFirmName.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CmbFirmName.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CmbFirmName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CmbFirmName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CmbFirmName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbFirmName.Properties.AppearanceFocused.Options.UseFont = True
        Me.CmbFirmName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbFirmName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CmbFirmName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CmbFirmName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CmbFirmName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CmbFirmName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbFirmName.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.CmbFirmName.Properties.ShowPopupShadow = False
        Me.CmbFirmName.Size = New System.Drawing.Size(350, 20)
        Me.CmbFirmName.StyleController = Me.LayoutControl1
        Me.CmbFirmName.TabIndex = 48
        '
        'chkCMaccount
        '
        Me.chkCMaccount.Location = New System.Drawing.Point(125, 181)
        Me.chkCMaccount.MenuManager = Me.LDBarManager
        Me.chkCMaccount.Name = "chkCMaccount"
        Me.chkCMaccount.Properties.Caption = ""
        Me.chkCMaccount.Size = New System.Drawing.Size(534, 19)
        Me.chkCMaccount.StyleController = Me.LayoutControl1
        Me.chkCMaccount.TabIndex = 50
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(705, 373)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(669, 210)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup2.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup2.CustomizationFormText = "Beneficiary Details"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem16, Me.LayoutControlItem14, Me.LayoutControlItem6, Me.LayoutControlItem15, Me.LayoutControlGroup3, Me.LayoutControlItem7, Me.LayoutControlItem9, Me.LayoutControlItem3, Me.LayoutControlItem18, Me.LayoutControlItem8, Me.LayoutControlItem17, Me.LayoutControlItem19, Me.cTxtBenefID, Me.LayoutControlItem4, Me.LayoutControlItem10, Me.LayoutControlItem21, Me.SimpleLabelItem1, Me.LayoutControlItem2, Me.LayoutControlItem13, Me.LayoutControlItem22})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(669, 210)
        Me.LayoutControlGroup2.Text = "Beneficiary Details"
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cTxtAccDescription
        Me.LayoutControlItem5.CustomizationFormText = "Account Description"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(115, 48)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(354, 24)
        Me.LayoutControlItem5.Text = "Account Description"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.CmbSegmentSelection
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(115, 72)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(139, 24)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.LabelControl1
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(115, 24)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.LabelControl5
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(115, 24)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.LabelControl3
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(115, 24)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ChkMarginAcc
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(375, 72)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(94, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.LabelControl4
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(254, 72)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(121, 24)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.CustomizationFormText = "Firm Name"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem20})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(469, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(184, 147)
        Me.LayoutControlGroup3.Text = "Firm Name"
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.grConFirmNumber
        Me.LayoutControlItem20.CustomizationFormText = "LayoutControlItem20"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(178, 123)
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ChkNBFCApproved
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(375, 123)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(94, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.LabelControl7
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(254, 123)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(121, 24)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.LeProductCategory
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(115, 96)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 5, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(139, 27)
        Me.LayoutControlItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.LabelControl9
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem18"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(115, 27)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.LeMarginExchange
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(115, 123)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(139, 24)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.LabelControl6
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 123)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(115, 24)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.LabelControl8
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem19"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(115, 24)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextVisible = False
        '
        'cTxtBenefID
        '
        Me.cTxtBenefID.Control = Me.cTxtBeneficiaryId
        Me.cTxtBenefID.CustomizationFormText = "cTxtBenefID"
        Me.cTxtBenefID.Location = New System.Drawing.Point(115, 24)
        Me.cTxtBenefID.Name = "cTxtBenefID"
        Me.cTxtBenefID.Size = New System.Drawing.Size(138, 24)
        Me.cTxtBenefID.TextSize = New System.Drawing.Size(0, 0)
        Me.cTxtBenefID.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cTxtBenCode
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(373, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(96, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.LabelControl2
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(253, 24)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(120, 24)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.CmbFirmName
        Me.LayoutControlItem21.CustomizationFormText = "LayoutControlItem21"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(115, 0)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(354, 24)
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = "Pledge Account"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(254, 96)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(121, 27)
        Me.SimpleLabelItem1.Text = "Pledge Account"
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(76, 14)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ChkPledgeAccount
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(375, 96)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(94, 27)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.chkCMaccount
        Me.LayoutControlItem13.Location = New System.Drawing.Point(115, 147)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(538, 23)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.LabelControl10
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 147)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(115, 23)
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem22.TextVisible = False
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dnFillDisplay.Appearance.Options.UseFont = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(514, 1)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(151, 22)
        Me.dnFillDisplay.TabIndex = 11
        Me.dnFillDisplay.Text = "DataNavigator1"
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.Center
        '
        'grConBeneficiaryDetails
        '
        Me.grConBeneficiaryDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConBeneficiaryDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConBeneficiaryDetails.Location = New System.Drawing.Point(0, 201)
        Me.grConBeneficiaryDetails.MainView = Me.grVwBenefiaryAcc
        Me.grConBeneficiaryDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConBeneficiaryDetails.MenuManager = Me.LDBarManager
        Me.grConBeneficiaryDetails.Name = "grConBeneficiaryDetails"
        Me.grConBeneficiaryDetails.Size = New System.Drawing.Size(686, 250)
        Me.grConBeneficiaryDetails.TabIndex = 27
        Me.grConBeneficiaryDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwBenefiaryAcc})
        '
        'grVwBenefiaryAcc
        '
        Me.grVwBenefiaryAcc.Appearance.HeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwBenefiaryAcc.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwBenefiaryAcc.ColumnPanelRowHeight = 35
        Me.grVwBenefiaryAcc.GridControl = Me.grConBeneficiaryDetails
        Me.grVwBenefiaryAcc.Name = "grVwBenefiaryAcc"
        Me.grVwBenefiaryAcc.OptionsBehavior.Editable = False
        Me.grVwBenefiaryAcc.OptionsView.BestFitMaxRowCount = 5
        Me.grVwBenefiaryAcc.OptionsView.ShowAutoFilterRow = True
        Me.grVwBenefiaryAcc.OptionsView.ShowFooter = True
        Me.grVwBenefiaryAcc.OptionsView.ShowGroupPanel = False
        '
        'FrmLdBeneficiaryMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(686, 451)
        Me.Controls.Add(Me.grConBeneficiaryDetails)
        Me.Controls.Add(Me.dnFillDisplay)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "FrmLdBeneficiaryMaster"
        Me.Text = "Beneficiary Master"
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBeneficiaryMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ChkPledgeAccount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtBenCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtBeneficiaryId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeMarginExchange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeProductCategory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkNBFCApproved.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirmNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSearchLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSearchLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkMarginAcc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbSegmentSelection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtAccDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbFirmName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCMaccount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtBenefID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConBeneficiaryDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwBenefiaryAcc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

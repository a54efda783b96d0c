Partial Class frmLDDepositoryMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLDDepositoryMaster))
        Me.LDBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.MainBar = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.imgReferenceMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtDpCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.cCboDepository = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LeCity = New DevExpress.XtraEditors.LookUpEdit()
        Me.LeState = New DevExpress.XtraEditors.LookUpEdit()
        Me.grConFirmName = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmName = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtTelPhoneNo2 = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtTelPhoneNo3 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtInternalCode = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtTelephoneNo1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtContactPerson1 = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtPagerNo = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtFAX = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtMobileNo = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtContactPerson2 = New DevExpress.XtraEditors.TextEdit()
        Me.cCtxtDpName = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.CmbFirmName = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem35 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cCboDepositoryw = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.grConDepository = New DevExpress.XtraGrid.GridControl()
        Me.grVwDepositoryDetail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.cTxtDpCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cCboDepository.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirmName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtTelPhoneNo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtTelPhoneNo3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtInternalCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtTelephoneNo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtContactPerson1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtPagerNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtFAX.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtMobileNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtContactPerson2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cCtxtDpName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbFirmName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cCboDepositoryw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConDepository, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwDepositoryDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LDBarManager
        '
        Me.LDBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.MainBar})
        Me.LDBarManager.DockControls.Add(Me.barDockControlTop)
        Me.LDBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.LDBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.LDBarManager.DockControls.Add(Me.barDockControlRight)
        Me.LDBarManager.Form = Me
        Me.LDBarManager.HideBarsWhenMerging = False
        Me.LDBarManager.Images = Me.ImageCollectionNew
        Me.LDBarManager.MaxItemId = 0
        '
        'MainBar
        '
        Me.MainBar.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainBar.BarAppearance.Normal.Options.UseFont = True
        Me.MainBar.BarName = "Tools"
        Me.MainBar.DockCol = 0
        Me.MainBar.DockRow = 0
        Me.MainBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.MainBar.OptionsBar.AllowQuickCustomization = False
        Me.MainBar.OptionsBar.DisableClose = True
        Me.MainBar.OptionsBar.DisableCustomization = True
        Me.MainBar.OptionsBar.DrawDragBorder = False
        Me.MainBar.OptionsBar.MultiLine = True
        Me.MainBar.OptionsBar.RotateWhenVertical = False
        Me.MainBar.OptionsBar.UseWholeRow = True
        Me.MainBar.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlTop.Size = New System.Drawing.Size(742, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 587)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlBottom.Size = New System.Drawing.Size(742, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 558)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(742, 29)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 558)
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
        'imgReferenceMaster
        '
        Me.imgReferenceMaster.ImageStream = CType(resources.GetObject("imgReferenceMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgReferenceMaster.Images.SetKeyName(0, "ADD.png")
        Me.imgReferenceMaster.Images.SetKeyName(1, "EDIT.png")
        Me.imgReferenceMaster.Images.SetKeyName(2, "DELETE.png")
        Me.imgReferenceMaster.Images.SetKeyName(3, "SAVE.png")
        Me.imgReferenceMaster.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.imgReferenceMaster.Images.SetKeyName(5, "SEARCH.png")
        Me.imgReferenceMaster.Images.SetKeyName(6, "LD_Browse.png")
        Me.imgReferenceMaster.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.LabelControl3)
        Me.LayoutControl1.Controls.Add(Me.cTxtDpCode)
        Me.LayoutControl1.Controls.Add(Me.LabelControl12)
        Me.LayoutControl1.Controls.Add(Me.cCboDepository)
        Me.LayoutControl1.Controls.Add(Me.LeCity)
        Me.LayoutControl1.Controls.Add(Me.LeState)
        Me.LayoutControl1.Controls.Add(Me.grConFirmName)
        Me.LayoutControl1.Controls.Add(Me.GridControl1)
        Me.LayoutControl1.Controls.Add(Me.LabelControl14)
        Me.LayoutControl1.Controls.Add(Me.cTxtTelPhoneNo2)
        Me.LayoutControl1.Controls.Add(Me.cTxtTelPhoneNo3)
        Me.LayoutControl1.Controls.Add(Me.LabelControl13)
        Me.LayoutControl1.Controls.Add(Me.ctxtInternalCode)
        Me.LayoutControl1.Controls.Add(Me.cTxtTelephoneNo1)
        Me.LayoutControl1.Controls.Add(Me.LabelControl11)
        Me.LayoutControl1.Controls.Add(Me.LabelControl10)
        Me.LayoutControl1.Controls.Add(Me.LabelControl9)
        Me.LayoutControl1.Controls.Add(Me.LabelControl8)
        Me.LayoutControl1.Controls.Add(Me.LabelControl7)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.LabelControl6)
        Me.LayoutControl1.Controls.Add(Me.ctxtAddress3)
        Me.LayoutControl1.Controls.Add(Me.cTxtAddress2)
        Me.LayoutControl1.Controls.Add(Me.LabelControl5)
        Me.LayoutControl1.Controls.Add(Me.LabelControl4)
        Me.LayoutControl1.Controls.Add(Me.LabelControl2)
        Me.LayoutControl1.Controls.Add(Me.cTxtContactPerson1)
        Me.LayoutControl1.Controls.Add(Me.cTxtPagerNo)
        Me.LayoutControl1.Controls.Add(Me.cTxtFAX)
        Me.LayoutControl1.Controls.Add(Me.cTxtMobileNo)
        Me.LayoutControl1.Controls.Add(Me.cTxtPinCode)
        Me.LayoutControl1.Controls.Add(Me.cTxtAddress1)
        Me.LayoutControl1.Controls.Add(Me.cTxtContactPerson2)
        Me.LayoutControl1.Controls.Add(Me.cCtxtDpName)
        Me.LayoutControl1.Controls.Add(Me.GroupControl1)
        Me.LayoutControl1.Controls.Add(Me.CmbFirmName)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem35})
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(495, 92, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(742, 383)
        Me.LayoutControl1.TabIndex = 4
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.Location = New System.Drawing.Point(351, 93)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(72, 18)
        Me.LabelControl3.StyleController = Me.LayoutControl1
        Me.LabelControl3.TabIndex = 63
        Me.LabelControl3.Text = " Dp Code"
        '
        'cTxtDpCode
        '
        Me.cTxtDpCode.Location = New System.Drawing.Point(427, 93)
        Me.cTxtDpCode.MenuManager = Me.LDBarManager
        Me.cTxtDpCode.Name = "cTxtDpCode"
        Me.cTxtDpCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDpCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDpCode.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDpCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtDpCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtDpCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDpCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDpCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDpCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDpCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtDpCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDpCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDpCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDpCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDpCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDpCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDpCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDpCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDpCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDpCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDpCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDpCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtDpCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDpCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDpCode.Properties.Mask.EditMask = "((\+\8)?[IN]{2,2})(\d{6})"
        Me.cTxtDpCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.cTxtDpCode.Size = New System.Drawing.Size(117, 24)
        Me.cTxtDpCode.StyleController = Me.LayoutControl1
        Me.cTxtDpCode.TabIndex = 62
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl12.Location = New System.Drawing.Point(14, 93)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(136, 18)
        Me.LabelControl12.StyleController = Me.LayoutControl1
        Me.LabelControl12.TabIndex = 61
        Me.LabelControl12.Text = "  Depository"
        '
        'cCboDepository
        '
        Me.cCboDepository.Location = New System.Drawing.Point(154, 93)
        Me.cCboDepository.MenuManager = Me.LDBarManager
        Me.cCboDepository.Name = "cCboDepository"
        Me.cCboDepository.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cCboDepository.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cCboDepository.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cCboDepository.Properties.Appearance.Options.UseBackColor = True
        Me.cCboDepository.Properties.Appearance.Options.UseFont = True
        Me.cCboDepository.Properties.Appearance.Options.UseForeColor = True
        Me.cCboDepository.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cCboDepository.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cCboDepository.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cCboDepository.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cCboDepository.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cCboDepository.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cCboDepository.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.cCboDepository.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cCboDepository.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.cCboDepository.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.cCboDepository.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cCboDepository.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.cCboDepository.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cCboDepository.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cCboDepository.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cCboDepository.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cCboDepository.Properties.AppearanceFocused.Options.UseFont = True
        Me.cCboDepository.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cCboDepository.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cCboDepository.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cCboDepository.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cCboDepository.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cCboDepository.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cCboDepository.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cCboDepository.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cCboDepository.Size = New System.Drawing.Size(190, 24)
        Me.cCboDepository.StyleController = Me.LayoutControl1
        Me.cCboDepository.TabIndex = 60
        '
        'LeCity
        '
        Me.LeCity.Location = New System.Drawing.Point(154, 261)
        Me.LeCity.MenuManager = Me.LDBarManager
        Me.LeCity.Name = "LeCity"
        Me.LeCity.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.LeCity.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeCity.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LeCity.Properties.Appearance.Options.UseBackColor = True
        Me.LeCity.Properties.Appearance.Options.UseFont = True
        Me.LeCity.Properties.Appearance.Options.UseForeColor = True
        Me.LeCity.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.LeCity.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeCity.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.LeCity.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.LeCity.Properties.AppearanceDisabled.Options.UseFont = True
        Me.LeCity.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.LeCity.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.LeCity.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeCity.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.LeCity.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.LeCity.Properties.AppearanceDropDown.Options.UseFont = True
        Me.LeCity.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.LeCity.Properties.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.LeCity.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeCity.Properties.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.LeCity.Properties.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.LeCity.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.LeCity.Properties.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.LeCity.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.LeCity.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeCity.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.LeCity.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.LeCity.Properties.AppearanceFocused.Options.UseFont = True
        Me.LeCity.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.LeCity.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.LeCity.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeCity.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.LeCity.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.LeCity.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.LeCity.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.LeCity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LeCity.Properties.NullText = ""
        Me.LeCity.Properties.PopupSizeable = False
        Me.LeCity.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.LeCity.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.LeCity.Properties.ShowPopupShadow = False
        Me.LeCity.Size = New System.Drawing.Size(206, 24)
        Me.LeCity.StyleController = Me.LayoutControl1
        Me.LeCity.TabIndex = 59
        '
        'LeState
        '
        Me.LeState.Location = New System.Drawing.Point(500, 261)
        Me.LeState.MenuManager = Me.LDBarManager
        Me.LeState.Name = "LeState"
        Me.LeState.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.LeState.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeState.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LeState.Properties.Appearance.Options.UseBackColor = True
        Me.LeState.Properties.Appearance.Options.UseFont = True
        Me.LeState.Properties.Appearance.Options.UseForeColor = True
        Me.LeState.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.LeState.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeState.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.LeState.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.LeState.Properties.AppearanceDisabled.Options.UseFont = True
        Me.LeState.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.LeState.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.LeState.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeState.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.LeState.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.LeState.Properties.AppearanceDropDown.Options.UseFont = True
        Me.LeState.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.LeState.Properties.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.LeState.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeState.Properties.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.LeState.Properties.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.LeState.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.LeState.Properties.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.LeState.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.LeState.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeState.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.LeState.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.LeState.Properties.AppearanceFocused.Options.UseFont = True
        Me.LeState.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.LeState.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.LeState.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeState.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.LeState.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.LeState.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.LeState.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.LeState.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LeState.Properties.NullText = ""
        Me.LeState.Properties.PopupSizeable = False
        Me.LeState.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.LeState.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.LeState.Properties.ShowPopupShadow = False
        Me.LeState.Size = New System.Drawing.Size(228, 24)
        Me.LeState.StyleController = Me.LayoutControl1
        Me.LeState.TabIndex = 58
        '
        'grConFirmName
        '
        Me.grConFirmName.Location = New System.Drawing.Point(551, 63)
        Me.grConFirmName.MainView = Me.grVwFirmName
        Me.grConFirmName.MenuManager = Me.LDBarManager
        Me.grConFirmName.Name = "grConFirmName"
        Me.grConFirmName.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.grConFirmName.Size = New System.Drawing.Size(174, 135)
        Me.grConFirmName.TabIndex = 56
        Me.grConFirmName.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmName})
        '
        'grVwFirmName
        '
        Me.grVwFirmName.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn3, Me.GridColumn4})
        Me.grVwFirmName.GridControl = Me.grConFirmName
        Me.grVwFirmName.Name = "grVwFirmName"
        Me.grVwFirmName.OptionsBehavior.Editable = False
        Me.grVwFirmName.OptionsView.ShowAutoFilterRow = True
        Me.grVwFirmName.OptionsView.ShowGroupPanel = False
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.Caption = "Select"
        Me.GridColumn3.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn3.FieldName = "Select"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 0
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceCell.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceHeader.Options.UseFont = True
        Me.GridColumn4.Caption = "Firm"
        Me.GridColumn4.FieldName = "Firm"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 1
        '
        'GridControl1
        '
        Me.GridControl1.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GridControl1.Location = New System.Drawing.Point(380, 84)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GridControl1.MenuManager = Me.LDBarManager
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(117, 117)
        Me.GridControl1.TabIndex = 54
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl14.Location = New System.Drawing.Point(14, 37)
        Me.LabelControl14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl14.Size = New System.Drawing.Size(136, 20)
        Me.LabelControl14.StyleController = Me.LayoutControl1
        Me.LabelControl14.TabIndex = 51
        Me.LabelControl14.Text = "  Firm Name"
        '
        'cTxtTelPhoneNo2
        '
        Me.cTxtTelPhoneNo2.Location = New System.Drawing.Point(353, 117)
        Me.cTxtTelPhoneNo2.MenuManager = Me.LDBarManager
        Me.cTxtTelPhoneNo2.Name = "cTxtTelPhoneNo2"
        Me.cTxtTelPhoneNo2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTelPhoneNo2.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelPhoneNo2.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelPhoneNo2.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtTelPhoneNo2.Properties.Appearance.Options.UseFont = True
        Me.cTxtTelPhoneNo2.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTelPhoneNo2.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTelPhoneNo2.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelPhoneNo2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelPhoneNo2.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTelPhoneNo2.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTelPhoneNo2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTelPhoneNo2.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTelPhoneNo2.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelPhoneNo2.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTelPhoneNo2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTelPhoneNo2.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTelPhoneNo2.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTelPhoneNo2.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTelPhoneNo2.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelPhoneNo2.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelPhoneNo2.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTelPhoneNo2.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTelPhoneNo2.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTelPhoneNo2.Properties.MaxLength = 8
        Me.cTxtTelPhoneNo2.Size = New System.Drawing.Size(168, 24)
        Me.cTxtTelPhoneNo2.StyleController = Me.LayoutControl1
        Me.cTxtTelPhoneNo2.TabIndex = 52
        '
        'cTxtTelPhoneNo3
        '
        Me.cTxtTelPhoneNo3.Location = New System.Drawing.Point(180, 117)
        Me.cTxtTelPhoneNo3.MenuManager = Me.LDBarManager
        Me.cTxtTelPhoneNo3.Name = "cTxtTelPhoneNo3"
        Me.cTxtTelPhoneNo3.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTelPhoneNo3.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelPhoneNo3.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelPhoneNo3.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtTelPhoneNo3.Properties.Appearance.Options.UseFont = True
        Me.cTxtTelPhoneNo3.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTelPhoneNo3.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTelPhoneNo3.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelPhoneNo3.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelPhoneNo3.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTelPhoneNo3.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTelPhoneNo3.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTelPhoneNo3.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTelPhoneNo3.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelPhoneNo3.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTelPhoneNo3.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTelPhoneNo3.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTelPhoneNo3.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTelPhoneNo3.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTelPhoneNo3.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelPhoneNo3.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelPhoneNo3.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTelPhoneNo3.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTelPhoneNo3.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTelPhoneNo3.Properties.CharacterCasing = DevExpress.XtraEditors.Controls.CharacterCasing.Upper
        Me.cTxtTelPhoneNo3.Properties.MaxLength = 8
        Me.cTxtTelPhoneNo3.Size = New System.Drawing.Size(170, 24)
        Me.cTxtTelPhoneNo3.StyleController = Me.LayoutControl1
        Me.cTxtTelPhoneNo3.TabIndex = 55
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl13.Location = New System.Drawing.Point(14, 261)
        Me.LabelControl13.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(136, 18)
        Me.LabelControl13.StyleController = Me.LayoutControl1
        Me.LabelControl13.TabIndex = 43
        Me.LabelControl13.Text = "  City"
        '
        'ctxtInternalCode
        '
        Me.ctxtInternalCode.Location = New System.Drawing.Point(154, 69)
        Me.ctxtInternalCode.MenuManager = Me.LDBarManager
        Me.ctxtInternalCode.Name = "ctxtInternalCode"
        Me.ctxtInternalCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ctxtInternalCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtInternalCode.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.ctxtInternalCode.Properties.Appearance.Options.UseBackColor = True
        Me.ctxtInternalCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtInternalCode.Properties.Appearance.Options.UseForeColor = True
        Me.ctxtInternalCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.ctxtInternalCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtInternalCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.ctxtInternalCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.ctxtInternalCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtInternalCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ctxtInternalCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.ctxtInternalCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtInternalCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.ctxtInternalCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ctxtInternalCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtInternalCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ctxtInternalCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.ctxtInternalCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtInternalCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.ctxtInternalCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.ctxtInternalCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtInternalCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ctxtInternalCode.Properties.Mask.EditMask = "[0-9]*"
        Me.ctxtInternalCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtInternalCode.Properties.MaxLength = 3
        Me.ctxtInternalCode.Size = New System.Drawing.Size(101, 24)
        Me.ctxtInternalCode.StyleController = Me.LayoutControl1
        Me.ctxtInternalCode.TabIndex = 20
        '
        'cTxtTelephoneNo1
        '
        Me.cTxtTelephoneNo1.EditValue = "CDSL"
        Me.cTxtTelephoneNo1.Location = New System.Drawing.Point(6, 117)
        Me.cTxtTelephoneNo1.MenuManager = Me.LDBarManager
        Me.cTxtTelephoneNo1.Name = "cTxtTelephoneNo1"
        Me.cTxtTelephoneNo1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTelephoneNo1.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelephoneNo1.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelephoneNo1.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtTelephoneNo1.Properties.Appearance.Options.UseFont = True
        Me.cTxtTelephoneNo1.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTelephoneNo1.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTelephoneNo1.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelephoneNo1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelephoneNo1.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTelephoneNo1.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTelephoneNo1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTelephoneNo1.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTelephoneNo1.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelephoneNo1.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTelephoneNo1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTelephoneNo1.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTelephoneNo1.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTelephoneNo1.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTelephoneNo1.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelephoneNo1.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelephoneNo1.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTelephoneNo1.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTelephoneNo1.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTelephoneNo1.Properties.Mask.EditMask = "[0-9]*"
        Me.cTxtTelephoneNo1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.cTxtTelephoneNo1.Properties.MaxLength = 8
        Me.cTxtTelephoneNo1.Size = New System.Drawing.Size(170, 24)
        Me.cTxtTelephoneNo1.StyleController = Me.LayoutControl1
        Me.cTxtTelephoneNo1.TabIndex = 50
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl11.Location = New System.Drawing.Point(14, 117)
        Me.LabelControl11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl11.Size = New System.Drawing.Size(136, 20)
        Me.LabelControl11.StyleController = Me.LayoutControl1
        Me.LabelControl11.TabIndex = 49
        Me.LabelControl11.Text = "  Telephone No"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl10.Location = New System.Drawing.Point(14, 213)
        Me.LabelControl10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl10.Size = New System.Drawing.Size(136, 20)
        Me.LabelControl10.StyleController = Me.LayoutControl1
        Me.LabelControl10.TabIndex = 47
        Me.LabelControl10.Text = "  Pin Code"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl9.Location = New System.Drawing.Point(378, 357)
        Me.LabelControl9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl9.Size = New System.Drawing.Size(127, 20)
        Me.LabelControl9.StyleController = Me.LayoutControl1
        Me.LabelControl9.TabIndex = 45
        Me.LabelControl9.Text = " Cotact Person 2"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl8.Location = New System.Drawing.Point(378, 309)
        Me.LabelControl8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl8.Size = New System.Drawing.Size(127, 20)
        Me.LabelControl8.StyleController = Me.LayoutControl1
        Me.LabelControl8.TabIndex = 35
        Me.LabelControl8.Text = "  Pager No"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl7.Location = New System.Drawing.Point(378, 213)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl7.Size = New System.Drawing.Size(127, 20)
        Me.LabelControl7.StyleController = Me.LayoutControl1
        Me.LabelControl7.TabIndex = 34
        Me.LabelControl7.Text = "  FAX"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl1.Location = New System.Drawing.Point(378, 117)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(127, 20)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 33
        Me.LabelControl1.Text = "  Mobile No"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl6.Location = New System.Drawing.Point(378, 69)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl6.Size = New System.Drawing.Size(127, 20)
        Me.LabelControl6.StyleController = Me.LayoutControl1
        Me.LabelControl6.TabIndex = 31
        Me.LabelControl6.Text = "  Contact Person 1"
        '
        'ctxtAddress3
        '
        Me.ctxtAddress3.Location = New System.Drawing.Point(154, 189)
        Me.ctxtAddress3.MenuManager = Me.LDBarManager
        Me.ctxtAddress3.Name = "ctxtAddress3"
        Me.ctxtAddress3.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ctxtAddress3.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddress3.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.ctxtAddress3.Properties.Appearance.Options.UseBackColor = True
        Me.ctxtAddress3.Properties.Appearance.Options.UseFont = True
        Me.ctxtAddress3.Properties.Appearance.Options.UseForeColor = True
        Me.ctxtAddress3.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.ctxtAddress3.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddress3.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.ctxtAddress3.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.ctxtAddress3.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtAddress3.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ctxtAddress3.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.ctxtAddress3.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddress3.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.ctxtAddress3.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ctxtAddress3.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtAddress3.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ctxtAddress3.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.ctxtAddress3.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddress3.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.ctxtAddress3.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.ctxtAddress3.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtAddress3.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ctxtAddress3.Size = New System.Drawing.Size(552, 24)
        Me.ctxtAddress3.StyleController = Me.LayoutControl1
        Me.ctxtAddress3.TabIndex = 22
        '
        'cTxtAddress2
        '
        Me.cTxtAddress2.Location = New System.Drawing.Point(154, 165)
        Me.cTxtAddress2.MenuManager = Me.LDBarManager
        Me.cTxtAddress2.Name = "cTxtAddress2"
        Me.cTxtAddress2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtAddress2.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress2.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.Appearance.Options.UseFont = True
        Me.cTxtAddress2.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAddress2.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress2.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAddress2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAddress2.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAddress2.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAddress2.Size = New System.Drawing.Size(552, 24)
        Me.cTxtAddress2.StyleController = Me.LayoutControl1
        Me.cTxtAddress2.TabIndex = 21
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl5.Location = New System.Drawing.Point(14, 141)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl5.Size = New System.Drawing.Size(136, 20)
        Me.LabelControl5.StyleController = Me.LayoutControl1
        Me.LabelControl5.TabIndex = 36
        Me.LabelControl5.Text = "  Address 1"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl4.Location = New System.Drawing.Point(14, 189)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl4.Size = New System.Drawing.Size(136, 20)
        Me.LabelControl4.StyleController = Me.LayoutControl1
        Me.LabelControl4.TabIndex = 37
        Me.LabelControl4.Text = "  Address 2"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl2.Location = New System.Drawing.Point(13, 309)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl2.Size = New System.Drawing.Size(136, 20)
        Me.LabelControl2.StyleController = Me.LayoutControl1
        Me.LabelControl2.TabIndex = 46
        Me.LabelControl2.Text = "  State"
        '
        'cTxtContactPerson1
        '
        Me.cTxtContactPerson1.Location = New System.Drawing.Point(502, 69)
        Me.cTxtContactPerson1.MenuManager = Me.LDBarManager
        Me.cTxtContactPerson1.Name = "cTxtContactPerson1"
        Me.cTxtContactPerson1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtContactPerson1.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContactPerson1.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cTxtContactPerson1.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtContactPerson1.Properties.Appearance.Options.UseFont = True
        Me.cTxtContactPerson1.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtContactPerson1.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtContactPerson1.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContactPerson1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtContactPerson1.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtContactPerson1.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtContactPerson1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtContactPerson1.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtContactPerson1.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContactPerson1.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtContactPerson1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtContactPerson1.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtContactPerson1.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtContactPerson1.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtContactPerson1.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContactPerson1.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtContactPerson1.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtContactPerson1.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtContactPerson1.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtContactPerson1.Properties.CharacterCasing = DevExpress.XtraEditors.Controls.CharacterCasing.Upper
        Me.cTxtContactPerson1.Properties.MaxLength = 50
        Me.cTxtContactPerson1.Size = New System.Drawing.Size(225, 24)
        Me.cTxtContactPerson1.StyleController = Me.LayoutControl1
        Me.cTxtContactPerson1.TabIndex = 30
        '
        'cTxtPagerNo
        '
        Me.cTxtPagerNo.Location = New System.Drawing.Point(502, 309)
        Me.cTxtPagerNo.MenuManager = Me.LDBarManager
        Me.cTxtPagerNo.Name = "cTxtPagerNo"
        Me.cTxtPagerNo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtPagerNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPagerNo.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPagerNo.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtPagerNo.Properties.Appearance.Options.UseFont = True
        Me.cTxtPagerNo.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtPagerNo.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtPagerNo.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPagerNo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPagerNo.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtPagerNo.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtPagerNo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtPagerNo.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtPagerNo.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPagerNo.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtPagerNo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtPagerNo.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtPagerNo.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtPagerNo.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtPagerNo.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPagerNo.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPagerNo.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtPagerNo.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtPagerNo.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtPagerNo.Properties.Mask.EditMask = "[0-9]*"
        Me.cTxtPagerNo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.cTxtPagerNo.Properties.MaxLength = 10
        Me.cTxtPagerNo.Size = New System.Drawing.Size(225, 24)
        Me.cTxtPagerNo.StyleController = Me.LayoutControl1
        Me.cTxtPagerNo.TabIndex = 38
        '
        'cTxtFAX
        '
        Me.cTxtFAX.Location = New System.Drawing.Point(502, 217)
        Me.cTxtFAX.MenuManager = Me.LDBarManager
        Me.cTxtFAX.Name = "cTxtFAX"
        Me.cTxtFAX.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtFAX.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFAX.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cTxtFAX.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtFAX.Properties.Appearance.Options.UseFont = True
        Me.cTxtFAX.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtFAX.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtFAX.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFAX.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtFAX.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtFAX.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtFAX.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtFAX.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtFAX.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFAX.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtFAX.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtFAX.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtFAX.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtFAX.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtFAX.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFAX.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtFAX.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtFAX.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtFAX.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtFAX.Properties.Mask.EditMask = "[0-9]*"
        Me.cTxtFAX.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.cTxtFAX.Properties.MaxLength = 10
        Me.cTxtFAX.Size = New System.Drawing.Size(225, 24)
        Me.cTxtFAX.StyleController = Me.LayoutControl1
        Me.cTxtFAX.TabIndex = 39
        '
        'cTxtMobileNo
        '
        Me.cTxtMobileNo.Location = New System.Drawing.Point(502, 121)
        Me.cTxtMobileNo.MenuManager = Me.LDBarManager
        Me.cTxtMobileNo.Name = "cTxtMobileNo"
        Me.cTxtMobileNo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtMobileNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtMobileNo.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cTxtMobileNo.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtMobileNo.Properties.Appearance.Options.UseFont = True
        Me.cTxtMobileNo.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtMobileNo.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtMobileNo.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtMobileNo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtMobileNo.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtMobileNo.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtMobileNo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtMobileNo.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtMobileNo.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtMobileNo.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtMobileNo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtMobileNo.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtMobileNo.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtMobileNo.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtMobileNo.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtMobileNo.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtMobileNo.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtMobileNo.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtMobileNo.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtMobileNo.Properties.Mask.EditMask = "[0-9]*"
        Me.cTxtMobileNo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.cTxtMobileNo.Properties.MaxLength = 10
        Me.cTxtMobileNo.Size = New System.Drawing.Size(225, 24)
        Me.cTxtMobileNo.StyleController = Me.LayoutControl1
        Me.cTxtMobileNo.TabIndex = 32
        '
        'cTxtPinCode
        '
        Me.cTxtPinCode.Location = New System.Drawing.Point(154, 217)
        Me.cTxtPinCode.MenuManager = Me.LDBarManager
        Me.cTxtPinCode.Name = "cTxtPinCode"
        Me.cTxtPinCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtPinCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPinCode.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPinCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtPinCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtPinCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtPinCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtPinCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPinCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPinCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtPinCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtPinCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtPinCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtPinCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPinCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtPinCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtPinCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtPinCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtPinCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtPinCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPinCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPinCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtPinCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtPinCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtPinCode.Properties.Mask.EditMask = "[0-9]*"
        Me.cTxtPinCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.cTxtPinCode.Properties.MaxLength = 6
        Me.cTxtPinCode.Size = New System.Drawing.Size(120, 24)
        Me.cTxtPinCode.StyleController = Me.LayoutControl1
        Me.cTxtPinCode.TabIndex = 48
        '
        'cTxtAddress1
        '
        Me.cTxtAddress1.Location = New System.Drawing.Point(154, 141)
        Me.cTxtAddress1.MenuManager = Me.LDBarManager
        Me.cTxtAddress1.Name = "cTxtAddress1"
        Me.cTxtAddress1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtAddress1.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress1.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress1.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtAddress1.Properties.Appearance.Options.UseFont = True
        Me.cTxtAddress1.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAddress1.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAddress1.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress1.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAddress1.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAddress1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAddress1.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAddress1.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress1.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAddress1.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAddress1.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAddress1.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAddress1.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress1.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress1.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAddress1.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAddress1.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAddress1.Size = New System.Drawing.Size(552, 24)
        Me.cTxtAddress1.StyleController = Me.LayoutControl1
        Me.cTxtAddress1.TabIndex = 23
        '
        'cTxtContactPerson2
        '
        Me.cTxtContactPerson2.Location = New System.Drawing.Point(502, 357)
        Me.cTxtContactPerson2.MenuManager = Me.LDBarManager
        Me.cTxtContactPerson2.Name = "cTxtContactPerson2"
        Me.cTxtContactPerson2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtContactPerson2.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContactPerson2.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cTxtContactPerson2.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtContactPerson2.Properties.Appearance.Options.UseFont = True
        Me.cTxtContactPerson2.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtContactPerson2.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtContactPerson2.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContactPerson2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtContactPerson2.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtContactPerson2.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtContactPerson2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtContactPerson2.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtContactPerson2.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContactPerson2.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtContactPerson2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtContactPerson2.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtContactPerson2.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtContactPerson2.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtContactPerson2.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContactPerson2.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtContactPerson2.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtContactPerson2.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtContactPerson2.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtContactPerson2.Properties.CharacterCasing = DevExpress.XtraEditors.Controls.CharacterCasing.Upper
        Me.cTxtContactPerson2.Properties.MaxLength = 50
        Me.cTxtContactPerson2.Size = New System.Drawing.Size(225, 24)
        Me.cTxtContactPerson2.StyleController = Me.LayoutControl1
        Me.cTxtContactPerson2.TabIndex = 44
        '
        'cCtxtDpName
        '
        Me.cCtxtDpName.Location = New System.Drawing.Point(154, 45)
        Me.cCtxtDpName.MenuManager = Me.LDBarManager
        Me.cCtxtDpName.Name = "cCtxtDpName"
        Me.cCtxtDpName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cCtxtDpName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cCtxtDpName.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cCtxtDpName.Properties.Appearance.Options.UseBackColor = True
        Me.cCtxtDpName.Properties.Appearance.Options.UseFont = True
        Me.cCtxtDpName.Properties.Appearance.Options.UseForeColor = True
        Me.cCtxtDpName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cCtxtDpName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cCtxtDpName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cCtxtDpName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cCtxtDpName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cCtxtDpName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cCtxtDpName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cCtxtDpName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cCtxtDpName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cCtxtDpName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cCtxtDpName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cCtxtDpName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cCtxtDpName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cCtxtDpName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cCtxtDpName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cCtxtDpName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cCtxtDpName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cCtxtDpName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cCtxtDpName.Properties.CharacterCasing = DevExpress.XtraEditors.Controls.CharacterCasing.Upper
        Me.cCtxtDpName.Properties.MaxLength = 70
        Me.cCtxtDpName.Size = New System.Drawing.Size(300, 24)
        Me.cCtxtDpName.StyleController = Me.LayoutControl1
        Me.cCtxtDpName.TabIndex = 19
        '
        'GroupControl1
        '
        Me.GroupControl1.Location = New System.Drawing.Point(968, 6)
        Me.GroupControl1.MenuManager = Me.LDBarManager
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(0, 0)
        Me.GroupControl1.TabIndex = 56
        '
        'CmbFirmName
        '
        Me.CmbFirmName.EditValue = ""
        Me.CmbFirmName.Location = New System.Drawing.Point(154, 45)
        Me.CmbFirmName.MenuManager = Me.LDBarManager
        Me.CmbFirmName.Name = "CmbFirmName"
        Me.CmbFirmName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CmbFirmName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmName.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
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
        Me.CmbFirmName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CmbFirmName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbFirmName.Properties.AppearanceFocused.Options.UseFont = True
        Me.CmbFirmName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbFirmName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CmbFirmName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CmbFirmName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CmbFirmName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CmbFirmName.Properties.CharacterCasing = DevExpress.XtraEditors.Controls.CharacterCasing.Upper
        Me.CmbFirmName.Size = New System.Drawing.Size(311, 24)
        Me.CmbFirmName.StyleController = Me.LayoutControl1
        Me.CmbFirmName.TabIndex = 66
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(708, 132)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem35
        '
        Me.LayoutControlItem35.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem35.Name = "LayoutControlItem35"
        Me.LayoutControlItem35.Size = New System.Drawing.Size(708, 132)
        Me.LayoutControlItem35.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem35.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 3, 3)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(722, 381)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem8, Me.LayoutControlItem12, Me.LayoutControlItem16, Me.LayoutControlItem18, Me.LayoutControlItem19, Me.LayoutControlItem4, Me.LayoutControlItem21, Me.LayoutControlItem23, Me.LayoutControlItem24, Me.LayoutControlItem9, Me.EmptySpaceItem1, Me.LayoutControlItem10, Me.EmptySpaceItem2, Me.LayoutControlItem11, Me.LayoutControlItem3, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem25, Me.LayoutControlItem26, Me.LayoutControlItem28, Me.LayoutControlItem29, Me.LayoutControlItem30, Me.LayoutControlItem31, Me.LayoutControlItem33, Me.LayoutControlItem32})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(722, 305)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.LabelControl3
        Me.LayoutControlItem5.Location = New System.Drawing.Point(324, 72)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(78, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cTxtDpCode
        Me.LayoutControlItem6.Location = New System.Drawing.Point(400, 72)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.LabelControl12
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(162, 24)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.cCboDepository
        Me.LayoutControlItem12.Location = New System.Drawing.Point(162, 72)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(162, 24)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.LeCity
        Me.LayoutControlItem16.Location = New System.Drawing.Point(162, 240)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(346, 24)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.LeState
        Me.LayoutControlItem18.Location = New System.Drawing.Point(486, 240)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(214, 24)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.cCtxtDpName
        Me.LayoutControlItem19.Location = New System.Drawing.Point(162, 24)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(448, 24)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtInternalCode
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(162, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(245, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.cTxtAddress2
        Me.LayoutControlItem21.Location = New System.Drawing.Point(162, 144)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(538, 24)
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextVisible = False
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.ctxtAddress3
        Me.LayoutControlItem23.Location = New System.Drawing.Point(162, 168)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(538, 24)
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem23.TextVisible = False
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.LabelControl13
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 240)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(162, 24)
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem24.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.cTxtTelephoneNo1
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(174, 24)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(162, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(538, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.cTxtPinCode
        Me.LayoutControlItem10.Location = New System.Drawing.Point(162, 192)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(124, 24)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(286, 192)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(414, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.cTxtTelPhoneNo3
        Me.LayoutControlItem11.Location = New System.Drawing.Point(174, 96)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(174, 24)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cTxtTelPhoneNo2
        Me.LayoutControlItem3.Location = New System.Drawing.Point(348, 96)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(174, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.GridControl1
        Me.LayoutControlItem13.Location = New System.Drawing.Point(376, 24)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(123, 123)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.cTxtContactPerson1
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem28"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(498, 24)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(232, 24)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.cTxtMobileNo
        Me.LayoutControlItem15.Location = New System.Drawing.Point(498, 96)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(232, 24)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.cTxtFAX
        Me.LayoutControlItem25.Location = New System.Drawing.Point(498, 192)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(232, 24)
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem25.TextVisible = False
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.cTxtPagerNo
        Me.LayoutControlItem26.Location = New System.Drawing.Point(498, 285)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(232, 24)
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem26.TextVisible = False
        '
        'LayoutControlItem28
        '
        Me.LayoutControlItem28.Control = Me.cTxtContactPerson2
        Me.LayoutControlItem28.Location = New System.Drawing.Point(498, 333)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(232, 24)
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem28.TextVisible = False
        '
        'LayoutControlItem29
        '
        Me.LayoutControlItem29.Control = Me.LabelControl8
        Me.LayoutControlItem29.CustomizationFormText = "LayoutControlItem41"
        Me.LayoutControlItem29.Location = New System.Drawing.Point(374, 285)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(123, 24)
        Me.LayoutControlItem29.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem29.TextVisible = False
        '
        'LayoutControlItem30
        '
        Me.LayoutControlItem30.Control = Me.LabelControl7
        Me.LayoutControlItem30.CustomizationFormText = "LayoutControlItem41"
        Me.LayoutControlItem30.Location = New System.Drawing.Point(374, 192)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Size = New System.Drawing.Size(123, 24)
        Me.LayoutControlItem30.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem30.TextVisible = False
        '
        'LayoutControlItem31
        '
        Me.LayoutControlItem31.Control = Me.LabelControl1
        Me.LayoutControlItem31.CustomizationFormText = "LayoutControlItem41"
        Me.LayoutControlItem31.Location = New System.Drawing.Point(374, 96)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(123, 24)
        Me.LayoutControlItem31.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem31.TextVisible = False
        '
        'LayoutControlItem33
        '
        Me.LayoutControlItem33.Control = Me.LabelControl6
        Me.LayoutControlItem33.CustomizationFormText = "LayoutControlItem41"
        Me.LayoutControlItem33.Location = New System.Drawing.Point(374, 24)
        Me.LayoutControlItem33.Name = "LayoutControlItem33"
        Me.LayoutControlItem33.Size = New System.Drawing.Size(123, 24)
        Me.LayoutControlItem33.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem33.TextVisible = False
        '
        'LayoutControlItem32
        '
        Me.LayoutControlItem32.Control = Me.LabelControl9
        Me.LayoutControlItem32.CustomizationFormText = "LayoutControlItem41"
        Me.LayoutControlItem32.Location = New System.Drawing.Point(374, 333)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(123, 24)
        Me.LayoutControlItem32.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem32.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem34, Me.LayoutControlItem36, Me.LayoutControlItem37, Me.LayoutControlItem38, Me.cCboDepositoryw, Me.LayoutControlItem17, Me.LayoutControlItem2, Me.LayoutControlItem7})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 305)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(722, 76)
        Me.LayoutControlGroup3.Text = "LayoutControlGroup3"
        '
        'LayoutControlItem34
        '
        Me.LayoutControlItem34.Control = Me.GridControl1
        Me.LayoutControlItem34.CustomizationFormText = "LayoutControlItem40"
        Me.LayoutControlItem34.Location = New System.Drawing.Point(356, 0)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(358, 72)
        Me.LayoutControlItem34.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem34.TextVisible = False
        '
        'LayoutControlItem36
        '
        Me.LayoutControlItem36.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Size = New System.Drawing.Size(714, 31)
        Me.LayoutControlItem36.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem36.TextVisible = False
        '
        'LayoutControlItem37
        '
        Me.LayoutControlItem37.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem37.Name = "LayoutControlItem37"
        Me.LayoutControlItem37.Size = New System.Drawing.Size(786, 31)
        Me.LayoutControlItem37.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem37.TextVisible = False
        '
        'LayoutControlItem38
        '
        Me.LayoutControlItem38.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem38.Name = "LayoutControlItem38"
        Me.LayoutControlItem38.Size = New System.Drawing.Size(786, 31)
        Me.LayoutControlItem38.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem38.TextVisible = False
        '
        'cCboDepositoryw
        '
        Me.cCboDepositoryw.Location = New System.Drawing.Point(0, 31)
        Me.cCboDepositoryw.Name = "cCboDepositoryw"
        Me.cCboDepositoryw.Size = New System.Drawing.Size(786, 31)
        Me.cCboDepositoryw.TextSize = New System.Drawing.Size(0, 0)
        Me.cCboDepositoryw.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Location = New System.Drawing.Point(726, 71)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(56, 47)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AllowHotTrack = False
        Me.LayoutControlItem2.CustomizationFormText = "EmptySpaceItem3"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "EmptySpaceItem3"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(356, 72)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AllowHotTrack = False
        Me.LayoutControlItem7.CustomizationFormText = "EmptySpaceItem4"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(714, 0)
        Me.LayoutControlItem7.Name = "EmptySpaceItem4"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(8, 72)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.BackColor = System.Drawing.Color.White
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseBackColor = True
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        '
        'grConDepository
        '
        Me.grConDepository.Location = New System.Drawing.Point(867, 6)
        Me.grConDepository.MainView = Me.grVwDepositoryDetail
        Me.grConDepository.Name = "grConDepository"
        Me.grConDepository.Size = New System.Drawing.Size(70, 59)
        Me.grConDepository.TabIndex = 45
        Me.grConDepository.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwDepositoryDetail})
        '
        'grVwDepositoryDetail
        '
        Me.grVwDepositoryDetail.GridControl = Me.grConDepository
        Me.grVwDepositoryDetail.Name = "grVwDepositoryDetail"
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Location = New System.Drawing.Point(171, 32)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(311, 19)
        Me.dnFillDisplay.TabIndex = 42
        Me.dnFillDisplay.Text = "DataNavigator1"
        Me.dnFillDisplay.Visible = False
        '
        'frmLDDepositoryMaster
        '
        Me.ClientSize = New System.Drawing.Size(742, 587)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.KeyPreview = True
        Me.Name = "frmLDDepositoryMaster"
        Me.Padding = New System.Windows.Forms.Padding(0, 29, 0, 0)
        Me.Text = "     "
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.cTxtDpCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cCboDepository.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirmName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtTelPhoneNo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtTelPhoneNo3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtInternalCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtTelephoneNo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtContactPerson1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtPagerNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtFAX.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtMobileNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtContactPerson2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cCtxtDpName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbFirmName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cCboDepositoryw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConDepository, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwDepositoryDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

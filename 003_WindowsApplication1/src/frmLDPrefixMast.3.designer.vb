<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLDPrefixMast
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLDPrefixMast))
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.BarMainMenu = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.Imagecollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.leBookType = New DevExpress.XtraEditors.LookUpEdit()
        Me.leexchange = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtDeliveryNote = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtSettlement = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBillPrefix = New DevExpress.XtraEditors.TextEdit()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.grConPrefixNumber = New DevExpress.XtraGrid.GridControl()
        Me.grvwPrefixNumber = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ctxtContractPrefix = New DevExpress.XtraEditors.TextEdit()
        Me.ccboFirmnumber = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.grConFirmDetail = New DevExpress.XtraGrid.GridControl()
        Me.grvwFirmDetail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblFirmordp = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Imagecollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.leBookType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leexchange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDeliveryNote.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSettlement.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBillPrefix.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConPrefixNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwPrefixNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtContractPrefix.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboFirmnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirmDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwFirmDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFirmordp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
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
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.BarMainMenu})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        Me.brMainMenu.MaxItemId = 0
        '
        'BarMainMenu
        '
        Me.BarMainMenu.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarMainMenu.BarAppearance.Normal.Options.UseFont = True
        Me.BarMainMenu.BarName = "Custom 3"
        Me.BarMainMenu.DockCol = 0
        Me.BarMainMenu.DockRow = 0
        Me.BarMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.BarMainMenu.OptionsBar.AllowQuickCustomization = False
        Me.BarMainMenu.OptionsBar.DrawDragBorder = False
        Me.BarMainMenu.OptionsBar.RotateWhenVertical = False
        Me.BarMainMenu.OptionsBar.UseWholeRow = True
        Me.BarMainMenu.Text = "Custom 3"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(754, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 497)
        Me.barDockControlBottom.Size = New System.Drawing.Size(754, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 468)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(754, 29)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 468)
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
        'Imagecollection
        '
        Me.Imagecollection.ImageStream = CType(resources.GetObject("Imagecollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.Imagecollection.Images.SetKeyName(0, "ADD.png")
        Me.Imagecollection.Images.SetKeyName(1, "EDIT.png")
        Me.Imagecollection.Images.SetKeyName(2, "DELETE.png")
        Me.Imagecollection.Images.SetKeyName(3, "SAVE.png")
        Me.Imagecollection.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.Imagecollection.Images.SetKeyName(5, "SEARCH.png")
        Me.Imagecollection.Images.SetKeyName(6, "LD_Browse.png")
        Me.Imagecollection.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        Me.Imagecollection.Images.SetKeyName(8, "LD_REFRESH.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.ControlDisabled.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.ControlDisabled.Options.UseForeColor = True
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.Controls.Add(Me.leBookType)
        Me.LayoutControl1.Controls.Add(Me.leexchange)
        Me.LayoutControl1.Controls.Add(Me.ctxtDeliveryNote)
        Me.LayoutControl1.Controls.Add(Me.ctxtSettlement)
        Me.LayoutControl1.Controls.Add(Me.ctxtBillPrefix)
        Me.LayoutControl1.Controls.Add(Me.dnFillDisplay)
        Me.LayoutControl1.Controls.Add(Me.grConPrefixNumber)
        Me.LayoutControl1.Controls.Add(Me.ctxtContractPrefix)
        Me.LayoutControl1.Controls.Add(Me.ccboFirmnumber)
        Me.LayoutControl1.Controls.Add(Me.grConFirmDetail)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(754, 468)
        Me.LayoutControl1.StyleController = Me.StyleController
        Me.LayoutControl1.TabIndex = 8
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'leBookType
        '
        Me.leBookType.Location = New System.Drawing.Point(167, 97)
        Me.leBookType.MenuManager = Me.brMainMenu
        Me.leBookType.Name = "leBookType"
        Me.leBookType.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leBookType.Properties.Appearance.Options.UseFont = True
        Me.leBookType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leBookType.Properties.NullText = ""
        Me.leBookType.Size = New System.Drawing.Size(354, 24)
        Me.leBookType.StyleController = Me.LayoutControl1
        Me.leBookType.TabIndex = 2
        '
        'leexchange
        '
        Me.leexchange.Location = New System.Drawing.Point(167, 69)
        Me.leexchange.MenuManager = Me.brMainMenu
        Me.leexchange.Name = "leexchange"
        Me.leexchange.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchange.Properties.Appearance.Options.UseFont = True
        Me.leexchange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leexchange.Properties.NullText = ""
        Me.leexchange.Size = New System.Drawing.Size(354, 24)
        Me.leexchange.StyleController = Me.LayoutControl1
        Me.leexchange.TabIndex = 1
        '
        'ctxtDeliveryNote
        '
        Me.ctxtDeliveryNote.Location = New System.Drawing.Point(167, 209)
        Me.ctxtDeliveryNote.MenuManager = Me.brMainMenu
        Me.ctxtDeliveryNote.Name = "ctxtDeliveryNote"
        Me.ctxtDeliveryNote.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDeliveryNote.Properties.Appearance.Options.UseFont = True
        Me.ctxtDeliveryNote.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDeliveryNote.Properties.MaxLength = 10
        Me.ctxtDeliveryNote.Size = New System.Drawing.Size(354, 24)
        Me.ctxtDeliveryNote.StyleController = Me.LayoutControl1
        Me.ctxtDeliveryNote.TabIndex = 6
        '
        'ctxtSettlement
        '
        Me.ctxtSettlement.Location = New System.Drawing.Point(167, 125)
        Me.ctxtSettlement.MenuManager = Me.brMainMenu
        Me.ctxtSettlement.Name = "ctxtSettlement"
        Me.ctxtSettlement.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtSettlement.Properties.Appearance.Options.UseFont = True
        Me.ctxtSettlement.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSettlement.Properties.Mask.EditMask = "######0"
        Me.ctxtSettlement.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtSettlement.Size = New System.Drawing.Size(354, 24)
        Me.ctxtSettlement.StyleController = Me.LayoutControl1
        Me.ctxtSettlement.TabIndex = 3
        '
        'ctxtBillPrefix
        '
        Me.ctxtBillPrefix.Location = New System.Drawing.Point(167, 181)
        Me.ctxtBillPrefix.MenuManager = Me.brMainMenu
        Me.ctxtBillPrefix.Name = "ctxtBillPrefix"
        Me.ctxtBillPrefix.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtBillPrefix.Properties.Appearance.Options.UseFont = True
        Me.ctxtBillPrefix.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBillPrefix.Properties.MaxLength = 10
        Me.ctxtBillPrefix.Size = New System.Drawing.Size(354, 24)
        Me.ctxtBillPrefix.StyleController = Me.LayoutControl1
        Me.ctxtBillPrefix.TabIndex = 5
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.dnFillDisplay.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dnFillDisplay.Appearance.Options.UseBackColor = True
        Me.dnFillDisplay.Appearance.Options.UseFont = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(560, 432)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(182, 24)
        Me.dnFillDisplay.StyleController = Me.LayoutControl1
        Me.dnFillDisplay.TabIndex = 10
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.Center
        '
        'grConPrefixNumber
        '
        Me.grConPrefixNumber.Location = New System.Drawing.Point(12, 263)
        Me.grConPrefixNumber.MainView = Me.grvwPrefixNumber
        Me.grConPrefixNumber.MenuManager = Me.brMainMenu
        Me.grConPrefixNumber.Name = "grConPrefixNumber"
        Me.grConPrefixNumber.Size = New System.Drawing.Size(730, 165)
        Me.grConPrefixNumber.TabIndex = 9
        Me.grConPrefixNumber.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwPrefixNumber})
        '
        'grvwPrefixNumber
        '
        Me.grvwPrefixNumber.GridControl = Me.grConPrefixNumber
        Me.grvwPrefixNumber.Name = "grvwPrefixNumber"
        Me.grvwPrefixNumber.OptionsView.ShowGroupPanel = False
        Me.grvwPrefixNumber.OptionsView.ShowIndicator = False
        '
        'ctxtContractPrefix
        '
        Me.ctxtContractPrefix.Location = New System.Drawing.Point(167, 153)
        Me.ctxtContractPrefix.MenuManager = Me.brMainMenu
        Me.ctxtContractPrefix.Name = "ctxtContractPrefix"
        Me.ctxtContractPrefix.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtContractPrefix.Properties.Appearance.Options.UseFont = True
        Me.ctxtContractPrefix.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtContractPrefix.Properties.MaxLength = 10
        Me.ctxtContractPrefix.Size = New System.Drawing.Size(354, 24)
        Me.ctxtContractPrefix.StyleController = Me.LayoutControl1
        Me.ctxtContractPrefix.TabIndex = 4
        '
        'ccboFirmnumber
        '
        Me.ccboFirmnumber.Location = New System.Drawing.Point(167, 41)
        Me.ccboFirmnumber.MenuManager = Me.brMainMenu
        Me.ccboFirmnumber.Name = "ccboFirmnumber"
        Me.ccboFirmnumber.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccboFirmnumber.Properties.Appearance.Options.UseFont = True
        Me.ccboFirmnumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboFirmnumber.Size = New System.Drawing.Size(354, 24)
        Me.ccboFirmnumber.StyleController = Me.LayoutControl1
        Me.ccboFirmnumber.TabIndex = 0
        '
        'grConFirmDetail
        '
        Me.grConFirmDetail.Location = New System.Drawing.Point(535, 39)
        Me.grConFirmDetail.MainView = Me.grvwFirmDetail
        Me.grConFirmDetail.MenuManager = Me.brMainMenu
        Me.grConFirmDetail.Name = "grConFirmDetail"
        Me.grConFirmDetail.Size = New System.Drawing.Size(202, 194)
        Me.grConFirmDetail.TabIndex = 11
        Me.grConFirmDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwFirmDetail})
        '
        'grvwFirmDetail
        '
        Me.grvwFirmDetail.GridControl = Me.grConFirmDetail
        Me.grvwFirmDetail.Name = "grvwFirmDetail"
        Me.grvwFirmDetail.OptionsView.ShowGroupPanel = False
        Me.grvwFirmDetail.OptionsView.ShowIndicator = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.EmptySpaceItem1, Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(754, 468)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblFirmordp, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.LayoutControlItem2, Me.LayoutControlItem10, Me.LayoutControlItem11})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(518, 230)
        Me.LayoutControlGroup3.Text = "  Prefix Number Details"
        '
        'lblFirmordp
        '
        Me.lblFirmordp.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirmordp.AppearanceItemCaption.Options.UseFont = True
        Me.lblFirmordp.Control = Me.ccboFirmnumber
        Me.lblFirmordp.CustomizationFormText = "LayoutControlItem1"
        Me.lblFirmordp.Location = New System.Drawing.Point(0, 0)
        Me.lblFirmordp.Name = "lblFirmordp"
        Me.lblFirmordp.Size = New System.Drawing.Size(508, 28)
        Me.lblFirmordp.Text = "  Firmnumber"
        Me.lblFirmordp.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblFirmordp.TextSize = New System.Drawing.Size(92, 18)
        Me.lblFirmordp.TextToControlDistance = 58
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.Control = Me.leexchange
        Me.LayoutControlItem4.CustomizationFormText = "  Exchange"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 28)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(508, 28)
        Me.LayoutControlItem4.Text = "  Exchange"
        Me.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(71, 18)
        Me.LayoutControlItem4.TextToControlDistance = 79
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.ctxtSettlement
        Me.LayoutControlItem3.CustomizationFormText = "  Start Cheque#"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 84)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(508, 28)
        Me.LayoutControlItem3.Text = "  Settlement"
        Me.LayoutControlItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(82, 18)
        Me.LayoutControlItem3.TextToControlDistance = 68
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.Control = Me.ctxtContractPrefix
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 112)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(508, 28)
        Me.LayoutControlItem5.Text = "  Contract Prefix"
        Me.LayoutControlItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(107, 18)
        Me.LayoutControlItem5.TextToControlDistance = 43
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.Control = Me.ctxtBillPrefix
        Me.LayoutControlItem2.CustomizationFormText = "  Book Number"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 140)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(508, 28)
        Me.LayoutControlItem2.Text = "  Bill Prefix"
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(72, 18)
        Me.LayoutControlItem2.TextToControlDistance = 78
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem10.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem10.Control = Me.ctxtDeliveryNote
        Me.LayoutControlItem10.CustomizationFormText = "  Entries Allowed"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(508, 28)
        Me.LayoutControlItem10.Text = "  Delivery Note Prefix"
        Me.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(139, 18)
        Me.LayoutControlItem10.TextToControlDistance = 11
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem11.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem11.Control = Me.leBookType
        Me.LayoutControlItem11.CustomizationFormText = "  Book Type"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 56)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(508, 28)
        Me.LayoutControlItem11.Text = "  Book Type"
        Me.LayoutControlItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(75, 18)
        Me.LayoutControlItem11.TextToControlDistance = 75
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem6.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LayoutControlItem6.Control = Me.grConPrefixNumber
        Me.LayoutControlItem6.CustomizationFormText = "Risk Profile Details"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 230)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(734, 190)
        Me.LayoutControlItem6.Text = "Prefix Number Details"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(146, 18)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.dnFillDisplay
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(548, 420)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(186, 28)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 420)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(548, 28)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Firm Details"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(518, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(216, 230)
        Me.LayoutControlGroup2.Text = "Firm Details"
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.grConFirmDetail
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(206, 198)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'frmLDPrefixMast
        '
        Me.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(754, 497)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmLDPrefixMast"
        Me.Text = "Prefix Number Master"
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Imagecollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.leBookType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leexchange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDeliveryNote.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSettlement.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBillPrefix.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConPrefixNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwPrefixNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtContractPrefix.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboFirmnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirmDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwFirmDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFirmordp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

Partial Class frmLDPrefixMast
   Inherits DevExpress.XtraEditors.XtraForm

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
       Me.StyleController.Appearance.Font = New System.Drawing.Font("Kokila", 7.8!)
       Me.StyleController.Appearance.Options.UseFont = True
       Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
       Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Kokila", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
       Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
       Me.StyleController.AppearanceDisabled.Options.UseFont = True
       Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
       Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Kokila", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.StyleController.AppearanceDropDown.Options.UseFont = True
       Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Kokila", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
       Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
       Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Kokila", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.StyleController.AppearanceFocused.Options.UseBackColor = True
       Me.StyleController.AppearanceFocused.Options.UseFont = True
       Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Kokila", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
       Me.StyleController.AppearanceReadOnly.Options.UseFont = True
       Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
       '
       'stccLabelController
       '
       Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Kokila", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.stccLabelController.Appearance.Options.UseFont = True
       Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
       Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Kokila", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
       Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
       Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
       Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
       Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Kokila", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
       Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Kokila", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
       Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
       Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Kokila", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
       Me.stccLabelController.AppearanceFocused.Options.UseFont = True
       Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Kokila", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
       '
       'BarMainMenu
       '
       Me.BarMainMenu.BarAppearance.Normal.Font = New System.Drawing.Font("Kokila", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.BarMainMenu.BarAppearance.Normal.Options.UseFont = True
       Me.BarMainMenu.BarName = "Tools"
       Me.BarMainMenu.DockCol = 0
       Me.BarMainMenu.DockRow = 0
       Me.BarMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
       Me.BarMainMenu.OptionsBar.AllowQuickCustomization = False
       Me.BarMainMenu.OptionsBar.DrawDragBorder = False
       Me.BarMainMenu.OptionsBar.RotateWhenVertical = False
       Me.BarMainMenu.OptionsBar.UseWholeRow = True
       Me.BarMainMenu.Text = "Tools"
       '
       'barDockControlTop
       '
       Me.barDockControlTop.CausesValidation = False
       Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
       Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
       Me.barDockControlTop.Manager = Me.brMainMenu
       Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
       Me.barDockControlTop.Size = New System.Drawing.Size(566, 29)
       '
       'barDockControlBottom
       '
       Me.barDockControlBottom.CausesValidation = False
       Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
       Me.barDockControlBottom.Location = New System.Drawing.Point(0, 387)
       Me.barDockControlBottom.Manager = Me.brMainMenu
       Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
       Me.barDockControlBottom.Size = New System.Drawing.Size(566, 0)
       '
       'barDockControlLeft
       '
       Me.barDockControlLeft.CausesValidation = False
       Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
       Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
       Me.barDockControlLeft.Manager = Me.brMainMenu
       Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
       Me.barDockControlLeft.Size = New System.Drawing.Size(0, 358)
       '
       'barDockControlRight
       '
       Me.barDockControlRight.CausesValidation = False
       Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
       Me.barDockControlRight.Location = New System.Drawing.Point(566, 29)
       Me.barDockControlRight.Manager = Me.brMainMenu
       Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
       Me.barDockControlRight.Size = New System.Drawing.Size(0, 358)
       '
       'ImageCollectionNew
       '
       Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
       Me.ImageCollectionNew.Images.SetKeyName(0, "Revert_16x16.png")
       Me.ImageCollectionNew.Images.SetKeyName(1, "Add_16x16.png")
       Me.ImageCollectionNew.Images.SetKeyName(2, "Save_16x16.png")
       Me.ImageCollectionNew.Images.SetKeyName(3, "Cancel_16x16.png")
       Me.ImageCollectionNew.Images.SetKeyName(4, "Close_16x16.png")
       Me.ImageCollectionNew.Images.SetKeyName(5, "Edit_16x16.png")
       Me.ImageCollectionNew.Images.SetKeyName(6, "Delete_16x16.png")
       Me.ImageCollectionNew.Images.SetKeyName(7, "Refresh_16x16.png")
       '
       'Imagecollection
       '
       Me.Imagecollection.ImageStream = CType(resources.GetObject("Imagecollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
       Me.Imagecollection.Images.SetKeyName(0, "Revert_32x32.png")
       Me.Imagecollection.Images.SetKeyName(1, "Add_32x32.png")
       Me.Imagecollection.Images.SetKeyName(2, "Save_32x32.png")
       Me.Imagecollection.Images.SetKeyName(3, "Cancel_32x32.png")
       Me.Imagecollection.Images.SetKeyName(4, "Close_32x32.png")
       Me.Imagecollection.Images.SetKeyName(5, "Edit_32x32.png")
       Me.Imagecollection.Images.SetKeyName(6, "Delete_32x32.png")
       Me.Imagecollection.Images.SetKeyName(7, "refresh_32x32.png")
       Me.Imagecollection.Images.SetKeyName(8, "help_medium.png")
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
       Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
       Me.LayoutControl1.Name = "LayoutControl1"
       Me.LayoutControl1.Root = Me.LayoutControlGroup1
       Me.LayoutControl1.Size = New System.Drawing.Size(566, 358)
       Me.LayoutControl1.StyleController = Me.StyleController
       Me.LayoutControl1.TabIndex = 8
       Me.LayoutControl1.Text = "LayoutControl1"
       '
       'leBookType
       '
       Me.leBookType.Location = New System.Drawing.Point(157, 84)
       Me.leBookType.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
       Me.leBookType.MenuManager = Me.brMainMenu
       Me.leBookType.Name = "leBookType"
       Me.leBookType.Properties.Appearance.Font = New System.Drawing.Font("Kokila", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.leBookType.Properties.Appearance.Options.UseFont = True
       Me.leBookType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
       Me.leBookType.Properties.NullText = ""
       Me.leBookType.Size = New System.Drawing.Size(235, 20)
       Me.leBookType.StyleController = Me.LayoutControl1
       Me.leBookType.TabIndex = 2
       '
       'leexchange
       '
       Me.leexchange.Location = New System.Drawing.Point(157, 60)
       Me.leexchange.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
       Me.leexchange.MenuManager = Me.brMainMenu
       Me.leexchange.Name = "leexchange"
       Me.leexchange.Properties.Appearance.Font = New System.Drawing.Font("Kokila", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.leexchange.Properties.Appearance.Options.UseFont = True
       Me.leexchange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
       Me.leexchange.Properties.NullText = ""
       Me.leexchange.Size = New System.Drawing.Size(235, 20)
       Me.leexchange.StyleController = Me.LayoutControl1
       Me.leexchange.TabIndex = 1
       '
       'ctxtDeliveryNote
       '
       Me.ctxtDeliveryNote.Location = New System.Drawing.Point(157, 180)
       Me.ctxtDeliveryNote.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
       Me.ctxtDeliveryNote.MenuManager = Me.brMainMenu
       Me.ctxtDeliveryNote.Name = "ctxtDeliveryNote"
       Me.ctxtDeliveryNote.Properties.Appearance.Font = New System.Drawing.Font("Kokila", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.ctxtDeliveryNote.Properties.Appearance.Options.UseFont = True
       Me.ctxtDeliveryNote.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
       Me.ctxtDeliveryNote.Properties.MaxLength = 10
       Me.ctxtDeliveryNote.Size = New System.Drawing.Size(235, 20)
       Me.ctxtDeliveryNote.StyleController = Me.LayoutControl1
       Me.ctxtDeliveryNote.TabIndex = 6
       '
       'ctxtSettlement
       '
       Me.ctxtSettlement.Location = New System.Drawing.Point(157, 108)
       Me.ctxtSettlement.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
       Me.ctxtSettlement.MenuManager = Me.brMainMenu
       Me.ctxtSettlement.Name = "ctxtSettlement"
       Me.ctxtSettlement.Properties.Appearance.Font = New System.Drawing.Font("Kokila", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.ctxtSettlement.Properties.Appearance.Options.UseFont = True
       Me.ctxtSettlement.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
       Me.ctxtSettlement.Properties.Mask.EditMask = "[0-9]+"
       Me.ctxtSettlement.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
       Me.ctxtSettlement.Size = New System.Drawing.Size(235, 20)
       Me.ctxtSettlement.StyleController = Me.LayoutControl1
       Me.ctxtSettlement.TabIndex = 3
       '
       'ctxtBillPrefix
       '
       Me.ctxtBillPrefix.Location = New System.Drawing.Point(157, 156)
       Me.ctxtBillPrefix.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
       Me.ctxtBillPrefix.MenuManager = Me.brMainMenu
       Me.ctxtBillPrefix.Name = "ctxtBillPrefix"
       Me.ctxtBillPrefix.Properties.Appearance.Font = New System.Drawing.Font("Kokila", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.ctxtBillPrefix.Properties.Appearance.Options.UseFont = True
       Me.ctxtBillPrefix.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
       Me.ctxtBillPrefix.Properties.MaxLength = 10
       Me.ctxtBillPrefix.Size = New System.Drawing.Size(235, 20)
       Me.ctxtBillPrefix.StyleController = Me.LayoutControl1
       Me.ctxtBillPrefix.TabIndex = 5
       '
       'dnFillDisplay
       '
       Me.dnFillDisplay.Appearance.BackColor = System.Drawing.Color.White
       Me.dnFillDisplay.Appearance.Font = New System.Drawing.Font("Kokila", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.dnFillDisplay.Appearance.Options.UseBackColor = True
       Me.dnFillDisplay.Appearance.Options.UseFont = True
       Me.dnFillDisplay.Buttons.Append.Visible = False
       Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
       Me.dnFillDisplay.Buttons.EndEdit.Visible = False
       Me.dnFillDisplay.Buttons.NextPage.Visible = False
       Me.dnFillDisplay.Buttons.PrevPage.Visible = False
       Me.dnFillDisplay.Buttons.Remove.Visible = False
       Me.dnFillDisplay.Location = New System.Drawing.Point(420, 328)
       Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
       Me.dnFillDisplay.Name = "dnFillDisplay"
       Me.dnFillDisplay.Size = New System.Drawing.Size(138, 20)
       Me.dnFillDisplay.StyleController = Me.LayoutControl1
       Me.dnFillDisplay.TabIndex = 10
       Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
       '
       'grConPrefixNumber
       '
       Me.grConPrefixNumber.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
       Me.grConPrefixNumber.Location = New System.Drawing.Point(8, 227)
       Me.grConPrefixNumber.MainView = Me.grvwPrefixNumber
       Me.grConPrefixNumber.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
       Me.grConPrefixNumber.MenuManager = Me.brMainMenu
       Me.grConPrefixNumber.Name = "grConPrefixNumber"
       Me.grConPrefixNumber.Size = New System.Drawing.Size(550, 97)
       Me.grConPrefixNumber.TabIndex = 9
       Me.grConPrefixNumber.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwPrefixNumber})
       '
       'grvwPrefixNumber
       '
       Me.grvwPrefixNumber.DetailHeight = 272
       Me.grvwPrefixNumber.GridControl = Me.grConPrefixNumber
       Me.grvwPrefixNumber.Name = "grvwPrefixNumber"
       Me.grvwPrefixNumber.OptionsView.ShowGroupPanel = False
       Me.grvwPrefixNumber.OptionsView.ShowIndicator = False
       '
       'ctxtContractPrefix
       '
       Me.ctxtContractPrefix.Location = New System.Drawing.Point(157, 132)
       Me.ctxtContractPrefix.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
       Me.ctxtContractPrefix.MenuManager = Me.brMainMenu
       Me.ctxtContractPrefix.Name = "ctxtContractPrefix"
       Me.ctxtContractPrefix.Properties.Appearance.Font = New System.Drawing.Font("Kokila", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.ctxtContractPrefix.Properties.Appearance.Options.UseFont = True
       Me.ctxtContractPrefix.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
       Me.ctxtContractPrefix.Properties.MaxLength = 10
       Me.ctxtContractPrefix.Size = New System.Drawing.Size(235, 20)
       Me.ctxtContractPrefix.StyleController = Me.LayoutControl1
       Me.ctxtContractPrefix.TabIndex = 4
       '
       'ccboFirmnumber
       '
       Me.ccboFirmnumber.Location = New System.Drawing.Point(157, 36)
       Me.ccboFirmnumber.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
       Me.ccboFirmnumber.MenuManager = Me.brMainMenu
       Me.ccboFirmnumber.Name = "ccboFirmnumber"
       Me.ccboFirmnumber.Properties.Appearance.Font = New System.Drawing.Font("Kokila", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.ccboFirmnumber.Properties.Appearance.Options.UseFont = True
       Me.ccboFirmnumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
       Me.ccboFirmnumber.Size = New System.Drawing.Size(235, 20)
       Me.ccboFirmnumber.StyleController = Me.LayoutControl1
       Me.ccboFirmnumber.TabIndex = 0
       '
       'grConFirmDetail
       '
       Me.grConFirmDetail.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
       Me.grConFirmDetail.Location = New System.Drawing.Point(401, 33)
       Me.grConFirmDetail.MainView = Me.grvwFirmDetail
       Me.grConFirmDetail.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
       Me.grConFirmDetail.MenuManager = Me.brMainMenu
       Me.grConFirmDetail.Name = "grConFirmDetail"
       Me.grConFirmDetail.Size = New System.Drawing.Size(154, 167)
       Me.grConFirmDetail.TabIndex = 11
       Me.grConFirmDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwFirmDetail})
       '
       'grvwFirmDetail
       '
       Me.grvwFirmDetail.DetailHeight = 272
       Me.grvwFirmDetail.GridControl = Me.grConFirmDetail
       Me.grvwFirmDetail.Name = "grvwFirmDetail"
       Me.grvwFirmDetail.OptionsView.ShowGroupPanel = False
       Me.grvwFirmDetail.OptionsView.ShowIndicator = False
       '
       'LayoutControlGroup1
       '
       Me.LayoutControlGroup1.CustomizationFormText = "Root"
       Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
       Me.LayoutControlGroup1.GroupBordersVisible = False
       Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.EmptySpaceItem1, Me.LayoutControlGroup2})
       Me.LayoutControlGroup1.Name = "Root"
       Me.LayoutControlGroup1.Size = New System.Drawing.Size(566, 358)
       Me.LayoutControlGroup1.TextVisible = False
       '
       'LayoutControlGroup3
       '
       Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Kokila", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
       Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Kokila", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
       Me.LayoutControlGroup3.CustomizationFormText = "Information"
       Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblFirmordp, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.LayoutControlItem2, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem4})
       Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
       Me.LayoutControlGroup3.Name = "Information"
       Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 2, 2)
       Me.LayoutControlGroup3.Size = New System.Drawing.Size(390, 199)
       Me.LayoutControlGroup3.Text = "Details"
       '
       'lblFirmordp
       '
       Me.lblFirmordp.Control = Me.ccboFirmnumber
       Me.lblFirmordp.CustomizationFormText = "Firm/Department"
       Me.lblFirmordp.Location = New System.Drawing.Point(0, 0)
       Me.lblFirmordp.Name = "lblFirmordp"
       Me.lblFirmordp.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
       Me.lblFirmordp.Size = New System.Drawing.Size(384, 24)
       Me.lblFirmordp.Text = "Firm /Department"
       Me.lblFirmordp.TextSize = New System.Drawing.Size(135, 16)
       '
       'LayoutControlItem4
       '
       Me.LayoutControlItem4.Control = Me.leexchange
       Me.LayoutControlItem4.CustomizationFormText = "Exchange"
       Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 24)
       Me.LayoutControlItem4.Name = "LayoutControlItem4"
       Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
       Me.LayoutControlItem4.Size = New System.Drawing.Size(384, 24)
       Me.LayoutControlItem4.Text = "Exchange"
       Me.LayoutControlItem4.TextSize = New System.Drawing.Size(135, 16)
       '
       'LayoutControlItem3
       '
       Me.LayoutControlItem3.Control = Me.ctxtSettlement
       Me.LayoutControlItem3.CustomizationFormText = "Settlement"
       Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 72)
       Me.LayoutControlItem3.Name = "LayoutControlItem3"
       Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
       Me.LayoutControlItem3.Size = New System.Drawing.Size(384, 24)
       Me.LayoutControlItem3.Text = "Settlement"
       Me.LayoutControlItem3.TextSize = New System.Drawing.Size(135, 16)
       '
       'LayoutControlItem5
       '
       Me.LayoutControlItem5.Control = Me.ctxtContractPrefix
       Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
       Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 96)
       Me.LayoutControlItem5.Name = "LayoutControlItem5"
       Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
       Me.LayoutControlItem5.Size = New System.Drawing.Size(384, 24)
       Me.LayoutControlItem5.Text = "Contract Prefix"
       Me.LayoutControlItem5.TextSize = New System.Drawing.Size(135, 16)
       '
       'LayoutControlItem2
       '
       Me.LayoutControlItem2.Control = Me.ctxtBillPrefix
       Me.LayoutControlItem2.CustomizationFormText = "Bill Prefix"
       Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 120)
       Me.LayoutControlItem2.Name = "LayoutControlItem2"
       Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
       Me.LayoutControlItem2.Size = New System.Drawing.Size(384, 24)
       Me.LayoutControlItem2.Text = "Bill Prefix"
       Me.LayoutControlItem2.TextSize = New System.Drawing.Size(135, 16)
       '
       'LayoutControlItem10
       '
       Me.LayoutControlItem10.Control = Me.ctxtDeliveryNote
       Me.LayoutControlItem10.CustomizationFormText = "Delivery Note"
       Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 144)
       Me.LayoutControlItem10.Name = "LayoutControlItem10"
       Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
       Me.LayoutControlItem10.Size = New System.Drawing.Size(384, 24)
       Me.LayoutControlItem10.Text = "Delivery Note"
       Me.LayoutControlItem10.TextSize = New System.Drawing.Size(135, 16)
       '
       'LayoutControlItem11
       '
       Me.LayoutControlItem11.Control = Me.leBookType
       Me.LayoutControlItem11.CustomizationFormText = "Book Type"
       Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 48)
       Me.LayoutControlItem11.Name = "LayoutControlItem11"
       Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
       Me.LayoutControlItem11.Size = New System.Drawing.Size(384, 24)
       Me.LayoutControlItem11.Text = "Book Type"
       Me.LayoutControlItem11.TextSize = New System.Drawing.Size(135, 16)
       '
       'LayoutControlItem6
       '
       Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Kokila", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
       Me.LayoutControlItem6.AppearanceItemCaption.Options.UseTextOptions = True
       Me.LayoutControlItem6.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
       Me.LayoutControlItem6.Control = Me.grConPrefixNumber
       Me.LayoutControlItem6.CustomizationFormText = "NAV_FYear"
       Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 199)
       Me.LayoutControlItem6.Name = "LayoutControlItem6"
       Me.LayoutControlItem6.Size = New System.Drawing.Size(552, 119)
       Me.LayoutControlItem6.Text = "Details"
       Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Right
       Me.LayoutControlItem6.TextSize = New System.Drawing.Size(135, 16)
       '
       'LayoutControlItem7
       '
       Me.LayoutControlItem7.Control = Me.dnFillDisplay
       Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
       Me.LayoutControlItem7.Location = New System.Drawing.Point(412, 318)
       Me.LayoutControlItem7.Name = "LayoutControlItem7"
       Me.LayoutControlItem7.Size = New System.Drawing.Size(140, 24)
       Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
       Me.LayoutControlItem7.TextVisible = False
       '
       'EmptySpaceItem1
       '
       Me.EmptySpaceItem1.AllowHotTrack = False
       Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
       Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 318)
       Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
       Me.EmptySpaceItem1.Size = New System.Drawing.Size(412, 24)
       Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
       '
       'LayoutControlGroup2
       '
       Me.LayoutControlGroup2.CustomizationFormText = "Firm Detail"
       Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8})
       Me.LayoutControlGroup2.Location = New System.Drawing.Point(390, 0)
       Me.LayoutControlGroup2.Name = "Information"
       Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 2, 2)
       Me.LayoutControlGroup2.Size = New System.Drawing.Size(162, 199)
       Me.LayoutControlGroup2.Text = "Firm Detail"
       '
       'LayoutControlItem8
       '
       Me.LayoutControlItem8.Control = Me.grConFirmDetail
       Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem12"
       Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
       Me.LayoutControlItem8.Name = "LayoutControlItem12"
       Me.LayoutControlItem8.Size = New System.Drawing.Size(156, 171)
       Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Right
       Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
       Me.LayoutControlItem8.TextVisible = False
       '
       'frmLDPrefixMast
       '
       Me.Appearance.Options.UseFont = True
       Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
       Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
       Me.ClientSize = New System.Drawing.Size(566, 387)
       Me.Controls.Add(Me.LayoutControl1)
       Me.Controls.Add(Me.barDockControlLeft)
       Me.Controls.Add(Me.barDockControlRight)
       Me.Controls.Add(Me.barDockControlBottom)
       Me.Controls.Add(Me.barDockControlTop)
       Me.Font = New System.Drawing.Font("Kokila", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
       Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
       Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
       Me.MaximizeBox = False
       Me.Name = "frmLDPrefixMast"
       Me.Text = "Ledger System Configuration"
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
       Me.PerformLayout()

   End Sub

End Class

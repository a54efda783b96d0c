Partial Class frmCmMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCmMaster))
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.BarMainMenu = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.gcDocumentProofDetails = New DevExpress.XtraEditors.GroupControl()
        Me.BtnDownload = New DevExpress.XtraEditors.SimpleButton()
        Me.chkUploadFormat = New DevExpress.XtraEditors.CheckEdit()
        Me.btnLoadDoc = New DevExpress.XtraEditors.ButtonEdit()
        Me.pcDocument = New DevExpress.XtraEditors.PopupContainerEdit()
        Me.leDocumenttype = New DevExpress.XtraEditors.LookUpEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ctxtProofDescription = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtDocumentDescription = New DevExpress.XtraEditors.TextEdit()
        Me.lblDocumentDescription = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.ctxtDocumentCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblDocumentCode = New DevExpress.XtraEditors.LabelControl()
        Me.lblDocumentType = New DevExpress.XtraEditors.LabelControl()
        Me.pnDetails = New DevExpress.XtraEditors.PanelControl()
        Me.pnGrid = New DevExpress.XtraEditors.PanelControl()
        Me.grCMMasterDetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwCmMaster = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcDocumentProofDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcDocumentProofDetails.SuspendLayout()
        CType(Me.chkUploadFormat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnLoadDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcDocument.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leDocumenttype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtProofDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDocumentDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDocumentCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnDetails.SuspendLayout()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGrid.SuspendLayout()
        CType(Me.grCMMasterDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwCmMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.BarMainMenu})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        Me.brMainMenu.MaxItemId = 0
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'BarMainMenu
        '
        Me.BarMainMenu.BarAppearance.Normal.Font = New System.Drawing.Font("BOOK ANTIQUA", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarMainMenu.BarAppearance.Normal.Options.UseFont = True
        Me.BarMainMenu.BarName = "MainMenu"
        Me.BarMainMenu.DockCol = 0
        Me.BarMainMenu.DockRow = 0
        Me.BarMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.BarMainMenu.OptionsBar.AllowQuickCustomization = False
        Me.BarMainMenu.OptionsBar.DrawDragBorder = False
        Me.BarMainMenu.OptionsBar.RotateWhenVertical = False
        Me.BarMainMenu.OptionsBar.UseWholeRow = True
        Me.BarMainMenu.Text = "MainMenu"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(663, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 452)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(663, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 423)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(663, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 423)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "Brochure_32x32.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "Close_2_16x16.gif")
        Me.ImageCollectionNew.Images.SetKeyName(2, "Delete_16x16.gif")
        Me.ImageCollectionNew.Images.SetKeyName(3, "Edit_16x16.gif")
        Me.ImageCollectionNew.Images.SetKeyName(4, "Export_Grid_32x32.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "New_NoDropdown_16x16.gif")
        Me.ImageCollectionNew.Images.SetKeyName(6, "Save_16x16.gif")
        Me.ImageCollectionNew.Images.SetKeyName(7, "Undo_16x16.gif")
        Me.ImageCollectionNew.InsertGalleryImage("zoom_16x16.png", "images/zoom/zoom_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/zoom/zoom_16x16.png"), 8)
        Me.ImageCollectionNew.Images.SetKeyName(8, "zoom_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("attention_32x32.png", "images/support/attention_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/support/attention_32x32.png"), 9)
        Me.ImageCollectionNew.Images.SetKeyName(9, "attention_32x32.png")
        '
        'ToolTipController
        '
        Me.ToolTipController.InitialDelay = 1
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.RoundRadius = 9
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightBottom
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        '
        'gcDocumentProofDetails
        '
        Me.gcDocumentProofDetails.AppearanceCaption.Font = New System.Drawing.Font("BOOK ANTIQUA", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcDocumentProofDetails.AppearanceCaption.Options.UseFont = True
        Me.gcDocumentProofDetails.Controls.Add(Me.BtnDownload)
        Me.gcDocumentProofDetails.Controls.Add(Me.chkUploadFormat)
        Me.gcDocumentProofDetails.Controls.Add(Me.btnLoadDoc)
        Me.gcDocumentProofDetails.Controls.Add(Me.pcDocument)
        Me.gcDocumentProofDetails.Controls.Add(Me.leDocumenttype)
        Me.gcDocumentProofDetails.Controls.Add(Me.ctxtProofDescription)
        Me.gcDocumentProofDetails.Controls.Add(Me.ctxtDocumentDescription)
        Me.gcDocumentProofDetails.Controls.Add(Me.lblDocumentDescription)
        Me.gcDocumentProofDetails.Controls.Add(Me.dnFillDisplay)
        Me.gcDocumentProofDetails.Controls.Add(Me.ctxtDocumentCode)
        Me.gcDocumentProofDetails.Controls.Add(Me.lblDocumentCode)
        Me.gcDocumentProofDetails.Controls.Add(Me.lblDocumentType)
        Me.gcDocumentProofDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.gcDocumentProofDetails.Location = New System.Drawing.Point(2, 2)
        Me.gcDocumentProofDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcDocumentProofDetails.Name = "gcDocumentProofDetails"
        Me.gcDocumentProofDetails.Size = New System.Drawing.Size(659, 156)
        Me.gcDocumentProofDetails.TabIndex = 0
        Me.gcDocumentProofDetails.Text = "Document Details"
        '
        'BtnDownload
        '
        Me.BtnDownload.ImageOptions.Image = CType(resources.GetObject("BtnDownload.ImageOptions.Image"), System.Drawing.Image)
        Me.BtnDownload.ImageOptions.ImageIndex = 1
        Me.BtnDownload.Location = New System.Drawing.Point(426, 109)
        Me.BtnDownload.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnDownload.Name = "BtnDownload"
        Me.BtnDownload.Size = New System.Drawing.Size(39, 35)
        Me.BtnDownload.TabIndex = 133378
        Me.BtnDownload.ToolTip = "Download"
        '
        'chkUploadFormat
        '
        Me.chkUploadFormat.Enabled = False
        Me.chkUploadFormat.Location = New System.Drawing.Point(8, 98)
        Me.chkUploadFormat.Margin = New System.Windows.Forms.Padding(2)
        Me.chkUploadFormat.Name = "chkUploadFormat"
        Me.chkUploadFormat.Properties.Appearance.Font = New System.Drawing.Font("BOOK ANTIQUA", 9.0!)
        Me.chkUploadFormat.Properties.Appearance.Options.UseFont = True
        Me.chkUploadFormat.Properties.Caption = "Upload Format"
        Me.chkUploadFormat.Size = New System.Drawing.Size(115, 20)
        Me.chkUploadFormat.TabIndex = 133380
        '
        'btnLoadDoc
        '
        Me.btnLoadDoc.Enabled = False
        Me.btnLoadDoc.Location = New System.Drawing.Point(8, 122)
        Me.btnLoadDoc.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLoadDoc.Name = "btnLoadDoc"
        Me.btnLoadDoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnLoadDoc.Size = New System.Drawing.Size(244, 22)
        Me.btnLoadDoc.StyleController = Me.stccTextController
        Me.btnLoadDoc.TabIndex = 133379
        '
        'pcDocument
        '
        Me.pcDocument.Enabled = False
        Me.pcDocument.Location = New System.Drawing.Point(257, 122)
        Me.pcDocument.Margin = New System.Windows.Forms.Padding(2)
        Me.pcDocument.Name = "pcDocument"
        Me.pcDocument.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.pcDocument.Size = New System.Drawing.Size(165, 22)
        Me.pcDocument.StyleController = Me.stccTextController
        Me.pcDocument.TabIndex = 133378
        '
        'leDocumenttype
        '
        Me.leDocumenttype.Enabled = False
        Me.leDocumenttype.EnterMoveNextControl = True
        Me.leDocumenttype.Location = New System.Drawing.Point(83, 28)
        Me.leDocumenttype.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leDocumenttype.MenuManager = Me.brMainMenu
        Me.leDocumenttype.Name = "leDocumenttype"
        Me.leDocumenttype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDocumenttype.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("VALUE", "TYPE", 150, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TEXT", "DESCRIPTION", 300, DevExpress.Utils.FormatType.None, "{0:c2}", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default)})
        Me.leDocumenttype.Properties.DisplayMember = "VALUE"
        Me.leDocumenttype.Properties.MaxLength = 5
        Me.leDocumenttype.Properties.NullText = ""
        Me.leDocumenttype.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leDocumenttype.Size = New System.Drawing.Size(78, 22)
        Me.leDocumenttype.StyleController = Me.stccTextController
        Me.leDocumenttype.TabIndex = 4
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("BOOK ANTIQUA", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("BOOK ANTIQUA", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("BOOK ANTIQUA", 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("BOOK ANTIQUA", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("BOOK ANTIQUA", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("BOOK ANTIQUA", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'ctxtProofDescription
        '
        Me.ctxtProofDescription.Enabled = False
        Me.ctxtProofDescription.Location = New System.Drawing.Point(165, 28)
        Me.ctxtProofDescription.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtProofDescription.MenuManager = Me.brMainMenu
        Me.ctxtProofDescription.Name = "ctxtProofDescription"
        Me.ctxtProofDescription.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtProofDescription.Properties.MaxLength = 50
        Me.ctxtProofDescription.Size = New System.Drawing.Size(257, 22)
        Me.ctxtProofDescription.StyleController = Me.stccTextController
        Me.ctxtProofDescription.TabIndex = 5
        '
        'ctxtDocumentDescription
        '
        Me.ctxtDocumentDescription.Enabled = False
        Me.ctxtDocumentDescription.Location = New System.Drawing.Point(83, 76)
        Me.ctxtDocumentDescription.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtDocumentDescription.MenuManager = Me.brMainMenu
        Me.ctxtDocumentDescription.Name = "ctxtDocumentDescription"
        Me.ctxtDocumentDescription.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDocumentDescription.Properties.MaxLength = 80
        Me.ctxtDocumentDescription.Size = New System.Drawing.Size(339, 22)
        Me.ctxtDocumentDescription.StyleController = Me.stccTextController
        Me.ctxtDocumentDescription.TabIndex = 7
        '
        'lblDocumentDescription
        '
        Me.lblDocumentDescription.Location = New System.Drawing.Point(8, 79)
        Me.lblDocumentDescription.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblDocumentDescription.Name = "lblDocumentDescription"
        Me.lblDocumentDescription.Size = New System.Drawing.Size(70, 16)
        Me.lblDocumentDescription.StyleController = Me.stccLabelController
        Me.lblDocumentDescription.TabIndex = 3
        Me.lblDocumentDescription.Text = "DESCRIPTION"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("BOOK ANTIQUA", 9.0!)
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("BOOK ANTIQUA", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("BOOK ANTIQUA", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("BOOK ANTIQUA", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("BOOK ANTIQUA", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("BOOK ANTIQUA", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.dnFillDisplay.Appearance.Font = New System.Drawing.Font("BOOK ANTIQUA", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dnFillDisplay.Appearance.Options.UseBackColor = True
        Me.dnFillDisplay.Appearance.Options.UseFont = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(257, -2)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(165, 20)
        Me.dnFillDisplay.StyleController = Me.stccTextController
        Me.dnFillDisplay.TabIndex = 0
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.dnFillDisplay.ToolTipController = Me.ToolTipController
        '
        'ctxtDocumentCode
        '
        Me.ctxtDocumentCode.Enabled = False
        Me.ctxtDocumentCode.Location = New System.Drawing.Point(83, 52)
        Me.ctxtDocumentCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtDocumentCode.MenuManager = Me.brMainMenu
        Me.ctxtDocumentCode.Name = "ctxtDocumentCode"
        Me.ctxtDocumentCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDocumentCode.Properties.MaxLength = 5
        Me.ctxtDocumentCode.Size = New System.Drawing.Size(78, 22)
        Me.ctxtDocumentCode.StyleController = Me.stccTextController
        Me.ctxtDocumentCode.TabIndex = 6
        '
        'lblDocumentCode
        '
        Me.lblDocumentCode.Location = New System.Drawing.Point(8, 55)
        Me.lblDocumentCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblDocumentCode.Name = "lblDocumentCode"
        Me.lblDocumentCode.Size = New System.Drawing.Size(30, 16)
        Me.lblDocumentCode.StyleController = Me.stccLabelController
        Me.lblDocumentCode.TabIndex = 2
        Me.lblDocumentCode.Text = "CODE"
        '
        'lblDocumentType
        '
        Me.lblDocumentType.Location = New System.Drawing.Point(8, 31)
        Me.lblDocumentType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblDocumentType.Name = "lblDocumentType"
        Me.lblDocumentType.Size = New System.Drawing.Size(27, 16)
        Me.lblDocumentType.StyleController = Me.stccLabelController
        Me.lblDocumentType.TabIndex = 1
        Me.lblDocumentType.Text = "TYPE"
        '
        'pnDetails
        '
        Me.pnDetails.Controls.Add(Me.gcDocumentProofDetails)
        Me.pnDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnDetails.Location = New System.Drawing.Point(0, 29)
        Me.pnDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnDetails.Name = "pnDetails"
        Me.pnDetails.Size = New System.Drawing.Size(663, 162)
        Me.pnDetails.TabIndex = 5
        '
        'pnGrid
        '
        Me.pnGrid.Controls.Add(Me.grCMMasterDetails)
        Me.pnGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGrid.Location = New System.Drawing.Point(0, 191)
        Me.pnGrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.Size = New System.Drawing.Size(663, 261)
        Me.pnGrid.TabIndex = 6
        '
        'grCMMasterDetails
        '
        Me.grCMMasterDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grCMMasterDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grCMMasterDetails.Location = New System.Drawing.Point(2, 2)
        Me.grCMMasterDetails.MainView = Me.grvwCmMaster
        Me.grCMMasterDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grCMMasterDetails.MenuManager = Me.brMainMenu
        Me.grCMMasterDetails.Name = "grCMMasterDetails"
        Me.grCMMasterDetails.Size = New System.Drawing.Size(659, 257)
        Me.grCMMasterDetails.TabIndex = 1
        Me.grCMMasterDetails.ToolTipController = Me.ToolTipController
        Me.grCMMasterDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwCmMaster})
        '
        'grvwCmMaster
        '
        Me.grvwCmMaster.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grvwCmMaster.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvwCmMaster.Appearance.HeaderPanel.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.grvwCmMaster.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grvwCmMaster.ColumnPanelRowHeight = 40
        Me.grvwCmMaster.GridControl = Me.grCMMasterDetails
        Me.grvwCmMaster.Name = "grvwCmMaster"
        Me.grvwCmMaster.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwCmMaster.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwCmMaster.OptionsBehavior.Editable = False
        Me.grvwCmMaster.OptionsCustomization.AllowColumnMoving = False
        Me.grvwCmMaster.OptionsView.ShowGroupPanel = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = ""
        '
        'frmCmMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.ClientSize = New System.Drawing.Size(663, 452)
        Me.Controls.Add(Me.pnGrid)
        Me.Controls.Add(Me.pnDetails)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmCmMaster"
        Me.Text = "CMMASTER"
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcDocumentProofDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDocumentProofDetails.ResumeLayout(False)
        Me.gcDocumentProofDetails.PerformLayout()
        CType(Me.chkUploadFormat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnLoadDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcDocument.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leDocumenttype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtProofDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDocumentDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDocumentCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnDetails.ResumeLayout(False)
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnGrid.ResumeLayout(False)
        CType(Me.grCMMasterDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwCmMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

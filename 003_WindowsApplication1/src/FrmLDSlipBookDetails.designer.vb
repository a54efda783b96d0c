Partial Class FrmLDSlipBookDetails
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLDSlipBookDetails))
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.LDBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtslipbookprefix = New DevExpress.XtraEditors.TextEdit()
        Me.grConFirmNo = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmNo = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CmbBookType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CmbDepository = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.grConSlipBook = New DevExpress.XtraGrid.GridControl()
        Me.grVwSlipBookDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cTxtSlipBookUsed = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtEntriesAllowed = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtEndNumber = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtStartNumber = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtBookNumber = New DevExpress.XtraEditors.TextEdit()
        Me.leexchange = New DevExpress.XtraEditors.LookUpEdit()
        Me.CmbFirmNumber = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.ctxtprefix = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ctxtslipbookprefix.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirmNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbBookType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbDepository.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConSlipBook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwSlipBookDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtSlipBookUsed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtEntriesAllowed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtEndNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtStartNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtBookNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leexchange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbFirmNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtprefix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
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
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlTop.Size = New System.Drawing.Size(723, 31)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 560)
        Me.barDockControlBottom.Manager = Me.LDBarManager
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlBottom.Size = New System.Drawing.Size(723, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 31)
        Me.barDockControlLeft.Manager = Me.LDBarManager
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 529)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(723, 31)
        Me.barDockControlRight.Manager = Me.LDBarManager
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 529)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "FINDAT.ICO")
        Me.ImageCollectionNew.Images.SetKeyName(1, "Print.ico")
        Me.ImageCollectionNew.Images.SetKeyName(2, "SAVE3.ICO")
        Me.ImageCollectionNew.Images.SetKeyName(3, "Delete.ICO")
        Me.ImageCollectionNew.Images.SetKeyName(4, "l5.ico")
        Me.ImageCollectionNew.Images.SetKeyName(5, "warning2.ICO")
        Me.ImageCollectionNew.Images.SetKeyName(6, "bad-icon.ico")
        Me.ImageCollectionNew.Images.SetKeyName(7, "SearchMnTOOL.ICO")
        '
        'ImageCollection
        '
        Me.ImageCollection.ImageStream = CType(resources.GetObject("ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection.Images.SetKeyName(0, "search.ico")
        Me.ImageCollection.Images.SetKeyName(1, "red.ICO")
        Me.ImageCollection.Images.SetKeyName(2, "green.ICO")
        Me.ImageCollection.Images.SetKeyName(3, "blue.ICO")
        Me.ImageCollection.Images.SetKeyName(4, "l5.ico")
        Me.ImageCollection.Images.SetKeyName(5, "rowpointer.ICO")
        Me.ImageCollection.Images.SetKeyName(6, "list.ICO")
        Me.ImageCollection.Images.SetKeyName(7, "save.ico")
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dnFillDisplay.Appearance.Options.UseFont = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(528, 0)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(194, 30)
        Me.dnFillDisplay.TabIndex = 13
        Me.dnFillDisplay.Text = "DataNavigator1"
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.Control.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControl1.Appearance.Control.Options.UseFont = True
        Me.LayoutControl1.Appearance.ControlDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControl1.Appearance.ControlDisabled.Options.UseFont = True
        Me.LayoutControl1.Appearance.ControlDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControl1.Appearance.ControlDropDown.Options.UseFont = True
        Me.LayoutControl1.Appearance.ControlDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControl1.Appearance.ControlDropDownHeader.Options.UseFont = True
        Me.LayoutControl1.Appearance.ControlFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControl1.Appearance.ControlFocused.Options.UseFont = True
        Me.LayoutControl1.Appearance.ControlReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControl1.Appearance.ControlReadOnly.Options.UseFont = True
        Me.LayoutControl1.Appearance.DisabledLayoutGroupCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControl1.Appearance.DisabledLayoutGroupCaption.Options.UseFont = True
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseFont = True
        Me.LayoutControl1.Controls.Add(Me.ctxtslipbookprefix)
        Me.LayoutControl1.Controls.Add(Me.grConFirmNo)
        Me.LayoutControl1.Controls.Add(Me.CmbBookType)
        Me.LayoutControl1.Controls.Add(Me.CmbDepository)
        Me.LayoutControl1.Controls.Add(Me.LabelControl11)
        Me.LayoutControl1.Controls.Add(Me.LabelControl9)
        Me.LayoutControl1.Controls.Add(Me.LabelControl7)
        Me.LayoutControl1.Controls.Add(Me.LabelControl6)
        Me.LayoutControl1.Controls.Add(Me.LabelControl5)
        Me.LayoutControl1.Controls.Add(Me.LabelControl4)
        Me.LayoutControl1.Controls.Add(Me.LabelControl3)
        Me.LayoutControl1.Controls.Add(Me.LabelControl2)
        Me.LayoutControl1.Controls.Add(Me.grConSlipBook)
        Me.LayoutControl1.Controls.Add(Me.cTxtSlipBookUsed)
        Me.LayoutControl1.Controls.Add(Me.cTxtEntriesAllowed)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.cTxtEndNumber)
        Me.LayoutControl1.Controls.Add(Me.cTxtStartNumber)
        Me.LayoutControl1.Controls.Add(Me.cTxtBookNumber)
        Me.LayoutControl1.Controls.Add(Me.leexchange)
        Me.LayoutControl1.Controls.Add(Me.CmbFirmNumber)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(723, 529)
        Me.LayoutControl1.TabIndex = 14
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ctxtslipbookprefix
        '
        Me.ctxtslipbookprefix.Location = New System.Drawing.Point(145, 273)
        Me.ctxtslipbookprefix.MenuManager = Me.LDBarManager
        Me.ctxtslipbookprefix.Name = "ctxtslipbookprefix"
        Me.ctxtslipbookprefix.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ctxtslipbookprefix.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtslipbookprefix.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.ctxtslipbookprefix.Properties.Appearance.Options.UseBackColor = True
        Me.ctxtslipbookprefix.Properties.Appearance.Options.UseFont = True
        Me.ctxtslipbookprefix.Properties.Appearance.Options.UseForeColor = True
        Me.ctxtslipbookprefix.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.ctxtslipbookprefix.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtslipbookprefix.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.ctxtslipbookprefix.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.ctxtslipbookprefix.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtslipbookprefix.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ctxtslipbookprefix.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.ctxtslipbookprefix.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtslipbookprefix.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Blue
        Me.ctxtslipbookprefix.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ctxtslipbookprefix.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtslipbookprefix.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ctxtslipbookprefix.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.ctxtslipbookprefix.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtslipbookprefix.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.ctxtslipbookprefix.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.ctxtslipbookprefix.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtslipbookprefix.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ctxtslipbookprefix.Properties.MaxLength = 4
        Me.ctxtslipbookprefix.Size = New System.Drawing.Size(327, 22)
        Me.ctxtslipbookprefix.StyleController = Me.LayoutControl1
        Me.ctxtslipbookprefix.TabIndex = 31
        '
        'grConFirmNo
        '
        Me.grConFirmNo.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirmNo.Location = New System.Drawing.Point(479, 67)
        Me.grConFirmNo.MainView = Me.grVwFirmNo
        Me.grConFirmNo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirmNo.MenuManager = Me.LDBarManager
        Me.grConFirmNo.Name = "grConFirmNo"
        Me.grConFirmNo.Size = New System.Drawing.Size(227, 225)
        Me.grConFirmNo.TabIndex = 30
        Me.grConFirmNo.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmNo})
        '
        'grVwFirmNo
        '
        Me.grVwFirmNo.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwFirmNo.Appearance.Row.Options.UseFont = True
        Me.grVwFirmNo.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn3})
        Me.grVwFirmNo.GridControl = Me.grConFirmNo
        Me.grVwFirmNo.Name = "grVwFirmNo"
        Me.grVwFirmNo.OptionsBehavior.Editable = False
        Me.grVwFirmNo.OptionsView.ShowAutoFilterRow = True
        Me.grVwFirmNo.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.Caption = "File No"
        Me.GridColumn1.FieldName = "File No"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.Caption = "Firm No"
        Me.GridColumn3.FieldName = "Name"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        '
        'CmbBookType
        '
        Me.CmbBookType.Location = New System.Drawing.Point(145, 117)
        Me.CmbBookType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbBookType.MenuManager = Me.LDBarManager
        Me.CmbBookType.Name = "CmbBookType"
        Me.CmbBookType.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CmbBookType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbBookType.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CmbBookType.Properties.Appearance.Options.UseBackColor = True
        Me.CmbBookType.Properties.Appearance.Options.UseFont = True
        Me.CmbBookType.Properties.Appearance.Options.UseForeColor = True
        Me.CmbBookType.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CmbBookType.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbBookType.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CmbBookType.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CmbBookType.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CmbBookType.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CmbBookType.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CmbBookType.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbBookType.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CmbBookType.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.CmbBookType.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CmbBookType.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CmbBookType.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CmbBookType.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbBookType.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CmbBookType.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbBookType.Properties.AppearanceFocused.Options.UseFont = True
        Me.CmbBookType.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbBookType.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CmbBookType.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbBookType.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CmbBookType.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CmbBookType.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CmbBookType.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CmbBookType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbBookType.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CmbBookType.Properties.Items.AddRange(New Object() {"AGREEMENT / SOA", "GUARANTOR", "COMPANY BILL BOOK", "COMPANY PURCHASE BOOK", "FIRM BILL BOOK", "FIRM PURCHASE BOOK", "DISBURSEMENT VOUCHER", "SPEED POST BOOK", "DEPOSIT BOOK", "BA SLIP BOOK", "OTHER CHARGES", "SPL DESPATCH BOOK"})
        Me.CmbBookType.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
        Me.CmbBookType.Properties.ShowPopupShadow = False
        Me.CmbBookType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CmbBookType.Size = New System.Drawing.Size(327, 22)
        Me.CmbBookType.StyleController = Me.LayoutControl1
        Me.CmbBookType.TabIndex = 29
        '
        'CmbDepository
        '
        Me.CmbDepository.Location = New System.Drawing.Point(145, 91)
        Me.CmbDepository.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbDepository.MenuManager = Me.LDBarManager
        Me.CmbDepository.Name = "CmbDepository"
        Me.CmbDepository.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CmbDepository.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDepository.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CmbDepository.Properties.Appearance.Options.UseBackColor = True
        Me.CmbDepository.Properties.Appearance.Options.UseFont = True
        Me.CmbDepository.Properties.Appearance.Options.UseForeColor = True
        Me.CmbDepository.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CmbDepository.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDepository.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CmbDepository.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CmbDepository.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CmbDepository.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CmbDepository.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CmbDepository.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDepository.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CmbDepository.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.CmbDepository.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CmbDepository.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CmbDepository.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CmbDepository.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDepository.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CmbDepository.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbDepository.Properties.AppearanceFocused.Options.UseFont = True
        Me.CmbDepository.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbDepository.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CmbDepository.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDepository.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CmbDepository.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CmbDepository.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CmbDepository.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CmbDepository.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbDepository.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CmbDepository.Properties.Items.AddRange(New Object() {"Y", "N"})
        Me.CmbDepository.Properties.PopupSizeable = True
        Me.CmbDepository.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
        Me.CmbDepository.Properties.ShowPopupShadow = False
        Me.CmbDepository.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CmbDepository.Size = New System.Drawing.Size(327, 22)
        Me.CmbDepository.StyleController = Me.LayoutControl1
        Me.CmbDepository.TabIndex = 28
        '
        'LabelControl11
        '
        Me.LabelControl11.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl11.Location = New System.Drawing.Point(24, 247)
        Me.LabelControl11.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(117, 18)
        Me.LabelControl11.StyleController = Me.LayoutControl1
        Me.LabelControl11.TabIndex = 27
        Me.LabelControl11.Text = "Slip Book Used"
        '
        'LabelControl9
        '
        Me.LabelControl9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl9.Location = New System.Drawing.Point(24, 221)
        Me.LabelControl9.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(117, 18)
        Me.LabelControl9.StyleController = Me.LayoutControl1
        Me.LabelControl9.TabIndex = 25
        Me.LabelControl9.Text = "Entries Allowed"
        '
        'LabelControl7
        '
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl7.Location = New System.Drawing.Point(24, 195)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(117, 18)
        Me.LabelControl7.StyleController = Me.LayoutControl1
        Me.LabelControl7.TabIndex = 23
        Me.LabelControl7.Text = "End Number"
        '
        'LabelControl6
        '
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl6.Location = New System.Drawing.Point(24, 169)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(117, 18)
        Me.LabelControl6.StyleController = Me.LayoutControl1
        Me.LabelControl6.TabIndex = 22
        Me.LabelControl6.Text = "Start Number"
        '
        'LabelControl5
        '
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl5.Location = New System.Drawing.Point(24, 143)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(117, 18)
        Me.LabelControl5.StyleController = Me.LayoutControl1
        Me.LabelControl5.TabIndex = 21
        Me.LabelControl5.Text = "SlipBook Number"
        '
        'LabelControl4
        '
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl4.Location = New System.Drawing.Point(24, 117)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(117, 18)
        Me.LabelControl4.StyleController = Me.LayoutControl1
        Me.LabelControl4.TabIndex = 20
        Me.LabelControl4.Text = "Book Type"
        '
        'LabelControl3
        '
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl3.Location = New System.Drawing.Point(24, 91)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(117, 18)
        Me.LabelControl3.StyleController = Me.LayoutControl1
        Me.LabelControl3.TabIndex = 19
        Me.LabelControl3.Text = "Depository"
        '
        'LabelControl2
        '
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl2.Location = New System.Drawing.Point(24, 65)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(117, 18)
        Me.LabelControl2.StyleController = Me.LayoutControl1
        Me.LabelControl2.TabIndex = 18
        Me.LabelControl2.Text = "Exchange"
        '
        'grConSlipBook
        '
        Me.grConSlipBook.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSlipBook.Location = New System.Drawing.Point(2, 311)
        Me.grConSlipBook.MainView = Me.grVwSlipBookDetails
        Me.grConSlipBook.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSlipBook.MenuManager = Me.LDBarManager
        Me.grConSlipBook.Name = "grConSlipBook"
        Me.grConSlipBook.Size = New System.Drawing.Size(719, 216)
        Me.grConSlipBook.TabIndex = 14
        Me.grConSlipBook.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwSlipBookDetails})
        '
        'grVwSlipBookDetails
        '
        Me.grVwSlipBookDetails.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwSlipBookDetails.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwSlipBookDetails.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwSlipBookDetails.Appearance.Row.Options.UseFont = True
        Me.grVwSlipBookDetails.ColumnPanelRowHeight = 30
        Me.grVwSlipBookDetails.GridControl = Me.grConSlipBook
        Me.grVwSlipBookDetails.Name = "grVwSlipBookDetails"
        Me.grVwSlipBookDetails.OptionsBehavior.Editable = False
        Me.grVwSlipBookDetails.OptionsView.ShowAutoFilterRow = True
        Me.grVwSlipBookDetails.OptionsView.ShowFooter = True
        Me.grVwSlipBookDetails.OptionsView.ShowGroupPanel = False
        '
        'cTxtSlipBookUsed
        '
        Me.cTxtSlipBookUsed.Location = New System.Drawing.Point(145, 247)
        Me.cTxtSlipBookUsed.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtSlipBookUsed.MenuManager = Me.LDBarManager
        Me.cTxtSlipBookUsed.Name = "cTxtSlipBookUsed"
        Me.cTxtSlipBookUsed.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtSlipBookUsed.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSlipBookUsed.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtSlipBookUsed.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtSlipBookUsed.Properties.Appearance.Options.UseFont = True
        Me.cTxtSlipBookUsed.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtSlipBookUsed.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtSlipBookUsed.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSlipBookUsed.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtSlipBookUsed.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtSlipBookUsed.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtSlipBookUsed.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtSlipBookUsed.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtSlipBookUsed.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSlipBookUsed.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtSlipBookUsed.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtSlipBookUsed.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtSlipBookUsed.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtSlipBookUsed.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtSlipBookUsed.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSlipBookUsed.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtSlipBookUsed.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtSlipBookUsed.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtSlipBookUsed.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtSlipBookUsed.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtSlipBookUsed.Properties.MaxLength = 6
        Me.cTxtSlipBookUsed.Properties.Tag = "N"
        Me.cTxtSlipBookUsed.Size = New System.Drawing.Size(327, 22)
        Me.cTxtSlipBookUsed.StyleController = Me.LayoutControl1
        Me.cTxtSlipBookUsed.TabIndex = 13
        '
        'cTxtEntriesAllowed
        '
        Me.cTxtEntriesAllowed.Location = New System.Drawing.Point(145, 221)
        Me.cTxtEntriesAllowed.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtEntriesAllowed.MenuManager = Me.LDBarManager
        Me.cTxtEntriesAllowed.Name = "cTxtEntriesAllowed"
        Me.cTxtEntriesAllowed.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtEntriesAllowed.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtEntriesAllowed.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtEntriesAllowed.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtEntriesAllowed.Properties.Appearance.Options.UseFont = True
        Me.cTxtEntriesAllowed.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtEntriesAllowed.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtEntriesAllowed.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtEntriesAllowed.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtEntriesAllowed.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtEntriesAllowed.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtEntriesAllowed.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtEntriesAllowed.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtEntriesAllowed.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtEntriesAllowed.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtEntriesAllowed.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtEntriesAllowed.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtEntriesAllowed.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtEntriesAllowed.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtEntriesAllowed.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtEntriesAllowed.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtEntriesAllowed.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtEntriesAllowed.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtEntriesAllowed.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtEntriesAllowed.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtEntriesAllowed.Properties.MaxLength = 5
        Me.cTxtEntriesAllowed.Properties.Tag = "N"
        Me.cTxtEntriesAllowed.Size = New System.Drawing.Size(327, 22)
        Me.cTxtEntriesAllowed.StyleController = Me.LayoutControl1
        Me.cTxtEntriesAllowed.TabIndex = 12
        '
        'LabelControl1
        '
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl1.Location = New System.Drawing.Point(24, 39)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(117, 18)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 17
        Me.LabelControl1.Text = "Firm No"
        '
        'cTxtEndNumber
        '
        Me.cTxtEndNumber.Location = New System.Drawing.Point(145, 195)
        Me.cTxtEndNumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtEndNumber.MenuManager = Me.LDBarManager
        Me.cTxtEndNumber.Name = "cTxtEndNumber"
        Me.cTxtEndNumber.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtEndNumber.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtEndNumber.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtEndNumber.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtEndNumber.Properties.Appearance.Options.UseFont = True
        Me.cTxtEndNumber.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtEndNumber.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtEndNumber.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtEndNumber.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtEndNumber.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtEndNumber.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtEndNumber.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtEndNumber.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtEndNumber.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtEndNumber.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtEndNumber.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtEndNumber.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtEndNumber.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtEndNumber.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtEndNumber.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtEndNumber.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtEndNumber.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtEndNumber.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtEndNumber.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtEndNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtEndNumber.Properties.MaxLength = 15
        Me.cTxtEndNumber.Properties.Tag = "N"
        Me.cTxtEndNumber.Size = New System.Drawing.Size(327, 22)
        Me.cTxtEndNumber.StyleController = Me.LayoutControl1
        Me.cTxtEndNumber.TabIndex = 11
        '
        'cTxtStartNumber
        '
        Me.cTxtStartNumber.Location = New System.Drawing.Point(145, 169)
        Me.cTxtStartNumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtStartNumber.MenuManager = Me.LDBarManager
        Me.cTxtStartNumber.Name = "cTxtStartNumber"
        Me.cTxtStartNumber.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtStartNumber.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtStartNumber.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtStartNumber.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtStartNumber.Properties.Appearance.Options.UseFont = True
        Me.cTxtStartNumber.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtStartNumber.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtStartNumber.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtStartNumber.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtStartNumber.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtStartNumber.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtStartNumber.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtStartNumber.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtStartNumber.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtStartNumber.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtStartNumber.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtStartNumber.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtStartNumber.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtStartNumber.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtStartNumber.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtStartNumber.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtStartNumber.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtStartNumber.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtStartNumber.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtStartNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtStartNumber.Properties.MaxLength = 15
        Me.cTxtStartNumber.Properties.Tag = "N"
        Me.cTxtStartNumber.Size = New System.Drawing.Size(327, 22)
        Me.cTxtStartNumber.StyleController = Me.LayoutControl1
        Me.cTxtStartNumber.TabIndex = 10
        '
        'cTxtBookNumber
        '
        Me.cTxtBookNumber.Location = New System.Drawing.Point(145, 143)
        Me.cTxtBookNumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtBookNumber.MenuManager = Me.LDBarManager
        Me.cTxtBookNumber.Name = "cTxtBookNumber"
        Me.cTxtBookNumber.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtBookNumber.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBookNumber.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtBookNumber.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtBookNumber.Properties.Appearance.Options.UseFont = True
        Me.cTxtBookNumber.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtBookNumber.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtBookNumber.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBookNumber.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtBookNumber.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtBookNumber.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtBookNumber.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtBookNumber.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtBookNumber.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBookNumber.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtBookNumber.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtBookNumber.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtBookNumber.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtBookNumber.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtBookNumber.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBookNumber.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtBookNumber.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtBookNumber.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtBookNumber.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtBookNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtBookNumber.Properties.MaxLength = 10
        Me.cTxtBookNumber.Properties.Tag = "N"
        Me.cTxtBookNumber.Size = New System.Drawing.Size(327, 22)
        Me.cTxtBookNumber.StyleController = Me.LayoutControl1
        Me.cTxtBookNumber.TabIndex = 9
        '
        'leexchange
        '
        Me.leexchange.Location = New System.Drawing.Point(145, 65)
        Me.leexchange.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leexchange.MenuManager = Me.LDBarManager
        Me.leexchange.Name = "leexchange"
        Me.leexchange.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.leexchange.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchange.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.leexchange.Properties.Appearance.Options.UseBackColor = True
        Me.leexchange.Properties.Appearance.Options.UseFont = True
        Me.leexchange.Properties.Appearance.Options.UseForeColor = True
        Me.leexchange.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.leexchange.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchange.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.leexchange.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.leexchange.Properties.AppearanceDisabled.Options.UseFont = True
        Me.leexchange.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.leexchange.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.leexchange.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchange.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.leexchange.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.leexchange.Properties.AppearanceDropDown.Options.UseFont = True
        Me.leexchange.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.leexchange.Properties.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.leexchange.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchange.Properties.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.leexchange.Properties.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.leexchange.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.leexchange.Properties.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.leexchange.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.leexchange.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchange.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.leexchange.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.leexchange.Properties.AppearanceFocused.Options.UseFont = True
        Me.leexchange.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.leexchange.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.leexchange.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchange.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.leexchange.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.leexchange.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.leexchange.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.leexchange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leexchange.Properties.NullText = ""
        Me.leexchange.Properties.PopupSizeable = False
        Me.leexchange.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leexchange.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
        Me.leexchange.Properties.ShowPopupShadow = False
        Me.leexchange.Size = New System.Drawing.Size(327, 22)
        Me.leexchange.StyleController = Me.LayoutControl1
        Me.leexchange.TabIndex = 6
        '
        'CmbFirmNumber
        '
        Me.CmbFirmNumber.Location = New System.Drawing.Point(145, 39)
        Me.CmbFirmNumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbFirmNumber.MenuManager = Me.LDBarManager
        Me.CmbFirmNumber.Name = "CmbFirmNumber"
        Me.CmbFirmNumber.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmNumber.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CmbFirmNumber.Properties.Appearance.Options.UseBackColor = True
        Me.CmbFirmNumber.Properties.Appearance.Options.UseFont = True
        Me.CmbFirmNumber.Properties.Appearance.Options.UseForeColor = True
        Me.CmbFirmNumber.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmNumber.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmNumber.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CmbFirmNumber.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CmbFirmNumber.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CmbFirmNumber.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmNumber.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmNumber.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.CmbFirmNumber.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CmbFirmNumber.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CmbFirmNumber.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CmbFirmNumber.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmNumber.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CmbFirmNumber.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbFirmNumber.Properties.AppearanceFocused.Options.UseFont = True
        Me.CmbFirmNumber.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CmbFirmNumber.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CmbFirmNumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbFirmNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CmbFirmNumber.Properties.PopupSizeable = False
        Me.CmbFirmNumber.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
        Me.CmbFirmNumber.Properties.ShowPopupShadow = False
        Me.CmbFirmNumber.Size = New System.Drawing.Size(327, 22)
        Me.CmbFirmNumber.StyleController = Me.LayoutControl1
        Me.CmbFirmNumber.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11, Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(723, 529)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.grConSlipBook
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 309)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(723, 220)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.CustomizationFormText = "Slip Book Details"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem1, Me.LayoutControlItem12, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem17, Me.LayoutControlItem18, Me.LayoutControlItem19, Me.LayoutControlItem21, Me.LayoutControlItem23, Me.LayoutControlItem2, Me.LayoutControlItem20, Me.LayoutControlGroup2, Me.EmptySpaceItem1, Me.ctxtprefix})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(723, 309)
        Me.LayoutControlGroup3.Text = "Slip Book Details"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.leexchange
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(131, 26)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(331, 26)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cTxtBookNumber
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(131, 104)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(331, 26)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.cTxtStartNumber
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(131, 130)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(331, 26)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cTxtEndNumber
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(131, 156)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(331, 26)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.cTxtEntriesAllowed
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(131, 182)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(331, 26)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.cTxtSlipBookUsed
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(131, 208)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(331, 26)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.CmbFirmNumber
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(131, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(331, 26)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.LabelControl1
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(12, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(131, 26)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.LabelControl2
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(12, 2, 2, 2)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(131, 26)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.LabelControl3
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(12, 2, 2, 2)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(131, 26)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.LabelControl4
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 78)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(12, 2, 2, 2)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(131, 26)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.LabelControl5
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 104)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Padding = New DevExpress.XtraLayout.Utils.Padding(12, 2, 2, 2)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(131, 26)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.LabelControl6
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem18"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 130)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Padding = New DevExpress.XtraLayout.Utils.Padding(12, 2, 2, 2)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(131, 26)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.LabelControl7
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem19"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 156)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Padding = New DevExpress.XtraLayout.Utils.Padding(12, 2, 2, 2)
        Me.LayoutControlItem19.Size = New System.Drawing.Size(131, 26)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.LabelControl9
        Me.LayoutControlItem21.CustomizationFormText = "LayoutControlItem21"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 182)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Padding = New DevExpress.XtraLayout.Utils.Padding(12, 2, 2, 2)
        Me.LayoutControlItem21.Size = New System.Drawing.Size(131, 26)
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextVisible = False
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.LabelControl11
        Me.LayoutControlItem23.CustomizationFormText = "LayoutControlItem23"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 208)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Padding = New DevExpress.XtraLayout.Utils.Padding(12, 2, 2, 2)
        Me.LayoutControlItem23.Size = New System.Drawing.Size(131, 22)
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem23.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.CmbDepository
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(131, 52)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(331, 26)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.CmbBookType
        Me.LayoutControlItem20.CustomizationFormText = "LayoutControlItem20"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(131, 78)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(331, 26)
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Firm No"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(462, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(237, 260)
        Me.LayoutControlGroup2.Text = "Firm No"
        Me.LayoutControlGroup2.TextLocation = DevExpress.Utils.Locations.[Default]
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.grConFirmNo
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(231, 229)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 230)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(12, 2, 2, 2)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(131, 30)
        Me.EmptySpaceItem1.Text = "Prefix"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.EmptySpaceItem1.TextVisible = True
        '
        'ctxtprefix
        '
        Me.ctxtprefix.Control = Me.ctxtslipbookprefix
        Me.ctxtprefix.Location = New System.Drawing.Point(131, 234)
        Me.ctxtprefix.Name = "ctxtprefix"
        Me.ctxtprefix.Size = New System.Drawing.Size(331, 26)
        Me.ctxtprefix.TextSize = New System.Drawing.Size(0, 0)
        Me.ctxtprefix.TextVisible = False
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
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'FrmLDSlipBookDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(723, 560)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.dnFillDisplay)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FrmLDSlipBookDetails"
        Me.Text = "Slip Book Details"
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ctxtslipbookprefix.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirmNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbBookType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbDepository.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConSlipBook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwSlipBookDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtSlipBookUsed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtEntriesAllowed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtEndNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtStartNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtBookNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leexchange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbFirmNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtprefix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

Partial Class FrmLdDirectClientMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLdDirectClientMaster))
        Me.LDBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.MainBar = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.imgReferenceMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ledpid1 = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtMainClientName = New DevExpress.XtraEditors.TextEdit()
        Me.leMainClientCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtDpCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtDpName = New DevExpress.XtraEditors.TextEdit()
        Me.grConFirm = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirm = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.grConAllData = New DevExpress.XtraGrid.GridControl()
        Me.grVwAllData = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cTxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.chkCmbFirm = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ledpid1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtMainClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leMainClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtDpCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtDpName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCmbFirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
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
        '
        'MainBar
        '
        Me.MainBar.BarAppearance.Normal.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainBar.BarAppearance.Normal.Options.UseFont = True
        Me.MainBar.BarName = "Main Bar"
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
        Me.MainBar.Text = "Main Bar"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.LDBarManager
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlTop.Size = New System.Drawing.Size(732, 31)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 480)
        Me.barDockControlBottom.Manager = Me.LDBarManager
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlBottom.Size = New System.Drawing.Size(732, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 31)
        Me.barDockControlLeft.Manager = Me.LDBarManager
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 449)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(732, 31)
        Me.barDockControlRight.Manager = Me.LDBarManager
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 449)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "Excel.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "Delete.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "Save.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "Close.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "Bulk.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "Document.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "YahooNotesAttachment_28X28.jpg")
        Me.ImageCollectionNew.Images.SetKeyName(7, "YahooNotesAttachments.jpg")
        '
        'imgReferenceMaster
        '
        Me.imgReferenceMaster.ImageStream = CType(resources.GetObject("imgReferenceMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgReferenceMaster.Images.SetKeyName(0, "Lookup.png")
        Me.imgReferenceMaster.Images.SetKeyName(1, "Query.png")
        Me.imgReferenceMaster.Images.SetKeyName(2, "ForgeignKey.png")
        Me.imgReferenceMaster.Images.SetKeyName(3, "First Key.png")
        Me.imgReferenceMaster.Images.SetKeyName(4, "Bulk.png")
        Me.imgReferenceMaster.Images.SetKeyName(5, "Key.png")
        Me.imgReferenceMaster.Images.SetKeyName(6, "Primary - Copy.png")
        Me.imgReferenceMaster.Images.SetKeyName(7, "Layer.png")
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dnFillDisplay.Appearance.Options.UseFont = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(529, 0)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(200, 29)
        Me.dnFillDisplay.TabIndex = 12
        Me.dnFillDisplay.Text = "dNavigatorEmpD"
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.Center
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ledpid1)
        Me.LayoutControl1.Controls.Add(Me.LabelControl6)
        Me.LayoutControl1.Controls.Add(Me.cTxtMainClientName)
        Me.LayoutControl1.Controls.Add(Me.leMainClientCode)
        Me.LayoutControl1.Controls.Add(Me.LabelControl4)
        Me.LayoutControl1.Controls.Add(Me.cTxtClientCode)
        Me.LayoutControl1.Controls.Add(Me.LabelControl7)
        Me.LayoutControl1.Controls.Add(Me.LabelControl3)
        Me.LayoutControl1.Controls.Add(Me.cTxtDpCode)
        Me.LayoutControl1.Controls.Add(Me.LabelControl2)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.cTxtDpName)
        Me.LayoutControl1.Controls.Add(Me.grConFirm)
        Me.LayoutControl1.Controls.Add(Me.grConAllData)
        Me.LayoutControl1.Controls.Add(Me.cTxtClientName)
        Me.LayoutControl1.Controls.Add(Me.chkCmbFirm)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControl1.Name = "LyCon"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(863, 272, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(732, 449)
        Me.LayoutControl1.TabIndex = 13
        Me.LayoutControl1.Text = "LyCon"
        '
        'ledpidtype
        '
        Me.ledpid1.Location = New System.Drawing.Point(143, 141)
        Me.ledpid1.MenuManager = Me.LDBarManager
        Me.ledpid1.Name = "ledpidtype"
        Me.ledpid1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ledpid1.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!)
        Me.ledpid1.Properties.Appearance.Options.UseBackColor = True
        Me.ledpid1.Properties.Appearance.Options.UseFont = True
        Me.ledpid1.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.ledpid1.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ledpid1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.ledpid1.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.ledpid1.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ledpid1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ledpid1.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.ledpid1.Properties.AppearanceDropDown.BorderColor = System.Drawing.Color.Blue
        Me.ledpid1.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Calibri", 7.8!)
        Me.ledpid1.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.ledpid1.Properties.AppearanceDropDown.Options.UseBorderColor = True
        Me.ledpid1.Properties.AppearanceDropDown.Options.UseFont = True
        Me.ledpid1.Properties.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.ledpid1.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Calibri", 7.8!)
        Me.ledpid1.Properties.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.ledpid1.Properties.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.ledpid1.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.ledpid1.Properties.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.ledpid1.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.ledpid1.Properties.AppearanceFocused.Font = New System.Drawing.Font("Calibri", 7.8!)
        Me.ledpid1.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.ledpid1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ledpid1.Properties.AppearanceFocused.Options.UseFont = True
        Me.ledpid1.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ledpid1.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.ledpid1.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 7.8!)
        Me.ledpid1.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.ledpid1.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.ledpid1.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ledpid1.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ledpid1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ledpid1.Properties.NullText = ""
        Me.ledpid1.Size = New System.Drawing.Size(126, 22)
        Me.ledpid1.StyleController = Me.LayoutControl1
        Me.ledpid1.TabIndex = 32
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl6.Location = New System.Drawing.Point(14, 167)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(125, 15)
        Me.LabelControl6.StyleController = Me.LayoutControl1
        Me.LabelControl6.TabIndex = 31
        Me.LabelControl6.Text = "MAIN CLIENT NAME"
        '
        'cTxtMainClientName
        '
        Me.cTxtMainClientName.Location = New System.Drawing.Point(273, 167)
        Me.cTxtMainClientName.MenuManager = Me.LDBarManager
        Me.cTxtMainClientName.Name = "cTxtMainClientName"
        Me.cTxtMainClientName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtMainClientName.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtMainClientName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtMainClientName.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtMainClientName.Properties.Appearance.Options.UseFont = True
        Me.cTxtMainClientName.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtMainClientName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtMainClientName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtMainClientName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtMainClientName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtMainClientName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtMainClientName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtMainClientName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtMainClientName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtMainClientName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtMainClientName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtMainClientName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtMainClientName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtMainClientName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtMainClientName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtMainClientName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtMainClientName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtMainClientName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtMainClientName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtMainClientName.Size = New System.Drawing.Size(227, 22)
        Me.cTxtMainClientName.StyleController = Me.LayoutControl1
        Me.cTxtMainClientName.TabIndex = 30
        '
        'leMainClientCode
        '
        Me.leMainClientCode.Location = New System.Drawing.Point(143, 167)
        Me.leMainClientCode.MenuManager = Me.LDBarManager
        Me.leMainClientCode.Name = "leMainClientCode"
        Me.leMainClientCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.leMainClientCode.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leMainClientCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.leMainClientCode.Properties.Appearance.Options.UseBackColor = True
        Me.leMainClientCode.Properties.Appearance.Options.UseFont = True
        Me.leMainClientCode.Properties.Appearance.Options.UseForeColor = True
        Me.leMainClientCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.leMainClientCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leMainClientCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.leMainClientCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.leMainClientCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.leMainClientCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.leMainClientCode.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.leMainClientCode.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leMainClientCode.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.leMainClientCode.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.leMainClientCode.Properties.AppearanceDropDown.Options.UseFont = True
        Me.leMainClientCode.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.leMainClientCode.Properties.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.leMainClientCode.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leMainClientCode.Properties.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.leMainClientCode.Properties.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.leMainClientCode.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.leMainClientCode.Properties.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.leMainClientCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.leMainClientCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leMainClientCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.leMainClientCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.leMainClientCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.leMainClientCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.leMainClientCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.leMainClientCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leMainClientCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.leMainClientCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.leMainClientCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.leMainClientCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.leMainClientCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leMainClientCode.Properties.NullText = ""
        Me.leMainClientCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leMainClientCode.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.leMainClientCode.Properties.ShowPopupShadow = False
        Me.leMainClientCode.Size = New System.Drawing.Size(126, 22)
        Me.leMainClientCode.StyleController = Me.LayoutControl1
        Me.leMainClientCode.TabIndex = 29
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl4.Location = New System.Drawing.Point(14, 63)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl4.Size = New System.Drawing.Size(125, 17)
        Me.LabelControl4.StyleController = Me.LayoutControl1
        Me.LabelControl4.TabIndex = 28
        Me.LabelControl4.Text = "CLIENT ID"
        '
        'cTxtClientCode
        '
        Me.cTxtClientCode.Location = New System.Drawing.Point(143, 63)
        Me.cTxtClientCode.MenuManager = Me.LDBarManager
        Me.cTxtClientCode.Name = "cTxtClientCode"
        Me.cTxtClientCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtClientCode.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtClientCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtClientCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtClientCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtClientCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtClientCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtClientCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtClientCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtClientCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtClientCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtClientCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtClientCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtClientCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtClientCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtClientCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtClientCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtClientCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtClientCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtClientCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtClientCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtClientCode.Size = New System.Drawing.Size(357, 22)
        Me.cTxtClientCode.StyleController = Me.LayoutControl1
        Me.cTxtClientCode.TabIndex = 27
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl7.Location = New System.Drawing.Point(14, 141)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(125, 15)
        Me.LabelControl7.StyleController = Me.LayoutControl1
        Me.LabelControl7.TabIndex = 26
        Me.LabelControl7.Text = "PID TYPE"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl3.Location = New System.Drawing.Point(14, 115)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl3.Size = New System.Drawing.Size(125, 17)
        Me.LabelControl3.StyleController = Me.LayoutControl1
        Me.LabelControl3.TabIndex = 24
        Me.LabelControl3.Text = "NSDL ID (KRA)"
        '
        'cTxtDpCode
        '
        Me.cTxtDpCode.Location = New System.Drawing.Point(143, 115)
        Me.cTxtDpCode.MenuManager = Me.LDBarManager
        Me.cTxtDpCode.Name = "cTxtDpCode"
        Me.cTxtDpCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDpCode.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDpCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDpCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtDpCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtDpCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDpCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDpCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDpCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDpCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtDpCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDpCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDpCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDpCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDpCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDpCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDpCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDpCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDpCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDpCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDpCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDpCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtDpCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDpCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDpCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        '
        'cTxtDpCode.Properties.EditFormat
        '
        Me.cTxtDpCode.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.cTxtDpCode.Properties.MaxLength = 8
        Me.cTxtDpCode.Size = New System.Drawing.Size(357, 22)
        Me.cTxtDpCode.StyleController = Me.LayoutControl1
        Me.cTxtDpCode.TabIndex = 23
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl2.Location = New System.Drawing.Point(14, 89)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl2.Size = New System.Drawing.Size(125, 17)
        Me.LabelControl2.StyleController = Me.LayoutControl1
        Me.LabelControl2.TabIndex = 16
        Me.LabelControl2.Text = "CLIENT NAME"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl1.Location = New System.Drawing.Point(14, 37)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(125, 17)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 15
        Me.LabelControl1.Text = "FIRM NAME"
        '
        'cTxtDpName
        '
        Me.cTxtDpName.Location = New System.Drawing.Point(273, 141)
        Me.cTxtDpName.MenuManager = Me.LDBarManager
        Me.cTxtDpName.Name = "cTxtDpName"
        Me.cTxtDpName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDpName.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDpName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDpName.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtDpName.Properties.Appearance.Options.UseFont = True
        Me.cTxtDpName.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDpName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDpName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDpName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDpName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtDpName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDpName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDpName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDpName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDpName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDpName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDpName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDpName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDpName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDpName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDpName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDpName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtDpName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDpName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDpName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtDpName.Size = New System.Drawing.Size(227, 22)
        Me.cTxtDpName.StyleController = Me.LayoutControl1
        Me.cTxtDpName.TabIndex = 14
        '
        'grConFirm
        '
        Me.grConFirm.Location = New System.Drawing.Point(519, 28)
        Me.grConFirm.MainView = Me.grVwFirm
        Me.grConFirm.MenuManager = Me.LDBarManager
        Me.grConFirm.Name = "grConFirm"
        Me.grConFirm.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.RepositoryItemCheckEdit2})
        Me.grConFirm.Size = New System.Drawing.Size(208, 170)
        Me.grConFirm.TabIndex = 13
        Me.grConFirm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirm})
        '
        'grVwFirm
        '
        Me.grVwFirm.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3})
        Me.grVwFirm.GridControl = Me.grConFirm
        Me.grVwFirm.Name = "grVwFirm"
        Me.grVwFirm.OptionsView.ShowAutoFilterRow = True
        Me.grVwFirm.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.Caption = "SELECT"
        Me.GridColumn1.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn1.FieldName = "SELECT"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "FIRM NAME"
        Me.GridColumn2.FieldName = "CCMFIRM_FILTER"
        Me.GridColumn2.Name = "GridColumn2"
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.Caption = "FIRM"
        Me.GridColumn3.FieldName = "FIRM"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        '
        'RepositoryItemCheckEdit2
        '
        Me.RepositoryItemCheckEdit2.AutoHeight = False
        Me.RepositoryItemCheckEdit2.Caption = "Check"
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        '
        'grConAllData
        '
        Me.grConAllData.Location = New System.Drawing.Point(2, 205)
        Me.grConAllData.MainView = Me.grVwAllData
        Me.grConAllData.MenuManager = Me.LDBarManager
        Me.grConAllData.Name = "grConAllData"
        Me.grConAllData.Size = New System.Drawing.Size(728, 242)
        Me.grConAllData.TabIndex = 4
        Me.grConAllData.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwAllData})
        '
        'grVwAllData
        '
        Me.grVwAllData.Appearance.HeaderPanel.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwAllData.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwAllData.ColumnPanelRowHeight = 35
        Me.grVwAllData.GridControl = Me.grConAllData
        Me.grVwAllData.Name = "grVwAllData"
        Me.grVwAllData.OptionsBehavior.Editable = False
        Me.grVwAllData.OptionsView.ShowAutoFilterRow = True
        Me.grVwAllData.OptionsView.ShowFooter = True
        Me.grVwAllData.OptionsView.ShowGroupPanel = False
        '
        'cTxtClientName
        '
        Me.cTxtClientName.Location = New System.Drawing.Point(143, 89)
        Me.cTxtClientName.MenuManager = Me.LDBarManager
        Me.cTxtClientName.Name = "cTxtClientName"
        Me.cTxtClientName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtClientName.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtClientName.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtClientName.Properties.Appearance.Options.UseFont = True
        Me.cTxtClientName.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtClientName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtClientName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtClientName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtClientName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtClientName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtClientName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtClientName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtClientName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtClientName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtClientName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtClientName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtClientName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtClientName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtClientName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtClientName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtClientName.Properties.Tag = "SELECT.SCHM_CODE.SCHM_SUB_TYPE.BENCH_MARK.FIXED_MANAGEMENT_FEES.MIN_FIXED_MANAGEM" & _
    "ENT_FEES.FIXED_OTHER_CHARGES.MIN_FIXED_OTHER_CHARGES.FIXED_EXPENSE_RATIO.MIN_FIX" & _
    "ED_EXPENSE_RATIO.SCHEME_NAME"
        Me.cTxtClientName.Size = New System.Drawing.Size(357, 22)
        Me.cTxtClientName.StyleController = Me.LayoutControl1
        Me.cTxtClientName.TabIndex = 6
        '
        'chkCmbFirm
        '
        Me.chkCmbFirm.Location = New System.Drawing.Point(143, 37)
        Me.chkCmbFirm.MenuManager = Me.LDBarManager
        Me.chkCmbFirm.Name = "chkCmbFirm"
        Me.chkCmbFirm.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.chkCmbFirm.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCmbFirm.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.chkCmbFirm.Properties.Appearance.Options.UseBackColor = True
        Me.chkCmbFirm.Properties.Appearance.Options.UseFont = True
        Me.chkCmbFirm.Properties.Appearance.Options.UseForeColor = True
        Me.chkCmbFirm.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.chkCmbFirm.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCmbFirm.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.chkCmbFirm.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.chkCmbFirm.Properties.AppearanceDisabled.Options.UseFont = True
        Me.chkCmbFirm.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.chkCmbFirm.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.chkCmbFirm.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCmbFirm.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.chkCmbFirm.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.chkCmbFirm.Properties.AppearanceDropDown.Options.UseFont = True
        Me.chkCmbFirm.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.chkCmbFirm.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.chkCmbFirm.Properties.AppearanceFocused.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCmbFirm.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.chkCmbFirm.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.chkCmbFirm.Properties.AppearanceFocused.Options.UseFont = True
        Me.chkCmbFirm.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.chkCmbFirm.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.chkCmbFirm.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCmbFirm.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.chkCmbFirm.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.chkCmbFirm.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.chkCmbFirm.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.chkCmbFirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCmbFirm.Size = New System.Drawing.Size(357, 22)
        Me.chkCmbFirm.StyleController = Me.LayoutControl1
        Me.chkCmbFirm.TabIndex = 5
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlGroup2, Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(732, 449)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grConAllData
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 203)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(732, 246)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem10})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(514, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(218, 203)
        Me.LayoutControlGroup2.Text = "First Directors.."
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.grConFirm
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(212, 174)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem6, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem5, Me.LayoutControlItem13, Me.LayoutControlItem17, Me.LayoutControlItem4, Me.LayoutControlItem14, Me.LayoutControlItem16, Me.LayoutControlItem18, Me.LayoutControlItem19, Me.LayoutControlItem7})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(514, 203)
        Me.LayoutControlGroup3.Text = "Primary Details.."
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chkCmbFirm
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(129, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(361, 26)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cTxtClientName
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(129, 52)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(361, 26)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cTxtDpName
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(259, 104)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(231, 26)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.LabelControl1
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(129, 26)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.LabelControl2
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(129, 26)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cTxtDpCode
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(129, 78)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(361, 26)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.LabelControl3
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 78)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(129, 26)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.LabelControl7
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 104)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(129, 26)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cTxtClientCode
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(129, 26)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(361, 26)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.LabelControl4
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(129, 26)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.leMainClientCode
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(129, 130)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(130, 26)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.cTxtMainClientName
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem18"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(259, 130)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(231, 26)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.LabelControl6
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem19"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 130)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(129, 26)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ledpid1
        Me.LayoutControlItem7.Location = New System.Drawing.Point(129, 104)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(130, 26)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'FrmLdDirectClientMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(732, 480)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.dnFillDisplay)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmLdDirectClientMaster"
        Me.Text = "Direct Client Master"
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ledpid1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtMainClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leMainClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtDpCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtDpName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCmbFirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

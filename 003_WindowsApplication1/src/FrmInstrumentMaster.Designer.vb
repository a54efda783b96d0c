<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmInstrumentMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInstrumentMaster))
        Me.LDBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.LDBarManger = New DevExpress.XtraBars.BarManager(Me.components)
        Me.MainBar = New DevExpress.XtraBars.Bar()
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl3 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl4 = New DevExpress.XtraBars.BarDockControl()
        Me.imgReferenceMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.grConFirm = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirm = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Firm = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CmbInstrumentExpDay = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cTxtInstrumentType = New DevExpress.XtraEditors.TextEdit()
        Me.ChkCmbFirm = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.CmbFirm = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.grConInstrumentDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwInstrumentDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LDBarManger, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbInstrumentExpDay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtInstrumentType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkCmbFirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.grConInstrumentDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwInstrumentDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LDBarManager
        '
        Me.LDBarManager.DockControls.Add(Me.barDockControlTop)
        Me.LDBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.LDBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.LDBarManager.DockControls.Add(Me.barDockControlRight)
        Me.LDBarManager.Form = Me
        Me.LDBarManager.HideBarsWhenMerging = False
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 31)
        Me.barDockControlTop.Manager = Me.LDBarManager
        Me.barDockControlTop.Size = New System.Drawing.Size(755, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 377)
        Me.barDockControlBottom.Manager = Me.LDBarManager
        Me.barDockControlBottom.Size = New System.Drawing.Size(755, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 31)
        Me.barDockControlLeft.Manager = Me.LDBarManager
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 346)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(755, 31)
        Me.barDockControlRight.Manager = Me.LDBarManager
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 346)
        '
        'LDBarManger
        '
        Me.LDBarManger.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.MainBar})
        Me.LDBarManger.DockControls.Add(Me.BarDockControl1)
        Me.LDBarManger.DockControls.Add(Me.BarDockControl2)
        Me.LDBarManger.DockControls.Add(Me.BarDockControl3)
        Me.LDBarManger.DockControls.Add(Me.BarDockControl4)
        Me.LDBarManger.Form = Me
        Me.LDBarManger.HideBarsWhenMerging = False
        Me.LDBarManger.Images = Me.imgReferenceMaster
        '
        'MainBar
        '
        Me.MainBar.BarAppearance.Normal.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainBar.BarAppearance.Normal.Options.UseFont = True
        Me.MainBar.BarName = "Main Menu"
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
        Me.MainBar.Text = "Main Menu"
        '
        'BarDockControl1
        '
        Me.BarDockControl1.CausesValidation = False
        Me.BarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl1.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl1.Manager = Me.LDBarManger
        Me.BarDockControl1.Size = New System.Drawing.Size(755, 31)
        '
        'BarDockControl2
        '
        Me.BarDockControl2.CausesValidation = False
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl2.Location = New System.Drawing.Point(0, 377)
        Me.BarDockControl2.Manager = Me.LDBarManger
        Me.BarDockControl2.Size = New System.Drawing.Size(755, 0)
        '
        'BarDockControl3
        '
        Me.BarDockControl3.CausesValidation = False
        Me.BarDockControl3.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl3.Location = New System.Drawing.Point(0, 31)
        Me.BarDockControl3.Manager = Me.LDBarManger
        Me.BarDockControl3.Size = New System.Drawing.Size(0, 346)
        '
        'BarDockControl4
        '
        Me.BarDockControl4.CausesValidation = False
        Me.BarDockControl4.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl4.Location = New System.Drawing.Point(755, 31)
        Me.BarDockControl4.Manager = Me.LDBarManger
        Me.BarDockControl4.Size = New System.Drawing.Size(0, 346)
        '
        'imgReferenceMaster
        '
        Me.imgReferenceMaster.ImageStream = CType(resources.GetObject("imgReferenceMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgReferenceMaster.Images.SetKeyName(0, "Del.bmp")
        Me.imgReferenceMaster.Images.SetKeyName(1, "Create.bmp")
        Me.imgReferenceMaster.Images.SetKeyName(2, "Find.bmp")
        Me.imgReferenceMaster.Images.SetKeyName(3, "Save.bmp")
        Me.imgReferenceMaster.Images.SetKeyName(4, "Undo.bmp")
        Me.imgReferenceMaster.Images.SetKeyName(5, "Cancel.bmp")
        Me.imgReferenceMaster.Images.SetKeyName(6, "Exit.bmp")
        Me.imgReferenceMaster.Images.SetKeyName(7, "Refresh.bmp")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.LabelControl3)
        Me.LayoutControl1.Controls.Add(Me.LabelControl2)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.grConFirm)
        Me.LayoutControl1.Controls.Add(Me.CmbInstrumentExpDay)
        Me.LayoutControl1.Controls.Add(Me.cTxtInstrumentType)
        Me.LayoutControl1.Controls.Add(Me.ChkCmbFirm)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(1061, 105, 250, 350))
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(755, 109)
        Me.LayoutControl1.TabIndex = 8
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.Location = New System.Drawing.Point(14, 87)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl3.Size = New System.Drawing.Size(147, 17)
        Me.LabelControl3.StyleController = Me.LayoutControl1
        Me.LabelControl3.TabIndex = 12
        Me.LabelControl3.Text = "Expiry Day"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Location = New System.Drawing.Point(14, 61)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl2.Size = New System.Drawing.Size(147, 17)
        Me.LabelControl2.StyleController = Me.LayoutControl1
        Me.LabelControl2.TabIndex = 11
        Me.LabelControl2.Text = "Instrument Type"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Location = New System.Drawing.Point(14, 35)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(147, 17)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 10
        Me.LabelControl1.Text = "Firm"
        '
        'grConFirm
        '
        Me.grConFirm.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirm.Location = New System.Drawing.Point(496, 28)
        Me.grConFirm.MainView = Me.grVwFirm
        Me.grConFirm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirm.MenuManager = Me.LDBarManager
        Me.grConFirm.Name = "grConFirm"
        Me.grConFirm.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.grConFirm.Size = New System.Drawing.Size(233, 88)
        Me.grConFirm.TabIndex = 9
        Me.grConFirm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirm})
        '
        'grVwFirm
        '
        Me.grVwFirm.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.Firm})
        Me.grVwFirm.DetailHeight = 292
        Me.grVwFirm.GridControl = Me.grConFirm
        Me.grVwFirm.Name = "grVwFirm"
        Me.grVwFirm.OptionsBehavior.Editable = False
        Me.grVwFirm.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Active"
        Me.GridColumn1.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn1.CustomizationCaption = "Active"
        Me.GridColumn1.FieldName = "Active"
        Me.GridColumn1.Name = "Active_Global"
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
        Me.GridColumn2.Caption = "Firm ID"
        Me.GridColumn2.FieldName = "Firm ID"
        Me.GridColumn2.Name = "Firmcd"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'Firm
        '
        Me.Firm.Caption = "Firm"
        Me.Firm.FieldName = "Firm"
        Me.Firm.Name = "Firm"
        Me.Firm.Visible = True
        Me.Firm.VisibleIndex = 2
        '
        'CmbInstrumentExpDay
        '
        Me.CmbInstrumentExpDay.Location = New System.Drawing.Point(165, 87)
        Me.CmbInstrumentExpDay.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbInstrumentExpDay.MenuManager = Me.LDBarManager
        Me.CmbInstrumentExpDay.Name = "CmbInstrumentExpDay"
        Me.CmbInstrumentExpDay.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CmbInstrumentExpDay.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbInstrumentExpDay.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CmbInstrumentExpDay.Properties.Appearance.Options.UseBackColor = True
        Me.CmbInstrumentExpDay.Properties.Appearance.Options.UseFont = True
        Me.CmbInstrumentExpDay.Properties.Appearance.Options.UseForeColor = True
        Me.CmbInstrumentExpDay.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CmbInstrumentExpDay.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbInstrumentExpDay.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CmbInstrumentExpDay.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CmbInstrumentExpDay.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CmbInstrumentExpDay.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CmbInstrumentExpDay.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CmbInstrumentExpDay.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbInstrumentExpDay.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CmbInstrumentExpDay.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.CmbInstrumentExpDay.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CmbInstrumentExpDay.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CmbInstrumentExpDay.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CmbInstrumentExpDay.Properties.AppearanceFocused.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbInstrumentExpDay.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CmbInstrumentExpDay.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbInstrumentExpDay.Properties.AppearanceFocused.Options.UseFont = True
        Me.CmbInstrumentExpDay.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbInstrumentExpDay.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CmbInstrumentExpDay.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbInstrumentExpDay.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CmbInstrumentExpDay.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CmbInstrumentExpDay.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CmbInstrumentExpDay.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CmbInstrumentExpDay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.CmbInstrumentExpDay.Properties.Items.AddRange(New Object() {"MON", "TUE", "WED", "THU", "FRI", "SAT", "SUN"})
        Me.CmbInstrumentExpDay.Size = New System.Drawing.Size(154, 22)
        Me.CmbInstrumentExpDay.StyleController = Me.LayoutControl1
        Me.CmbInstrumentExpDay.TabIndex = 8
        '
        'cTxtInstrumentType
        '
        Me.cTxtInstrumentType.Location = New System.Drawing.Point(165, 61)
        Me.cTxtInstrumentType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtInstrumentType.MenuManager = Me.LDBarManager
        Me.cTxtInstrumentType.Name = "cTxtInstrumentType"
        Me.cTxtInstrumentType.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtInstrumentType.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtInstrumentType.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtInstrumentType.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtInstrumentType.Properties.Appearance.Options.UseFont = True
        Me.cTxtInstrumentType.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtInstrumentType.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtInstrumentType.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtInstrumentType.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtInstrumentType.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtInstrumentType.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtInstrumentType.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtInstrumentType.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtInstrumentType.Properties.AppearanceFocused.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtInstrumentType.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtInstrumentType.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtInstrumentType.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtInstrumentType.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtInstrumentType.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtInstrumentType.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtInstrumentType.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtInstrumentType.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtInstrumentType.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtInstrumentType.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtInstrumentType.Size = New System.Drawing.Size(176, 22)
        Me.cTxtInstrumentType.StyleController = Me.LayoutControl1
        Me.cTxtInstrumentType.TabIndex = 6
        '
        'ChkCmbFirm
        '
        Me.ChkCmbFirm.Location = New System.Drawing.Point(165, 35)
        Me.ChkCmbFirm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ChkCmbFirm.MenuManager = Me.LDBarManager
        Me.ChkCmbFirm.Name = "ChkCmbFirm"
        Me.ChkCmbFirm.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ChkCmbFirm.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCmbFirm.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.ChkCmbFirm.Properties.Appearance.Options.UseBackColor = True
        Me.ChkCmbFirm.Properties.Appearance.Options.UseFont = True
        Me.ChkCmbFirm.Properties.Appearance.Options.UseForeColor = True
        Me.ChkCmbFirm.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.ChkCmbFirm.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCmbFirm.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.ChkCmbFirm.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.ChkCmbFirm.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ChkCmbFirm.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ChkCmbFirm.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.ChkCmbFirm.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCmbFirm.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.ChkCmbFirm.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.ChkCmbFirm.Properties.AppearanceDropDown.Options.UseFont = True
        Me.ChkCmbFirm.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.ChkCmbFirm.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.ChkCmbFirm.Properties.AppearanceFocused.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCmbFirm.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.ChkCmbFirm.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ChkCmbFirm.Properties.AppearanceFocused.Options.UseFont = True
        Me.ChkCmbFirm.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ChkCmbFirm.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.ChkCmbFirm.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCmbFirm.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.ChkCmbFirm.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.ChkCmbFirm.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ChkCmbFirm.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ChkCmbFirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.ChkCmbFirm.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.ChkCmbFirm.Size = New System.Drawing.Size(312, 22)
        Me.ChkCmbFirm.StyleController = Me.LayoutControl1
        Me.ChkCmbFirm.TabIndex = 5
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "layoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(734, 121)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "Header"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.CmbFirm, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.EmptySpaceItem1, Me.EmptySpaceItem2})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(491, 121)
        Me.LayoutControlGroup2.Text = "Header"
        '
        'CmbFirm
        '
        Me.CmbFirm.Control = Me.ChkCmbFirm
        Me.CmbFirm.CustomizationFormText = "CmbFirm"
        Me.CmbFirm.Location = New System.Drawing.Point(151, 0)
        Me.CmbFirm.Name = "CmbFirm"
        Me.CmbFirm.Size = New System.Drawing.Size(316, 26)
        Me.CmbFirm.TextSize = New System.Drawing.Size(0, 0)
        Me.CmbFirm.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cTxtInstrumentType
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(151, 26)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(180, 26)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.CmbInstrumentExpDay
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(151, 52)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(158, 26)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.LabelControl1
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(151, 26)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.LabelControl2
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(151, 26)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.LabelControl3
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(151, 26)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(309, 52)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(158, 26)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(331, 26)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(136, 26)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.CustomizationFormText = "Firm"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(491, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(243, 121)
        Me.LayoutControlGroup3.Text = "Firm"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grConFirm
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(237, 92)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.grConInstrumentDetails)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(0, 140)
        Me.LayoutControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.Root = Me.LayoutControlGroup4
        Me.LayoutControl2.Size = New System.Drawing.Size(755, 237)
        Me.LayoutControl2.TabIndex = 9
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'grConInstrumentDetails
        '
        Me.grConInstrumentDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConInstrumentDetails.Location = New System.Drawing.Point(2, 2)
        Me.grConInstrumentDetails.MainView = Me.grVwInstrumentDetails
        Me.grConInstrumentDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConInstrumentDetails.MenuManager = Me.LDBarManager
        Me.grConInstrumentDetails.Name = "grConInstrumentDetails"
        Me.grConInstrumentDetails.Size = New System.Drawing.Size(751, 233)
        Me.grConInstrumentDetails.TabIndex = 4
        Me.grConInstrumentDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwInstrumentDetails})
        '
        'grVwInstrumentDetails
        '
        Me.grVwInstrumentDetails.Appearance.HeaderPanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwInstrumentDetails.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwInstrumentDetails.ColumnPanelRowHeight = 33
        Me.grVwInstrumentDetails.DetailHeight = 292
        Me.grVwInstrumentDetails.GridControl = Me.grConInstrumentDetails
        Me.grVwInstrumentDetails.Name = "grVwInstrumentDetails"
        Me.grVwInstrumentDetails.OptionsBehavior.Editable = False
        Me.grVwInstrumentDetails.OptionsView.ShowAutoFilterRow = True
        Me.grVwInstrumentDetails.OptionsView.ShowFooter = True
        Me.grVwInstrumentDetails.OptionsView.ShowGroupPanel = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup4.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup4.GroupBordersVisible = False
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4})
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(755, 237)
        Me.LayoutControlGroup4.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.grConInstrumentDetails
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(755, 237)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(551, 2)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(200, 22)
        Me.dnFillDisplay.TabIndex = 13
        Me.dnFillDisplay.Text = "dnFillDisplay"
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        '
        'FrmInstrumentMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(755, 377)
        Me.Controls.Add(Me.dnFillDisplay)
        Me.Controls.Add(Me.LayoutControl2)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Controls.Add(Me.BarDockControl3)
        Me.Controls.Add(Me.BarDockControl4)
        Me.Controls.Add(Me.BarDockControl2)
        Me.Controls.Add(Me.BarDockControl1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FrmInstrumentMaster"
        Me.Text = "Instrument Master"
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LDBarManger, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbInstrumentExpDay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtInstrumentType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkCmbFirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.grConInstrumentDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwInstrumentDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LDBarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl3 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl4 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents LDBarManger As DevExpress.XtraBars.BarManager
    Friend WithEvents MainBar As DevExpress.XtraBars.Bar
    Friend WithEvents imgReferenceMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents grConInstrumentDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwInstrumentDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConFirm As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwFirm As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CmbInstrumentExpDay As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cTxtInstrumentType As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents CmbFirm As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dnFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents ChkCmbFirm As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Firm As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
End Class

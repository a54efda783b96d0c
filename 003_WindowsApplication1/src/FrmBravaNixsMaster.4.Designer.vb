Partial Class FrmBravaNixsMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBravaNixsMaster))
        Me.LDBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.MainBar = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.imgReferenceMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtClearingCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtShortScripName = New DevExpress.XtraEditors.TextEdit()
        Me.cmbcommoditygroup = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.ChkRMSFee = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.ChkAgriScrip = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.ChkCmbFirmName = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.GrConExcelDerivatives = New DevExpress.XtraGrid.GridControl()
        Me.GrVwExcelDerivatives = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ChkCommodityT2T = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtTradeableLot = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtNumPrice = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtNumerator = New DevExpress.XtraEditors.TextEdit()
        Me.CcboCompulsoryDemat = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.chkExcludeSTT = New DevExpress.XtraEditors.CheckEdit()
        Me.CcboUnitofTrading = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CcboUnitOfMeasurement = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.DtContractExpiry = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.grConFirmNumber = New DevExpress.XtraGrid.GridControl()
        Me.GrVwFirmNumber = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtDPrice = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtDenom = New DevExpress.XtraEditors.TextEdit()
        Me.SpContractPeriod = New DevExpress.XtraEditors.SpinEdit()
        Me.cTxtBaseUnit = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtContractMul = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtSearchCode = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtFoUnderlying = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtReuters = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtBloomberg = New DevExpress.XtraEditors.TextEdit()
        Me.LeInstrumentType = New DevExpress.XtraEditors.LookUpEdit()
        Me.cTxtCUSIP = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtSeedol = New DevExpress.XtraEditors.TextEdit()
        Me.LeCashSearchCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkPhysical = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem39 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem41 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem48 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem53 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem57 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem58 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem35 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem42 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem46 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem40 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem47 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem49 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem50 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem51 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem52 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem54 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem55 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem56 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem59 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.StyleControllerLabel = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.StyleControllerText = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.grConDerivativesMaster = New DevExpress.XtraGrid.GridControl()
        Me.grVwDerivativesMast = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Sr = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.ctxtexchangetoken = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem60 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.LayoutControlItem61 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ctxtClearingCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtShortScripName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbcommoditygroup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkRMSFee.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkAgriScrip.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkCmbFirmName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrConExcelDerivatives, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwExcelDerivatives, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkCommodityT2T.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtTradeableLot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtNumPrice.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtNumerator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CcboCompulsoryDemat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkExcludeSTT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CcboUnitofTrading.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CcboUnitOfMeasurement.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtContractExpiry.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtContractExpiry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirmNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwFirmNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtDPrice.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtDenom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpContractPeriod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtBaseUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtContractMul.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtSearchCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtFoUnderlying.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtReuters.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtBloomberg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeInstrumentType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtCUSIP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtSeedol.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeCashSearchCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPhysical.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleControllerLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleControllerText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConDerivativesMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwDerivativesMast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtexchangetoken.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem60, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem61, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.barDockControlTop.Manager = Me.LDBarManager
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlTop.Size = New System.Drawing.Size(852, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 627)
        Me.barDockControlBottom.Manager = Me.LDBarManager
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlBottom.Size = New System.Drawing.Size(852, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.LDBarManager
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 598)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(852, 29)
        Me.barDockControlRight.Manager = Me.LDBarManager
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 598)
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
        Me.LayoutControl1.Controls.Add(Me.LabelControl29)
        Me.LayoutControl1.Controls.Add(Me.ctxtexchangetoken)
        Me.LayoutControl1.Controls.Add(Me.ctxtClearingCode)
        Me.LayoutControl1.Controls.Add(Me.LabelControl28)
        Me.LayoutControl1.Controls.Add(Me.ctxtShortScripName)
        Me.LayoutControl1.Controls.Add(Me.cmbcommoditygroup)
        Me.LayoutControl1.Controls.Add(Me.LabelControl27)
        Me.LayoutControl1.Controls.Add(Me.LabelControl26)
        Me.LayoutControl1.Controls.Add(Me.LabelControl25)
        Me.LayoutControl1.Controls.Add(Me.ChkRMSFee)
        Me.LayoutControl1.Controls.Add(Me.LabelControl9)
        Me.LayoutControl1.Controls.Add(Me.ChkAgriScrip)
        Me.LayoutControl1.Controls.Add(Me.LabelControl22)
        Me.LayoutControl1.Controls.Add(Me.ChkCmbFirmName)
        Me.LayoutControl1.Controls.Add(Me.GrConExcelDerivatives)
        Me.LayoutControl1.Controls.Add(Me.ChkCommodityT2T)
        Me.LayoutControl1.Controls.Add(Me.LabelControl10)
        Me.LayoutControl1.Controls.Add(Me.cTxtTradeableLot)
        Me.LayoutControl1.Controls.Add(Me.cTxtNumPrice)
        Me.LayoutControl1.Controls.Add(Me.cTxtNumerator)
        Me.LayoutControl1.Controls.Add(Me.CcboCompulsoryDemat)
        Me.LayoutControl1.Controls.Add(Me.chkExcludeSTT)
        Me.LayoutControl1.Controls.Add(Me.CcboUnitofTrading)
        Me.LayoutControl1.Controls.Add(Me.CcboUnitOfMeasurement)
        Me.LayoutControl1.Controls.Add(Me.DtContractExpiry)
        Me.LayoutControl1.Controls.Add(Me.LabelControl21)
        Me.LayoutControl1.Controls.Add(Me.LabelControl18)
        Me.LayoutControl1.Controls.Add(Me.LabelControl24)
        Me.LayoutControl1.Controls.Add(Me.LabelControl16)
        Me.LayoutControl1.Controls.Add(Me.LabelControl15)
        Me.LayoutControl1.Controls.Add(Me.LabelControl23)
        Me.LayoutControl1.Controls.Add(Me.LabelControl17)
        Me.LayoutControl1.Controls.Add(Me.LabelControl20)
        Me.LayoutControl1.Controls.Add(Me.LabelControl19)
        Me.LayoutControl1.Controls.Add(Me.LabelControl14)
        Me.LayoutControl1.Controls.Add(Me.LabelControl13)
        Me.LayoutControl1.Controls.Add(Me.LabelControl12)
        Me.LayoutControl1.Controls.Add(Me.LabelControl11)
        Me.LayoutControl1.Controls.Add(Me.LabelControl8)
        Me.LayoutControl1.Controls.Add(Me.LabelControl7)
        Me.LayoutControl1.Controls.Add(Me.LabelControl6)
        Me.LayoutControl1.Controls.Add(Me.LabelControl5)
        Me.LayoutControl1.Controls.Add(Me.LabelControl4)
        Me.LayoutControl1.Controls.Add(Me.LabelControl2)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.grConFirmNumber)
        Me.LayoutControl1.Controls.Add(Me.LabelControl3)
        Me.LayoutControl1.Controls.Add(Me.cTxtDPrice)
        Me.LayoutControl1.Controls.Add(Me.cTxtDenom)
        Me.LayoutControl1.Controls.Add(Me.SpContractPeriod)
        Me.LayoutControl1.Controls.Add(Me.cTxtBaseUnit)
        Me.LayoutControl1.Controls.Add(Me.cTxtContractMul)
        Me.LayoutControl1.Controls.Add(Me.cTxtSearchCode)
        Me.LayoutControl1.Controls.Add(Me.cTxtFoUnderlying)
        Me.LayoutControl1.Controls.Add(Me.cTxtReuters)
        Me.LayoutControl1.Controls.Add(Me.cTxtBloomberg)
        Me.LayoutControl1.Controls.Add(Me.LeInstrumentType)
        Me.LayoutControl1.Controls.Add(Me.cTxtCUSIP)
        Me.LayoutControl1.Controls.Add(Me.cTxtSeedol)
        Me.LayoutControl1.Controls.Add(Me.LeCashSearchCode)
        Me.LayoutControl1.Controls.Add(Me.chkPhysical)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(601, 247, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(852, 448)
        Me.LayoutControl1.TabIndex = 4
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ctxtClearingCode
        '
        Me.ctxtClearingCode.Location = New System.Drawing.Point(595, 402)
        Me.ctxtClearingCode.MenuManager = Me.LDBarManager
        Me.ctxtClearingCode.Name = "ctxtClearingCode"
        Me.ctxtClearingCode.Size = New System.Drawing.Size(247, 20)
        Me.ctxtClearingCode.StyleController = Me.LayoutControl1
        Me.ctxtClearingCode.TabIndex = 87
        '
        'LabelControl28
        '
        Me.LabelControl28.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl28.Appearance.Options.UseFont = True
        Me.LabelControl28.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl28.Location = New System.Drawing.Point(14, 56)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(113, 14)
        Me.LabelControl28.StyleController = Me.LayoutControl1
        Me.LabelControl28.TabIndex = 86
        Me.LabelControl28.Text = " Short Scrip Name"
        '
        'ctxtShortScripName
        '
        Me.ctxtShortScripName.Location = New System.Drawing.Point(131, 56)
        Me.ctxtShortScripName.MenuManager = Me.LDBarManager
        Me.ctxtShortScripName.Name = "ctxtShortScripName"
        Me.ctxtShortScripName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ctxtShortScripName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtShortScripName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.ctxtShortScripName.Properties.Appearance.Options.UseBackColor = True
        Me.ctxtShortScripName.Properties.Appearance.Options.UseFont = True
        Me.ctxtShortScripName.Properties.Appearance.Options.UseForeColor = True
        Me.ctxtShortScripName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtShortScripName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.ctxtShortScripName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtShortScripName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ctxtShortScripName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.ctxtShortScripName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtShortScripName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.ctxtShortScripName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ctxtShortScripName.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtShortScripName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ctxtShortScripName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtShortScripName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.ctxtShortScripName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtShortScripName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ctxtShortScripName.Size = New System.Drawing.Size(388, 20)
        Me.ctxtShortScripName.StyleController = Me.LayoutControl1
        Me.ctxtShortScripName.TabIndex = 85
        '
        'cmbcommoditygroup
        '
        Me.cmbcommoditygroup.EditValue = ""
        Me.cmbcommoditygroup.Location = New System.Drawing.Point(188, 402)
        Me.cmbcommoditygroup.MenuManager = Me.LDBarManager
        Me.cmbcommoditygroup.Name = "cmbcommoditygroup"
        Me.cmbcommoditygroup.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cmbcommoditygroup.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcommoditygroup.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cmbcommoditygroup.Properties.Appearance.Options.UseBackColor = True
        Me.cmbcommoditygroup.Properties.Appearance.Options.UseFont = True
        Me.cmbcommoditygroup.Properties.Appearance.Options.UseForeColor = True
        Me.cmbcommoditygroup.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcommoditygroup.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cmbcommoditygroup.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cmbcommoditygroup.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cmbcommoditygroup.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcommoditygroup.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.cmbcommoditygroup.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cmbcommoditygroup.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.cmbcommoditygroup.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cmbcommoditygroup.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcommoditygroup.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cmbcommoditygroup.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cmbcommoditygroup.Properties.AppearanceFocused.Options.UseFont = True
        Me.cmbcommoditygroup.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cmbcommoditygroup.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcommoditygroup.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cmbcommoditygroup.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cmbcommoditygroup.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cmbcommoditygroup.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbcommoditygroup.Properties.Items.AddRange(New Object() {"", "A", "B", "C"})
        Me.cmbcommoditygroup.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbcommoditygroup.Size = New System.Drawing.Size(164, 20)
        Me.cmbcommoditygroup.StyleController = Me.LayoutControl1
        Me.cmbcommoditygroup.TabIndex = 83
        '
        'LabelControl27
        '
        Me.LabelControl27.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl27.Appearance.Options.UseFont = True
        Me.LabelControl27.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl27.Location = New System.Drawing.Point(10, 398)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl27.Size = New System.Drawing.Size(174, 16)
        Me.LabelControl27.StyleController = Me.LayoutControl1
        Me.LabelControl27.TabIndex = 56
        Me.LabelControl27.Text = " Commodity Group"
        '
        'LabelControl26
        '
        Me.LabelControl26.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl26.Appearance.Options.UseFont = True
        Me.LabelControl26.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl26.Location = New System.Drawing.Point(253, 248)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(83, 14)
        Me.LabelControl26.StyleController = Me.LayoutControl1
        Me.LabelControl26.TabIndex = 81
        Me.LabelControl26.Text = " Exclude STT"
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl25.Appearance.Options.UseFont = True
        Me.LabelControl25.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl25.Location = New System.Drawing.Point(14, 272)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl25.Size = New System.Drawing.Size(113, 16)
        Me.LabelControl25.StyleController = Me.LayoutControl1
        Me.LabelControl25.TabIndex = 82
        Me.LabelControl25.Text = " Cash Search Code"
        '
        'ChkRMSFee
        '
        Me.ChkRMSFee.Location = New System.Drawing.Point(435, 354)
        Me.ChkRMSFee.MenuManager = Me.LDBarManager
        Me.ChkRMSFee.Name = "ChkRMSFee"
        Me.ChkRMSFee.Properties.Caption = ""
        Me.ChkRMSFee.Size = New System.Drawing.Size(31, 19)
        Me.ChkRMSFee.StyleController = Me.LayoutControl1
        Me.ChkRMSFee.TabIndex = 81
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl9.Location = New System.Drawing.Point(356, 354)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(75, 14)
        Me.LabelControl9.StyleController = Me.LayoutControl1
        Me.LabelControl9.TabIndex = 80
        Me.LabelControl9.Text = " RMS Fee"
        '
        'ChkAgriScrip
        '
        Me.ChkAgriScrip.Location = New System.Drawing.Point(435, 378)
        Me.ChkAgriScrip.MenuManager = Me.LDBarManager
        Me.ChkAgriScrip.Name = "ChkAgriScrip"
        Me.ChkAgriScrip.Properties.Caption = ""
        Me.ChkAgriScrip.Size = New System.Drawing.Size(31, 19)
        Me.ChkAgriScrip.StyleController = Me.LayoutControl1
        Me.ChkAgriScrip.TabIndex = 79
        '
        'LabelControl22
        '
        Me.LabelControl22.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl22.Appearance.Options.UseFont = True
        Me.LabelControl22.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl22.Location = New System.Drawing.Point(356, 378)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(75, 14)
        Me.LabelControl22.StyleController = Me.LayoutControl1
        Me.LabelControl22.TabIndex = 78
        Me.LabelControl22.Text = " Agri Scrip"
        '
        'ChkCmbFirmName
        '
        Me.ChkCmbFirmName.Location = New System.Drawing.Point(131, 32)
        Me.ChkCmbFirmName.MenuManager = Me.LDBarManager
        Me.ChkCmbFirmName.Name = "ChkCmbFirmName"
        Me.ChkCmbFirmName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ChkCmbFirmName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCmbFirmName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.ChkCmbFirmName.Properties.Appearance.Options.UseBackColor = True
        Me.ChkCmbFirmName.Properties.Appearance.Options.UseFont = True
        Me.ChkCmbFirmName.Properties.Appearance.Options.UseForeColor = True
        Me.ChkCmbFirmName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.ChkCmbFirmName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCmbFirmName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.ChkCmbFirmName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.ChkCmbFirmName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ChkCmbFirmName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.ChkCmbFirmName.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.ChkCmbFirmName.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCmbFirmName.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.ChkCmbFirmName.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.ChkCmbFirmName.Properties.AppearanceDropDown.Options.UseFont = True
        Me.ChkCmbFirmName.Properties.AppearanceDropDown.Options.UseForeColor = True
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub
End Class

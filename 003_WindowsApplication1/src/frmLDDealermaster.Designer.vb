Partial Class frmLDDealermaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLDDealermaster))
        Me.LayCtrlSubGroup = New DevExpress.XtraLayout.LayoutControl
        Me.ntxtmobile = New DevExpress.XtraEditors.TextEdit
        Me.ctxtemailbcc = New DevExpress.XtraEditors.TextEdit
        Me.ctxtemailcc = New DevExpress.XtraEditors.TextEdit
        Me.txtnSsharepercent = New DevExpress.XtraEditors.TextEdit
        Me.txtnFsharepercent = New DevExpress.XtraEditors.TextEdit
        Me.ctxtipaddress = New DevExpress.XtraEditors.TextEdit
        Me.Cbocategory = New DevExpress.XtraEditors.ComboBoxEdit
        Me.ctxtemailaddress = New DevExpress.XtraEditors.TextEdit
        Me.Cbomapping = New DevExpress.XtraEditors.ComboBoxEdit
        Me.ChkDefaultDealer = New DevExpress.XtraEditors.CheckEdit
        Me.ctxtCtclFoCode = New DevExpress.XtraEditors.TextEdit
        Me.ctxtCtclCashCode = New DevExpress.XtraEditors.TextEdit
        Me.ctxtCurrFoCode = New DevExpress.XtraEditors.TextEdit
        Me.grconFirmDetails = New DevExpress.XtraGrid.GridControl
        Me.grVwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit
        Me.CtxtDealerName = New DevExpress.XtraEditors.TextEdit
        Me.ctxtDealerCode = New DevExpress.XtraEditors.TextEdit
        Me.ctxtCountry = New DevExpress.XtraEditors.TextEdit
        Me.ctxtAdd2 = New DevExpress.XtraEditors.TextEdit
        Me.ctxtState = New DevExpress.XtraEditors.TextEdit
        Me.ntxtPinCode = New DevExpress.XtraEditors.TextEdit
        Me.ctxtCity = New DevExpress.XtraEditors.TextEdit
        Me.ctxtAdd1 = New DevExpress.XtraEditors.TextEdit
        Me.ctxtAdd3 = New DevExpress.XtraEditors.TextEdit
        Me.leBranchCode = New DevExpress.XtraEditors.LookUpEdit
        Me.ChkDealerInActive = New DevExpress.XtraEditors.CheckEdit
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.laygrpRoot = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleLabelItem11 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup
        Me.laygrpAddress = New DevExpress.XtraLayout.LayoutControlGroup
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleLabelItem8 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.SimpleLabelItem9 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.SimpleLabelItem10 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.layitemState = New DevExpress.XtraLayout.LayoutControlItem
        Me.layitemCountry = New DevExpress.XtraLayout.LayoutControlItem
        Me.layitemCity = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.SimpleLabelItem7 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.SimpleLabelItem12 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lblemailaddress = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleLabelItem13 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.SimpleLabelItem15 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.SimpleLabelItem16 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleLabelItem17 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.lblnFsharepercent = New DevExpress.XtraLayout.SimpleLabelItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lblnSsharepercent = New DevExpress.XtraLayout.SimpleLabelItem
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleSeparator2 = New DevExpress.XtraLayout.SimpleSeparator
        Me.SimpleLabelItem19 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleLabelItem21 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleLabelItem20 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleLabelItem18 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lblDealerInactive = New DevExpress.XtraLayout.SimpleLabelItem
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.grconProduct = New DevExpress.XtraGrid.GridControl
        Me.grVwProduct = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepChkEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.pnlGrid = New DevExpress.XtraEditors.PanelControl
        Me.grconExchCash = New DevExpress.XtraGrid.GridControl
        Me.grVwExchCash = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.repchkcash = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl
        Me.CtxtMnuSelectAll = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectAllmnu = New System.Windows.Forms.ToolStripMenuItem
        Me.UnSelectAllmnu = New System.Windows.Forms.ToolStripMenuItem
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.SimpleLabelItem14 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlSubGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlSubGroup.SuspendLayout()
        CType(Me.ntxtmobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtemailbcc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtemailcc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtnSsharepercent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtnFsharepercent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtipaddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cbocategory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtemailaddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cbomapping.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkDefaultDealer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCtclFoCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCtclCashCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCurrFoCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CtxtDealerName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDealerCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leBranchCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkDealerInActive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.laygrpAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layitemState, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layitemCountry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layitemCity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblemailaddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblnFsharepercent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblnSsharepercent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDealerInactive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGrid.SuspendLayout()
        CType(Me.grconExchCash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwExchCash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repchkcash, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CtxtMnuSelectAll.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.pnlGrid)
        Me.MainPanel.Controls.Add(Me.LayCtrlSubGroup)
        Me.MainPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MainPanel.Size = New System.Drawing.Size(822, 593)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlSubGroup, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.pnlGrid, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 583)
        Me.grConAllData.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grConAllData.Size = New System.Drawing.Size(818, 8)
        Me.grConAllData.Visible = False
        '
        'LayCtrlSubGroup
        '
        Me.LayCtrlSubGroup.Controls.Add(Me.ntxtmobile)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtemailbcc)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtemailcc)
        Me.LayCtrlSubGroup.Controls.Add(Me.txtnSsharepercent)
        Me.LayCtrlSubGroup.Controls.Add(Me.txtnFsharepercent)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtipaddress)
        Me.LayCtrlSubGroup.Controls.Add(Me.Cbocategory)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtemailaddress)
        Me.LayCtrlSubGroup.Controls.Add(Me.Cbomapping)
        Me.LayCtrlSubGroup.Controls.Add(Me.ChkDefaultDealer)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtCtclFoCode)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtCtclCashCode)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtCurrFoCode)
        Me.LayCtrlSubGroup.Controls.Add(Me.grconFirmDetails)
        Me.LayCtrlSubGroup.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayCtrlSubGroup.Controls.Add(Me.CtxtDealerName)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtDealerCode)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtCountry)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtAdd2)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtState)
        Me.LayCtrlSubGroup.Controls.Add(Me.ntxtPinCode)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtCity)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtAdd1)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtAdd3)
        Me.LayCtrlSubGroup.Controls.Add(Me.leBranchCode)
        Me.LayCtrlSubGroup.Controls.Add(Me.ChkDealerInActive)
        Me.LayCtrlSubGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayCtrlSubGroup.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem13})
        Me.LayCtrlSubGroup.Images = Me.imageCollection1
        Me.LayCtrlSubGroup.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlSubGroup.Margin = New System.Windows.Forms.Padding(2)
        Me.LayCtrlSubGroup.Name = MainConfiguration.GetString(5155482)
        Me.LayCtrlSubGroup.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(503, 254, 459, 734)
        Me.LayCtrlSubGroup.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlSubGroup.Root = Me.laygrpRoot
        Me.LayCtrlSubGroup.Size = New System.Drawing.Size(818, 417)
        Me.LayCtrlSubGroup.StyleController = Me.StyleController
        Me.LayCtrlSubGroup.TabIndex = 3
        Me.LayCtrlSubGroup.Text = MainConfiguration.GetString(1238601)
        '
        'ntxtmobile
        '
        Me.ntxtmobile.Location = New System.Drawing.Point(358, 174)
        Me.ntxtmobile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ntxtmobile.Name = MainConfiguration.GetString(5247977)
        Me.ntxtmobile.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtmobile.Properties.Appearance.Options.UseFont = True
        Me.ntxtmobile.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ntxtmobile.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ntxtmobile.Properties.MaxLength = 12
        Me.ntxtmobile.Size = New System.Drawing.Size(203, 20)
        Me.ntxtmobile.StyleController = Me.LayCtrlSubGroup
        Me.ntxtmobile.TabIndex = 14
        '
        'ctxtemailbcc
        '
        Me.ctxtemailbcc.Location = New System.Drawing.Point(358, 198)
        Me.ctxtemailbcc.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtemailbcc.Name = MainConfiguration.GetString(3799014)
        Me.ctxtemailbcc.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtemailbcc.Properties.Appearance.Options.UseFont = True
        Me.ctxtemailbcc.Size = New System.Drawing.Size(203, 20)
        Me.ctxtemailbcc.StyleController = Me.LayCtrlSubGroup
        Me.ctxtemailbcc.TabIndex = 16
        '
        'ctxtemailcc
        '
        Me.ctxtemailcc.Location = New System.Drawing.Point(122, 198)
        Me.ctxtemailcc.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtemailcc.Name = MainConfiguration.GetString(5247998)
        Me.ctxtemailcc.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtemailcc.Properties.Appearance.Options.UseFont = True
        Me.ctxtemailcc.Size = New System.Drawing.Size(119, 20)
        Me.ctxtemailcc.StyleController = Me.LayCtrlSubGroup
        Me.ctxtemailcc.TabIndex = 15
        '
        'txtnSsharepercent
        '
        Me.txtnSsharepercent.Location = New System.Drawing.Point(358, 222)
        Me.txtnSsharepercent.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtnSsharepercent.Name = MainConfiguration.GetString(5248021)
        Me.txtnSsharepercent.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnSsharepercent.Properties.Appearance.Options.UseFont = True
        Me.txtnSsharepercent.Properties.DisplayFormat.FormatString = MainConfiguration.GetString(5248056)
        Me.txtnSsharepercent.Properties.EditFormat.FormatString = MainConfiguration.GetString(5248056)
        Me.txtnSsharepercent.Properties.Mask.EditMask = MainConfiguration.GetString(1541559)
        Me.txtnSsharepercent.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtnSsharepercent.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtnSsharepercent.Properties.MaxLength = 6
        Me.txtnSsharepercent.Properties.Tag = MainConfiguration.GetString(5180044)
        Me.txtnSsharepercent.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtnSsharepercent.Size = New System.Drawing.Size(203, 20)
        Me.txtnSsharepercent.StyleController = Me.LayCtrlSubGroup
        Me.txtnSsharepercent.TabIndex = 18
        '
        'txtnFsharepercent
        '
        Me.txtnFsharepercent.Location = New System.Drawing.Point(122, 222)
        Me.txtnFsharepercent.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtnFsharepercent.Name = MainConfiguration.GetString(5248069)
        Me.txtnFsharepercent.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnFsharepercent.Properties.Appearance.Options.UseFont = True
        Me.txtnFsharepercent.Properties.DisplayFormat.FormatString = MainConfiguration.GetString(5248056)
        Me.txtnFsharepercent.Properties.EditFormat.FormatString = MainConfiguration.GetString(5248056)
        Me.txtnFsharepercent.Properties.Mask.EditMask = MainConfiguration.GetString(1541559)
        Me.txtnFsharepercent.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtnFsharepercent.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtnFsharepercent.Properties.MaxLength = 6
        Me.txtnFsharepercent.Properties.Tag = MainConfiguration.GetString(5180044)
        Me.txtnFsharepercent.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtnFsharepercent.Size = New System.Drawing.Size(119, 20)
        Me.txtnFsharepercent.StyleController = Me.LayCtrlSubGroup
        Me.txtnFsharepercent.TabIndex = 17
        '
        'ctxtipaddress
        '
        Me.ctxtipaddress.Location = New System.Drawing.Point(358, 150)
        Me.ctxtipaddress.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtipaddress.Name = MainConfiguration.GetString(5180017)
        Me.ctxtipaddress.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtipaddress.Properties.Appearance.Options.UseFont = True
        Me.ctxtipaddress.Properties.Tag = MainConfiguration.GetString(5180044)
        Me.ctxtipaddress.Size = New System.Drawing.Size(203, 20)
        Me.ctxtipaddress.StyleController = Me.LayCtrlSubGroup
        Me.ctxtipaddress.TabIndex = 12
        '
        'Cbocategory
        '
        Me.Cbocategory.Location = New System.Drawing.Point(358, 78)
        Me.Cbocategory.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Cbocategory.Name = MainConfiguration.GetString(5248104)
        Me.Cbocategory.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbocategory.Properties.Appearance.Options.UseFont = True
        Me.Cbocategory.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Cbocategory.Properties.Items.AddRange(New Object() {MainConfiguration.GetString(5248127), MainConfiguration.GetString(5248148), MainConfiguration.GetString(5248177), MainConfiguration.GetString(5248198), MainConfiguration.GetString(5248229), MainConfiguration.GetString(5248256), MainConfiguration.GetString(5248492), MainConfiguration.GetString(5248730), MainConfiguration.GetString(5248757), MainConfiguration.GetString(5248784), MainConfiguration.GetString(5248833), MainConfiguration.GetString(5248874), MainConfiguration.GetString(5248923), MainConfiguration.GetString(5248952), MainConfiguration.GetString(5248997), MainConfiguration.GetString(5249028), MainConfiguration.GetString(5249061), MainConfiguration.GetString(5249090), MainConfiguration.GetString(5249133), MainConfiguration.GetString(5249172), MainConfiguration.GetString(5249201)})
        Me.Cbocategory.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Cbocategory.Size = New System.Drawing.Size(203, 20)
        Me.Cbocategory.StyleController = Me.LayCtrlSubGroup
        Me.Cbocategory.TabIndex = 6
        '
        'ctxtemailaddress
        '
        Me.ctxtemailaddress.Location = New System.Drawing.Point(122, 174)
        Me.ctxtemailaddress.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtemailaddress.Name = MainConfiguration.GetString(5249232)
        Me.ctxtemailaddress.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtemailaddress.Properties.Appearance.Options.UseFont = True
        Me.ctxtemailaddress.Size = New System.Drawing.Size(119, 20)
        Me.ctxtemailaddress.StyleController = Me.LayCtrlSubGroup
        Me.ctxtemailaddress.TabIndex = 13
        '
        'Cbomapping
        '
        Me.Cbomapping.Location = New System.Drawing.Point(122, 150)
        Me.Cbomapping.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Cbomapping.Name = MainConfiguration.GetString(5249265)
        Me.Cbomapping.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbomapping.Properties.Appearance.Options.UseFont = True
        Me.Cbomapping.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Cbomapping.Properties.Items.AddRange(New Object() {MainConfiguration.GetString(38878), MainConfiguration.GetString(38015), MainConfiguration.GetString(1233532), MainConfiguration.GetString(1233544)})
        Me.Cbomapping.Properties.NullText = MainConfiguration.GetString(38878)
        Me.Cbomapping.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Cbomapping.Size = New System.Drawing.Size(119, 20)
        Me.Cbomapping.StyleController = Me.LayCtrlSubGroup
        Me.Cbomapping.TabIndex = 11
        '
        'ChkDefaultDealer
        '
        Me.ChkDefaultDealer.Location = New System.Drawing.Point(358, 54)
        Me.ChkDefaultDealer.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ChkDefaultDealer.Name = MainConfiguration.GetString(5249286)
        Me.ChkDefaultDealer.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDefaultDealer.Properties.Appearance.ForeColor = System.Drawing.Color.White
        Me.ChkDefaultDealer.Properties.Appearance.Options.UseFont = True
        Me.ChkDefaultDealer.Properties.Appearance.Options.UseForeColor = True
        Me.ChkDefaultDealer.Properties.Caption = ""
        Me.ChkDefaultDealer.Size = New System.Drawing.Size(203, 20)
        Me.ChkDefaultDealer.StyleController = Me.LayCtrlSubGroup
        Me.ChkDefaultDealer.TabIndex = 4
        '
        'ctxtCtclFoCode
        '
        Me.ctxtCtclFoCode.Location = New System.Drawing.Point(358, 126)
        Me.ctxtCtclFoCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCtclFoCode.Name = MainConfiguration.GetString(5249319)
        Me.ctxtCtclFoCode.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCtclFoCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtCtclFoCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCtclFoCode.Properties.MaxLength = 16
        Me.ctxtCtclFoCode.Size = New System.Drawing.Size(203, 20)
        Me.ctxtCtclFoCode.StyleController = Me.LayCtrlSubGroup
        Me.ctxtCtclFoCode.TabIndex = 10
        '
        'ctxtCtclCashCode
        '
        Me.ctxtCtclCashCode.Location = New System.Drawing.Point(122, 126)
        Me.ctxtCtclCashCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCtclCashCode.Name = MainConfiguration.GetString(5249348)
        Me.ctxtCtclCashCode.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCtclCashCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtCtclCashCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCtclCashCode.Properties.MaxLength = 16
        Me.ctxtCtclCashCode.Size = New System.Drawing.Size(119, 20)
        Me.ctxtCtclCashCode.StyleController = Me.LayCtrlSubGroup
        Me.ctxtCtclCashCode.TabIndex = 9
        '
        'ctxtCurrFoCode
        '
        Me.ctxtCurrFoCode.Location = New System.Drawing.Point(358, 102)
        Me.ctxtCurrFoCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCurrFoCode.Name = MainConfiguration.GetString(5249381)
        Me.ctxtCurrFoCode.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCurrFoCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtCurrFoCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCurrFoCode.Properties.MaxLength = 16
        Me.ctxtCurrFoCode.Size = New System.Drawing.Size(203, 20)
        Me.ctxtCurrFoCode.StyleController = Me.LayCtrlSubGroup
        Me.ctxtCurrFoCode.TabIndex = 8
        '
        'grconFirmDetails
        '
        Me.grconFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconFirmDetails.Location = New System.Drawing.Point(570, 56)
        Me.grconFirmDetails.MainView = Me.grVwFirmDetails
        Me.grconFirmDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconFirmDetails.Name = MainConfiguration.GetString(1214158)
        Me.grconFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconFirmDetails.Size = New System.Drawing.Size(217, 368)
        Me.grconFirmDetails.TabIndex = 2
        Me.grconFirmDetails.TabStop = False
        Me.grconFirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmDetails})
        '
        'grVwFirmDetails
        '
        Me.grVwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4})
        Me.grVwFirmDetails.GridControl = Me.grconFirmDetails
        Me.grVwFirmDetails.Name = MainConfiguration.GetString(1213301)
        Me.grVwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!)
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = MainConfiguration.GetString(967956)
        Me.GridColumn1.ColumnEdit = Me.RepChkSelect
        Me.GridColumn1.FieldName = MainConfiguration.GetString(1214145)
        Me.GridColumn1.Name = MainConfiguration.GetString(1282141)
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 50
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = MainConfiguration.GetString(1261758)
        Me.RepChkSelect.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style8
        Me.RepChkSelect.Name = MainConfiguration.GetString(2810694)
        Me.RepChkSelect.ValueChecked = MainConfiguration.GetString(38015)
        Me.RepChkSelect.ValueGrayed = MainConfiguration.GetString(38878)
        Me.RepChkSelect.ValueUnchecked = MainConfiguration.GetString(38878)
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!)
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = MainConfiguration.GetString(2810719)
        Me.GridColumn2.FieldName = MainConfiguration.GetString(1547091)
        Me.GridColumn2.Name = MainConfiguration.GetString(1282164)
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!)
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = MainConfiguration.GetString(1547026)
        Me.GridColumn3.FieldName = MainConfiguration.GetString(2810738)
        Me.GridColumn3.Name = MainConfiguration.GetString(1282210)
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        Me.GridColumn3.Width = 163
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceCell.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!)
        Me.GridColumn4.AppearanceHeader.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = MainConfiguration.GetString(1729949)
        Me.GridColumn4.FieldName = MainConfiguration.GetString(968371)
        Me.GridColumn4.Name = MainConfiguration.GetString(1282257)
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(122, 30)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkCboEditFirmNo.Name = MainConfiguration.GetString(758003)
        Me.chkCboEditFirmNo.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.Appearance.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(439, 20)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlSubGroup
        Me.chkCboEditFirmNo.TabIndex = 0
        '
        'CtxtDealerName
        '
        Me.CtxtDealerName.Location = New System.Drawing.Point(122, 78)
        Me.CtxtDealerName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CtxtDealerName.Name = MainConfiguration.GetString(5249410)
        Me.CtxtDealerName.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtxtDealerName.Properties.Appearance.Options.UseFont = True
        Me.CtxtDealerName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CtxtDealerName.Properties.MaxLength = 30
        Me.CtxtDealerName.Size = New System.Drawing.Size(119, 20)
        Me.CtxtDealerName.StyleController = Me.LayCtrlSubGroup
        Me.CtxtDealerName.TabIndex = 5
        Me.CtxtDealerName.Tag = MainConfiguration.GetString(2432816)
        '
        'ctxtDealerCode
        '
        Me.ctxtDealerCode.Location = New System.Drawing.Point(122, 54)
        Me.ctxtDealerCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtDealerCode.Name = MainConfiguration.GetString(4996011)
        Me.ctxtDealerCode.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDealerCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtDealerCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDealerCode.Properties.MaxLength = 10
        Me.ctxtDealerCode.Size = New System.Drawing.Size(119, 20)
        Me.ctxtDealerCode.StyleController = Me.LayCtrlSubGroup
        Me.ctxtDealerCode.TabIndex = 3
        Me.ctxtDealerCode.Tag = ""
        '
        'ctxtCountry
        '
        Me.ctxtCountry.Location = New System.Drawing.Point(284, 398)
        Me.ctxtCountry.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCountry.Name = MainConfiguration.GetString(1239059)
        Me.ctxtCountry.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCountry.Properties.Appearance.Options.UseFont = True
        Me.ctxtCountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCountry.Properties.MaxLength = 15
        Me.ctxtCountry.Size = New System.Drawing.Size(272, 20)
        Me.ctxtCountry.StyleController = Me.LayCtrlSubGroup
        Me.ctxtCountry.TabIndex = 25
        Me.ctxtCountry.ToolTip = MainConfiguration.GetString(2810878)
        '
        'ctxtAdd2
        '
        Me.ctxtAdd2.Location = New System.Drawing.Point(131, 326)
        Me.ctxtAdd2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtAdd2.Name = MainConfiguration.GetString(759354)
        Me.ctxtAdd2.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd2.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd2.Properties.MaxLength = 45
        Me.ctxtAdd2.Size = New System.Drawing.Size(425, 20)
        Me.ctxtAdd2.StyleController = Me.LayCtrlSubGroup
        Me.ctxtAdd2.TabIndex = 20
        '
        'ctxtState
        '
        Me.ctxtState.Location = New System.Drawing.Point(131, 398)
        Me.ctxtState.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtState.Name = MainConfiguration.GetString(1239040)
        Me.ctxtState.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtState.Properties.Appearance.Options.UseFont = True
        Me.ctxtState.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtState.Properties.MaxLength = 20
        Me.ctxtState.Size = New System.Drawing.Size(87, 20)
        Me.ctxtState.StyleController = Me.LayCtrlSubGroup
        Me.ctxtState.TabIndex = 24
        Me.ctxtState.ToolTip = MainConfiguration.GetString(2810878)
        '
        'ntxtPinCode
        '
        Me.ntxtPinCode.EditValue = ""
        Me.ntxtPinCode.Location = New System.Drawing.Point(284, 374)
        Me.ntxtPinCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ntxtPinCode.Name = MainConfiguration.GetString(1239082)
        Me.ntxtPinCode.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtPinCode.Properties.Appearance.Options.UseFont = True
        Me.ntxtPinCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtPinCode.Properties.MaxLength = 6
        Me.ntxtPinCode.Size = New System.Drawing.Size(272, 20)
        Me.ntxtPinCode.StyleController = Me.LayCtrlSubGroup
        Me.ntxtPinCode.TabIndex = 23
        '
        'ctxtCity
        '
        Me.ctxtCity.Location = New System.Drawing.Point(131, 374)
        Me.ctxtCity.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCity.Name = MainConfiguration.GetString(1239105)
        Me.ctxtCity.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCity.Properties.Appearance.Options.UseFont = True
        Me.ctxtCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCity.Properties.MaxLength = 15
        Me.ctxtCity.Size = New System.Drawing.Size(87, 20)
        Me.ctxtCity.StyleController = Me.LayCtrlSubGroup
        Me.ctxtCity.TabIndex = 22
        Me.ctxtCity.ToolTip = MainConfiguration.GetString(2810878)
        '
        'ctxtAdd1
        '
        Me.ctxtAdd1.Location = New System.Drawing.Point(131, 302)
        Me.ctxtAdd1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtAdd1.Name = MainConfiguration.GetString(759288)
        Me.ctxtAdd1.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd1.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd1.Properties.MaxLength = 45
        Me.ctxtAdd1.Size = New System.Drawing.Size(425, 20)
        Me.ctxtAdd1.StyleController = Me.LayCtrlSubGroup
        Me.ctxtAdd1.TabIndex = 19
        '
        'ctxtAdd3
        '
        Me.ctxtAdd3.Location = New System.Drawing.Point(131, 350)
        Me.ctxtAdd3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtAdd3.Name = MainConfiguration.GetString(759420)
        Me.ctxtAdd3.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd3.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd3.Properties.MaxLength = 45
        Me.ctxtAdd3.Size = New System.Drawing.Size(425, 20)
        Me.ctxtAdd3.StyleController = Me.LayCtrlSubGroup
        Me.ctxtAdd3.TabIndex = 21
        '
        'leBranchCode
        '
        Me.leBranchCode.Location = New System.Drawing.Point(122, 102)
        Me.leBranchCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leBranchCode.Name = MainConfiguration.GetString(4977296)
        Me.leBranchCode.Properties.Appearance.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leBranchCode.Properties.Appearance.Options.UseFont = True
        Me.leBranchCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leBranchCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leBranchCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(MainConfiguration.GetString(1813110), MainConfiguration.GetString(34742)), New DevExpress.XtraEditors.Controls.LookUpColumnInfo(MainConfiguration.GetString(1649566), MainConfiguration.GetString(1330443))})
        Me.leBranchCode.Properties.DisplayMember = MainConfiguration.GetString(1649566)
        Me.leBranchCode.Properties.NullText = ""
        Me.leBranchCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leBranchCode.Properties.ValueMember = MainConfiguration.GetString(1813110)
        Me.leBranchCode.Size = New System.Drawing.Size(119, 20)
        Me.leBranchCode.StyleController = Me.LayCtrlSubGroup
        Me.leBranchCode.TabIndex = 7
        '
        'ChkDealerInActive
        '
        Me.ChkDealerInActive.Location = New System.Drawing.Point(122, 246)
        Me.ChkDealerInActive.Name = MainConfiguration.GetString(5249439)
        Me.ChkDealerInActive.Properties.Caption = ""
        Me.ChkDealerInActive.Size = New System.Drawing.Size(119, 20)
        Me.ChkDealerInActive.StyleController = Me.LayCtrlSubGroup
        Me.ChkDealerInActive.TabIndex = 26
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.CustomizationFormText = MainConfiguration.GetString(1240929)
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem13.Name = MainConfiguration.GetString(1240929)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(305, 265)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(50, 20)
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject(MainConfiguration.GetString(1239122)), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, MainConfiguration.GetString(1239179))
        '
        'laygrpRoot
        '
        Me.laygrpRoot.AppearanceGroup.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!)
        Me.laygrpRoot.AppearanceGroup.Options.UseFont = True
        Me.laygrpRoot.CustomizationFormText = MainConfiguration.GetString(1304990)
        Me.laygrpRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.laygrpRoot.GroupBordersVisible = False
        Me.laygrpRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup5})
        Me.laygrpRoot.Name = MainConfiguration.GetString(1239214)
        Me.laygrpRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.laygrpRoot.Size = New System.Drawing.Size(801, 438)
        Me.laygrpRoot.TextVisible = False
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.AppearanceGroup.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup5.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup5.AppearanceItemCaption.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup5.AppearanceTabPage.Header.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 9.0!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup5.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup5.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 9.0!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup5.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup5.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup5.CustomizationFormText = MainConfiguration.GetString(5155878)
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SimpleLabelItem1, Me.LayoutControlItem1, Me.SimpleLabelItem2, Me.LayoutControlItem2, Me.SimpleLabelItem11, Me.LayoutControlItem11, Me.LayoutControlGroup2, Me.TabbedControlGroup1, Me.LayoutControlItem8, Me.LayoutControlItem10, Me.LayoutControlItem9, Me.SimpleLabelItem3, Me.LayoutControlItem7, Me.SimpleLabelItem6, Me.SimpleLabelItem7, Me.SimpleLabelItem12, Me.LayoutControlItem12, Me.LayoutControlItem16, Me.lblemailaddress, Me.SimpleLabelItem13, Me.SimpleLabelItem15, Me.SimpleLabelItem16, Me.LayoutControlItem15, Me.SimpleLabelItem17, Me.lblnFsharepercent, Me.LayoutControlItem18, Me.lblnSsharepercent, Me.LayoutControlItem19, Me.SimpleSeparator2, Me.SimpleLabelItem19, Me.LayoutControlItem20, Me.SimpleLabelItem21, Me.LayoutControlItem22, Me.SimpleLabelItem20, Me.LayoutControlItem21, Me.SimpleLabelItem18, Me.LayoutControlItem17, Me.lblDealerInactive, Me.LayoutControlItem23, Me.EmptySpaceItem5, Me.EmptySpaceItem6})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = MainConfiguration.GetString(1281173)
        Me.LayoutControlGroup5.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(797, 434)
        Me.LayoutControlGroup5.Text = MainConfiguration.GetString(5249474)
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = MainConfiguration.GetString(2811005)
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = MainConfiguration.GetString(1239540)
        Me.SimpleLabelItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(113, 24)
        Me.SimpleLabelItem1.Text = MainConfiguration.GetString(1547026)
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(66, 16)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem1.CustomizationFormText = MainConfiguration.GetString(1239445)
        Me.LayoutControlItem1.Location = New System.Drawing.Point(113, 0)
        Me.LayoutControlItem1.Name = MainConfiguration.GetString(1239445)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(443, 24)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = MainConfiguration.GetString(2811030)
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 24)
        Me.SimpleLabelItem2.Name = MainConfiguration.GetString(1239594)
        Me.SimpleLabelItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(113, 24)
        Me.SimpleLabelItem2.Text = MainConfiguration.GetString(1431034)
        Me.SimpleLabelItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(74, 16)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtDealerCode
        Me.LayoutControlItem2.CustomizationFormText = MainConfiguration.GetString(1239408)
        Me.LayoutControlItem2.Location = New System.Drawing.Point(113, 24)
        Me.LayoutControlItem2.Name = MainConfiguration.GetString(1239408)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(123, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'SimpleLabelItem11
        '
        Me.SimpleLabelItem11.AllowHotTrack = False
        Me.SimpleLabelItem11.CustomizationFormText = MainConfiguration.GetString(2811061)
        Me.SimpleLabelItem11.Location = New System.Drawing.Point(0, 48)
        Me.SimpleLabelItem11.Name = MainConfiguration.GetString(1240561)
        Me.SimpleLabelItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem11.Size = New System.Drawing.Size(113, 24)
        Me.SimpleLabelItem11.Text = MainConfiguration.GetString(1430751)
        Me.SimpleLabelItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem11.TextSize = New System.Drawing.Size(79, 16)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.CtxtDealerName
        Me.LayoutControlItem11.CustomizationFormText = MainConfiguration.GetString(1240395)
        Me.LayoutControlItem11.Location = New System.Drawing.Point(113, 48)
        Me.LayoutControlItem11.Name = MainConfiguration.GetString(1240395)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(123, 24)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = MainConfiguration.GetString(2811090)
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem14})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(556, 0)
        Me.LayoutControlGroup2.Name = MainConfiguration.GetString(1239313)
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(231, 403)
        Me.LayoutControlGroup2.Text = MainConfiguration.GetString(2811090)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.grconFirmDetails
        Me.LayoutControlItem14.CustomizationFormText = MainConfiguration.GetString(1242613)
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem14.Name = MainConfiguration.GetString(1242613)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(221, 372)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.AppearanceGroup.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 9.0!)
        Me.TabbedControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabbedControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 9.0!)
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 9.0!)
        Me.TabbedControlGroup1.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.TabbedControlGroup1.CustomizationFormText = MainConfiguration.GetString(1240096)
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 241)
        Me.TabbedControlGroup1.Name = MainConfiguration.GetString(1240096)
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup1.SelectedTabPage = Me.laygrpAddress
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(556, 162)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.laygrpAddress})
        '
        'laygrpAddress
        '
        Me.laygrpAddress.AppearanceGroup.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.laygrpAddress.AppearanceGroup.Options.UseFont = True
        Me.laygrpAddress.AppearanceItemCaption.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.laygrpAddress.AppearanceItemCaption.Options.UseFont = True
        Me.laygrpAddress.AppearanceTabPage.Header.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.laygrpAddress.AppearanceTabPage.Header.Options.UseFont = True
        Me.laygrpAddress.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.laygrpAddress.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.laygrpAddress.CaptionImageOptions.ImageIndex = 1
        Me.laygrpAddress.CustomizationFormText = MainConfiguration.GetString(1239313)
        Me.laygrpAddress.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SimpleLabelItem5, Me.LayoutControlItem6, Me.LayoutControlItem5, Me.LayoutControlItem3, Me.SimpleLabelItem8, Me.SimpleLabelItem4, Me.SimpleLabelItem9, Me.SimpleLabelItem10, Me.layitemState, Me.layitemCountry, Me.layitemCity, Me.LayoutControlItem4, Me.EmptySpaceItem1, Me.EmptySpaceItem2, Me.EmptySpaceItem3, Me.EmptySpaceItem4})
        Me.laygrpAddress.Location = New System.Drawing.Point(0, 0)
        Me.laygrpAddress.Name = MainConfiguration.GetString(2811115)
        Me.laygrpAddress.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.laygrpAddress.Size = New System.Drawing.Size(546, 126)
        Me.laygrpAddress.Text = MainConfiguration.GetString(2811142)
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.CustomizationFormText = MainConfiguration.GetString(1260289)
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem5.Name = MainConfiguration.GetString(1239969)
        Me.SimpleLabelItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(117, 24)
        Me.SimpleLabelItem5.Text = MainConfiguration.GetString(1260289)
        Me.SimpleLabelItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(48, 16)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtAdd3
        Me.LayoutControlItem6.CustomizationFormText = MainConfiguration.GetString(1239681)
        Me.LayoutControlItem6.Location = New System.Drawing.Point(117, 48)
        Me.LayoutControlItem6.Name = MainConfiguration.GetString(1239681)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(429, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtAdd1
        Me.LayoutControlItem5.CustomizationFormText = MainConfiguration.GetString(1239869)
        Me.LayoutControlItem5.Location = New System.Drawing.Point(117, 0)
        Me.LayoutControlItem5.Name = MainConfiguration.GetString(1239869)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(429, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtAdd2
        Me.LayoutControlItem3.CustomizationFormText = MainConfiguration.GetString(1239482)
        Me.LayoutControlItem3.Location = New System.Drawing.Point(117, 24)
        Me.LayoutControlItem3.Name = MainConfiguration.GetString(1239482)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(429, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'SimpleLabelItem8
        '
        Me.SimpleLabelItem8.AllowHotTrack = False
        Me.SimpleLabelItem8.CustomizationFormText = MainConfiguration.GetString(1240052)
        Me.SimpleLabelItem8.Location = New System.Drawing.Point(0, 72)
        Me.SimpleLabelItem8.Name = MainConfiguration.GetString(1240453)
        Me.SimpleLabelItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem8.Size = New System.Drawing.Size(117, 24)
        Me.SimpleLabelItem8.Text = MainConfiguration.GetString(1376237)
        Me.SimpleLabelItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem8.TextSize = New System.Drawing.Size(24, 16)
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = MainConfiguration.GetString(1240002)
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(208, 72)
        Me.SimpleLabelItem4.Name = MainConfiguration.GetString(1239923)
        Me.SimpleLabelItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(62, 24)
        Me.SimpleLabelItem4.Text = MainConfiguration.GetString(1774139)
        Me.SimpleLabelItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(50, 16)
        '
        'SimpleLabelItem9
        '
        Me.SimpleLabelItem9.AllowHotTrack = False
        Me.SimpleLabelItem9.CustomizationFormText = MainConfiguration.GetString(1239956)
        Me.SimpleLabelItem9.Location = New System.Drawing.Point(0, 96)
        Me.SimpleLabelItem9.Name = MainConfiguration.GetString(1240505)
        Me.SimpleLabelItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem9.Size = New System.Drawing.Size(117, 20)
        Me.SimpleLabelItem9.Text = MainConfiguration.GetString(1241822)
        Me.SimpleLabelItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem9.TextSize = New System.Drawing.Size(32, 16)
        '
        'SimpleLabelItem10
        '
        Me.SimpleLabelItem10.AllowHotTrack = False
        Me.SimpleLabelItem10.CustomizationFormText = MainConfiguration.GetString(1239906)
        Me.SimpleLabelItem10.Location = New System.Drawing.Point(208, 96)
        Me.SimpleLabelItem10.Name = MainConfiguration.GetString(1240621)
        Me.SimpleLabelItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem10.Size = New System.Drawing.Size(62, 20)
        Me.SimpleLabelItem10.Text = MainConfiguration.GetString(1365405)
        Me.SimpleLabelItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem10.TextSize = New System.Drawing.Size(48, 16)
        '
        'layitemState
        '
        Me.layitemState.Control = Me.ctxtState
        Me.layitemState.CustomizationFormText = MainConfiguration.GetString(1240358)
        Me.layitemState.Location = New System.Drawing.Point(117, 96)
        Me.layitemState.Name = MainConfiguration.GetString(1239784)
        Me.layitemState.Size = New System.Drawing.Size(91, 30)
        Me.layitemState.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemState.TextVisible = False
        '
        'layitemCountry
        '
        Me.layitemCountry.Control = Me.ctxtCountry
        Me.layitemCountry.CustomizationFormText = MainConfiguration.GetString(1240319)
        Me.layitemCountry.Location = New System.Drawing.Point(270, 96)
        Me.layitemCountry.Name = MainConfiguration.GetString(1239718)
        Me.layitemCountry.Size = New System.Drawing.Size(276, 30)
        Me.layitemCountry.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemCountry.TextVisible = False
        '
        'layitemCity
        '
        Me.layitemCity.Control = Me.ctxtCity
        Me.layitemCity.CustomizationFormText = MainConfiguration.GetString(1240282)
        Me.layitemCity.Location = New System.Drawing.Point(117, 72)
        Me.layitemCity.Name = MainConfiguration.GetString(1239846)
        Me.layitemCity.Size = New System.Drawing.Size(91, 24)
        Me.layitemCity.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemCity.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ntxtPinCode
        Me.LayoutControlItem4.CustomizationFormText = MainConfiguration.GetString(1239809)
        Me.LayoutControlItem4.Location = New System.Drawing.Point(270, 72)
        Me.LayoutControlItem4.Name = MainConfiguration.GetString(1239809)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(276, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = MainConfiguration.GetString(1240656)
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 24)
        Me.EmptySpaceItem1.Name = MainConfiguration.GetString(1240656)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(117, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = MainConfiguration.GetString(1240774)
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 48)
        Me.EmptySpaceItem2.Name = MainConfiguration.GetString(1240774)
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(117, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 116)
        Me.EmptySpaceItem3.Name = MainConfiguration.GetString(1240805)
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(117, 10)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(208, 116)
        Me.EmptySpaceItem4.Name = MainConfiguration.GetString(1240836)
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(62, 10)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtCurrFoCode
        Me.LayoutControlItem8.CustomizationFormText = MainConfiguration.GetString(1240282)
        Me.LayoutControlItem8.Location = New System.Drawing.Point(349, 72)
        Me.LayoutControlItem8.Name = MainConfiguration.GetString(1240282)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(207, 24)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtCtclFoCode
        Me.LayoutControlItem10.CustomizationFormText = MainConfiguration.GetString(1240319)
        Me.LayoutControlItem10.Location = New System.Drawing.Point(349, 96)
        Me.LayoutControlItem10.Name = MainConfiguration.GetString(1240319)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(207, 24)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ctxtCtclCashCode
        Me.LayoutControlItem9.CustomizationFormText = MainConfiguration.GetString(1240358)
        Me.LayoutControlItem9.Location = New System.Drawing.Point(113, 96)
        Me.LayoutControlItem9.Name = MainConfiguration.GetString(1240358)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(123, 24)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = MainConfiguration.GetString(5249507)
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 72)
        Me.SimpleLabelItem3.Name = MainConfiguration.GetString(1239648)
        Me.SimpleLabelItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(113, 24)
        Me.SimpleLabelItem3.Text = MainConfiguration.GetString(1282187)
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(101, 16)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.leBranchCode
        Me.LayoutControlItem7.CustomizationFormText = MainConfiguration.GetString(1239747)
        Me.LayoutControlItem7.Location = New System.Drawing.Point(113, 72)
        Me.LayoutControlItem7.Name = MainConfiguration.GetString(1239747)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(123, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'SimpleLabelItem6
        '
        Me.SimpleLabelItem6.AllowHotTrack = False
        Me.SimpleLabelItem6.CustomizationFormText = MainConfiguration.GetString(5249536)
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(236, 72)
        Me.SimpleLabelItem6.Name = MainConfiguration.GetString(1240019)
        Me.SimpleLabelItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(113, 24)
        Me.SimpleLabelItem6.Text = MainConfiguration.GetString(5249571)
        Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(101, 16)
        '
        'SimpleLabelItem7
        '
        Me.SimpleLabelItem7.AllowHotTrack = False
        Me.SimpleLabelItem7.CustomizationFormText = MainConfiguration.GetString(5249600)
        Me.SimpleLabelItem7.Location = New System.Drawing.Point(236, 96)
        Me.SimpleLabelItem7.Name = MainConfiguration.GetString(1240063)
        Me.SimpleLabelItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem7.Size = New System.Drawing.Size(113, 24)
        Me.SimpleLabelItem7.Text = MainConfiguration.GetString(5249635)
        Me.SimpleLabelItem7.TextSize = New System.Drawing.Size(101, 16)
        '
        'SimpleLabelItem12
        '
        Me.SimpleLabelItem12.AllowHotTrack = False
        Me.SimpleLabelItem12.CustomizationFormText = MainConfiguration.GetString(5249664)
        Me.SimpleLabelItem12.Location = New System.Drawing.Point(0, 96)
        Me.SimpleLabelItem12.Name = MainConfiguration.GetString(1250134)
        Me.SimpleLabelItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem12.Size = New System.Drawing.Size(113, 24)
        Me.SimpleLabelItem12.Text = MainConfiguration.GetString(5249699)
        Me.SimpleLabelItem12.TextSize = New System.Drawing.Size(101, 16)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.ChkDefaultDealer
        Me.LayoutControlItem12.CustomizationFormText = MainConfiguration.GetString(1240735)
        Me.LayoutControlItem12.Location = New System.Drawing.Point(349, 24)
        Me.LayoutControlItem12.Name = MainConfiguration.GetString(1240735)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(207, 24)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.AppearanceItemCaption.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem16.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem16.Control = Me.Cbomapping
        Me.LayoutControlItem16.CustomizationFormText = MainConfiguration.GetString(5249728)
        Me.LayoutControlItem16.Location = New System.Drawing.Point(113, 120)
        Me.LayoutControlItem16.Name = MainConfiguration.GetString(1242857)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(123, 24)
        Me.LayoutControlItem16.Text = MainConfiguration.GetString(5168810)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextVisible = False
        '
        'lblemailaddress
        '
        Me.lblemailaddress.AppearanceItemCaption.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblemailaddress.AppearanceItemCaption.Options.UseFont = True
        Me.lblemailaddress.Control = Me.ctxtemailaddress
        Me.lblemailaddress.CustomizationFormText = MainConfiguration.GetString(3800646)
        Me.lblemailaddress.Location = New System.Drawing.Point(113, 144)
        Me.lblemailaddress.Name = MainConfiguration.GetString(5249743)
        Me.lblemailaddress.Size = New System.Drawing.Size(123, 24)
        Me.lblemailaddress.Text = MainConfiguration.GetString(5249774)
        Me.lblemailaddress.TextSize = New System.Drawing.Size(0, 0)
        Me.lblemailaddress.TextVisible = False
        '
        'SimpleLabelItem13
        '
        Me.SimpleLabelItem13.AllowHotTrack = False
        Me.SimpleLabelItem13.CustomizationFormText = MainConfiguration.GetString(5249807)
        Me.SimpleLabelItem13.Location = New System.Drawing.Point(236, 24)
        Me.SimpleLabelItem13.Name = MainConfiguration.GetString(1250080)
        Me.SimpleLabelItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem13.Size = New System.Drawing.Size(113, 24)
        Me.SimpleLabelItem13.Text = MainConfiguration.GetString(5249807)
        Me.SimpleLabelItem13.TextSize = New System.Drawing.Size(101, 16)
        '
        'SimpleLabelItem15
        '
        Me.SimpleLabelItem15.AllowHotTrack = False
        Me.SimpleLabelItem15.CustomizationFormText = MainConfiguration.GetString(5249836)
        Me.SimpleLabelItem15.Location = New System.Drawing.Point(0, 120)
        Me.SimpleLabelItem15.Name = MainConfiguration.GetString(1251671)
        Me.SimpleLabelItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem15.Size = New System.Drawing.Size(113, 24)
        Me.SimpleLabelItem15.Text = MainConfiguration.GetString(5249728)
        Me.SimpleLabelItem15.TextSize = New System.Drawing.Size(101, 16)
        '
        'SimpleLabelItem16
        '
        Me.SimpleLabelItem16.AllowHotTrack = False
        Me.SimpleLabelItem16.CustomizationFormText = MainConfiguration.GetString(3800646)
        Me.SimpleLabelItem16.Location = New System.Drawing.Point(0, 144)
        Me.SimpleLabelItem16.Name = MainConfiguration.GetString(1251706)
        Me.SimpleLabelItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem16.Size = New System.Drawing.Size(113, 24)
        Me.SimpleLabelItem16.Text = MainConfiguration.GetString(3800646)
        Me.SimpleLabelItem16.TextSize = New System.Drawing.Size(101, 16)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.ctxtipaddress
        Me.LayoutControlItem15.CustomizationFormText = MainConfiguration.GetString(1242795)
        Me.LayoutControlItem15.Location = New System.Drawing.Point(349, 120)
        Me.LayoutControlItem15.Name = MainConfiguration.GetString(1242795)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(207, 24)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = False
        '
        'SimpleLabelItem17
        '
        Me.SimpleLabelItem17.AllowHotTrack = False
        Me.SimpleLabelItem17.CustomizationFormText = MainConfiguration.GetString(1379238)
        Me.SimpleLabelItem17.Location = New System.Drawing.Point(236, 120)
        Me.SimpleLabelItem17.Name = MainConfiguration.GetString(1250045)
        Me.SimpleLabelItem17.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem17.Size = New System.Drawing.Size(113, 24)
        Me.SimpleLabelItem17.Text = MainConfiguration.GetString(5249853)
        Me.SimpleLabelItem17.TextSize = New System.Drawing.Size(101, 16)
        '
        'lblnFsharepercent
        '
        Me.lblnFsharepercent.AllowHotTrack = False
        Me.lblnFsharepercent.CustomizationFormText = MainConfiguration.GetString(1379238)
        Me.lblnFsharepercent.Location = New System.Drawing.Point(0, 192)
        Me.lblnFsharepercent.Name = MainConfiguration.GetString(5249884)
        Me.lblnFsharepercent.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblnFsharepercent.Size = New System.Drawing.Size(113, 24)
        Me.lblnFsharepercent.Text = MainConfiguration.GetString(5249919)
        Me.lblnFsharepercent.TextSize = New System.Drawing.Size(101, 16)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.txtnFsharepercent
        Me.LayoutControlItem18.Location = New System.Drawing.Point(113, 192)
        Me.LayoutControlItem18.Name = MainConfiguration.GetString(1251219)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(123, 24)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextVisible = False
        '
        'lblnSsharepercent
        '
        Me.lblnSsharepercent.AllowHotTrack = False
        Me.lblnSsharepercent.CustomizationFormText = MainConfiguration.GetString(1379238)
        Me.lblnSsharepercent.Location = New System.Drawing.Point(236, 192)
        Me.lblnSsharepercent.Name = MainConfiguration.GetString(5249940)
        Me.lblnSsharepercent.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblnSsharepercent.Size = New System.Drawing.Size(113, 24)
        Me.lblnSsharepercent.Text = MainConfiguration.GetString(5249975)
        Me.lblnSsharepercent.TextSize = New System.Drawing.Size(101, 16)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.txtnSsharepercent
        Me.LayoutControlItem19.Location = New System.Drawing.Point(349, 192)
        Me.LayoutControlItem19.Name = MainConfiguration.GetString(1251141)
        Me.LayoutControlItem19.Size = New System.Drawing.Size(207, 24)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextVisible = False
        '
        'SimpleSeparator2
        '
        Me.SimpleSeparator2.AllowHotTrack = False
        Me.SimpleSeparator2.CustomizationFormText = MainConfiguration.GetString(5156064)
        Me.SimpleSeparator2.Location = New System.Drawing.Point(0, 240)
        Me.SimpleSeparator2.Name = MainConfiguration.GetString(5156064)
        Me.SimpleSeparator2.Size = New System.Drawing.Size(556, 1)
        '
        'SimpleLabelItem19
        '
        Me.SimpleLabelItem19.AllowHotTrack = False
        Me.SimpleLabelItem19.CustomizationFormText = MainConfiguration.GetString(3800646)
        Me.SimpleLabelItem19.Location = New System.Drawing.Point(0, 168)
        Me.SimpleLabelItem19.Name = MainConfiguration.GetString(1251741)
        Me.SimpleLabelItem19.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem19.Size = New System.Drawing.Size(113, 24)
        Me.SimpleLabelItem19.Text = MainConfiguration.GetString(5249996)
        Me.SimpleLabelItem19.TextSize = New System.Drawing.Size(101, 16)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.ctxtemailcc
        Me.LayoutControlItem20.Location = New System.Drawing.Point(113, 168)
        Me.LayoutControlItem20.Name = MainConfiguration.GetString(1251180)
        Me.LayoutControlItem20.Size = New System.Drawing.Size(123, 24)
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextVisible = False
        '
        'SimpleLabelItem21
        '
        Me.SimpleLabelItem21.AllowHotTrack = False
        Me.SimpleLabelItem21.Location = New System.Drawing.Point(236, 144)
        Me.SimpleLabelItem21.Name = MainConfiguration.GetString(1251811)
        Me.SimpleLabelItem21.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem21.Size = New System.Drawing.Size(113, 24)
        Me.SimpleLabelItem21.Text = MainConfiguration.GetString(1241948)
        Me.SimpleLabelItem21.TextSize = New System.Drawing.Size(101, 16)
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.ntxtmobile
        Me.LayoutControlItem22.Location = New System.Drawing.Point(349, 144)
        Me.LayoutControlItem22.Name = MainConfiguration.GetString(1251297)
        Me.LayoutControlItem22.Size = New System.Drawing.Size(207, 24)
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem22.TextVisible = False
        '
        'SimpleLabelItem20
        '
        Me.SimpleLabelItem20.AllowHotTrack = False
        Me.SimpleLabelItem20.CustomizationFormText = MainConfiguration.GetString(3800646)
        Me.SimpleLabelItem20.Location = New System.Drawing.Point(236, 168)
        Me.SimpleLabelItem20.Name = MainConfiguration.GetString(1251776)
        Me.SimpleLabelItem20.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem20.Size = New System.Drawing.Size(113, 24)
        Me.SimpleLabelItem20.Text = MainConfiguration.GetString(5250021)
        Me.SimpleLabelItem20.TextSize = New System.Drawing.Size(101, 16)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.ctxtemailbcc
        Me.LayoutControlItem21.Location = New System.Drawing.Point(349, 168)
        Me.LayoutControlItem21.Name = MainConfiguration.GetString(1251258)
        Me.LayoutControlItem21.Size = New System.Drawing.Size(207, 24)
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextVisible = False
        '
        'SimpleLabelItem18
        '
        Me.SimpleLabelItem18.AllowHotTrack = False
        Me.SimpleLabelItem18.CustomizationFormText = MainConfiguration.GetString(1458012)
        Me.SimpleLabelItem18.Location = New System.Drawing.Point(236, 48)
        Me.SimpleLabelItem18.Name = MainConfiguration.GetString(1250269)
        Me.SimpleLabelItem18.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem18.Size = New System.Drawing.Size(113, 24)
        Me.SimpleLabelItem18.Text = MainConfiguration.GetString(1458012)
        Me.SimpleLabelItem18.TextSize = New System.Drawing.Size(101, 16)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.AppearanceItemCaption.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem17.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem17.Control = Me.Cbocategory
        Me.LayoutControlItem17.CustomizationFormText = MainConfiguration.GetString(1457952)
        Me.LayoutControlItem17.Location = New System.Drawing.Point(349, 48)
        Me.LayoutControlItem17.Name = MainConfiguration.GetString(1251102)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(207, 24)
        Me.LayoutControlItem17.Text = MainConfiguration.GetString(1457952)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        '
        'lblDealerInactive
        '
        Me.lblDealerInactive.AllowHotTrack = False
        Me.lblDealerInactive.CustomizationFormText = MainConfiguration.GetString(5250048)
        Me.lblDealerInactive.Location = New System.Drawing.Point(0, 216)
        Me.lblDealerInactive.Name = MainConfiguration.GetString(5250079)
        Me.lblDealerInactive.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblDealerInactive.Size = New System.Drawing.Size(113, 24)
        Me.lblDealerInactive.Text = MainConfiguration.GetString(5250048)
        Me.lblDealerInactive.TextSize = New System.Drawing.Size(101, 16)
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.ChkDealerInActive
        Me.LayoutControlItem23.Location = New System.Drawing.Point(113, 216)
        Me.LayoutControlItem23.Name = MainConfiguration.GetString(1251521)
        Me.LayoutControlItem23.Size = New System.Drawing.Size(123, 24)
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem23.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = MainConfiguration.GetString(2811090)
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(609, 0)
        Me.LayoutControlGroup3.Name = MainConfiguration.GetString(1239313)
        Me.LayoutControlGroup3.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(315, 296)
        Me.LayoutControlGroup3.Text = MainConfiguration.GetString(2811090)
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = MainConfiguration.GetString(2811090)
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(609, 0)
        Me.LayoutControlGroup4.Name = MainConfiguration.GetString(1239313)
        Me.LayoutControlGroup4.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(315, 296)
        Me.LayoutControlGroup4.Text = MainConfiguration.GetString(2811090)
        '
        'grconProduct
        '
        Me.grconProduct.Dock = System.Windows.Forms.DockStyle.Right
        Me.grconProduct.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconProduct.Location = New System.Drawing.Point(573, 2)
        Me.grconProduct.MainView = Me.grVwProduct
        Me.grconProduct.Margin = New System.Windows.Forms.Padding(2)
        Me.grconProduct.Name = MainConfiguration.GetString(5250114)
        Me.grconProduct.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkEdit})
        Me.grconProduct.Size = New System.Drawing.Size(243, 160)
        Me.grconProduct.TabIndex = 19
        Me.grconProduct.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwProduct})
        '
        'grVwProduct
        '
        Me.grVwProduct.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn5, Me.GridColumn6, Me.GridColumn12, Me.GridColumn15})
        Me.grVwProduct.GridControl = Me.grconProduct
        Me.grVwProduct.Name = MainConfiguration.GetString(5250139)
        Me.grVwProduct.OptionsView.ShowGroupPanel = False
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn5.AppearanceCell.Options.UseFont = True
        Me.GridColumn5.AppearanceHeader.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn5.AppearanceHeader.Options.UseFont = True
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = MainConfiguration.GetString(1727467)
        Me.GridColumn5.FieldName = MainConfiguration.GetString(1530215)
        Me.GridColumn5.Name = MainConfiguration.GetString(1282310)
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 1
        Me.GridColumn5.Width = 150
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn6.AppearanceCell.Options.UseFont = True
        Me.GridColumn6.AppearanceHeader.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn6.AppearanceHeader.Options.UseFont = True
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = MainConfiguration.GetString(1294439)
        Me.GridColumn6.ColumnEdit = Me.RepChkEdit
        Me.GridColumn6.FieldName = MainConfiguration.GetString(1509131)
        Me.GridColumn6.Name = MainConfiguration.GetString(1282369)
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 2
        Me.GridColumn6.Width = 45
        '
        'RepChkEdit
        '
        Me.RepChkEdit.AutoHeight = False
        Me.RepChkEdit.Caption = MainConfiguration.GetString(1261758)
        Me.RepChkEdit.Name = MainConfiguration.GetString(5250162)
        Me.RepChkEdit.ValueChecked = MainConfiguration.GetString(2193)
        Me.RepChkEdit.ValueGrayed = MainConfiguration.GetString(2134)
        Me.RepChkEdit.ValueUnchecked = MainConfiguration.GetString(2134)
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceCell.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn12.AppearanceCell.Options.UseFont = True
        Me.GridColumn12.AppearanceHeader.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn12.AppearanceHeader.Options.UseFont = True
        Me.GridColumn12.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12.Caption = MainConfiguration.GetString(1535173)
        Me.GridColumn12.FieldName = MainConfiguration.GetString(1530402)
        Me.GridColumn12.Name = MainConfiguration.GetString(1543333)
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn15.AppearanceCell.Options.UseFont = True
        Me.GridColumn15.AppearanceHeader.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn15.AppearanceHeader.Options.UseFont = True
        Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = MainConfiguration.GetString(2805246)
        Me.GridColumn15.FieldName = MainConfiguration.GetString(4259)
        Me.GridColumn15.Name = MainConfiguration.GetString(1537828)
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 0
        '
        'pnlGrid
        '
        Me.pnlGrid.Controls.Add(Me.grconExchCash)
        Me.pnlGrid.Controls.Add(Me.SplitterControl1)
        Me.pnlGrid.Controls.Add(Me.grconProduct)
        Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGrid.Location = New System.Drawing.Point(2, 419)
        Me.pnlGrid.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlGrid.Name = MainConfiguration.GetString(1144980)
        Me.pnlGrid.Size = New System.Drawing.Size(818, 164)
        Me.pnlGrid.TabIndex = 20
        '
        'grconExchCash
        '
        Me.grconExchCash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconExchCash.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconExchCash.Location = New System.Drawing.Point(2, 2)
        Me.grconExchCash.MainView = Me.grVwExchCash
        Me.grconExchCash.Margin = New System.Windows.Forms.Padding(2)
        Me.grconExchCash.Name = MainConfiguration.GetString(5250183)
        Me.grconExchCash.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repchkcash})
        Me.grconExchCash.Size = New System.Drawing.Size(561, 160)
        Me.grconExchCash.TabIndex = 22
        Me.grconExchCash.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwExchCash})
        '
        'grVwExchCash
        '
        Me.grVwExchCash.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn13, Me.GridColumn14})
        Me.grVwExchCash.GridControl = Me.grconExchCash
        Me.grVwExchCash.Name = MainConfiguration.GetString(5250210)
        Me.grVwExchCash.OptionsView.ShowGroupPanel = False
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn7.AppearanceCell.Options.UseFont = True
        Me.GridColumn7.AppearanceHeader.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn7.AppearanceHeader.Options.UseFont = True
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = MainConfiguration.GetString(1438552)
        Me.GridColumn7.FieldName = MainConfiguration.GetString(1529905)
        Me.GridColumn7.Name = MainConfiguration.GetString(1282428)
        Me.GridColumn7.OptionsColumn.AllowEdit = False
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 1
        Me.GridColumn7.Width = 50
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceCell.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn8.AppearanceCell.Options.UseFont = True
        Me.GridColumn8.AppearanceHeader.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn8.AppearanceHeader.Options.UseFont = True
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = MainConfiguration.GetString(5250235)
        Me.GridColumn8.FieldName = MainConfiguration.GetString(5250254)
        Me.GridColumn8.Name = MainConfiguration.GetString(1282451)
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 2
        Me.GridColumn8.Width = 72
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceCell.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn9.AppearanceCell.Options.UseFont = True
        Me.GridColumn9.AppearanceHeader.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn9.AppearanceHeader.Options.UseFont = True
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = MainConfiguration.GetString(5250275)
        Me.GridColumn9.FieldName = MainConfiguration.GetString(5250290)
        Me.GridColumn9.Name = MainConfiguration.GetString(1282474)
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 3
        Me.GridColumn9.Width = 72
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn10.AppearanceCell.Options.UseFont = True
        Me.GridColumn10.AppearanceHeader.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn10.AppearanceHeader.Options.UseFont = True
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = MainConfiguration.GetString(5250315)
        Me.GridColumn10.FieldName = MainConfiguration.GetString(5250338)
        Me.GridColumn10.Name = MainConfiguration.GetString(1282093)
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 4
        Me.GridColumn10.Width = 72
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn11.AppearanceCell.Options.UseFont = True
        Me.GridColumn11.AppearanceHeader.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn11.AppearanceHeader.Options.UseFont = True
        Me.GridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.Caption = MainConfiguration.GetString(1534295)
        Me.GridColumn11.ColumnEdit = Me.repchkcash
        Me.GridColumn11.FieldName = MainConfiguration.GetString(5178377)
        Me.GridColumn11.Name = MainConfiguration.GetString(1280836)
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 5
        Me.GridColumn11.Width = 72
        '
        'repchkcash
        '
        Me.repchkcash.AutoHeight = False
        Me.repchkcash.Caption = MainConfiguration.GetString(1261758)
        Me.repchkcash.Name = MainConfiguration.GetString(5250369)
        Me.repchkcash.ValueChecked = MainConfiguration.GetString(2193)
        Me.repchkcash.ValueGrayed = MainConfiguration.GetString(2134)
        Me.repchkcash.ValueUnchecked = MainConfiguration.GetString(2134)
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn13.AppearanceCell.Options.UseFont = True
        Me.GridColumn13.AppearanceHeader.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn13.AppearanceHeader.Options.UseFont = True
        Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = MainConfiguration.GetString(5250390)
        Me.GridColumn13.Name = MainConfiguration.GetString(1543410)
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 6
        Me.GridColumn13.Width = 72
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn14.AppearanceCell.Options.UseFont = True
        Me.GridColumn14.AppearanceHeader.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn14.AppearanceHeader.Options.UseFont = True
        Me.GridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.Caption = MainConfiguration.GetString(2805246)
        Me.GridColumn14.FieldName = MainConfiguration.GetString(4259)
        Me.GridColumn14.Name = MainConfiguration.GetString(1543454)
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 0
        Me.GridColumn14.Width = 79
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.SplitterControl1.Location = New System.Drawing.Point(563, 2)
        Me.SplitterControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.SplitterControl1.Name = MainConfiguration.GetString(4683681)
        Me.SplitterControl1.Size = New System.Drawing.Size(10, 160)
        Me.SplitterControl1.TabIndex = 21
        Me.SplitterControl1.TabStop = False
        '
        'CtxtMnuSelectAll
        '
        Me.CtxtMnuSelectAll.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllmnu, Me.UnSelectAllmnu})
        Me.CtxtMnuSelectAll.Name = MainConfiguration.GetString(5250421)
        Me.CtxtMnuSelectAll.Size = New System.Drawing.Size(145, 48)
        '
        'SelectAllmnu
        '
        Me.SelectAllmnu.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectAllmnu.Image = CType(resources.GetObject(MainConfiguration.GetString(5250454)), System.Drawing.Image)
        Me.SelectAllmnu.Name = MainConfiguration.GetString(5250491)
        Me.SelectAllmnu.Size = New System.Drawing.Size(144, 22)
        Me.SelectAllmnu.Text = MainConfiguration.GetString(5250516)
        '
        'UnSelectAllmnu
        '
        Me.UnSelectAllmnu.Font = New System.Drawing.Font(MainConfiguration.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnSelectAllmnu.Image = CType(resources.GetObject(MainConfiguration.GetString(5250539)), System.Drawing.Image)
        Me.UnSelectAllmnu.Name = MainConfiguration.GetString(5250580)
        Me.UnSelectAllmnu.Size = New System.Drawing.Size(144, 22)
        Me.UnSelectAllmnu.Text = MainConfiguration.GetString(5250609)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = MainConfiguration.GetString(1304990)
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 112)
        Me.LayoutControlGroup1.Name = MainConfiguration.GetString(1304990)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(151, 68)
        '
        'SimpleLabelItem14
        '
        Me.SimpleLabelItem14.AllowHotTrack = False
        Me.SimpleLabelItem14.CustomizationFormText = MainConfiguration.GetString(5250636)
        Me.SimpleLabelItem14.Location = New System.Drawing.Point(0, 140)
        Me.SimpleLabelItem14.Name = MainConfiguration.GetString(1252159)
        Me.SimpleLabelItem14.Size = New System.Drawing.Size(224, 28)
        Me.SimpleLabelItem14.TextSize = New System.Drawing.Size(119, 16)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(236, 216)
        Me.EmptySpaceItem5.Name = MainConfiguration.GetString(1240867)
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(113, 24)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(349, 216)
        Me.EmptySpaceItem6.Name = MainConfiguration.GetString(1240898)
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(207, 24)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'frmLDDealermaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(822, 647)
        Me.IconOptions.Icon = CType(resources.GetObject(MainConfiguration.GetString(5250681)), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximumSize = New System.Drawing.Size(1460, 954)
        Me.Name = MainConfiguration.GetString(5250750)
        Me.Text = MainConfiguration.GetString(5250785)
        Me.Controls.SetChildIndex(Me.MainPanel, 0)
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlSubGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlSubGroup.ResumeLayout(False)
        CType(Me.ntxtmobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtemailbcc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtemailcc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtnSsharepercent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtnFsharepercent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtipaddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cbocategory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtemailaddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cbomapping.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkDefaultDealer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCtclFoCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCtclCashCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCurrFoCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CtxtDealerName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDealerCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leBranchCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkDealerInActive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.laygrpAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layitemState, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layitemCountry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layitemCity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblemailaddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblnFsharepercent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblnSsharepercent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDealerInactive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconProduct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwProduct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGrid.ResumeLayout(False)
        CType(Me.grconExchCash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwExchCash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repchkcash, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CtxtMnuSelectAll.ResumeLayout(False)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

Partial Class frmLDBankMaster
    Inherits FrmLdBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLDBankMaster))
        Me.LayCtrlSubGroup = New DevExpress.XtraLayout.LayoutControl()
        Me.leasbaaccount = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtcommonifsccode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtatombankcode = New DevExpress.XtraEditors.TextEdit()
        Me.lealphaaccount = New DevExpress.XtraEditors.LookUpEdit()
        Me.cTxtLienCode = New DevExpress.XtraEditors.TextEdit()
        Me.ChkDualMap = New DevExpress.XtraEditors.CheckEdit()
        Me.ChkMapping = New DevExpress.XtraEditors.CheckEdit()
        Me.cTxtODINBankC = New DevExpress.XtraEditors.TextEdit()
        Me.CmbPaymentMode = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.spneditAcNoLen = New DevExpress.XtraEditors.SpinEdit()
        Me.ctxtRtgsname = New DevExpress.XtraEditors.TextEdit()
        Me.grconFirmDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.CtxtBankName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBankCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAdd2 = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.TxtEditCity = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAdd3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAdd1 = New DevExpress.XtraEditors.TextEdit()
        Me.chkAtomBank = New DevExpress.XtraEditors.CheckEdit()
        Me.ntxtRTGSValueLimit = New DevExpress.XtraEditors.TextEdit()
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.laygrpRoot = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem11 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem7 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem9 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem10 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem12 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem13 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem15 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.laygrpAddress = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem8 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.layitemCity = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Simplelabelbutton18 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Simplelabelbutton16 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Simplelabelbutton17 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleLabelItem14 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem16 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit2 = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlSubGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlSubGroup.SuspendLayout()
        CType(Me.leasbaaccount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcommonifsccode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtatombankcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lealphaaccount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtLienCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkDualMap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkMapping.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtODINBankC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbPaymentMode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spneditAcNoLen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRtgsname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CtxtBankName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBankCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEditCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAtomBank.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtRTGSValueLimit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.laygrpAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layitemCity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Simplelabelbutton18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Simplelabelbutton16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Simplelabelbutton17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.LayCtrlSubGroup)
        Me.MainPanel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MainPanel.Size = New System.Drawing.Size(835, 457)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlSubGroup, 0)
        '
        'grConAllData.EmbeddedNavigator
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 196)
        Me.grConAllData.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConAllData.Size = New System.Drawing.Size(831, 259)
        Me.grConAllData.TabIndex = 20
        '
        'LayCtrlSubGroup
        '
        Me.LayCtrlSubGroup.Controls.Add(Me.leasbaaccount)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtcommonifsccode)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtatombankcode)
        Me.LayCtrlSubGroup.Controls.Add(Me.lealphaaccount)
        Me.LayCtrlSubGroup.Controls.Add(Me.cTxtLienCode)
        Me.LayCtrlSubGroup.Controls.Add(Me.ChkDualMap)
        Me.LayCtrlSubGroup.Controls.Add(Me.ChkMapping)
        Me.LayCtrlSubGroup.Controls.Add(Me.cTxtODINBankC)
        Me.LayCtrlSubGroup.Controls.Add(Me.CmbPaymentMode)
        Me.LayCtrlSubGroup.Controls.Add(Me.spneditAcNoLen)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtRtgsname)
        Me.LayCtrlSubGroup.Controls.Add(Me.grconFirmDetails)
        Me.LayCtrlSubGroup.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayCtrlSubGroup.Controls.Add(Me.CtxtBankName)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtBankCode)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtAdd2)
        Me.LayCtrlSubGroup.Controls.Add(Me.ntxtPinCode)
        Me.LayCtrlSubGroup.Controls.Add(Me.TxtEditCity)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtAdd3)
        Me.LayCtrlSubGroup.Controls.Add(Me.ctxtAdd1)
        Me.LayCtrlSubGroup.Controls.Add(Me.chkAtomBank)
        Me.LayCtrlSubGroup.Controls.Add(Me.ntxtRTGSValueLimit)
        Me.LayCtrlSubGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayCtrlSubGroup.Images = Me.imageCollection1
        Me.LayCtrlSubGroup.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlSubGroup.Margin = New System.Windows.Forms.Padding(2)
        Me.LayCtrlSubGroup.Name = "LayCtrlSubGroup"
        Me.LayCtrlSubGroup.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(544, 268, 501, 350))
        Me.LayCtrlSubGroup.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlSubGroup.Root = Me.laygrpRoot
        Me.LayCtrlSubGroup.Size = New System.Drawing.Size(831, 194)
        Me.LayCtrlSubGroup.StyleController = Me.StyleController
        Me.LayCtrlSubGroup.TabIndex = 3
        Me.LayCtrlSubGroup.Text = "LayoutControl3"
        '
        'leasbaaccount
        '
        Me.leasbaaccount.Location = New System.Drawing.Point(168, 222)
        Me.leasbaaccount.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.leasbaaccount.Name = "leasbaaccount"
        Me.leasbaaccount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leasbaaccount.Properties.NullText = ""
        Me.leasbaaccount.Size = New System.Drawing.Size(134, 20)
        Me.leasbaaccount.StyleController = Me.LayCtrlSubGroup
        Me.leasbaaccount.TabIndex = 21
        '
        'ctxtcommonifsccode
        '
        Me.ctxtcommonifsccode.Location = New System.Drawing.Point(168, 198)
        Me.ctxtcommonifsccode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtcommonifsccode.Name = "ctxtcommonifsccode"
        Me.ctxtcommonifsccode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtcommonifsccode.Size = New System.Drawing.Size(134, 20)
        Me.ctxtcommonifsccode.StyleController = Me.LayCtrlSubGroup
        Me.ctxtcommonifsccode.TabIndex = 14
        '
        'ctxtatombankcode
        '
        Me.ctxtatombankcode.Location = New System.Drawing.Point(465, 174)
        Me.ctxtatombankcode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtatombankcode.Name = "ctxtatombankcode"
        Me.ctxtatombankcode.Size = New System.Drawing.Size(164, 20)
        Me.ctxtatombankcode.StyleController = Me.LayCtrlSubGroup
        Me.ctxtatombankcode.TabIndex = 13
        '
        'lealphaaccount
        '
        Me.lealphaaccount.Location = New System.Drawing.Point(465, 198)
        Me.lealphaaccount.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lealphaaccount.Name = "lealphaaccount"
        Me.lealphaaccount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lealphaaccount.Properties.NullText = ""
        Me.lealphaaccount.Size = New System.Drawing.Size(164, 20)
        Me.lealphaaccount.StyleController = Me.LayCtrlSubGroup
        Me.lealphaaccount.TabIndex = 15
        '
        'cTxtLienCode
        '
        Me.cTxtLienCode.Location = New System.Drawing.Point(465, 126)
        Me.cTxtLienCode.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtLienCode.Name = "cTxtLienCode"
        Me.cTxtLienCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtLienCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtLienCode.Properties.MaxLength = 20
        Me.cTxtLienCode.Size = New System.Drawing.Size(164, 20)
        Me.cTxtLienCode.StyleController = Me.LayCtrlSubGroup
        Me.cTxtLienCode.TabIndex = 9
        '
        'ChkDualMap
        '
        Me.ChkDualMap.Location = New System.Drawing.Point(465, 150)
        Me.ChkDualMap.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkDualMap.Name = "ChkDualMap"
        Me.ChkDualMap.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ChkDualMap.Properties.Appearance.Options.UseBackColor = True
        Me.ChkDualMap.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDualMap.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ChkDualMap.Properties.Caption = ""
        Me.ChkDualMap.Size = New System.Drawing.Size(20, 20)
        Me.ChkDualMap.StyleController = Me.LayCtrlSubGroup
        Me.ChkDualMap.TabIndex = 11
        '
        'ChkMapping
        '
        Me.ChkMapping.Location = New System.Drawing.Point(168, 150)
        Me.ChkMapping.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkMapping.Name = "ChkMapping"
        Me.ChkMapping.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ChkMapping.Properties.Appearance.Options.UseBackColor = True
        Me.ChkMapping.Properties.Caption = ""
        Me.ChkMapping.Size = New System.Drawing.Size(33, 20)
        Me.ChkMapping.StyleController = Me.LayCtrlSubGroup
        Me.ChkMapping.TabIndex = 10
        '
        'cTxtODINBankC
        '
        Me.cTxtODINBankC.Location = New System.Drawing.Point(168, 126)
        Me.cTxtODINBankC.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtODINBankC.Name = "cTxtODINBankC"
        Me.cTxtODINBankC.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtODINBankC.Properties.Appearance.Options.UseFont = True
        Me.cTxtODINBankC.Properties.MaxLength = 40
        Me.cTxtODINBankC.Size = New System.Drawing.Size(134, 20)
        Me.cTxtODINBankC.StyleController = Me.LayCtrlSubGroup
        Me.cTxtODINBankC.TabIndex = 8
        '
        'CmbPaymentMode
        '
        Me.CmbPaymentMode.Location = New System.Drawing.Point(465, 54)
        Me.CmbPaymentMode.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbPaymentMode.Name = "CmbPaymentMode"
        Me.CmbPaymentMode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbPaymentMode.Properties.Appearance.Options.UseFont = True
        Me.CmbPaymentMode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbPaymentMode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.CmbPaymentMode.Properties.Items.AddRange(New Object() {"", "ON-US", "RTGS", "A.Gift", "ODIN", "NFT"})
        Me.CmbPaymentMode.Size = New System.Drawing.Size(164, 20)
        Me.CmbPaymentMode.StyleController = Me.LayCtrlSubGroup
        Me.CmbPaymentMode.TabIndex = 4
        '
        'spneditAcNoLen
        '
        Me.spneditAcNoLen.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spneditAcNoLen.Location = New System.Drawing.Point(465, 102)
        Me.spneditAcNoLen.Margin = New System.Windows.Forms.Padding(2)
        Me.spneditAcNoLen.Name = "spneditAcNoLen"
        Me.spneditAcNoLen.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spneditAcNoLen.Properties.Appearance.Options.UseFont = True
        Me.spneditAcNoLen.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.spneditAcNoLen.Properties.IsFloatValue = False
        Me.spneditAcNoLen.Properties.Mask.EditMask = "N00"
        Me.spneditAcNoLen.Properties.MaxLength = 2
        Me.spneditAcNoLen.Properties.MaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        Me.spneditAcNoLen.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spneditAcNoLen.Properties.NullText = "0"
        Me.spneditAcNoLen.Size = New System.Drawing.Size(164, 20)
        Me.spneditAcNoLen.StyleController = Me.LayCtrlSubGroup
        Me.spneditAcNoLen.TabIndex = 7
        '
        'ctxtRtgsname
        '
        Me.ctxtRtgsname.Location = New System.Drawing.Point(168, 102)
        Me.ctxtRtgsname.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtRtgsname.Name = "ctxtRtgsname"
        Me.ctxtRtgsname.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtRtgsname.Properties.Appearance.Options.UseFont = True
        Me.ctxtRtgsname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRtgsname.Properties.MaxLength = 40
        Me.ctxtRtgsname.Size = New System.Drawing.Size(134, 20)
        Me.ctxtRtgsname.StyleController = Me.LayCtrlSubGroup
        Me.ctxtRtgsname.TabIndex = 6
        '
        'grconFirmDetails
        '
        Me.grconFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconFirmDetails.Location = New System.Drawing.Point(638, 56)
        Me.grconFirmDetails.MainView = Me.grVwFirmDetails
        Me.grconFirmDetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grconFirmDetails.Name = "grconFirmDetails"
        Me.grconFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconFirmDetails.Size = New System.Drawing.Size(162, 313)
        Me.grconFirmDetails.TabIndex = 2
        Me.grconFirmDetails.TabStop = False
        Me.grconFirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmDetails})
        '
        'grVwFirmDetails
        '
        Me.grVwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4})
        Me.grVwFirmDetails.GridControl = Me.grconFirmDetails
        Me.grVwFirmDetails.Name = "grVwFirmDetails"
        Me.grVwFirmDetails.OptionsEditForm.PopupEditFormWidth = 600
        Me.grVwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Select"
        Me.GridColumn1.ColumnEdit = Me.RepChkSelect
        Me.GridColumn1.FieldName = "selected_to_show_in_print"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 88
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = "Check"
        Me.RepChkSelect.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.ValueChecked = "0"
        Me.RepChkSelect.ValueGrayed = "1"
        Me.RepChkSelect.ValueUnchecked = "1"
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Firmno"
        Me.GridColumn2.FieldName = "firm_no"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "FirmName"
        Me.GridColumn3.FieldName = "firm_name"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        Me.GridColumn3.Width = 154
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceCell.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn4.AppearanceHeader.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "AccountBal"
        Me.GridColumn4.FieldName = "acc_bal"
        Me.GridColumn4.Name = "GridColumn4"
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(168, 30)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2)
        Me.chkCboEditFirmNo.Name = "chkCboEditFirmNo"
        Me.chkCboEditFirmNo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.Appearance.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(461, 20)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlSubGroup
        Me.chkCboEditFirmNo.TabIndex = 0
        '
        'CtxtBankName
        '
        Me.CtxtBankName.Location = New System.Drawing.Point(168, 78)
        Me.CtxtBankName.Margin = New System.Windows.Forms.Padding(2)
        Me.CtxtBankName.Name = "CtxtBankName"
        Me.CtxtBankName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtxtBankName.Properties.Appearance.Options.UseFont = True
        Me.CtxtBankName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CtxtBankName.Properties.MaxLength = 30
        Me.CtxtBankName.Size = New System.Drawing.Size(461, 20)
        Me.CtxtBankName.StyleController = Me.LayCtrlSubGroup
        Me.CtxtBankName.TabIndex = 5
        Me.CtxtBankName.Tag = "4055"
        '
        'ctxtBankCode
        '
        Me.ctxtBankCode.Location = New System.Drawing.Point(168, 54)
        Me.ctxtBankCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtBankCode.Name = "ctxtBankCode"
        Me.ctxtBankCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtBankCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtBankCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBankCode.Properties.MaxLength = 10
        Me.ctxtBankCode.Size = New System.Drawing.Size(134, 20)
        Me.ctxtBankCode.StyleController = Me.LayCtrlSubGroup
        Me.ctxtBankCode.TabIndex = 3
        Me.ctxtBankCode.Tag = "6414"
        '
        'ctxtAdd2
        '
        Me.ctxtAdd2.Location = New System.Drawing.Point(158, 301)
        Me.ctxtAdd2.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd2.Name = "ctxtAdd2"
        Me.ctxtAdd2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd2.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd2.Properties.MaxLength = 45
        Me.ctxtAdd2.Size = New System.Drawing.Size(466, 20)
        Me.ctxtAdd2.StyleController = Me.LayCtrlSubGroup
        Me.ctxtAdd2.TabIndex = 17
        '
        'ntxtPinCode
        '
        Me.ntxtPinCode.EditValue = ""
        Me.ntxtPinCode.Location = New System.Drawing.Point(406, 349)
        Me.ntxtPinCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtPinCode.Name = "ntxtPinCode"
        Me.ntxtPinCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtPinCode.Properties.Appearance.Options.UseFont = True
        Me.ntxtPinCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtPinCode.Properties.MaxLength = 6
        Me.ntxtPinCode.Size = New System.Drawing.Size(218, 20)
        Me.ntxtPinCode.StyleController = Me.LayCtrlSubGroup
        Me.ntxtPinCode.TabIndex = 20
        '
        'TxtEditCity
        '
        Me.TxtEditCity.Location = New System.Drawing.Point(158, 349)
        Me.TxtEditCity.Margin = New System.Windows.Forms.Padding(2)
        Me.TxtEditCity.Name = "TxtEditCity"
        Me.TxtEditCity.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEditCity.Properties.Appearance.Options.UseFont = True
        Me.TxtEditCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEditCity.Properties.MaxLength = 15
        Me.TxtEditCity.Size = New System.Drawing.Size(137, 20)
        Me.TxtEditCity.StyleController = Me.LayCtrlSubGroup
        Me.TxtEditCity.TabIndex = 19
        Me.TxtEditCity.ToolTip = "18060"
        '
        'ctxtAdd3
        '
        Me.ctxtAdd3.Location = New System.Drawing.Point(158, 325)
        Me.ctxtAdd3.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd3.Name = "ctxtAdd3"
        Me.ctxtAdd3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd3.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd3.Properties.MaxLength = 45
        Me.ctxtAdd3.Size = New System.Drawing.Size(466, 20)
        Me.ctxtAdd3.StyleController = Me.LayCtrlSubGroup
        Me.ctxtAdd3.TabIndex = 18
        '
        'ctxtAdd1
        '
        Me.ctxtAdd1.Location = New System.Drawing.Point(158, 277)
        Me.ctxtAdd1.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd1.Name = "ctxtAdd1"
        Me.ctxtAdd1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd1.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd1.Properties.MaxLength = 45
        Me.ctxtAdd1.Size = New System.Drawing.Size(466, 20)
        Me.ctxtAdd1.StyleController = Me.LayCtrlSubGroup
        Me.ctxtAdd1.TabIndex = 16
        '
        'chkAtomBank
        '
        Me.chkAtomBank.Location = New System.Drawing.Point(168, 174)
        Me.chkAtomBank.Margin = New System.Windows.Forms.Padding(2)
        Me.chkAtomBank.Name = "chkAtomBank"
        Me.chkAtomBank.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkAtomBank.Properties.Appearance.Options.UseBackColor = True
        Me.chkAtomBank.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAtomBank.Properties.AppearanceDisabled.Options.UseFont = True
        Me.chkAtomBank.Properties.Caption = ""
        Me.chkAtomBank.Size = New System.Drawing.Size(33, 20)
        Me.chkAtomBank.StyleController = Me.LayCtrlSubGroup
        Me.chkAtomBank.TabIndex = 12
        '
        'ntxtRTGSValueLimit
        '
        Me.ntxtRTGSValueLimit.Location = New System.Drawing.Point(465, 222)
        Me.ntxtRTGSValueLimit.Name = "ntxtRTGSValueLimit"
        Me.ntxtRTGSValueLimit.Properties.Mask.EditMask = "N00"
        Me.ntxtRTGSValueLimit.Size = New System.Drawing.Size(164, 20)
        Me.ntxtRTGSValueLimit.StyleController = Me.LayCtrlSubGroup
        Me.ntxtRTGSValueLimit.TabIndex = 22
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "business-file-folder.png")
        '
        'laygrpRoot
        '
        Me.laygrpRoot.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.laygrpRoot.AppearanceGroup.Options.UseFont = True
        Me.laygrpRoot.CustomizationFormText = "laygrpRoot"
        Me.laygrpRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.laygrpRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup5})
        Me.laygrpRoot.Name = "laygrpRoot"
        Me.laygrpRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.laygrpRoot.Size = New System.Drawing.Size(814, 383)
        Me.laygrpRoot.TextVisible = False
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup5.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup5.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup5.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup5.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup5.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup5.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup5.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup5.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup5.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup5.CustomizationFormText = "Bank Master Details"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SimpleLabelItem1, Me.LayoutControlItem1, Me.SimpleLabelItem2, Me.LayoutControlItem2, Me.SimpleLabelItem11, Me.LayoutControlItem11, Me.LayoutControlGroup2, Me.LayoutControlItem7, Me.LayoutControlItem9, Me.SimpleLabelItem3, Me.SimpleLabelItem6, Me.LayoutControlItem10, Me.LayoutControlItem8, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.SimpleLabelItem7, Me.SimpleLabelItem9, Me.LayoutControlItem17, Me.SimpleLabelItem10, Me.SimpleLabelItem12, Me.SimpleLabelItem13, Me.LayoutControlItem12, Me.SimpleLabelItem15, Me.TabbedControlGroup1, Me.EmptySpaceItem4, Me.EmptySpaceItem6, Me.EmptySpaceItem5, Me.Simplelabelbutton18, Me.Simplelabelbutton16, Me.LayoutControlItem19, Me.LayoutControlItem20, Me.LayoutControlItem21, Me.Simplelabelbutton17, Me.SimpleLabelItem14, Me.LayoutControlItem13, Me.SimpleLabelItem16, Me.LayoutControlItem18})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(808, 377)
        Me.LayoutControlGroup5.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup5.Text = "Bank Master Details"
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = "FirmNo"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(159, 24)
        Me.SimpleLabelItem1.Text = "FirmName"
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(66, 16)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(159, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(465, 24)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = "Bank Code"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 24)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(159, 24)
        Me.SimpleLabelItem2.Text = "Bank Code"
        Me.SimpleLabelItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(64, 16)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtBankCode
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(159, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(138, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'SimpleLabelItem11
        '
        Me.SimpleLabelItem11.AllowHotTrack = False
        Me.SimpleLabelItem11.CustomizationFormText = "Bank Name"
        Me.SimpleLabelItem11.Location = New System.Drawing.Point(0, 48)
        Me.SimpleLabelItem11.Name = "SimpleLabelItem11"
        Me.SimpleLabelItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem11.Size = New System.Drawing.Size(159, 24)
        Me.SimpleLabelItem11.Text = "Bank Name"
        Me.SimpleLabelItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem11.TextSize = New System.Drawing.Size(69, 16)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.CtxtBankName
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(159, 48)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(465, 24)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Grid Details"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem14})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(624, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(176, 348)
        Me.LayoutControlGroup2.Text = "Grid Details"
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.grconFirmDetails
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(166, 317)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ctxtRtgsname
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(159, 72)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(138, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.spneditAcNoLen
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(456, 72)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(168, 24)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = "A/cNoLen"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(297, 72)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(159, 24)
        Me.SimpleLabelItem3.Text = "A/c NoLen"
        Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(90, 16)
        '
        'SimpleLabelItem6
        '
        Me.SimpleLabelItem6.AllowHotTrack = False
        Me.SimpleLabelItem6.CustomizationFormText = "RTGSName"
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(0, 72)
        Me.SimpleLabelItem6.Name = "SimpleLabelItem6"
        Me.SimpleLabelItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem6.ShowInCustomizationForm = False
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(159, 24)
        Me.SimpleLabelItem6.Text = "RTGSName"
        Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(107, 16)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.CmbPaymentMode
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(456, 24)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(168, 24)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem8.Control = Me.cTxtODINBankC
        Me.LayoutControlItem8.CustomizationFormText = "ODINBankC"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(159, 96)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(138, 24)
        Me.LayoutControlItem8.Text = "ODIN BankC"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem15.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem15.Control = Me.ChkMapping
        Me.LayoutControlItem15.CustomizationFormText = "Mapping"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(159, 120)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(37, 24)
        Me.LayoutControlItem15.Text = "Mapping"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem16.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem16.Control = Me.ChkDualMap
        Me.LayoutControlItem16.CustomizationFormText = "Dual"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(456, 120)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(24, 24)
        Me.LayoutControlItem16.Text = "Dual"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextVisible = False
        '
        'SimpleLabelItem7
        '
        Me.SimpleLabelItem7.AllowHotTrack = False
        Me.SimpleLabelItem7.CustomizationFormText = "ODIN BankC"
        Me.SimpleLabelItem7.Location = New System.Drawing.Point(0, 96)
        Me.SimpleLabelItem7.Name = "SimpleLabelItem7"
        Me.SimpleLabelItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem7.Size = New System.Drawing.Size(159, 24)
        Me.SimpleLabelItem7.Text = "ODIN BankC"
        Me.SimpleLabelItem7.TextSize = New System.Drawing.Size(107, 16)
        '
        'SimpleLabelItem9
        '
        Me.SimpleLabelItem9.AllowHotTrack = False
        Me.SimpleLabelItem9.CustomizationFormText = "Time Validity"
        Me.SimpleLabelItem9.Location = New System.Drawing.Point(297, 96)
        Me.SimpleLabelItem9.Name = "SimpleLabelItem9"
        Me.SimpleLabelItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem9.Size = New System.Drawing.Size(159, 24)
        Me.SimpleLabelItem9.Text = "Lien Code"
        Me.SimpleLabelItem9.TextSize = New System.Drawing.Size(107, 16)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.cTxtLienCode
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(456, 96)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(168, 24)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        '
        'SimpleLabelItem10
        '
        Me.SimpleLabelItem10.AllowHotTrack = False
        Me.SimpleLabelItem10.CustomizationFormText = "Mapping"
        Me.SimpleLabelItem10.Location = New System.Drawing.Point(0, 120)
        Me.SimpleLabelItem10.Name = "SimpleLabelItem10"
        Me.SimpleLabelItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem10.Size = New System.Drawing.Size(159, 24)
        Me.SimpleLabelItem10.Text = "Mapping"
        Me.SimpleLabelItem10.TextSize = New System.Drawing.Size(107, 16)
        '
        'SimpleLabelItem12
        '
        Me.SimpleLabelItem12.AllowHotTrack = False
        Me.SimpleLabelItem12.CustomizationFormText = "Dual"
        Me.SimpleLabelItem12.Location = New System.Drawing.Point(297, 120)
        Me.SimpleLabelItem12.Name = "SimpleLabelItem12"
        Me.SimpleLabelItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem12.Size = New System.Drawing.Size(159, 24)
        Me.SimpleLabelItem12.Text = "Dual"
        Me.SimpleLabelItem12.TextSize = New System.Drawing.Size(107, 16)
        '
        'SimpleLabelItem13
        '
        Me.SimpleLabelItem13.AllowHotTrack = False
        Me.SimpleLabelItem13.CustomizationFormText = "Payment Mode"
        Me.SimpleLabelItem13.Location = New System.Drawing.Point(297, 24)
        Me.SimpleLabelItem13.Name = "SimpleLabelItem13"
        Me.SimpleLabelItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem13.Size = New System.Drawing.Size(159, 24)
        Me.SimpleLabelItem13.Text = "Payment Mode"
        Me.SimpleLabelItem13.TextSize = New System.Drawing.Size(107, 16)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.chkAtomBank
        Me.LayoutControlItem12.CustomizationFormText = "Dual"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(159, 144)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(37, 24)
        Me.LayoutControlItem12.Text = "Dual"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'SimpleLabelItem15
        '
        Me.SimpleLabelItem15.AllowHotTrack = False
        Me.SimpleLabelItem15.CustomizationFormText = "ATOM Bankcode"
        Me.SimpleLabelItem15.Location = New System.Drawing.Point(0, 144)
        Me.SimpleLabelItem15.Name = "SimpleLabelItem15"
        Me.SimpleLabelItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem15.Size = New System.Drawing.Size(159, 24)
        Me.SimpleLabelItem15.Text = "ATOM Bank"
        Me.SimpleLabelItem15.TextSize = New System.Drawing.Size(107, 16)
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TabbedControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TabbedControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TabbedControlGroup1.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 216)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup1.SelectedTabPage = Me.laygrpAddress
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(624, 132)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.laygrpAddress})
        '
        'laygrpAddress
        '
        Me.laygrpAddress.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.laygrpAddress.AppearanceGroup.Options.UseFont = True
        Me.laygrpAddress.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.laygrpAddress.AppearanceItemCaption.Options.UseFont = True
        Me.laygrpAddress.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.laygrpAddress.AppearanceTabPage.Header.Options.UseFont = True
        Me.laygrpAddress.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.laygrpAddress.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.laygrpAddress.CaptionImageOptions.Image = CType(resources.GetObject("laygrpAddress.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.laygrpAddress.CaptionImageOptions.ImageIndex = 1
        Me.laygrpAddress.CustomizationFormText = "LayoutControlGroup2"
        Me.laygrpAddress.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SimpleLabelItem5, Me.LayoutControlItem6, Me.LayoutControlItem5, Me.LayoutControlItem3, Me.SimpleLabelItem8, Me.layitemCity, Me.LayoutControlItem4, Me.EmptySpaceItem1, Me.EmptySpaceItem2, Me.SimpleLabelItem4})
        Me.laygrpAddress.Location = New System.Drawing.Point(0, 0)
        Me.laygrpAddress.Name = "laygrpAddress"
        Me.laygrpAddress.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.laygrpAddress.Size = New System.Drawing.Size(614, 96)
        Me.laygrpAddress.Text = "Address"
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.CustomizationFormText = "Account No"
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem5.Name = "SimpleLabelItem5"
        Me.SimpleLabelItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(144, 24)
        Me.SimpleLabelItem5.Text = "Account No"
        Me.SimpleLabelItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(48, 16)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtAdd3
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(144, 48)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(470, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtAdd1
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(144, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(470, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtAdd2
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(144, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(470, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'SimpleLabelItem8
        '
        Me.SimpleLabelItem8.AllowHotTrack = False
        Me.SimpleLabelItem8.CustomizationFormText = "Account No"
        Me.SimpleLabelItem8.Location = New System.Drawing.Point(0, 72)
        Me.SimpleLabelItem8.Name = "SimpleLabelItem8"
        Me.SimpleLabelItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem8.Size = New System.Drawing.Size(144, 24)
        Me.SimpleLabelItem8.Text = "City"
        Me.SimpleLabelItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem8.TextSize = New System.Drawing.Size(24, 16)
        '
        'layitemCity
        '
        Me.layitemCity.Control = Me.TxtEditCity
        Me.layitemCity.CustomizationFormText = "LayoutControlItem8"
        Me.layitemCity.Location = New System.Drawing.Point(144, 72)
        Me.layitemCity.Name = "layitemCity"
        Me.layitemCity.Size = New System.Drawing.Size(141, 24)
        Me.layitemCity.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemCity.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ntxtPinCode
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(392, 72)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(222, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 24)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(144, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 48)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(144, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = "Account No"
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(285, 72)
        Me.SimpleLabelItem4.Name = "SimpleLabelItem4"
        Me.SimpleLabelItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(107, 24)
        Me.SimpleLabelItem4.Text = "Pin Code"
        Me.SimpleLabelItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(50, 16)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(196, 120)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(101, 24)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(480, 120)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(144, 24)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(196, 144)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(101, 24)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'Simplelabelbutton18
        '
        Me.Simplelabelbutton18.AllowHotTrack = False
        Me.Simplelabelbutton18.Location = New System.Drawing.Point(297, 168)
        Me.Simplelabelbutton18.Name = "Simplelabelbutton18"
        Me.Simplelabelbutton18.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.Simplelabelbutton18.Size = New System.Drawing.Size(159, 24)
        Me.Simplelabelbutton18.Text = "ATOM Bankcode"
        Me.Simplelabelbutton18.TextSize = New System.Drawing.Size(107, 0)
        Me.Simplelabelbutton18.TextVisible = True
        '
        'Simplelabelbutton16
        '
        Me.Simplelabelbutton16.AllowHotTrack = False
        Me.Simplelabelbutton16.Location = New System.Drawing.Point(297, 144)
        Me.Simplelabelbutton16.Name = "Simplelabelbutton16"
        Me.Simplelabelbutton16.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.Simplelabelbutton16.Size = New System.Drawing.Size(159, 24)
        Me.Simplelabelbutton16.Text = "(LOS) Account Code"
        Me.Simplelabelbutton16.TextSize = New System.Drawing.Size(107, 0)
        Me.Simplelabelbutton16.TextVisible = True
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.lealphaaccount
        Me.LayoutControlItem19.Location = New System.Drawing.Point(456, 168)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(168, 24)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.ctxtatombankcode
        Me.LayoutControlItem20.Location = New System.Drawing.Point(456, 144)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(168, 24)
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextVisible = False
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.ctxtcommonifsccode
        Me.LayoutControlItem21.Location = New System.Drawing.Point(159, 168)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(138, 24)
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextVisible = False
        '
        'Simplelabelbutton17
        '
        Me.Simplelabelbutton17.AllowHotTrack = False
        Me.Simplelabelbutton17.CustomizationFormText = "IFSC Bank Code"
        Me.Simplelabelbutton17.Location = New System.Drawing.Point(0, 168)
        Me.Simplelabelbutton17.MaxSize = New System.Drawing.Size(0, 24)
        Me.Simplelabelbutton17.MinSize = New System.Drawing.Size(10, 10)
        Me.Simplelabelbutton17.Name = "Simplelabelbutton17"
        Me.Simplelabelbutton17.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.Simplelabelbutton17.Size = New System.Drawing.Size(159, 24)
        Me.Simplelabelbutton17.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.Simplelabelbutton17.Text = "IFSC Bank Code"
        Me.Simplelabelbutton17.TextSize = New System.Drawing.Size(107, 0)
        Me.Simplelabelbutton17.TextVisible = True
        '
        'SimpleLabelItem14
        '
        Me.SimpleLabelItem14.AllowHotTrack = False
        Me.SimpleLabelItem14.CustomizationFormText = "Bank Account"
        Me.SimpleLabelItem14.Location = New System.Drawing.Point(0, 192)
        Me.SimpleLabelItem14.Name = "SimpleLabelItem14"
        Me.SimpleLabelItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem14.Size = New System.Drawing.Size(159, 24)
        Me.SimpleLabelItem14.Text = "Bank Account"
        Me.SimpleLabelItem14.TextSize = New System.Drawing.Size(107, 16)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.leasbaaccount
        Me.LayoutControlItem13.Location = New System.Drawing.Point(159, 192)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(138, 24)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextVisible = False
        '
        'SimpleLabelItem16
        '
        Me.SimpleLabelItem16.AllowHotTrack = False
        Me.SimpleLabelItem16.Location = New System.Drawing.Point(297, 192)
        Me.SimpleLabelItem16.Name = "SimpleLabelItem16"
        Me.SimpleLabelItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem16.Size = New System.Drawing.Size(159, 24)
        Me.SimpleLabelItem16.Text = "RTGS Limit"
        Me.SimpleLabelItem16.TextSize = New System.Drawing.Size(107, 16)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.ntxtRTGSValueLimit
        Me.LayoutControlItem18.Location = New System.Drawing.Point(456, 192)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(168, 24)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "Grid Details"
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(609, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup3.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(315, 296)
        Me.LayoutControlGroup3.Text = "Grid Details"
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "Grid Details"
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(609, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup4.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(315, 296)
        Me.LayoutControlGroup4.Text = "Grid Details"
        '
        'CheckEdit1
        '
        Me.CheckEdit1.Location = New System.Drawing.Point(337, 152)
        Me.CheckEdit1.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.CheckEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.CheckEdit1.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit1.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CheckEdit1.Properties.Caption = ""
        Me.CheckEdit1.Size = New System.Drawing.Size(72, 19)
        Me.CheckEdit1.TabIndex = 10
        '
        'CheckEdit2
        '
        Me.CheckEdit2.Location = New System.Drawing.Point(337, 152)
        Me.CheckEdit2.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckEdit2.Name = "CheckEdit2"
        Me.CheckEdit2.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.CheckEdit2.Properties.Appearance.Options.UseBackColor = True
        Me.CheckEdit2.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit2.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CheckEdit2.Properties.Caption = ""
        Me.CheckEdit2.Size = New System.Drawing.Size(72, 19)
        Me.CheckEdit2.TabIndex = 10
        '
        'frmLDBankMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(835, 511)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(837, 543)
        Me.Name = "frmLDBankMaster"
        Me.Text = "Bank Master"
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlSubGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlSubGroup.ResumeLayout(False)
        CType(Me.leasbaaccount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcommonifsccode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtatombankcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lealphaaccount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtLienCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkDualMap.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkMapping.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtODINBankC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbPaymentMode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spneditAcNoLen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRtgsname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CtxtBankName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBankCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEditCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAtomBank.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtRTGSValueLimit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.laygrpAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layitemCity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Simplelabelbutton18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Simplelabelbutton16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Simplelabelbutton17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLDCourierMaster
    Inherits WindowsApplication1.FrmLdBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLDCourierMaster))
        Me.LayCtrlCourier = New DevExpress.XtraLayout.LayoutControl()
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.grconFirmDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSelect = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colFirmCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCFIRMNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGrpCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ctxtCountry = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtState = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtPincode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCity = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAdd3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAdd2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAdd1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCode = New DevExpress.XtraEditors.TextEdit()
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.laygrpRoot = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.laygrpCourIntroAnalyst = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblCode = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.lblName = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblFirm = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.laygrpAddress = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lbladdress = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.lblcity = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.lblstate = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.layitemState = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblCountry = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.layitemCity = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblPincode = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layitemCountry = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlCourier, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlCourier.SuspendLayout()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtPincode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.laygrpCourIntroAnalyst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.laygrpAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbladdress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblcity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblstate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layitemState, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCountry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layitemCity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPincode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layitemCountry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.LayCtrlCourier)
        Me.MainPanel.Size = New System.Drawing.Size(860, 384)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlCourier, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 250)
        Me.grConAllData.Size = New System.Drawing.Size(856, 132)
        '
        'LayCtrlCourier
        '
        Me.LayCtrlCourier.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayCtrlCourier.Controls.Add(Me.grconFirmDetails)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtCountry)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtState)
        Me.LayCtrlCourier.Controls.Add(Me.ntxtPincode)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtCity)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtAdd3)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtAdd2)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtAdd1)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtName)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtCode)
        Me.LayCtrlCourier.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayCtrlCourier.Images = Me.imageCollection1
        Me.LayCtrlCourier.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlCourier.Margin = New System.Windows.Forms.Padding(2)
        Me.LayCtrlCourier.Name = My.Resources.Resources.StringLiterals.Get(4687795)
        Me.LayCtrlCourier.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(72, 71, 250, 350))
        Me.LayCtrlCourier.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlCourier.Root = Me.laygrpRoot
        Me.LayCtrlCourier.Size = New System.Drawing.Size(856, 248)
        Me.LayCtrlCourier.StyleController = Me.StyleController
        Me.LayCtrlCourier.TabIndex = 3
        Me.LayCtrlCourier.Text = My.Resources.Resources.StringLiterals.Get(1238601)
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(129, -4)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkCboEditFirmNo.Name = My.Resources.Resources.StringLiterals.Get(758003)
        Me.chkCboEditFirmNo.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.Appearance.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(431, 22)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlCourier
        Me.chkCboEditFirmNo.TabIndex = 18
        '
        'grconFirmDetails
        '
        Me.grconFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconFirmDetails.Location = New System.Drawing.Point(569, 24)
        Me.grconFirmDetails.MainView = Me.grVwFirmDetails
        Me.grconFirmDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconFirmDetails.Name = My.Resources.Resources.StringLiterals.Get(1214158)
        Me.grconFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconFirmDetails.Size = New System.Drawing.Size(253, 211)
        Me.grconFirmDetails.TabIndex = 15
        Me.grconFirmDetails.TabStop = False
        Me.grconFirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmDetails})
        '
        'grVwFirmDetails
        '
        Me.grVwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSelect, Me.colFirmCode, Me.colCFIRMNAME, Me.colGrpCode})
        Me.grVwFirmDetails.DetailHeight = 292
        Me.grVwFirmDetails.GridControl = Me.grconFirmDetails
        Me.grVwFirmDetails.Name = My.Resources.Resources.StringLiterals.Get(1213301)
        Me.grVwFirmDetails.OptionsBehavior.Editable = False
        Me.grVwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'colSelect
        '
        Me.colSelect.AppearanceCell.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSelect.AppearanceCell.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!)
        Me.colSelect.AppearanceHeader.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Options.UseTextOptions = True
        Me.colSelect.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSelect.Caption = My.Resources.Resources.StringLiterals.Get(967956)
        Me.colSelect.ColumnEdit = Me.RepChkSelect
        Me.colSelect.FieldName = My.Resources.Resources.StringLiterals.Get(1214145)
        Me.colSelect.Name = My.Resources.Resources.StringLiterals.Get(4611732)
        Me.colSelect.Visible = True
        Me.colSelect.VisibleIndex = 0
        Me.colSelect.Width = 50
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = My.Resources.Resources.StringLiterals.Get(1261758)
        Me.RepChkSelect.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style1
        Me.RepChkSelect.Name = My.Resources.Resources.StringLiterals.Get(2810694)
        Me.RepChkSelect.ValueChecked = My.Resources.Resources.StringLiterals.Get(38015)
        Me.RepChkSelect.ValueGrayed = My.Resources.Resources.StringLiterals.Get(38878)
        Me.RepChkSelect.ValueUnchecked = My.Resources.Resources.StringLiterals.Get(38878)
        '
        'colFirmCode
        '
        Me.colFirmCode.AppearanceCell.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colFirmCode.AppearanceCell.Options.UseFont = True
        Me.colFirmCode.AppearanceHeader.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!)
        Me.colFirmCode.AppearanceHeader.Options.UseFont = True
        Me.colFirmCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colFirmCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFirmCode.Caption = My.Resources.Resources.StringLiterals.Get(2810719)
        Me.colFirmCode.FieldName = My.Resources.Resources.StringLiterals.Get(1547091)
        Me.colFirmCode.Name = My.Resources.Resources.StringLiterals.Get(4611751)
        Me.colFirmCode.OptionsColumn.AllowEdit = False
        '
        'colCFIRMNAME
        '
        Me.colCFIRMNAME.AppearanceCell.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colCFIRMNAME.AppearanceCell.Options.UseFont = True
        Me.colCFIRMNAME.AppearanceHeader.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!)
        Me.colCFIRMNAME.AppearanceHeader.Options.UseFont = True
        Me.colCFIRMNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.colCFIRMNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCFIRMNAME.Caption = My.Resources.Resources.StringLiterals.Get(1547026)
        Me.colCFIRMNAME.FieldName = My.Resources.Resources.StringLiterals.Get(2810738)
        Me.colCFIRMNAME.Name = My.Resources.Resources.StringLiterals.Get(4611774)
        Me.colCFIRMNAME.OptionsColumn.AllowEdit = False
        Me.colCFIRMNAME.Visible = True
        Me.colCFIRMNAME.VisibleIndex = 1
        Me.colCFIRMNAME.Width = 163
        '
        'colGrpCode
        '
        Me.colGrpCode.AppearanceCell.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colGrpCode.AppearanceCell.Options.UseFont = True
        Me.colGrpCode.AppearanceHeader.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!)
        Me.colGrpCode.AppearanceHeader.Options.UseFont = True
        Me.colGrpCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colGrpCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGrpCode.Caption = My.Resources.Resources.StringLiterals.Get(1729949)
        Me.colGrpCode.FieldName = My.Resources.Resources.StringLiterals.Get(968371)
        Me.colGrpCode.Name = My.Resources.Resources.StringLiterals.Get(4611799)
        '
        'ctxtCountry
        '
        Me.ctxtCountry.Location = New System.Drawing.Point(401, 212)
        Me.ctxtCountry.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCountry.Name = My.Resources.Resources.StringLiterals.Get(1239059)
        Me.ctxtCountry.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCountry.Properties.Appearance.Options.UseFont = True
        Me.ctxtCountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCountry.Properties.ReadOnly = True
        Me.ctxtCountry.Size = New System.Drawing.Size(153, 22)
        Me.ctxtCountry.StyleController = Me.LayCtrlCourier
        Me.ctxtCountry.TabIndex = 12
        '
        'ctxtState
        '
        Me.ctxtState.Location = New System.Drawing.Point(128, 212)
        Me.ctxtState.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtState.Name = My.Resources.Resources.StringLiterals.Get(1239040)
        Me.ctxtState.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtState.Properties.Appearance.Options.UseFont = True
        Me.ctxtState.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtState.Properties.ReadOnly = True
        Me.ctxtState.Size = New System.Drawing.Size(153, 22)
        Me.ctxtState.StyleController = Me.LayCtrlCourier
        Me.ctxtState.TabIndex = 11
        '
        'ntxtPincode
        '
        Me.ntxtPincode.Location = New System.Drawing.Point(401, 186)
        Me.ntxtPincode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ntxtPincode.Name = My.Resources.Resources.StringLiterals.Get(4687932)
        Me.ntxtPincode.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtPincode.Properties.Appearance.Options.UseFont = True
        Me.ntxtPincode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtPincode.Properties.MaxLength = 6
        Me.ntxtPincode.Size = New System.Drawing.Size(153, 22)
        Me.ntxtPincode.StyleController = Me.LayCtrlCourier
        Me.ntxtPincode.TabIndex = 10
        '
        'ctxtCity
        '
        Me.ctxtCity.Location = New System.Drawing.Point(128, 186)
        Me.ctxtCity.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCity.Name = My.Resources.Resources.StringLiterals.Get(1239105)
        Me.ctxtCity.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCity.Properties.Appearance.Options.UseFont = True
        Me.ctxtCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCity.Properties.ReadOnly = True
        Me.ctxtCity.Size = New System.Drawing.Size(153, 22)
        Me.ctxtCity.StyleController = Me.LayCtrlCourier
        Me.ctxtCity.TabIndex = 9
        '
        'ctxtAdd3
        '
        Me.ctxtAdd3.Location = New System.Drawing.Point(128, 160)
        Me.ctxtAdd3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtAdd3.Name = My.Resources.Resources.StringLiterals.Get(759420)
        Me.ctxtAdd3.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd3.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd3.Properties.MaxLength = 45
        Me.ctxtAdd3.Size = New System.Drawing.Size(426, 22)
        Me.ctxtAdd3.StyleController = Me.LayCtrlCourier
        Me.ctxtAdd3.TabIndex = 8
        Me.ctxtAdd3.Tag = My.Resources.Resources.StringLiterals.Get(4271427)
        '
        'ctxtAdd2
        '
        Me.ctxtAdd2.Location = New System.Drawing.Point(128, 134)
        Me.ctxtAdd2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtAdd2.Name = My.Resources.Resources.StringLiterals.Get(759354)
        Me.ctxtAdd2.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd2.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd2.Properties.MaxLength = 45
        Me.ctxtAdd2.Size = New System.Drawing.Size(426, 22)
        Me.ctxtAdd2.StyleController = Me.LayCtrlCourier
        Me.ctxtAdd2.TabIndex = 7
        '
        'ctxtAdd1
        '
        Me.ctxtAdd1.Location = New System.Drawing.Point(128, 108)
        Me.ctxtAdd1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtAdd1.Name = My.Resources.Resources.StringLiterals.Get(759288)
        Me.ctxtAdd1.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd1.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd1.Properties.MaxLength = 45
        Me.ctxtAdd1.Size = New System.Drawing.Size(426, 22)
        Me.ctxtAdd1.StyleController = Me.LayCtrlCourier
        Me.ctxtAdd1.TabIndex = 6
        '
        'ctxtName
        '
        Me.ctxtName.Location = New System.Drawing.Point(129, 48)
        Me.ctxtName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtName.Name = My.Resources.Resources.StringLiterals.Get(2747470)
        Me.ctxtName.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtName.Properties.Appearance.Options.UseFont = True
        Me.ctxtName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtName.Properties.MaxLength = 30
        Me.ctxtName.Size = New System.Drawing.Size(431, 22)
        Me.ctxtName.StyleController = Me.LayCtrlCourier
        Me.ctxtName.TabIndex = 5
        Me.ctxtName.Tag = My.Resources.Resources.StringLiterals.Get(2432816)
        '
        'ctxtCode
        '
        Me.ctxtCode.Location = New System.Drawing.Point(129, 22)
        Me.ctxtCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCode.Name = My.Resources.Resources.StringLiterals.Get(131145)
        Me.ctxtCode.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCode.Properties.MaxLength = 10
        Me.ctxtCode.Size = New System.Drawing.Size(431, 22)
        Me.ctxtCode.StyleController = Me.LayCtrlCourier
        Me.ctxtCode.TabIndex = 4
        Me.ctxtCode.Tag = My.Resources.Resources.StringLiterals.Get(2432816)
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject(My.Resources.Resources.StringLiterals.Get(1239122)), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, My.Resources.Resources.StringLiterals.Get(1239179))
        '
        'laygrpRoot
        '
        Me.laygrpRoot.AppearanceGroup.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.laygrpRoot.AppearanceGroup.Options.UseFont = True
        Me.laygrpRoot.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(1304990)
        Me.laygrpRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.laygrpRoot.GroupBordersVisible = False
        Me.laygrpRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.laygrpCourIntroAnalyst})
        Me.laygrpRoot.Name = My.Resources.Resources.StringLiterals.Get(1239214)
        Me.laygrpRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.laygrpRoot.Size = New System.Drawing.Size(835, 286)
        Me.laygrpRoot.TextVisible = False
        '
        'laygrpCourIntroAnalyst
        '
        Me.laygrpCourIntroAnalyst.CaptionImageOptions.ImageIndex = 3
        Me.laygrpCourIntroAnalyst.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(1239313)
        Me.laygrpCourIntroAnalyst.HeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.laygrpCourIntroAnalyst.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblCode, Me.lblName, Me.LayoutControlItem11, Me.lblFirm, Me.LayoutControlGroup3, Me.TabbedControlGroup1, Me.SimpleSeparator1, Me.LayoutControlItem1, Me.LayoutControlItem2})
        Me.laygrpCourIntroAnalyst.Location = New System.Drawing.Point(0, 0)
        Me.laygrpCourIntroAnalyst.Name = My.Resources.Resources.StringLiterals.Get(4688073)
        Me.laygrpCourIntroAnalyst.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.laygrpCourIntroAnalyst.Size = New System.Drawing.Size(831, 282)
        Me.laygrpCourIntroAnalyst.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.laygrpCourIntroAnalyst.Text = My.Resources.Resources.StringLiterals.Get(4688110)
        '
        'lblCode
        '
        Me.lblCode.AllowHotTrack = False
        Me.lblCode.AppearanceItemCaption.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!)
        Me.lblCode.AppearanceItemCaption.Options.UseFont = True
        Me.lblCode.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(4688141)
        Me.lblCode.Location = New System.Drawing.Point(0, 26)
        Me.lblCode.Name = My.Resources.Resources.StringLiterals.Get(4688184)
        Me.lblCode.Size = New System.Drawing.Size(121, 26)
        Me.lblCode.Text = My.Resources.Resources.StringLiterals.Get(5155987)
        Me.lblCode.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblCode.TextSize = New System.Drawing.Size(44, 15)
        '
        'lblName
        '
        Me.lblName.AllowHotTrack = False
        Me.lblName.AppearanceItemCaption.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!)
        Me.lblName.AppearanceItemCaption.Options.UseFont = True
        Me.lblName.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(4688224)
        Me.lblName.Location = New System.Drawing.Point(0, 52)
        Me.lblName.Name = My.Resources.Resources.StringLiterals.Get(4688267)
        Me.lblName.Size = New System.Drawing.Size(121, 26)
        Me.lblName.Text = My.Resources.Resources.StringLiterals.Get(4611909)
        Me.lblName.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblName.TextSize = New System.Drawing.Size(51, 15)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem11.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(1240395)
        Me.LayoutControlItem11.Location = New System.Drawing.Point(121, 0)
        Me.LayoutControlItem11.Name = My.Resources.Resources.StringLiterals.Get(1240395)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(435, 26)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'lblFirm
        '
        Me.lblFirm.AllowHotTrack = False
        Me.lblFirm.AppearanceItemCaption.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!)
        Me.lblFirm.AppearanceItemCaption.Options.UseFont = True
        Me.lblFirm.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(2811005)
        Me.lblFirm.Location = New System.Drawing.Point(0, 0)
        Me.lblFirm.Name = My.Resources.Resources.StringLiterals.Get(3691437)
        Me.lblFirm.Size = New System.Drawing.Size(121, 26)
        Me.lblFirm.Text = My.Resources.Resources.StringLiterals.Get(5155962)
        Me.lblFirm.TextSize = New System.Drawing.Size(87, 15)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(2811090)
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem10})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(556, 0)
        Me.LayoutControlGroup3.Name = My.Resources.Resources.StringLiterals.Get(1240243)
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(267, 248)
        Me.LayoutControlGroup3.Text = My.Resources.Resources.StringLiterals.Get(2811090)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.grconFirmDetails
        Me.LayoutControlItem10.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(1240319)
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem10.Name = My.Resources.Resources.StringLiterals.Get(1240319)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(257, 215)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(1240096)
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 80)
        Me.TabbedControlGroup1.Name = My.Resources.Resources.StringLiterals.Get(1240096)
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup1.SelectedTabPage = Me.laygrpAddress
        Me.TabbedControlGroup1.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[True]
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(556, 168)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.laygrpAddress})
        '
        'laygrpAddress
        '
        Me.laygrpAddress.AppearanceItemCaption.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!)
        Me.laygrpAddress.AppearanceItemCaption.Options.UseFont = True
        Me.laygrpAddress.AppearanceTabPage.Header.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!)
        Me.laygrpAddress.AppearanceTabPage.Header.Options.UseFont = True
        Me.laygrpAddress.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.laygrpAddress.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.laygrpAddress.CaptionImageOptions.ImageIndex = 1
        Me.laygrpAddress.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(2811142)
        Me.laygrpAddress.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lbladdress, Me.EmptySpaceItem1, Me.lblcity, Me.lblstate, Me.layitemState, Me.lblCountry, Me.layitemCity, Me.lblPincode, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.EmptySpaceItem2, Me.LayoutControlItem7, Me.layitemCountry})
        Me.laygrpAddress.Location = New System.Drawing.Point(0, 0)
        Me.laygrpAddress.Name = My.Resources.Resources.StringLiterals.Get(2811115)
        Me.laygrpAddress.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 4, 4)
        Me.laygrpAddress.Size = New System.Drawing.Size(545, 130)
        Me.laygrpAddress.Text = My.Resources.Resources.StringLiterals.Get(2811142)
        '
        'lbladdress
        '
        Me.lbladdress.AllowHotTrack = False
        Me.lbladdress.AppearanceItemCaption.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!)
        Me.lbladdress.AppearanceItemCaption.Options.UseFont = True
        Me.lbladdress.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(4688529)
        Me.lbladdress.ImageOptions.ImageToTextDistance = 3
        Me.lbladdress.Location = New System.Drawing.Point(0, 0)
        Me.lbladdress.Name = My.Resources.Resources.StringLiterals.Get(2740726)
        Me.lbladdress.Size = New System.Drawing.Size(115, 26)
        Me.lbladdress.Text = My.Resources.Resources.StringLiterals.Get(2959420)
        Me.lbladdress.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lbladdress.TextSize = New System.Drawing.Size(59, 15)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(1240656)
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 26)
        Me.EmptySpaceItem1.Name = My.Resources.Resources.StringLiterals.Get(1240656)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(115, 26)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'lblcity
        '
        Me.lblcity.AllowHotTrack = False
        Me.lblcity.AppearanceItemCaption.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!)
        Me.lblcity.AppearanceItemCaption.Options.UseFont = True
        Me.lblcity.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(1324015)
        Me.lblcity.Location = New System.Drawing.Point(0, 78)
        Me.lblcity.Name = My.Resources.Resources.StringLiterals.Get(4688572)
        Me.lblcity.Size = New System.Drawing.Size(115, 26)
        Me.lblcity.Text = My.Resources.Resources.StringLiterals.Get(5227123)
        Me.lblcity.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblcity.TextSize = New System.Drawing.Size(39, 15)
        '
        'lblstate
        '
        Me.lblstate.AllowHotTrack = False
        Me.lblstate.AppearanceItemCaption.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!)
        Me.lblstate.AppearanceItemCaption.Options.UseFont = True
        Me.lblstate.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(4688598)
        Me.lblstate.Location = New System.Drawing.Point(0, 104)
        Me.lblstate.Name = My.Resources.Resources.StringLiterals.Get(4688641)
        Me.lblstate.Size = New System.Drawing.Size(115, 26)
        Me.lblstate.Text = My.Resources.Resources.StringLiterals.Get(1774023)
        Me.lblstate.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblstate.TextSize = New System.Drawing.Size(43, 15)
        '
        'layitemState
        '
        Me.layitemState.Control = Me.ctxtState
        Me.layitemState.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(1240282)
        Me.layitemState.Location = New System.Drawing.Point(115, 104)
        Me.layitemState.Name = My.Resources.Resources.StringLiterals.Get(1239784)
        Me.layitemState.Size = New System.Drawing.Size(157, 26)
        Me.layitemState.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemState.TextVisible = False
        '
        'lblCountry
        '
        Me.lblCountry.AllowHotTrack = False
        Me.lblCountry.AppearanceItemCaption.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!)
        Me.lblCountry.AppearanceItemCaption.Options.UseFont = True
        Me.lblCountry.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(4688658)
        Me.lblCountry.Location = New System.Drawing.Point(272, 104)
        Me.lblCountry.Name = My.Resources.Resources.StringLiterals.Get(4688689)
        Me.lblCountry.Size = New System.Drawing.Size(116, 26)
        Me.lblCountry.Text = My.Resources.Resources.StringLiterals.Get(1239906)
        Me.lblCountry.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblCountry.TextSize = New System.Drawing.Size(57, 15)
        '
        'layitemCity
        '
        Me.layitemCity.Control = Me.ctxtCity
        Me.layitemCity.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(1239681)
        Me.layitemCity.Location = New System.Drawing.Point(115, 78)
        Me.layitemCity.Name = My.Resources.Resources.StringLiterals.Get(1239846)
        Me.layitemCity.Size = New System.Drawing.Size(157, 26)
        Me.layitemCity.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemCity.TextVisible = False
        '
        'lblPincode
        '
        Me.lblPincode.AllowHotTrack = False
        Me.lblPincode.AppearanceItemCaption.Font = New System.Drawing.Font(My.Resources.Resources.StringLiterals.Get(131162), 7.8!)
        Me.lblPincode.AppearanceItemCaption.Options.UseFont = True
        Me.lblPincode.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(4688710)
        Me.lblPincode.Location = New System.Drawing.Point(272, 78)
        Me.lblPincode.Name = My.Resources.Resources.StringLiterals.Get(4688753)
        Me.lblPincode.Size = New System.Drawing.Size(116, 26)
        Me.lblPincode.Text = My.Resources.Resources.StringLiterals.Get(4694596)
        Me.lblPincode.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblPincode.TextSize = New System.Drawing.Size(55, 15)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtAdd2
        Me.LayoutControlItem4.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(1239809)
        Me.LayoutControlItem4.Location = New System.Drawing.Point(115, 26)
        Me.LayoutControlItem4.Name = My.Resources.Resources.StringLiterals.Get(1239809)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(430, 26)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtAdd1
        Me.LayoutControlItem3.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(1239482)
        Me.LayoutControlItem3.Location = New System.Drawing.Point(115, 0)
        Me.LayoutControlItem3.Name = My.Resources.Resources.StringLiterals.Get(1239482)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(430, 26)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtAdd3
        Me.LayoutControlItem5.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(1239869)
        Me.LayoutControlItem5.Location = New System.Drawing.Point(115, 52)
        Me.LayoutControlItem5.Name = My.Resources.Resources.StringLiterals.Get(1239869)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(430, 26)
        Me.LayoutControlItem5.Tag = My.Resources.Resources.StringLiterals.Get(4271427)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(1240774)
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 52)
        Me.EmptySpaceItem2.Name = My.Resources.Resources.StringLiterals.Get(1240774)
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(115, 26)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ntxtPincode
        Me.LayoutControlItem7.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(1239747)
        Me.LayoutControlItem7.Location = New System.Drawing.Point(388, 78)
        Me.LayoutControlItem7.Name = My.Resources.Resources.StringLiterals.Get(1239747)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(157, 26)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'layitemCountry
        '
        Me.layitemCountry.Control = Me.ctxtCountry
        Me.layitemCountry.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(1240358)
        Me.layitemCountry.Location = New System.Drawing.Point(388, 104)
        Me.layitemCountry.Name = My.Resources.Resources.StringLiterals.Get(1239718)
        Me.layitemCountry.Size = New System.Drawing.Size(157, 26)
        Me.layitemCountry.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemCountry.TextVisible = False
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(1252443)
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 78)
        Me.SimpleSeparator1.Name = My.Resources.Resources.StringLiterals.Get(1252443)
        Me.SimpleSeparator1.Size = New System.Drawing.Size(556, 2)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ctxtCode
        Me.LayoutControlItem1.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(1239445)
        Me.LayoutControlItem1.Location = New System.Drawing.Point(121, 26)
        Me.LayoutControlItem1.Name = My.Resources.Resources.StringLiterals.Get(1239445)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(435, 26)
        Me.LayoutControlItem1.Tag = My.Resources.Resources.StringLiterals.Get(2432816)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtName
        Me.LayoutControlItem2.CustomizationFormText = My.Resources.Resources.StringLiterals.Get(1239408)
        Me.LayoutControlItem2.Location = New System.Drawing.Point(121, 52)
        Me.LayoutControlItem2.Name = My.Resources.Resources.StringLiterals.Get(1239408)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(435, 26)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'FrmLDCourierMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(860, 444)
        Me.MaximumSize = New System.Drawing.Size(1085, 588)
        Me.Name = My.Resources.Resources.StringLiterals.Get(5227138)
        Me.Text = My.Resources.Resources.StringLiterals.Get(5227175)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlCourier, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlCourier.ResumeLayout(False)
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtPincode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.laygrpCourIntroAnalyst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.laygrpAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbladdress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblcity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblstate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layitemState, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCountry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layitemCity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPincode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layitemCountry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LayCtrlCourier As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents laygrpRoot As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtState As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtPincode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAdd3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAdd2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAdd1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblCode As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents lblName As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents ctxtCountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents laygrpCourIntroAnalyst As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents colSelect As DevExpress.XtraGrid.Columns.GridColumn
    Public WithEvents RepChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colFirmCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCFIRMNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGrpCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblFirm As DevExpress.XtraLayout.SimpleLabelItem
    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents laygrpAddress As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lbladdress As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lblcity As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents lblstate As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents layitemState As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblCountry As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents layitemCountry As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layitemCity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblPincode As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit
    Public WithEvents grconFirmDetails As DevExpress.XtraGrid.GridControl
    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
End Class

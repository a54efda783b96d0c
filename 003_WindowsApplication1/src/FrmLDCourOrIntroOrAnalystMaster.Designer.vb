<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLDCourOrIntroOrAnalystMaster
    Inherits FrmLdBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLDCourOrIntroOrAnalystMaster))
        Me.LayCtrlCourierIntro = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtemail = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtmobile = New DevExpress.XtraEditors.TextEdit()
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
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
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
        Me.layoutControlitem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblemail = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblstate2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.lblstate1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblFirm = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.lblCode = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.lblName = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.BehaviorManager1 = New DevExpress.Utils.Behaviors.BehaviorManager(Me.components)
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlCourierIntro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlCourierIntro.SuspendLayout()
        CType(Me.ctxtemail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtmobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.layoutControlitem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblemail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblstate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblstate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font(StringTable.Lookup(131162), 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font(StringTable.Lookup(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font(StringTable.Lookup(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font(StringTable.Lookup(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font(StringTable.Lookup(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font(StringTable.Lookup(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.LayCtrlCourierIntro)
        Me.MainPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MainPanel.Size = New System.Drawing.Size(772, 484)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlCourierIntro, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 97)
        Me.grConAllData.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grConAllData.Size = New System.Drawing.Size(768, 385)
        '
        'LayCtrlCourierIntro
        '
        Me.LayCtrlCourierIntro.Controls.Add(Me.ctxtemail)
        Me.LayCtrlCourierIntro.Controls.Add(Me.ctxtmobile)
        Me.LayCtrlCourierIntro.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayCtrlCourierIntro.Controls.Add(Me.grconFirmDetails)
        Me.LayCtrlCourierIntro.Controls.Add(Me.ctxtCountry)
        Me.LayCtrlCourierIntro.Controls.Add(Me.ctxtState)
        Me.LayCtrlCourierIntro.Controls.Add(Me.ntxtPincode)
        Me.LayCtrlCourierIntro.Controls.Add(Me.ctxtCity)
        Me.LayCtrlCourierIntro.Controls.Add(Me.ctxtAdd3)
        Me.LayCtrlCourierIntro.Controls.Add(Me.ctxtAdd2)
        Me.LayCtrlCourierIntro.Controls.Add(Me.ctxtAdd1)
        Me.LayCtrlCourierIntro.Controls.Add(Me.ctxtName)
        Me.LayCtrlCourierIntro.Controls.Add(Me.ctxtCode)
        Me.LayCtrlCourierIntro.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayCtrlCourierIntro.Images = Me.imageCollection1
        Me.LayCtrlCourierIntro.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlCourierIntro.Margin = New System.Windows.Forms.Padding(2)
        Me.LayCtrlCourierIntro.Name = StringTable.Lookup(5229644)
        Me.LayCtrlCourierIntro.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(464, 153, 250, 350))
        Me.LayCtrlCourierIntro.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlCourierIntro.Root = Me.laygrpRoot
        Me.LayCtrlCourierIntro.Size = New System.Drawing.Size(768, 308)
        Me.LayCtrlCourierIntro.StyleController = Me.StyleController
        Me.LayCtrlCourierIntro.TabIndex = 3
        Me.LayCtrlCourierIntro.Text = StringTable.Lookup(1238601)
        '
        'ctxtemail
        '
        Me.ctxtemail.Location = New System.Drawing.Point(401, 254)
        Me.ctxtemail.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtemail.Name = StringTable.Lookup(2740282)
        Me.ctxtemail.Properties.MaxLength = 250
        Me.ctxtemail.Properties.Tag = StringTable.Lookup(1515394)
        Me.ctxtemail.Size = New System.Drawing.Size(88, 20)
        Me.ctxtemail.StyleController = Me.LayCtrlCourierIntro
        Me.ctxtemail.TabIndex = 20
        '
        'ctxtmobile
        '
        Me.ctxtmobile.Location = New System.Drawing.Point(121, 254)
        Me.ctxtmobile.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtmobile.Name = StringTable.Lookup(2740358)
        Me.ctxtmobile.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtmobile.Properties.MaxLength = 15
        Me.ctxtmobile.Properties.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtmobile.Properties.Tag = StringTable.Lookup(2740379)
        Me.ctxtmobile.Size = New System.Drawing.Size(178, 24)
        Me.ctxtmobile.StyleController = Me.LayCtrlCourierIntro
        Me.ctxtmobile.TabIndex = 19
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(119, 30)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2)
        Me.chkCboEditFirmNo.Name = StringTable.Lookup(758003)
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(374, 20)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlCourierIntro
        Me.chkCboEditFirmNo.TabIndex = 18
        '
        'grconFirmDetails
        '
        Me.grconFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconFirmDetails.Location = New System.Drawing.Point(501, 56)
        Me.grconFirmDetails.MainView = Me.grVwFirmDetails
        Me.grconFirmDetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grconFirmDetails.Name = StringTable.Lookup(1214158)
        Me.grconFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconFirmDetails.Size = New System.Drawing.Size(256, 238)
        Me.grconFirmDetails.TabIndex = 15
        Me.grconFirmDetails.TabStop = False
        Me.grconFirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmDetails})
        '
        'grVwFirmDetails
        '
        Me.grVwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSelect, Me.colFirmCode, Me.colCFIRMNAME, Me.colGrpCode})
        Me.grVwFirmDetails.DetailHeight = 273
        Me.grVwFirmDetails.GridControl = Me.grconFirmDetails
        Me.grVwFirmDetails.Name = StringTable.Lookup(1213301)
        Me.grVwFirmDetails.OptionsBehavior.Editable = False
        Me.grVwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'colSelect
        '
        Me.colSelect.AppearanceCell.Font = New System.Drawing.Font(StringTable.Lookup(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSelect.AppearanceCell.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Font = New System.Drawing.Font(StringTable.Lookup(131162), 7.8!)
        Me.colSelect.AppearanceHeader.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Options.UseTextOptions = True
        Me.colSelect.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSelect.Caption = StringTable.Lookup(967956)
        Me.colSelect.ColumnEdit = Me.RepChkSelect
        Me.colSelect.FieldName = StringTable.Lookup(1214145)
        Me.colSelect.MinWidth = 15
        Me.colSelect.Name = StringTable.Lookup(4611732)
        Me.colSelect.Visible = True
        Me.colSelect.VisibleIndex = 0
        Me.colSelect.Width = 37
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = StringTable.Lookup(1261758)
        Me.RepChkSelect.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.RepChkSelect.Name = StringTable.Lookup(2810694)
        Me.RepChkSelect.ValueChecked = StringTable.Lookup(38015)
        Me.RepChkSelect.ValueGrayed = StringTable.Lookup(38878)
        Me.RepChkSelect.ValueUnchecked = StringTable.Lookup(38878)
        '
        'colFirmCode
        '
        Me.colFirmCode.AppearanceCell.Font = New System.Drawing.Font(StringTable.Lookup(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colFirmCode.AppearanceCell.Options.UseFont = True
        Me.colFirmCode.AppearanceHeader.Font = New System.Drawing.Font(StringTable.Lookup(131162), 7.8!)
        Me.colFirmCode.AppearanceHeader.Options.UseFont = True
        Me.colFirmCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colFirmCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFirmCode.Caption = StringTable.Lookup(2810719)
        Me.colFirmCode.FieldName = StringTable.Lookup(1547091)
        Me.colFirmCode.MinWidth = 15
        Me.colFirmCode.Name = StringTable.Lookup(4611751)
        Me.colFirmCode.OptionsColumn.AllowEdit = False
        Me.colFirmCode.Width = 55
        '
        'colCFIRMNAME
        '
        Me.colCFIRMNAME.AppearanceCell.Font = New System.Drawing.Font(StringTable.Lookup(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colCFIRMNAME.AppearanceCell.Options.UseFont = True
        Me.colCFIRMNAME.AppearanceHeader.Font = New System.Drawing.Font(StringTable.Lookup(131162), 7.8!)
        Me.colCFIRMNAME.AppearanceHeader.Options.UseFont = True
        Me.colCFIRMNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.colCFIRMNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCFIRMNAME.Caption = StringTable.Lookup(1547026)
        Me.colCFIRMNAME.FieldName = StringTable.Lookup(2810738)
        Me.colCFIRMNAME.MinWidth = 15
        Me.colCFIRMNAME.Name = StringTable.Lookup(4611774)
        Me.colCFIRMNAME.OptionsColumn.AllowEdit = False
        Me.colCFIRMNAME.Visible = True
        Me.colCFIRMNAME.VisibleIndex = 1
        Me.colCFIRMNAME.Width = 121
        '
        'colGrpCode
        '
        Me.colGrpCode.AppearanceCell.Font = New System.Drawing.Font(StringTable.Lookup(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colGrpCode.AppearanceCell.Options.UseFont = True
        Me.colGrpCode.AppearanceHeader.Font = New System.Drawing.Font(StringTable.Lookup(131162), 7.8!)
        Me.colGrpCode.AppearanceHeader.Options.UseFont = True
        Me.colGrpCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colGrpCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGrpCode.Caption = StringTable.Lookup(1729949)
        Me.colGrpCode.FieldName = StringTable.Lookup(968371)
        Me.colGrpCode.MinWidth = 15
        Me.colGrpCode.Name = StringTable.Lookup(4611799)
        Me.colGrpCode.Width = 55
        '
        'ctxtCountry
        '
        Me.ctxtCountry.Location = New System.Drawing.Point(401, 230)
        Me.ctxtCountry.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtCountry.Name = StringTable.Lookup(1239059)
        Me.ctxtCountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCountry.Properties.ReadOnly = True
        Me.ctxtCountry.Size = New System.Drawing.Size(88, 20)
        Me.ctxtCountry.StyleController = Me.LayCtrlCourierIntro
        Me.ctxtCountry.TabIndex = 12
        '
        'ctxtState
        '
        Me.ctxtState.Location = New System.Drawing.Point(121, 230)
        Me.ctxtState.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtState.Name = StringTable.Lookup(1239040)
        Me.ctxtState.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtState.Properties.ReadOnly = True
        Me.ctxtState.Size = New System.Drawing.Size(178, 20)
        Me.ctxtState.StyleController = Me.LayCtrlCourierIntro
        Me.ctxtState.TabIndex = 11
        '
        'ntxtPincode
        '
        Me.ntxtPincode.Location = New System.Drawing.Point(401, 206)
        Me.ntxtPincode.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtPincode.Name = StringTable.Lookup(4687932)
        Me.ntxtPincode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtPincode.Properties.MaxLength = 6
        Me.ntxtPincode.Size = New System.Drawing.Size(88, 20)
        Me.ntxtPincode.StyleController = Me.LayCtrlCourierIntro
        Me.ntxtPincode.TabIndex = 10
        '
        'ctxtCity
        '
        Me.ctxtCity.Location = New System.Drawing.Point(121, 206)
        Me.ctxtCity.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtCity.Name = StringTable.Lookup(1239105)
        Me.ctxtCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCity.Properties.ReadOnly = True
        Me.ctxtCity.Size = New System.Drawing.Size(178, 20)
        Me.ctxtCity.StyleController = Me.LayCtrlCourierIntro
        Me.ctxtCity.TabIndex = 9
        '
        'ctxtAdd3
        '
        Me.ctxtAdd3.Location = New System.Drawing.Point(121, 182)
        Me.ctxtAdd3.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd3.Name = StringTable.Lookup(759420)
        Me.ctxtAdd3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd3.Properties.MaxLength = 45
        Me.ctxtAdd3.Size = New System.Drawing.Size(368, 20)
        Me.ctxtAdd3.StyleController = Me.LayCtrlCourierIntro
        Me.ctxtAdd3.TabIndex = 8
        Me.ctxtAdd3.Tag = ""
        '
        'ctxtAdd2
        '
        Me.ctxtAdd2.Location = New System.Drawing.Point(121, 158)
        Me.ctxtAdd2.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd2.Name = StringTable.Lookup(759354)
        Me.ctxtAdd2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd2.Properties.MaxLength = 45
        Me.ctxtAdd2.Size = New System.Drawing.Size(368, 20)
        Me.ctxtAdd2.StyleController = Me.LayCtrlCourierIntro
        Me.ctxtAdd2.TabIndex = 7
        '
        'ctxtAdd1
        '
        Me.ctxtAdd1.Location = New System.Drawing.Point(121, 134)
        Me.ctxtAdd1.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd1.Name = StringTable.Lookup(759288)
        Me.ctxtAdd1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd1.Properties.MaxLength = 45
        Me.ctxtAdd1.Size = New System.Drawing.Size(368, 20)
        Me.ctxtAdd1.StyleController = Me.LayCtrlCourierIntro
        Me.ctxtAdd1.TabIndex = 6
        '
        'ctxtName
        '
        Me.ctxtName.Location = New System.Drawing.Point(119, 78)
        Me.ctxtName.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtName.Name = StringTable.Lookup(2747470)
        Me.ctxtName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtName.Properties.MaxLength = 30
        Me.ctxtName.Size = New System.Drawing.Size(374, 20)
        Me.ctxtName.StyleController = Me.LayCtrlCourierIntro
        Me.ctxtName.TabIndex = 5
        Me.ctxtName.Tag = StringTable.Lookup(2432816)
        '
        'ctxtCode
        '
        Me.ctxtCode.Location = New System.Drawing.Point(119, 54)
        Me.ctxtCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtCode.Name = StringTable.Lookup(131145)
        Me.ctxtCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCode.Properties.MaxLength = 10
        Me.ctxtCode.Size = New System.Drawing.Size(374, 20)
        Me.ctxtCode.StyleController = Me.LayCtrlCourierIntro
        Me.ctxtCode.TabIndex = 4
        Me.ctxtCode.Tag = StringTable.Lookup(2432816)
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject(StringTable.Lookup(1239122)), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, StringTable.Lookup(1239179))
        '
        'laygrpRoot
        '
        Me.laygrpRoot.AppearanceGroup.Font = New System.Drawing.Font(StringTable.Lookup(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.laygrpRoot.AppearanceGroup.Options.UseFont = True
        Me.laygrpRoot.CustomizationFormText = StringTable.Lookup(1304990)
        Me.laygrpRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.laygrpRoot.GroupBordersVisible = False
        Me.laygrpRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.laygrpCourIntroAnalyst})
        Me.laygrpRoot.Name = StringTable.Lookup(1239214)
        Me.laygrpRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 2, 2)
        Me.laygrpRoot.Size = New System.Drawing.Size(768, 308)
        Me.laygrpRoot.TextVisible = False
        '
        'laygrpCourIntroAnalyst
        '
        Me.laygrpCourIntroAnalyst.AppearanceItemCaption.Font = New System.Drawing.Font(StringTable.Lookup(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.laygrpCourIntroAnalyst.AppearanceItemCaption.Options.UseFont = True
        Me.laygrpCourIntroAnalyst.CaptionImageOptions.Image = CType(resources.GetObject(StringTable.Lookup(4687976)), System.Drawing.Image)
        Me.laygrpCourIntroAnalyst.CaptionImageOptions.ImageIndex = 3
        Me.laygrpCourIntroAnalyst.CustomizationFormText = StringTable.Lookup(1239313)
        Me.laygrpCourIntroAnalyst.HeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.laygrpCourIntroAnalyst.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3, Me.SimpleSeparator1, Me.TabbedControlGroup1, Me.LayoutControlItem11, Me.LayoutControlItem1, Me.LayoutControlItem2, Me.lblFirm, Me.lblCode, Me.lblName})
        Me.laygrpCourIntroAnalyst.Location = New System.Drawing.Point(0, 0)
        Me.laygrpCourIntroAnalyst.Name = StringTable.Lookup(4688073)
        Me.laygrpCourIntroAnalyst.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 2, 2)
        Me.laygrpCourIntroAnalyst.Size = New System.Drawing.Size(766, 304)
        Me.laygrpCourIntroAnalyst.Text = StringTable.Lookup(5229683)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = StringTable.Lookup(2811090)
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem10})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(490, 0)
        Me.LayoutControlGroup3.Name = StringTable.Lookup(1240243)
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 2, 2)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(268, 273)
        Me.LayoutControlGroup3.Text = StringTable.Lookup(2811090)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.grconFirmDetails
        Me.LayoutControlItem10.CustomizationFormText = StringTable.Lookup(1240319)
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem10.Name = StringTable.Lookup(1240319)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(260, 242)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = StringTable.Lookup(1252443)
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 72)
        Me.SimpleSeparator1.Name = StringTable.Lookup(1252443)
        Me.SimpleSeparator1.Size = New System.Drawing.Size(490, 1)
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font(StringTable.Lookup(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabbedControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.TabbedControlGroup1.CustomizationFormText = StringTable.Lookup(1240096)
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 73)
        Me.TabbedControlGroup1.Name = StringTable.Lookup(1240096)
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 2, 2)
        Me.TabbedControlGroup1.SelectedTabPage = Me.laygrpAddress
        Me.TabbedControlGroup1.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[True]
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(490, 200)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.laygrpAddress})
        '
        'laygrpAddress
        '
        Me.laygrpAddress.AppearanceTabPage.Header.Font = New System.Drawing.Font(StringTable.Lookup(131162), 7.8!)
        Me.laygrpAddress.AppearanceTabPage.Header.Options.UseFont = True
        Me.laygrpAddress.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font(StringTable.Lookup(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.laygrpAddress.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.laygrpAddress.CaptionImageOptions.Image = CType(resources.GetObject(StringTable.Lookup(4688409)), System.Drawing.Image)
        Me.laygrpAddress.CaptionImageOptions.ImageIndex = 1
        Me.laygrpAddress.CustomizationFormText = StringTable.Lookup(2811142)
        Me.laygrpAddress.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lbladdress, Me.EmptySpaceItem1, Me.lblcity, Me.lblstate, Me.layitemState, Me.lblCountry, Me.layitemCity, Me.lblPincode, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.EmptySpaceItem2, Me.LayoutControlItem7, Me.layitemCountry, Me.layoutControlitem6, Me.lblemail, Me.lblstate2, Me.EmptySpaceItem3, Me.lblstate1})
        Me.laygrpAddress.Location = New System.Drawing.Point(0, 0)
        Me.laygrpAddress.Name = StringTable.Lookup(2811115)
        Me.laygrpAddress.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.laygrpAddress.Size = New System.Drawing.Size(482, 164)
        Me.laygrpAddress.Text = StringTable.Lookup(2811142)
        '
        'lbladdress
        '
        Me.lbladdress.AllowHotTrack = False
        Me.lbladdress.CustomizationFormText = StringTable.Lookup(4688529)
        Me.lbladdress.ImageOptions.ImageToTextDistance = 3
        Me.lbladdress.Location = New System.Drawing.Point(0, 0)
        Me.lbladdress.Name = StringTable.Lookup(2740726)
        Me.lbladdress.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 1, 2, 2)
        Me.lbladdress.Size = New System.Drawing.Size(110, 24)
        Me.lbladdress.Text = StringTable.Lookup(1260289)
        Me.lbladdress.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lbladdress.TextSize = New System.Drawing.Size(48, 16)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = StringTable.Lookup(1240656)
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 24)
        Me.EmptySpaceItem1.Name = StringTable.Lookup(1240656)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(110, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'lblcity
        '
        Me.lblcity.AllowHotTrack = False
        Me.lblcity.CustomizationFormText = StringTable.Lookup(1324015)
        Me.lblcity.Location = New System.Drawing.Point(0, 72)
        Me.lblcity.Name = StringTable.Lookup(4688572)
        Me.lblcity.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 1, 2, 2)
        Me.lblcity.Size = New System.Drawing.Size(110, 24)
        Me.lblcity.Text = StringTable.Lookup(4688587)
        Me.lblcity.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblcity.TextSize = New System.Drawing.Size(28, 16)
        '
        'lblstate
        '
        Me.lblstate.AllowHotTrack = False
        Me.lblstate.CustomizationFormText = StringTable.Lookup(4688598)
        Me.lblstate.Location = New System.Drawing.Point(0, 96)
        Me.lblstate.Name = StringTable.Lookup(4688641)
        Me.lblstate.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 1, 2, 2)
        Me.lblstate.Size = New System.Drawing.Size(110, 24)
        Me.lblstate.Text = StringTable.Lookup(1241822)
        Me.lblstate.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblstate.TextSize = New System.Drawing.Size(32, 16)
        '
        'layitemState
        '
        Me.layitemState.Control = Me.ctxtState
        Me.layitemState.CustomizationFormText = StringTable.Lookup(1240282)
        Me.layitemState.Location = New System.Drawing.Point(110, 96)
        Me.layitemState.Name = StringTable.Lookup(1239784)
        Me.layitemState.Size = New System.Drawing.Size(182, 24)
        Me.layitemState.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemState.TextVisible = False
        '
        'lblCountry
        '
        Me.lblCountry.AllowHotTrack = False
        Me.lblCountry.CustomizationFormText = StringTable.Lookup(4688658)
        Me.lblCountry.Location = New System.Drawing.Point(292, 96)
        Me.lblCountry.Name = StringTable.Lookup(4688689)
        Me.lblCountry.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 1, 2, 2)
        Me.lblCountry.Size = New System.Drawing.Size(98, 24)
        Me.lblCountry.Text = StringTable.Lookup(1365405)
        Me.lblCountry.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblCountry.TextSize = New System.Drawing.Size(48, 16)
        '
        'layitemCity
        '
        Me.layitemCity.Control = Me.ctxtCity
        Me.layitemCity.CustomizationFormText = StringTable.Lookup(1239681)
        Me.layitemCity.Location = New System.Drawing.Point(110, 72)
        Me.layitemCity.Name = StringTable.Lookup(1239846)
        Me.layitemCity.Size = New System.Drawing.Size(182, 24)
        Me.layitemCity.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemCity.TextVisible = False
        '
        'lblPincode
        '
        Me.lblPincode.AllowHotTrack = False
        Me.lblPincode.CustomizationFormText = StringTable.Lookup(4688710)
        Me.lblPincode.Location = New System.Drawing.Point(292, 72)
        Me.lblPincode.Name = StringTable.Lookup(4688753)
        Me.lblPincode.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 1, 2, 2)
        Me.lblPincode.Size = New System.Drawing.Size(98, 24)
        Me.lblPincode.Text = StringTable.Lookup(1445068)
        Me.lblPincode.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblPincode.TextSize = New System.Drawing.Size(47, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtAdd2
        Me.LayoutControlItem4.CustomizationFormText = StringTable.Lookup(1239809)
        Me.LayoutControlItem4.Location = New System.Drawing.Point(110, 24)
        Me.LayoutControlItem4.Name = StringTable.Lookup(1239809)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(372, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtAdd1
        Me.LayoutControlItem3.CustomizationFormText = StringTable.Lookup(1239482)
        Me.LayoutControlItem3.Location = New System.Drawing.Point(110, 0)
        Me.LayoutControlItem3.Name = StringTable.Lookup(1239482)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(372, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtAdd3
        Me.LayoutControlItem5.CustomizationFormText = StringTable.Lookup(1239869)
        Me.LayoutControlItem5.Location = New System.Drawing.Point(110, 48)
        Me.LayoutControlItem5.Name = StringTable.Lookup(1239869)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(372, 24)
        Me.LayoutControlItem5.Tag = ""
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = StringTable.Lookup(1240774)
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 48)
        Me.EmptySpaceItem2.Name = StringTable.Lookup(1240774)
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(110, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ntxtPincode
        Me.LayoutControlItem7.CustomizationFormText = StringTable.Lookup(1239747)
        Me.LayoutControlItem7.Location = New System.Drawing.Point(390, 72)
        Me.LayoutControlItem7.Name = StringTable.Lookup(1239747)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(92, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'layitemCountry
        '
        Me.layitemCountry.Control = Me.ctxtCountry
        Me.layitemCountry.CustomizationFormText = StringTable.Lookup(1240358)
        Me.layitemCountry.Location = New System.Drawing.Point(390, 96)
        Me.layitemCountry.Name = StringTable.Lookup(1239718)
        Me.layitemCountry.Size = New System.Drawing.Size(92, 24)
        Me.layitemCountry.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemCountry.TextVisible = False
        '
        'layoutControlitem6
        '
        Me.layoutControlitem6.Control = Me.ctxtmobile
        Me.layoutControlitem6.Location = New System.Drawing.Point(110, 120)
        Me.layoutControlitem6.Name = StringTable.Lookup(5229754)
        Me.layoutControlitem6.Size = New System.Drawing.Size(182, 28)
        Me.layoutControlitem6.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutControlitem6.TextVisible = False
        '
        'lblemail
        '
        Me.lblemail.Control = Me.ctxtemail
        Me.lblemail.CustomizationFormText = StringTable.Lookup(5229791)
        Me.lblemail.Location = New System.Drawing.Point(390, 120)
        Me.lblemail.Name = StringTable.Lookup(5229842)
        Me.lblemail.Size = New System.Drawing.Size(92, 28)
        Me.lblemail.Text = StringTable.Lookup(1508631)
        Me.lblemail.TextSize = New System.Drawing.Size(0, 0)
        Me.lblemail.TextVisible = False
        '
        'lblstate2
        '
        Me.lblstate2.AllowHotTrack = False
        Me.lblstate2.CustomizationFormText = StringTable.Lookup(4688598)
        Me.lblstate2.Location = New System.Drawing.Point(292, 120)
        Me.lblstate2.Name = StringTable.Lookup(5229859)
        Me.lblstate2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 1, 2, 2)
        Me.lblstate2.Size = New System.Drawing.Size(98, 28)
        Me.lblstate2.Text = StringTable.Lookup(1508631)
        Me.lblstate2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblstate2.TextSize = New System.Drawing.Size(34, 16)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 148)
        Me.EmptySpaceItem3.Name = StringTable.Lookup(1240805)
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(482, 16)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'lblstate1
        '
        Me.lblstate1.AllowHotTrack = False
        Me.lblstate1.CustomizationFormText = StringTable.Lookup(4688598)
        Me.lblstate1.Location = New System.Drawing.Point(0, 120)
        Me.lblstate1.Name = StringTable.Lookup(5229878)
        Me.lblstate1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 1, 2, 2)
        Me.lblstate1.Size = New System.Drawing.Size(110, 28)
        Me.lblstate1.Text = StringTable.Lookup(1095186)
        Me.lblstate1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblstate1.TextSize = New System.Drawing.Size(40, 16)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem11.CustomizationFormText = StringTable.Lookup(1240395)
        Me.LayoutControlItem11.Location = New System.Drawing.Point(112, 0)
        Me.LayoutControlItem11.Name = StringTable.Lookup(1240395)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(378, 24)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ctxtCode
        Me.LayoutControlItem1.CustomizationFormText = StringTable.Lookup(1239445)
        Me.LayoutControlItem1.Location = New System.Drawing.Point(112, 24)
        Me.LayoutControlItem1.Name = StringTable.Lookup(1239445)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(378, 24)
        Me.LayoutControlItem1.Tag = StringTable.Lookup(2432816)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtName
        Me.LayoutControlItem2.CustomizationFormText = StringTable.Lookup(1239408)
        Me.LayoutControlItem2.Location = New System.Drawing.Point(112, 48)
        Me.LayoutControlItem2.Name = StringTable.Lookup(1239408)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(378, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'lblFirm
        '
        Me.lblFirm.AllowHotTrack = False
        Me.lblFirm.CustomizationFormText = StringTable.Lookup(5229897)
        Me.lblFirm.Location = New System.Drawing.Point(0, 0)
        Me.lblFirm.Name = StringTable.Lookup(3691437)
        Me.lblFirm.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblFirm.Size = New System.Drawing.Size(112, 24)
        Me.lblFirm.Text = StringTable.Lookup(5155962)
        Me.lblFirm.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblFirm.TextSize = New System.Drawing.Size(78, 16)
        '
        'lblCode
        '
        Me.lblCode.AllowHotTrack = False
        Me.lblCode.CustomizationFormText = StringTable.Lookup(4688141)
        Me.lblCode.Location = New System.Drawing.Point(0, 24)
        Me.lblCode.Name = StringTable.Lookup(4688184)
        Me.lblCode.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblCode.Size = New System.Drawing.Size(112, 24)
        Me.lblCode.Text = StringTable.Lookup(34742)
        Me.lblCode.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblCode.TextSize = New System.Drawing.Size(30, 16)
        '
        'lblName
        '
        Me.lblName.AllowHotTrack = False
        Me.lblName.CustomizationFormText = StringTable.Lookup(4688224)
        Me.lblName.Location = New System.Drawing.Point(0, 48)
        Me.lblName.Name = StringTable.Lookup(4688267)
        Me.lblName.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblName.Size = New System.Drawing.Size(112, 24)
        Me.lblName.Text = StringTable.Lookup(130960)
        Me.lblName.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblName.TextSize = New System.Drawing.Size(35, 16)
        '
        'FrmLDCourOrIntroOrAnalystMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(772, 538)
        Me.Icon = CType(resources.GetObject(StringTable.Lookup(5229942)), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximumSize = New System.Drawing.Size(1297, 730)
        Me.Name = StringTable.Lookup(5230039)
        Me.Text = StringTable.Lookup(5227175)
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlCourierIntro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlCourierIntro.ResumeLayout(False)
        CType(Me.ctxtemail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtmobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.layoutControlitem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblemail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblstate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblstate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LayCtrlCourierIntro As DevExpress.XtraLayout.LayoutControl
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
    Friend WithEvents ctxtemail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtmobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents layoutControlitem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblemail As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BehaviorManager1 As DevExpress.Utils.Behaviors.BehaviorManager
    Friend WithEvents lblstate1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents lblstate2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNeatTerminalRegistration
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNeatTerminalRegistration))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.grconFirmDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CmbSegment = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cTxtNeatTerminalMachine = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtTerminalID = New DevExpress.XtraEditors.TextEdit()
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbSegment.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtNeatTerminalMachine.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtTerminalID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 9.0!)
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 9.0!)
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 9.0!)
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 9.0!)
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 9.0!)
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.LayoutControl1)
        Me.MainPanel.Margin = New System.Windows.Forms.Padding(3)
        Me.MainPanel.Size = New System.Drawing.Size(579, 348)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayoutControl1, 0)
        '
        'grConAllData.EmbeddedNavigator
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 159)
        Me.grConAllData.Margin = New System.Windows.Forms.Padding(3)
        Me.grConAllData.Size = New System.Drawing.Size(575, 187)
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.grconFirmDetails)
        Me.LayoutControl1.Controls.Add(Me.CmbSegment)
        Me.LayoutControl1.Controls.Add(Me.cTxtNeatTerminalMachine)
        Me.LayoutControl1.Controls.Add(Me.cTxtTerminalID)
        Me.LayoutControl1.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(633, 143, 650, 400))
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(575, 157)
        Me.LayoutControl1.TabIndex = 19
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'grconFirmDetails
        '
        '
        'grconFirmDetails.EmbeddedNavigator
        '
        Me.grconFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconFirmDetails.Location = New System.Drawing.Point(389, 2)
        Me.grconFirmDetails.MainView = Me.grVwFirmDetails
        Me.grconFirmDetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grconFirmDetails.Name = "grconFirmDetails"
        Me.grconFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconFirmDetails.Size = New System.Drawing.Size(184, 153)
        Me.grconFirmDetails.TabIndex = 9
        Me.grconFirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmDetails})
        '
        'grVwFirmDetails
        '
        Me.grVwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2})
        Me.grVwFirmDetails.DetailHeight = 272
        Me.grVwFirmDetails.GridControl = Me.grconFirmDetails
        Me.grVwFirmDetails.Name = "grVwFirmDetails"
        Me.grVwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.Caption = "Select"
        Me.GridColumn1.ColumnEdit = Me.RepChkSelect
        Me.GridColumn1.FieldName = "Select"
        Me.GridColumn1.MinWidth = 15
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 56
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = "Chk"
        Me.RepChkSelect.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style3D
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.RepChkSelect.ValueChecked = CType(1, Short)
        Me.RepChkSelect.ValueGrayed = CType(0, Short)
        Me.RepChkSelect.ValueUnchecked = CType(0, Short)
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.Caption = "FIRM_NO"
        Me.GridColumn2.FieldName = "FIRM_NO"
        Me.GridColumn2.MinWidth = 15
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 56
        '
        'CmbSegment
        '
        Me.CmbSegment.Location = New System.Drawing.Point(179, 50)
        Me.CmbSegment.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbSegment.Name = "CmbSegment"
        Me.CmbSegment.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CmbSegment.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CmbSegment.Properties.Appearance.Options.UseBackColor = True
        Me.CmbSegment.Properties.Appearance.Options.UseForeColor = True
        Me.CmbSegment.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CmbSegment.Properties.AppearanceDisabled.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSegment.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CmbSegment.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CmbSegment.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CmbSegment.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CmbSegment.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CmbSegment.Properties.AppearanceDropDown.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSegment.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CmbSegment.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.CmbSegment.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CmbSegment.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CmbSegment.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CmbSegment.Properties.AppearanceFocused.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSegment.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CmbSegment.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbSegment.Properties.AppearanceFocused.Options.UseFont = True
        Me.CmbSegment.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbSegment.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.CmbSegment.Properties.AppearanceReadOnly.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSegment.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CmbSegment.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.CmbSegment.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CmbSegment.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CmbSegment.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbSegment.Properties.Items.AddRange(New Object() {"FRM_SEGMENT", "FRM_SDM_SEGMENT"})
        Me.CmbSegment.Size = New System.Drawing.Size(206, 20)
        Me.CmbSegment.StyleController = Me.LayoutControl1
        Me.CmbSegment.TabIndex = 7
        '
        'cTxtNeatTerminalMachine
        '
        Me.cTxtNeatTerminalMachine.Location = New System.Drawing.Point(179, 26)
        Me.cTxtNeatTerminalMachine.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtNeatTerminalMachine.Name = "cTxtNeatTerminalMachine"
        Me.cTxtNeatTerminalMachine.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtNeatTerminalMachine.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtNeatTerminalMachine.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtNeatTerminalMachine.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtNeatTerminalMachine.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtNeatTerminalMachine.Properties.AppearanceDisabled.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtNeatTerminalMachine.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtNeatTerminalMachine.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtNeatTerminalMachine.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtNeatTerminalMachine.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtNeatTerminalMachine.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtNeatTerminalMachine.Properties.AppearanceFocused.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtNeatTerminalMachine.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtNeatTerminalMachine.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtNeatTerminalMachine.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtNeatTerminalMachine.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtNeatTerminalMachine.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtNeatTerminalMachine.Properties.AppearanceReadOnly.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtNeatTerminalMachine.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtNeatTerminalMachine.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtNeatTerminalMachine.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtNeatTerminalMachine.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtNeatTerminalMachine.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtNeatTerminalMachine.Size = New System.Drawing.Size(206, 20)
        Me.cTxtNeatTerminalMachine.StyleController = Me.LayoutControl1
        Me.cTxtNeatTerminalMachine.TabIndex = 6
        '
        'cTxtTerminalID
        '
        Me.cTxtTerminalID.Location = New System.Drawing.Point(179, 74)
        Me.cTxtTerminalID.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtTerminalID.Name = "cTxtTerminalID"
        Me.cTxtTerminalID.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTerminalID.Properties.Appearance.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTerminalID.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTerminalID.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtTerminalID.Properties.Appearance.Options.UseFont = True
        Me.cTxtTerminalID.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTerminalID.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTerminalID.Properties.AppearanceDisabled.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTerminalID.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTerminalID.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTerminalID.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTerminalID.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTerminalID.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTerminalID.Properties.AppearanceFocused.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTerminalID.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTerminalID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTerminalID.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTerminalID.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTerminalID.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTerminalID.Properties.AppearanceReadOnly.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTerminalID.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTerminalID.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTerminalID.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTerminalID.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTerminalID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtTerminalID.Size = New System.Drawing.Size(206, 20)
        Me.cTxtTerminalID.StyleController = Me.LayoutControl1
        Me.cTxtTerminalID.TabIndex = 5
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(179, 2)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2)
        Me.chkCboEditFirmNo.Name = "chkCboEditFirmNo"
        Me.chkCboEditFirmNo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.chkCboEditFirmNo.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.chkCboEditFirmNo.Properties.Appearance.Options.UseBackColor = True
        Me.chkCboEditFirmNo.Properties.Appearance.Options.UseForeColor = True
        Me.chkCboEditFirmNo.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.chkCboEditFirmNo.Properties.AppearanceDisabled.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.chkCboEditFirmNo.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.chkCboEditFirmNo.Properties.AppearanceDisabled.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.chkCboEditFirmNo.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.chkCboEditFirmNo.Properties.AppearanceDropDown.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.chkCboEditFirmNo.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.chkCboEditFirmNo.Properties.AppearanceDropDown.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.chkCboEditFirmNo.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.chkCboEditFirmNo.Properties.AppearanceFocused.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.chkCboEditFirmNo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.chkCboEditFirmNo.Properties.AppearanceFocused.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(206, 20)
        Me.chkCboEditFirmNo.StyleController = Me.LayoutControl1
        Me.chkCboEditFirmNo.TabIndex = 8
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 9.0!)
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem1, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.EmptySpaceItem1})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(575, 157)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cTxtTerminalID
        Me.LayoutControlItem2.CustomizationFormText = "Bank A/c No."
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(387, 24)
        Me.LayoutControlItem2.Text = "Terminal ID"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(166, 16)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.cTxtNeatTerminalMachine
        Me.LayoutControlItem1.CustomizationFormText = "Customer Id"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(387, 24)
        Me.LayoutControlItem1.Text = "Neat Terminal Machine ID"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(166, 16)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.CmbSegment
        Me.LayoutControlItem3.CustomizationFormText = "PartyEmailID"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(387, 24)
        Me.LayoutControlItem3.Text = "Select Segment"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(166, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem4.CustomizationFormText = "Firm No"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(387, 24)
        Me.LayoutControlItem4.Text = "Head Office "
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(166, 16)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.grconFirmDetails
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(387, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(188, 157)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 96)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(387, 61)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'FrmNeatTerminalRegistration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(579, 403)
        Me.Font = New System.Drawing.Font((clsDBConnect.c_FontFam), 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3)
        Me.Name = "FrmNeatTerminalRegistration"
        Me.Text = "Neat Terminal Registration (ALT+V)"
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbSegment.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtNeatTerminalMachine.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtTerminalID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Public WithEvents grconFirmDetails As DevExpress.XtraGrid.GridControl
    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CmbSegment As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cTxtNeatTerminalMachine As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtTerminalID As DevExpress.XtraEditors.TextEdit
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCDSLDebarredEntityMaster
    Inherits WindowsApplication1.FrmCDSLBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCDSLDebarredEntityMaster))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.DtEndDate = New DevExpress.XtraEditors.DateEdit()
        Me.DtStartDate = New DevExpress.XtraEditors.DateEdit()
        Me.cTxtPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.grconFirmDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.cTxtCity = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtTelephoneNO1 = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtPanNo = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtTelephoneNo2 = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtEntityName = New DevExpress.XtraEditors.TextEdit()
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.DtEndDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtEndDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtStartDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtStartDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtTelephoneNO1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtPanNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtTelephoneNo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtEntityName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.LayoutControl1)
        Me.MainPanel.Size = New System.Drawing.Size(757, 483)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayoutControl1, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Font = New System.Drawing.Font("Castellar", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grConAllData.Location = New System.Drawing.Point(2, 270)
        Me.grConAllData.Size = New System.Drawing.Size(753, 211)
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.DtEndDate)
        Me.LayoutControl1.Controls.Add(Me.DtStartDate)
        Me.LayoutControl1.Controls.Add(Me.cTxtPinCode)
        Me.LayoutControl1.Controls.Add(Me.grconFirmDetails)
        Me.LayoutControl1.Controls.Add(Me.cTxtCity)
        Me.LayoutControl1.Controls.Add(Me.cTxtTelephoneNO1)
        Me.LayoutControl1.Controls.Add(Me.cTxtAddress3)
        Me.LayoutControl1.Controls.Add(Me.cTxtAddress2)
        Me.LayoutControl1.Controls.Add(Me.cTxtAddress1)
        Me.LayoutControl1.Controls.Add(Me.cTxtPanNo)
        Me.LayoutControl1.Controls.Add(Me.cTxtTelephoneNo2)
        Me.LayoutControl1.Controls.Add(Me.cTxtEntityName)
        Me.LayoutControl1.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(592, 161, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(753, 268)
        Me.LayoutControl1.TabIndex = 18
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'DtEndDate
        '
        Me.DtEndDate.EditValue = Nothing
        Me.DtEndDate.Location = New System.Drawing.Point(486, 225)
        Me.DtEndDate.Margin = New System.Windows.Forms.Padding(2)
        Me.DtEndDate.Name = "DtEndDate"
        Me.DtEndDate.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.DtEndDate.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtEndDate.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.DtEndDate.Properties.Appearance.Options.UseBackColor = True
        Me.DtEndDate.Properties.Appearance.Options.UseFont = True
        Me.DtEndDate.Properties.Appearance.Options.UseForeColor = True
        Me.DtEndDate.Properties.AppearanceCalendar.Header.BackColor = System.Drawing.Color.White
        Me.DtEndDate.Properties.AppearanceCalendar.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtEndDate.Properties.AppearanceCalendar.Header.ForeColor = System.Drawing.Color.Blue
        Me.DtEndDate.Properties.AppearanceCalendar.Header.Options.UseBackColor = True
        Me.DtEndDate.Properties.AppearanceCalendar.Header.Options.UseFont = True
        Me.DtEndDate.Properties.AppearanceCalendar.Header.Options.UseForeColor = True
        Me.DtEndDate.Properties.AppearanceCalendar.HeaderHighlighted.BackColor = System.Drawing.Color.White
        Me.DtEndDate.Properties.AppearanceCalendar.HeaderHighlighted.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtEndDate.Properties.AppearanceCalendar.HeaderHighlighted.ForeColor = System.Drawing.Color.Blue
        Me.DtEndDate.Properties.AppearanceCalendar.HeaderHighlighted.Options.UseBackColor = True
        Me.DtEndDate.Properties.AppearanceCalendar.HeaderHighlighted.Options.UseFont = True
        Me.DtEndDate.Properties.AppearanceCalendar.HeaderHighlighted.Options.UseForeColor = True
        Me.DtEndDate.Properties.AppearanceCalendar.WeekNumber.BackColor = System.Drawing.Color.White
        Me.DtEndDate.Properties.AppearanceCalendar.WeekNumber.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtEndDate.Properties.AppearanceCalendar.WeekNumber.ForeColor = System.Drawing.Color.Blue
        Me.DtEndDate.Properties.AppearanceCalendar.WeekNumber.Options.UseBackColor = True
        Me.DtEndDate.Properties.AppearanceCalendar.WeekNumber.Options.UseFont = True
        Me.DtEndDate.Properties.AppearanceCalendar.WeekNumber.Options.UseForeColor = True
        Me.DtEndDate.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.DtEndDate.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtEndDate.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.DtEndDate.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.DtEndDate.Properties.AppearanceDisabled.Options.UseFont = True
        Me.DtEndDate.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.DtEndDate.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.DtEndDate.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtEndDate.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.DtEndDate.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.DtEndDate.Properties.AppearanceDropDown.Options.UseFont = True
        Me.DtEndDate.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.DtEndDate.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.DtEndDate.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtEndDate.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.DtEndDate.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.DtEndDate.Properties.AppearanceFocused.Options.UseFont = True
        Me.DtEndDate.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.DtEndDate.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.DtEndDate.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtEndDate.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.DtEndDate.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.DtEndDate.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.DtEndDate.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.DtEndDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DtEndDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.DtEndDate.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DtEndDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.DtEndDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DtEndDate.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.DtEndDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DtEndDate.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.DtEndDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.DtEndDate.Size = New System.Drawing.Size(253, 20)
        Me.DtEndDate.StyleController = Me.LayoutControl1
        Me.DtEndDate.TabIndex = 37
        '
        'DtStartDate
        '
        Me.DtStartDate.EditValue = Nothing
        Me.DtStartDate.Location = New System.Drawing.Point(486, 201)
        Me.DtStartDate.Margin = New System.Windows.Forms.Padding(2)
        Me.DtStartDate.Name = "DtStartDate"
        Me.DtStartDate.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.DtStartDate.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtStartDate.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.DtStartDate.Properties.Appearance.Options.UseBackColor = True
        Me.DtStartDate.Properties.Appearance.Options.UseFont = True
        Me.DtStartDate.Properties.Appearance.Options.UseForeColor = True
        Me.DtStartDate.Properties.AppearanceCalendar.Header.BackColor = System.Drawing.Color.White
        Me.DtStartDate.Properties.AppearanceCalendar.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtStartDate.Properties.AppearanceCalendar.Header.ForeColor = System.Drawing.Color.Blue
        Me.DtStartDate.Properties.AppearanceCalendar.Header.Options.UseBackColor = True
        Me.DtStartDate.Properties.AppearanceCalendar.Header.Options.UseFont = True
        Me.DtStartDate.Properties.AppearanceCalendar.Header.Options.UseForeColor = True
        Me.DtStartDate.Properties.AppearanceCalendar.HeaderHighlighted.BackColor = System.Drawing.Color.White
        Me.DtStartDate.Properties.AppearanceCalendar.HeaderHighlighted.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtStartDate.Properties.AppearanceCalendar.HeaderHighlighted.ForeColor = System.Drawing.Color.Blue
        Me.DtStartDate.Properties.AppearanceCalendar.HeaderHighlighted.Options.UseBackColor = True
        Me.DtStartDate.Properties.AppearanceCalendar.HeaderHighlighted.Options.UseFont = True
        Me.DtStartDate.Properties.AppearanceCalendar.HeaderHighlighted.Options.UseForeColor = True
        Me.DtStartDate.Properties.AppearanceCalendar.WeekNumber.BackColor = System.Drawing.Color.White
        Me.DtStartDate.Properties.AppearanceCalendar.WeekNumber.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtStartDate.Properties.AppearanceCalendar.WeekNumber.ForeColor = System.Drawing.Color.Blue
        Me.DtStartDate.Properties.AppearanceCalendar.WeekNumber.Options.UseBackColor = True
        Me.DtStartDate.Properties.AppearanceCalendar.WeekNumber.Options.UseFont = True
        Me.DtStartDate.Properties.AppearanceCalendar.WeekNumber.Options.UseForeColor = True
        Me.DtStartDate.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.DtStartDate.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtStartDate.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.DtStartDate.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.DtStartDate.Properties.AppearanceDisabled.Options.UseFont = True
        Me.DtStartDate.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.DtStartDate.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.DtStartDate.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtStartDate.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.DtStartDate.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.DtStartDate.Properties.AppearanceDropDown.Options.UseFont = True
        Me.DtStartDate.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.DtStartDate.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.DtStartDate.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtStartDate.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.DtStartDate.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.DtStartDate.Properties.AppearanceFocused.Options.UseFont = True
        Me.DtStartDate.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.DtStartDate.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.DtStartDate.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtStartDate.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.DtStartDate.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.DtStartDate.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.DtStartDate.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.DtStartDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DtStartDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.DtStartDate.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DtStartDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.DtStartDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DtStartDate.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.DtStartDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DtStartDate.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.DtStartDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.DtStartDate.Size = New System.Drawing.Size(253, 20)
        Me.DtStartDate.StyleController = Me.LayoutControl1
        Me.DtStartDate.TabIndex = 36
        '
        'cTxtPinCode
        '
        Me.cTxtPinCode.Location = New System.Drawing.Point(486, 177)
        Me.cTxtPinCode.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtPinCode.Name = "cTxtPinCode"
        Me.cTxtPinCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtPinCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPinCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtPinCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtPinCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtPinCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtPinCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtPinCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPinCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPinCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtPinCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtPinCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtPinCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtPinCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPinCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtPinCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtPinCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtPinCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtPinCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtPinCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPinCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPinCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtPinCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtPinCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtPinCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtPinCode.Properties.MaxLength = 6
        Me.cTxtPinCode.Properties.Tag = "~!@#$%^&*=+`{}|][:<>?/""'.,ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtPinCode.Size = New System.Drawing.Size(253, 20)
        Me.cTxtPinCode.StyleController = Me.LayoutControl1
        Me.cTxtPinCode.TabIndex = 23
        '
        'grconFirmDetails
        '
        Me.grconFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconFirmDetails.Location = New System.Drawing.Point(521, 55)
        Me.grconFirmDetails.MainView = Me.grVwFirmDetails
        Me.grconFirmDetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grconFirmDetails.Name = "grconFirmDetails"
        Me.grconFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconFirmDetails.Size = New System.Drawing.Size(215, 91)
        Me.grconFirmDetails.TabIndex = 13
        Me.grconFirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmDetails})
        '
        'grVwFirmDetails
        '
        Me.grVwFirmDetails.Appearance.HeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwFirmDetails.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwFirmDetails.GridControl = Me.grconFirmDetails
        Me.grVwFirmDetails.Name = "grVwFirmDetails"
        Me.grVwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = "Check"
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.RepChkSelect.ValueChecked = CType("1", Object)
        Me.RepChkSelect.ValueGrayed = "0"
        Me.RepChkSelect.ValueUnchecked = CType("0", Object)
        '
        'cTxtCity
        '
        Me.cTxtCity.Location = New System.Drawing.Point(119, 177)
        Me.cTxtCity.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtCity.Name = "cTxtCity"
        Me.cTxtCity.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtCity.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCity.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtCity.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtCity.Properties.Appearance.Options.UseFont = True
        Me.cTxtCity.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtCity.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtCity.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCity.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtCity.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtCity.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtCity.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtCity.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtCity.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCity.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtCity.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtCity.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtCity.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtCity.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtCity.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCity.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtCity.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtCity.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtCity.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtCity.Properties.MaxLength = 15
        Me.cTxtCity.Properties.Tag = "~!@#$%^&*=+`{}|][:<>?/""'"
        Me.cTxtCity.Size = New System.Drawing.Size(258, 20)
        Me.cTxtCity.StyleController = Me.LayoutControl1
        Me.cTxtCity.TabIndex = 12
        '
        'cTxtTelephoneNO1
        '
        Me.cTxtTelephoneNO1.Location = New System.Drawing.Point(119, 201)
        Me.cTxtTelephoneNO1.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtTelephoneNO1.Name = "cTxtTelephoneNO1"
        Me.cTxtTelephoneNO1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTelephoneNO1.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelephoneNO1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTelephoneNO1.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtTelephoneNO1.Properties.Appearance.Options.UseFont = True
        Me.cTxtTelephoneNO1.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTelephoneNO1.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTelephoneNO1.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelephoneNO1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelephoneNO1.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTelephoneNO1.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTelephoneNO1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTelephoneNO1.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTelephoneNO1.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelephoneNO1.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTelephoneNO1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTelephoneNO1.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTelephoneNO1.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTelephoneNO1.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTelephoneNO1.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelephoneNO1.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelephoneNO1.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTelephoneNO1.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTelephoneNO1.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTelephoneNO1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtTelephoneNO1.Properties.MaxLength = 15
        Me.cTxtTelephoneNO1.Properties.Tag = "~!@#$%^&*=+-`{}|][:<>?""'ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtTelephoneNO1.Size = New System.Drawing.Size(258, 20)
        Me.cTxtTelephoneNO1.StyleController = Me.LayoutControl1
        Me.cTxtTelephoneNO1.TabIndex = 11
        '
        'cTxtAddress3
        '
        Me.cTxtAddress3.Location = New System.Drawing.Point(121, 153)
        Me.cTxtAddress3.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtAddress3.Name = "cTxtAddress3"
        Me.cTxtAddress3.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtAddress3.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress3.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress3.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtAddress3.Properties.Appearance.Options.UseFont = True
        Me.cTxtAddress3.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAddress3.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAddress3.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress3.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress3.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAddress3.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAddress3.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAddress3.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAddress3.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress3.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAddress3.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAddress3.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAddress3.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress3.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress3.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAddress3.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAddress3.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAddress3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtAddress3.Properties.MaxLength = 45
        Me.cTxtAddress3.Properties.Tag = "~!@#$%^&*=+`{}|][:<>?/""'"
        Me.cTxtAddress3.Size = New System.Drawing.Size(618, 20)
        Me.cTxtAddress3.StyleController = Me.LayoutControl1
        Me.cTxtAddress3.TabIndex = 10
        '
        'cTxtAddress2
        '
        Me.cTxtAddress2.Location = New System.Drawing.Point(121, 129)
        Me.cTxtAddress2.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtAddress2.Name = "cTxtAddress2"
        Me.cTxtAddress2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtAddress2.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress2.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.Appearance.Options.UseFont = True
        Me.cTxtAddress2.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAddress2.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress2.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAddress2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAddress2.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAddress2.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtAddress2.Properties.MaxLength = 45
        Me.cTxtAddress2.Properties.Tag = "~!@#$%^&*=+`{}|][:<>?/""'"
        Me.cTxtAddress2.Size = New System.Drawing.Size(393, 20)
        Me.cTxtAddress2.StyleController = Me.LayoutControl1
        Me.cTxtAddress2.TabIndex = 9
        '
        'cTxtAddress1
        '
        Me.cTxtAddress1.Location = New System.Drawing.Point(119, 105)
        Me.cTxtAddress1.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtAddress1.Name = "cTxtAddress1"
        Me.cTxtAddress1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtAddress1.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress1.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtAddress1.Properties.Appearance.Options.UseFont = True
        Me.cTxtAddress1.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAddress1.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAddress1.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress1.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAddress1.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAddress1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAddress1.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAddress1.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress1.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAddress1.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAddress1.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAddress1.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAddress1.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress1.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress1.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAddress1.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAddress1.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAddress1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtAddress1.Properties.MaxLength = 45
        Me.cTxtAddress1.Properties.Tag = "~!@#$%^&*=+`{}|][:<>?/""'"
        Me.cTxtAddress1.Size = New System.Drawing.Size(395, 20)
        Me.cTxtAddress1.StyleController = Me.LayoutControl1
        Me.cTxtAddress1.TabIndex = 8
        '
        'cTxtPanNo
        '
        Me.cTxtPanNo.Location = New System.Drawing.Point(119, 81)
        Me.cTxtPanNo.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtPanNo.Name = "cTxtPanNo"
        Me.cTxtPanNo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtPanNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPanNo.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtPanNo.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtPanNo.Properties.Appearance.Options.UseFont = True
        Me.cTxtPanNo.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtPanNo.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtPanNo.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPanNo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPanNo.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtPanNo.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtPanNo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtPanNo.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtPanNo.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPanNo.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtPanNo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtPanNo.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtPanNo.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtPanNo.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtPanNo.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPanNo.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPanNo.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtPanNo.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtPanNo.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtPanNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtPanNo.Properties.Mask.EditMask = "((\+\10)?[A-Z]{5,5})(\d{4})([A-Z]{1,1})"
        Me.cTxtPanNo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.cTxtPanNo.Properties.MaxLength = 10
        Me.cTxtPanNo.Size = New System.Drawing.Size(395, 20)
        Me.cTxtPanNo.StyleController = Me.LayoutControl1
        Me.cTxtPanNo.TabIndex = 7
        '
        'cTxtTelephoneNo2
        '
        Me.cTxtTelephoneNo2.Location = New System.Drawing.Point(119, 225)
        Me.cTxtTelephoneNo2.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtTelephoneNo2.Name = "cTxtTelephoneNo2"
        Me.cTxtTelephoneNo2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtTelephoneNo2.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelephoneNo2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTelephoneNo2.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtTelephoneNo2.Properties.Appearance.Options.UseFont = True
        Me.cTxtTelephoneNo2.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTelephoneNo2.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTelephoneNo2.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelephoneNo2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelephoneNo2.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTelephoneNo2.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTelephoneNo2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTelephoneNo2.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTelephoneNo2.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelephoneNo2.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtTelephoneNo2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTelephoneNo2.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTelephoneNo2.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtTelephoneNo2.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTelephoneNo2.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTelephoneNo2.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTelephoneNo2.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTelephoneNo2.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTelephoneNo2.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTelephoneNo2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtTelephoneNo2.Properties.MaxLength = 15
        Me.cTxtTelephoneNo2.Properties.Tag = "~!@#$%^&*=+-`{}|][:<>?""'ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtTelephoneNo2.Size = New System.Drawing.Size(258, 20)
        Me.cTxtTelephoneNo2.StyleController = Me.LayoutControl1
        Me.cTxtTelephoneNo2.TabIndex = 6
        '
        'cTxtEntityName
        '
        Me.cTxtEntityName.Location = New System.Drawing.Point(119, 57)
        Me.cTxtEntityName.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtEntityName.Name = "cTxtEntityName"
        Me.cTxtEntityName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtEntityName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtEntityName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtEntityName.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtEntityName.Properties.Appearance.Options.UseFont = True
        Me.cTxtEntityName.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtEntityName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtEntityName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtEntityName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtEntityName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtEntityName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtEntityName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtEntityName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtEntityName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtEntityName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtEntityName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtEntityName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtEntityName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtEntityName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtEntityName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtEntityName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtEntityName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtEntityName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtEntityName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtEntityName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtEntityName.Properties.MaxLength = 60
        Me.cTxtEntityName.Properties.Tag = "~!@#$%^&*=+-`{}|][:<>?""'"
        Me.cTxtEntityName.Size = New System.Drawing.Size(395, 20)
        Me.cTxtEntityName.StyleController = Me.LayoutControl1
        Me.cTxtEntityName.TabIndex = 5
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(119, 33)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2)
        Me.chkCboEditFirmNo.Name = "chkCboEditFirmNo"
        Me.chkCboEditFirmNo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.chkCboEditFirmNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.chkCboEditFirmNo.Properties.Appearance.Options.UseBackColor = True
        Me.chkCboEditFirmNo.Properties.Appearance.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.Appearance.Options.UseForeColor = True
        Me.chkCboEditFirmNo.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.chkCboEditFirmNo.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.chkCboEditFirmNo.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.chkCboEditFirmNo.Properties.AppearanceDisabled.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.chkCboEditFirmNo.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.chkCboEditFirmNo.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.chkCboEditFirmNo.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.chkCboEditFirmNo.Properties.AppearanceDropDown.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.chkCboEditFirmNo.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.chkCboEditFirmNo.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.chkCboEditFirmNo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.chkCboEditFirmNo.Properties.AppearanceFocused.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.chkCboEditFirmNo.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.chkCboEditFirmNo.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.chkCboEditFirmNo.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.chkCboEditFirmNo.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(205, 20)
        Me.chkCboEditFirmNo.StyleController = Me.LayoutControl1
        Me.chkCboEditFirmNo.TabIndex = 38
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(753, 268)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "Debarred Entity Details"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlGroup3, Me.LayoutControlItem20, Me.EmptySpaceItem2, Me.EmptySpaceItem3, Me.LayoutControlItem18, Me.LayoutControlItem23, Me.LayoutControlItem1, Me.EmptySpaceItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(753, 268)
        Me.LayoutControlGroup2.Text = "Debarred Entity Details"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cTxtEntityName
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(504, 24)
        Me.LayoutControlItem2.Text = "Entity Name"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(94, 16)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cTxtTelephoneNo2
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 192)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(367, 33)
        Me.LayoutControlItem3.Text = "Telephone No 2"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(94, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cTxtPanNo
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(504, 24)
        Me.LayoutControlItem4.Text = "IT Pan No."
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(94, 16)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cTxtAddress1
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(504, 24)
        Me.LayoutControlItem5.Text = "Address"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(94, 16)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cTxtAddress2
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(107, 96)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(397, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.cTxtAddress3
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(107, 120)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(622, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cTxtTelephoneNO1
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(367, 24)
        Me.LayoutControlItem8.Text = "Telephone No 1"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(94, 16)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.cTxtCity
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(367, 24)
        Me.LayoutControlItem9.Text = "City"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(94, 16)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "DP"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem10})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(504, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(225, 120)
        Me.LayoutControlGroup3.Text = "DP"
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.grconFirmDetails
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(219, 95)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.cTxtPinCode
        Me.LayoutControlItem20.CustomizationFormText = "LayoutControlItem20"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(367, 144)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem20.Size = New System.Drawing.Size(362, 24)
        Me.LayoutControlItem20.Text = "PinCode"
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(94, 16)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 96)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(107, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 120)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(107, 24)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.DtStartDate
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem18"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(367, 168)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(362, 24)
        Me.LayoutControlItem18.Text = "Start Date"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(94, 16)
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.DtEndDate
        Me.LayoutControlItem23.CustomizationFormText = "LayoutControlItem23"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(367, 192)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem23.Size = New System.Drawing.Size(362, 33)
        Me.LayoutControlItem23.Text = "End Date"
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(94, 16)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(314, 24)
        Me.LayoutControlItem1.Text = "DP ID"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(94, 16)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(314, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(190, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'FrmCDSLDebarredEntityMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(757, 538)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(790, 583)
        Me.MinimumSize = New System.Drawing.Size(773, 576)
        Me.Name = "FrmCDSLDebarredEntityMaster"
        Me.Text = "CDSL Debarred Entity Master"
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.DtEndDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtEndDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtStartDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtStartDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtTelephoneNO1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtPanNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtTelephoneNo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtEntityName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cTxtPinCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtTelephoneNO1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtAddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtAddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtAddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtPanNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtTelephoneNo2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtEntityName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents DtEndDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents DtStartDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RepChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents grconFirmDetails As DevExpress.XtraGrid.GridControl
    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRptAccountSummary
    Inherits DevExpress.XtraEditors.XtraForm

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRptAccountSummary))
        Me.grAccountSummary = New DevExpress.XtraGrid.GridControl()
        Me.grvAccountSummary = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.stccCheckController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.cboFirmNumber = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.lblTotal = New DevExpress.XtraEditors.LabelControl()
        Me.cboUser = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.imglist = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.dtpToDate = New DevExpress.XtraEditors.DateEdit()
        Me.dtpFromdate = New DevExpress.XtraEditors.DateEdit()
        Me.lblTotalRecords = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.cboReportOption = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.cboZone = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.cboBranch = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.cboWindowSetting = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.cboRegion = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.GridSplitContainer1 = New DevExpress.XtraGrid.GridSplitContainer()
        CType(Me.grAccountSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvAccountSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.cboFirmNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.imglist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpToDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpToDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpFromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpFromdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboReportOption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboZone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboWindowSetting.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboRegion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridSplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridSplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grAccountSummary
        '
        Me.grAccountSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grAccountSummary.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.grAccountSummary.Location = New System.Drawing.Point(0, 72)
        Me.grAccountSummary.MainView = Me.grvAccountSummary
        Me.grAccountSummary.Name = "grAccountSummary"
        Me.grAccountSummary.Size = New System.Drawing.Size(1147, 371)
        Me.grAccountSummary.TabIndex = 328
        Me.grAccountSummary.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvAccountSummary})
        '
        'grvAccountSummary
        '
        Me.grvAccountSummary.Appearance.HeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvAccountSummary.Appearance.HeaderPanel.Options.UseFont = True
        Me.grvAccountSummary.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grvAccountSummary.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvAccountSummary.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grvAccountSummary.Appearance.Row.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.grvAccountSummary.Appearance.Row.Options.UseFont = True
        Me.grvAccountSummary.Appearance.Row.Options.UseTextOptions = True
        Me.grvAccountSummary.Appearance.Row.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grvAccountSummary.ColumnPanelRowHeight = 40
        Me.grvAccountSummary.GridControl = Me.grAccountSummary
        Me.grvAccountSummary.Name = "grvAccountSummary"
        Me.grvAccountSummary.OptionsView.ColumnAutoWidth = False
        Me.grvAccountSummary.OptionsView.RowAutoHeight = True
        Me.grvAccountSummary.OptionsView.ShowAutoFilterRow = True
        Me.grvAccountSummary.OptionsView.ShowFooter = True
        Me.grvAccountSummary.OptionsView.ShowGroupPanel = False
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.BackColor = System.Drawing.Color.White
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseBackColor = True
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(411, 7)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(41, 16)
        Me.LabelControl2.StyleController = Me.stccLabelController
        Me.LabelControl2.TabIndex = 312
        Me.LabelControl2.Text = "Region"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(590, 7)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(42, 16)
        Me.LabelControl3.StyleController = Me.stccLabelController
        Me.LabelControl3.TabIndex = 314
        Me.LabelControl3.Text = "Branch"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(5, 31)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(85, 16)
        Me.LabelControl4.StyleController = Me.stccLabelController
        Me.LabelControl4.TabIndex = 317
        Me.LabelControl4.Text = "Report Option"
        '
        'stccCheckController
        '
        Me.stccCheckController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccCheckController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccCheckController.Appearance.Options.UseFont = True
        Me.stccCheckController.Appearance.Options.UseForeColor = True
        Me.stccCheckController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccCheckController.AppearanceDisabled.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccCheckController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceDropDown.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccCheckController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccCheckController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccCheckController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccCheckController.AppearanceFocused.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceFocused.Options.UseFont = True
        Me.stccCheckController.AppearanceFocused.Options.UseForeColor = True
        Me.stccCheckController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccCheckController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceReadOnly.Options.UseFont = True
        Me.stccCheckController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(246, 7)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(30, 16)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 308
        Me.LabelControl1.Text = "Zone"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.cboFirmNumber)
        Me.PanelControl1.Controls.Add(Me.LabelControl6)
        Me.PanelControl1.Controls.Add(Me.lblTotal)
        Me.PanelControl1.Controls.Add(Me.cboUser)
        Me.PanelControl1.Controls.Add(Me.LabelControl5)
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Controls.Add(Me.dtpToDate)
        Me.PanelControl1.Controls.Add(Me.dtpFromdate)
        Me.PanelControl1.Controls.Add(Me.lblTotalRecords)
        Me.PanelControl1.Controls.Add(Me.LabelControl11)
        Me.PanelControl1.Controls.Add(Me.LabelControl14)
        Me.PanelControl1.Controls.Add(Me.cboReportOption)
        Me.PanelControl1.Controls.Add(Me.cboZone)
        Me.PanelControl1.Controls.Add(Me.cboBranch)
        Me.PanelControl1.Controls.Add(Me.cboWindowSetting)
        Me.PanelControl1.Controls.Add(Me.LabelControl9)
        Me.PanelControl1.Controls.Add(Me.cboRegion)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Controls.Add(Me.LabelControl4)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1147, 72)
        Me.PanelControl1.TabIndex = 326
        '
        'cboFirmNumber
        '
        Me.cboFirmNumber.Location = New System.Drawing.Point(96, 5)
        Me.cboFirmNumber.Margin = New System.Windows.Forms.Padding(2)
        Me.cboFirmNumber.Name = "cboFirmNumber"
        Me.cboFirmNumber.Properties.AllowMultiSelect = True
        Me.cboFirmNumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboFirmNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboFirmNumber.Size = New System.Drawing.Size(123, 22)
        Me.cboFirmNumber.StyleController = Me.stccTextController
        Me.cboFirmNumber.TabIndex = 340
        Me.cboFirmNumber.TabStop = False
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(5, 7)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(79, 16)
        Me.LabelControl6.StyleController = Me.stccLabelController
        Me.LabelControl6.TabIndex = 339
        Me.LabelControl6.Text = "Firm Number"
        '
        'lblTotal
        '
        Me.lblTotal.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblTotal.Appearance.Options.UseForeColor = True
        Me.lblTotal.Location = New System.Drawing.Point(947, 33)
        Me.lblTotal.Margin = New System.Windows.Forms.Padding(2)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(7, 16)
        Me.lblTotal.StyleController = Me.stccLabelController
        Me.lblTotal.TabIndex = 337
        Me.lblTotal.Text = "0"
        '
        'cboUser
        '
        Me.cboUser.Location = New System.Drawing.Point(890, 4)
        Me.cboUser.Margin = New System.Windows.Forms.Padding(2)
        Me.cboUser.Name = "cboUser"
        Me.cboUser.Properties.AllowMultiSelect = True
        Me.cboUser.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboUser.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboUser.Size = New System.Drawing.Size(108, 22)
        Me.cboUser.StyleController = Me.stccTextController
        Me.cboUser.TabIndex = 5
        Me.cboUser.TabStop = False
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(855, 7)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(28, 16)
        Me.LabelControl5.StyleController = Me.stccLabelController
        Me.LabelControl5.TabIndex = 336
        Me.LabelControl5.Text = "User"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.cmdExit)
        Me.PanelControl2.Controls.Add(Me.cmdExcel)
        Me.PanelControl2.Controls.Add(Me.cmdRefresh)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl2.Location = New System.Drawing.Point(1010, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(135, 68)
        Me.PanelControl2.TabIndex = 335
        '
        'cmdExit
        '
        Me.cmdExit.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Appearance.Options.UseFont = True
        Me.cmdExit.Appearance.Options.UseTextOptions = True
        Me.cmdExit.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.cmdExit.ImageOptions.ImageIndex = 2
        Me.cmdExit.ImageOptions.ImageList = Me.imglist
        Me.cmdExit.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdExit.Location = New System.Drawing.Point(88, 6)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(36, 30)
        Me.cmdExit.StyleController = Me.stccTextController
        Me.cmdExit.TabIndex = 1
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.ToolTip = "Ctrl+X - Click to Exit"
        '
        'imglist
        '
        Me.imglist.ImageSize = New System.Drawing.Size(24, 24)
        Me.imglist.ImageStream = CType(resources.GetObject("imglist.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imglist.Images.SetKeyName(0, "LD_REFRESH.png")
        Me.imglist.Images.SetKeyName(1, "LD_EXCEL.png")
        Me.imglist.Images.SetKeyName(2, "LD_EXIT.png")
        '
        'cmdExcel
        '
        Me.cmdExcel.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExcel.Appearance.Options.UseFont = True
        Me.cmdExcel.Appearance.Options.UseTextOptions = True
        Me.cmdExcel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.cmdExcel.ImageOptions.ImageIndex = 1
        Me.cmdExcel.ImageOptions.ImageList = Me.imglist
        Me.cmdExcel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdExcel.Location = New System.Drawing.Point(48, 6)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(36, 30)
        Me.cmdExcel.StyleController = Me.stccTextController
        Me.cmdExcel.TabIndex = 2
        Me.cmdExcel.Text = "Extract To Excel"
        Me.cmdExcel.ToolTip = "Ctrl+X - Click to Extract To Excel"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefresh.Appearance.Options.UseFont = True
        Me.cmdRefresh.Appearance.Options.UseTextOptions = True
        Me.cmdRefresh.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.cmdRefresh.ImageOptions.ImageIndex = 0
        Me.cmdRefresh.ImageOptions.ImageList = Me.imglist
        Me.cmdRefresh.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdRefresh.Location = New System.Drawing.Point(8, 6)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(36, 30)
        Me.cmdRefresh.StyleController = Me.stccTextController
        Me.cmdRefresh.TabIndex = 0
        Me.cmdRefresh.Text = "Refresh"
        Me.cmdRefresh.ToolTip = "Ctrl+R - Click to Refresh"
        '
        'dtpToDate
        '
        Me.dtpToDate.EditValue = Nothing
        Me.dtpToDate.Location = New System.Drawing.Point(457, 30)
        Me.dtpToDate.Margin = New System.Windows.Forms.Padding(2)
        Me.dtpToDate.Name = "dtpToDate"
        Me.dtpToDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpToDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtpToDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtpToDate.Size = New System.Drawing.Size(108, 22)
        Me.dtpToDate.StyleController = Me.stccTextController
        Me.dtpToDate.TabIndex = 7
        '
        'dtpFromdate
        '
        Me.dtpFromdate.EditValue = Nothing
        Me.dtpFromdate.Location = New System.Drawing.Point(282, 30)
        Me.dtpFromdate.Margin = New System.Windows.Forms.Padding(2)
        Me.dtpFromdate.Name = "dtpFromdate"
        Me.dtpFromdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpFromdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtpFromdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtpFromdate.Size = New System.Drawing.Size(108, 22)
        Me.dtpFromdate.StyleController = Me.stccTextController
        Me.dtpFromdate.TabIndex = 6
        '
        'lblTotalRecords
        '
        Me.lblTotalRecords.Location = New System.Drawing.Point(855, 33)
        Me.lblTotalRecords.Margin = New System.Windows.Forms.Padding(2)
        Me.lblTotalRecords.Name = "lblTotalRecords"
        Me.lblTotalRecords.Size = New System.Drawing.Size(86, 16)
        Me.lblTotalRecords.StyleController = Me.stccLabelController
        Me.lblTotalRecords.TabIndex = 332
        Me.lblTotalRecords.Text = "Total Records:"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(410, 33)
        Me.LabelControl11.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(14, 16)
        Me.LabelControl11.StyleController = Me.stccLabelController
        Me.LabelControl11.TabIndex = 331
        Me.LabelControl11.Text = "To"
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(246, 33)
        Me.LabelControl14.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(38, 16)
        Me.LabelControl14.StyleController = Me.stccLabelController
        Me.LabelControl14.TabIndex = 330
        Me.LabelControl14.Text = "From  "
        '
        'cboReportOption
        '
        Me.cboReportOption.Location = New System.Drawing.Point(96, 30)
        Me.cboReportOption.Margin = New System.Windows.Forms.Padding(2)
        Me.cboReportOption.Name = "cboReportOption"
        Me.cboReportOption.Properties.AllowMultiSelect = True
        Me.cboReportOption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboReportOption.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboReportOption.Size = New System.Drawing.Size(123, 22)
        Me.cboReportOption.StyleController = Me.stccTextController
        Me.cboReportOption.TabIndex = 3
        Me.cboReportOption.TabStop = False
        '
        'cboZone
        '
        Me.cboZone.Location = New System.Drawing.Point(282, 5)
        Me.cboZone.Margin = New System.Windows.Forms.Padding(2)
        Me.cboZone.Name = "cboZone"
        Me.cboZone.Properties.AllowMultiSelect = True
        Me.cboZone.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboZone.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboZone.Size = New System.Drawing.Size(108, 22)
        Me.cboZone.StyleController = Me.stccTextController
        Me.cboZone.TabIndex = 0
        Me.cboZone.TabStop = False
        '
        'cboBranch
        '
        Me.cboBranch.Location = New System.Drawing.Point(695, 5)
        Me.cboBranch.Margin = New System.Windows.Forms.Padding(2)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Properties.AllowMultiSelect = True
        Me.cboBranch.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboBranch.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboBranch.Size = New System.Drawing.Size(141, 22)
        Me.cboBranch.StyleController = Me.stccTextController
        Me.cboBranch.TabIndex = 2
        Me.cboBranch.TabStop = False
        '
        'cboWindowSetting
        '
        Me.cboWindowSetting.Location = New System.Drawing.Point(695, 30)
        Me.cboWindowSetting.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboWindowSetting.Name = "cboWindowSetting"
        Me.cboWindowSetting.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboWindowSetting.Properties.Items.AddRange(New Object() {"", "PAN", "Client Code", "BO ID"})
        Me.cboWindowSetting.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cboWindowSetting.Size = New System.Drawing.Size(141, 22)
        Me.cboWindowSetting.StyleController = Me.stccTextController
        Me.cboWindowSetting.TabIndex = 6
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(590, 33)
        Me.LabelControl9.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(95, 16)
        Me.LabelControl9.StyleController = Me.stccLabelController
        Me.LabelControl9.TabIndex = 13
        Me.LabelControl9.Text = "Window Setting"
        '
        'cboRegion
        '
        Me.cboRegion.Location = New System.Drawing.Point(457, 5)
        Me.cboRegion.Margin = New System.Windows.Forms.Padding(2)
        Me.cboRegion.Name = "cboRegion"
        Me.cboRegion.Properties.AllowMultiSelect = True
        Me.cboRegion.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboRegion.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboRegion.Size = New System.Drawing.Size(108, 22)
        Me.cboRegion.StyleController = Me.stccTextController
        Me.cboRegion.TabIndex = 1
        Me.cboRegion.TabStop = False
        '
        'GridSplitContainer1
        '
        Me.GridSplitContainer1.Grid = Nothing
        Me.GridSplitContainer1.Location = New System.Drawing.Point(0, 109)
        Me.GridSplitContainer1.Name = "GridSplitContainer1"
        Me.GridSplitContainer1.Size = New System.Drawing.Size(866, 328)
        Me.GridSplitContainer1.TabIndex = 328
        '
        'frmRptAccountSummary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1147, 443)
        Me.Controls.Add(Me.grAccountSummary)
        Me.Controls.Add(Me.PanelControl1)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmRptAccountSummary"
        Me.Text = "Account Opening Summary"
        CType(Me.grAccountSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvAccountSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.cboFirmNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.imglist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpToDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpToDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpFromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpFromdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboReportOption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboZone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboWindowSetting.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboRegion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridSplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridSplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblTotalRecords As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTotal As DevExpress.XtraEditors.LabelControl
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmPCRAuditReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPCRAuditReport))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.gbrequeststatus = New System.Windows.Forms.GroupBox()
        Me.cmdrequeststatus = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.gbrequestno = New System.Windows.Forms.GroupBox()
        Me.ctxtbackofficecode = New DevExpress.XtraEditors.TextEdit()
        Me.pnlCmd = New DevExpress.XtraEditors.PanelControl()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.gbDateCriteria = New System.Windows.Forms.GroupBox()
        Me.dteDateTo = New DevExpress.XtraEditors.DateEdit()
        Me.dteDateFrom = New DevExpress.XtraEditors.DateEdit()
        Me.lblDateTo = New DevExpress.XtraEditors.LabelControl()
        Me.lblDateFrom = New DevExpress.XtraEditors.LabelControl()
        Me.gbReportOn = New System.Windows.Forms.GroupBox()
        Me.ccboReportType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.grAuditPCRDetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwAuditPCRDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.gbrequeststatus.SuspendLayout()
        CType(Me.cmdrequeststatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbrequestno.SuspendLayout()
        CType(Me.ctxtbackofficecode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlCmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCmd.SuspendLayout()
        Me.gbDateCriteria.SuspendLayout()
        CType(Me.dteDateTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteDateTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteDateFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteDateFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbReportOn.SuspendLayout()
        CType(Me.ccboReportType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grAuditPCRDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwAuditPCRDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.gbrequeststatus)
        Me.PanelControl1.Controls.Add(Me.gbrequestno)
        Me.PanelControl1.Controls.Add(Me.pnlCmd)
        Me.PanelControl1.Controls.Add(Me.gbDateCriteria)
        Me.PanelControl1.Controls.Add(Me.gbReportOn)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1216, 70)
        Me.PanelControl1.TabIndex = 11
        '
        'gbrequeststatus
        '
        Me.gbrequeststatus.Controls.Add(Me.cmdrequeststatus)
        Me.gbrequeststatus.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbrequeststatus.Location = New System.Drawing.Point(516, 14)
        Me.gbrequeststatus.Name = "gbrequeststatus"
        Me.gbrequeststatus.Size = New System.Drawing.Size(124, 47)
        Me.gbrequeststatus.TabIndex = 10
        Me.gbrequeststatus.TabStop = False
        Me.gbrequeststatus.Text = "Request Status"
        '
        'cmdrequeststatus
        '
        Me.cmdrequeststatus.Location = New System.Drawing.Point(6, 18)
        Me.cmdrequeststatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdrequeststatus.Name = "cmdrequeststatus"
        Me.cmdrequeststatus.Properties.AutoHeight = False
        Me.cmdrequeststatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmdrequeststatus.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmdrequeststatus.Properties.DropDownRows = 10
        Me.cmdrequeststatus.Properties.Items.AddRange(New Object() {"Pending", "", "Pending / Included In File", "Pending - Cancel Request", "Pending - File Uploaded", "File Generated", "Processed", "Processed - Error"})
        Me.cmdrequeststatus.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmdrequeststatus.Size = New System.Drawing.Size(111, 19)
        Me.cmdrequeststatus.TabIndex = 0
        '
        'gbrequestno
        '
        Me.gbrequestno.Controls.Add(Me.ctxtbackofficecode)
        Me.gbrequestno.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbrequestno.Location = New System.Drawing.Point(241, 8)
        Me.gbrequestno.Name = "gbrequestno"
        Me.gbrequestno.Size = New System.Drawing.Size(131, 47)
        Me.gbrequestno.TabIndex = 10
        Me.gbrequestno.TabStop = False
        Me.gbrequestno.Text = "Back Office Code"
        '
        'ctxtbackofficecode
        '
        Me.ctxtbackofficecode.Location = New System.Drawing.Point(7, 18)
        Me.ctxtbackofficecode.Name = "ctxtbackofficecode"
        Me.ctxtbackofficecode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtbackofficecode.Properties.Appearance.Options.UseFont = True
        Me.ctxtbackofficecode.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtbackofficecode.Size = New System.Drawing.Size(117, 20)
        Me.ctxtbackofficecode.TabIndex = 0
        '
        'pnlCmd
        '
        Me.pnlCmd.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlCmd.Controls.Add(Me.cmdRefresh)
        Me.pnlCmd.Controls.Add(Me.cmdExit)
        Me.pnlCmd.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCmd.Location = New System.Drawing.Point(983, 2)
        Me.pnlCmd.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlCmd.Name = "pnlCmd"
        Me.pnlCmd.Size = New System.Drawing.Size(231, 66)
        Me.pnlCmd.TabIndex = 11
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Image = CType(resources.GetObject("cmdRefresh.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdRefresh.Location = New System.Drawing.Point(142, 18)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(31, 28)
        Me.cmdRefresh.TabIndex = 2
        Me.cmdRefresh.Text = ""
        Me.cmdRefresh.ToolTip = "Refresh Report"
        '
        'cmdExit
        '
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdExit.Location = New System.Drawing.Point(181, 18)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(31, 28)
        Me.cmdExit.TabIndex = 5
        Me.cmdExit.Text = ""
        Me.cmdExit.ToolTip = "Exit Report"
        '
        'gbDateCriteria
        '
        Me.gbDateCriteria.Controls.Add(Me.dteDateTo)
        Me.gbDateCriteria.Controls.Add(Me.dteDateFrom)
        Me.gbDateCriteria.Controls.Add(Me.lblDateTo)
        Me.gbDateCriteria.Controls.Add(Me.lblDateFrom)
        Me.gbDateCriteria.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDateCriteria.Location = New System.Drawing.Point(686, 14)
        Me.gbDateCriteria.Name = "gbDateCriteria"
        Me.gbDateCriteria.Size = New System.Drawing.Size(289, 47)
        Me.gbDateCriteria.TabIndex = 8
        Me.gbDateCriteria.TabStop = False
        Me.gbDateCriteria.Text = "Date Criteria"
        '
        'dteDateTo
        '
        Me.dteDateTo.AllowDrop = True
        Me.dteDateTo.EditValue = New Date(CType(0, Long))
        Me.dteDateTo.EnterMoveNextControl = True
        Me.dteDateTo.Location = New System.Drawing.Point(174, 17)
        Me.dteDateTo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dteDateTo.Name = "dteDateTo"
        Me.dteDateTo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dteDateTo.Properties.Appearance.Options.UseFont = True
        Me.dteDateTo.Properties.AutoHeight = False
        Me.dteDateTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteDateTo.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteDateTo.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dteDateTo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteDateTo.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dteDateTo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteDateTo.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dteDateTo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dteDateTo.Properties.NullDate = ""
        Me.dteDateTo.Size = New System.Drawing.Size(108, 19)
        Me.dteDateTo.TabIndex = 1
        '
        'dteDateFrom
        '
        Me.dteDateFrom.AllowDrop = True
        Me.dteDateFrom.EditValue = New Date(CType(0, Long))
        Me.dteDateFrom.EnterMoveNextControl = True
        Me.dteDateFrom.Location = New System.Drawing.Point(42, 17)
        Me.dteDateFrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dteDateFrom.Name = "dteDateFrom"
        Me.dteDateFrom.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dteDateFrom.Properties.Appearance.Options.UseFont = True
        Me.dteDateFrom.Properties.AutoHeight = False
        Me.dteDateFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteDateFrom.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteDateFrom.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dteDateFrom.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteDateFrom.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dteDateFrom.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteDateFrom.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dteDateFrom.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dteDateFrom.Size = New System.Drawing.Size(108, 19)
        Me.dteDateFrom.TabIndex = 0
        '
        'lblDateTo
        '
        Me.lblDateTo.Appearance.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateTo.Location = New System.Drawing.Point(155, 20)
        Me.lblDateTo.Name = "lblDateTo"
        Me.lblDateTo.Size = New System.Drawing.Size(13, 14)
        Me.lblDateTo.TabIndex = 1
        Me.lblDateTo.Text = "To"
        '
        'lblDateFrom
        '
        Me.lblDateFrom.Appearance.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateFrom.Location = New System.Drawing.Point(6, 21)
        Me.lblDateFrom.Name = "lblDateFrom"
        Me.lblDateFrom.Size = New System.Drawing.Size(25, 14)
        Me.lblDateFrom.TabIndex = 0
        Me.lblDateFrom.Text = "From"
        '
        'gbReportOn
        '
        Me.gbReportOn.Controls.Add(Me.ccboReportType)
        Me.gbReportOn.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbReportOn.Location = New System.Drawing.Point(8, 8)
        Me.gbReportOn.Name = "gbReportOn"
        Me.gbReportOn.Size = New System.Drawing.Size(226, 47)
        Me.gbReportOn.TabIndex = 9
        Me.gbReportOn.TabStop = False
        Me.gbReportOn.Text = "Report On"
        '
        'ccboReportType
        '
        Me.ccboReportType.Location = New System.Drawing.Point(6, 18)
        Me.ccboReportType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ccboReportType.Name = "ccboReportType"
        Me.ccboReportType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccboReportType.Properties.Appearance.Options.UseFont = True
        Me.ccboReportType.Properties.AutoHeight = False
        Me.ccboReportType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboReportType.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ccboReportType.Properties.DropDownRows = 10
        Me.ccboReportType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ccboReportType.Size = New System.Drawing.Size(213, 19)
        Me.ccboReportType.TabIndex = 0
        '
        'grAuditPCRDetails
        '
        Me.grAuditPCRDetails.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.grAuditPCRDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grAuditPCRDetails.Location = New System.Drawing.Point(0, 70)
        Me.grAuditPCRDetails.MainView = Me.grvwAuditPCRDetails
        Me.grAuditPCRDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grAuditPCRDetails.Name = "grAuditPCRDetails"
        Me.grAuditPCRDetails.Size = New System.Drawing.Size(1216, 446)
        Me.grAuditPCRDetails.TabIndex = 12
        Me.grAuditPCRDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwAuditPCRDetails})
        '
        'grvwAuditPCRDetails
        '
        Me.grvwAuditPCRDetails.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grvwAuditPCRDetails.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvwAuditPCRDetails.Appearance.HeaderPanel.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.grvwAuditPCRDetails.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.grvwAuditPCRDetails.ColumnPanelRowHeight = 40
        Me.grvwAuditPCRDetails.GridControl = Me.grAuditPCRDetails
        Me.grvwAuditPCRDetails.Name = "grvwAuditPCRDetails"
        Me.grvwAuditPCRDetails.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwAuditPCRDetails.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwAuditPCRDetails.OptionsBehavior.Editable = False
        Me.grvwAuditPCRDetails.OptionsCustomization.AllowColumnMoving = False
        Me.grvwAuditPCRDetails.OptionsPrint.UsePrintStyles = False
        Me.grvwAuditPCRDetails.OptionsSelection.MultiSelect = True
        Me.grvwAuditPCRDetails.OptionsView.ShowAutoFilterRow = True
        Me.grvwAuditPCRDetails.OptionsView.ShowFooter = True
        Me.grvwAuditPCRDetails.OptionsView.ShowGroupPanel = False
        '
        'FrmPCRAuditReport
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1216, 516)
        Me.Controls.Add(Me.grAuditPCRDetails)
        Me.Controls.Add(Me.PanelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmPCRAuditReport"
        Me.Text = "PCR Rejection Control Report"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.gbrequeststatus.ResumeLayout(False)
        CType(Me.cmdrequeststatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbrequestno.ResumeLayout(False)
        CType(Me.ctxtbackofficecode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlCmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCmd.ResumeLayout(False)
        Me.gbDateCriteria.ResumeLayout(False)
        Me.gbDateCriteria.PerformLayout()
        CType(Me.dteDateTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteDateTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteDateFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteDateFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbReportOn.ResumeLayout(False)
        CType(Me.ccboReportType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grAuditPCRDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwAuditPCRDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnlCmd As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gbDateCriteria As System.Windows.Forms.GroupBox
    Friend WithEvents dteDateTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dteDateFrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblDateTo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDateFrom As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gbReportOn As System.Windows.Forms.GroupBox
    Friend WithEvents ccboReportType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents gbrequestno As System.Windows.Forms.GroupBox
    Friend WithEvents ctxtbackofficecode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents gbrequeststatus As System.Windows.Forms.GroupBox
    Friend WithEvents cmdrequeststatus As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents grAuditPCRDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwAuditPCRDetails As DevExpress.XtraGrid.Views.Grid.GridView
End Class

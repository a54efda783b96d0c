<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDatamismatchReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDatamismatchReport))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.stcLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.pnlDate = New DevExpress.XtraEditors.PanelControl()
        Me.ddpTodate = New DevExpress.XtraEditors.DateEdit()
        Me.lbldatefrom = New DevExpress.XtraEditors.LabelControl()
        Me.ddpFromdate = New DevExpress.XtraEditors.DateEdit()
        Me.lblDateTo = New DevExpress.XtraEditors.LabelControl()
        Me.chkcmbLDsubtype = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.stcTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.btnExport = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbOption = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.tabMismatchdata = New DevExpress.XtraTab.XtraTabControl()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDate.SuspendLayout()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkcmbLDsubtype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabMismatchdata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Controls.Add(Me.pnlDate)
        Me.PanelControl1.Controls.Add(Me.chkcmbLDsubtype)
        Me.PanelControl1.Controls.Add(Me.btnExport)
        Me.PanelControl1.Controls.Add(Me.btnExit)
        Me.PanelControl1.Controls.Add(Me.btnRefresh)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.cmbOption)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(675, 142)
        Me.PanelControl1.TabIndex = 0
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(351, 18)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(72, 14)
        Me.LabelControl3.StyleController = Me.stcLabelController
        Me.LabelControl3.TabIndex = 84552
        Me.LabelControl3.Text = "Transmit Date"
        '
        'stcLabelController
        '
        Me.stcLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.Appearance.Options.UseFont = True
        Me.stcLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceFocused.Options.UseFont = True
        Me.stcLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'pnlDate
        '
        Me.pnlDate.Controls.Add(Me.ddpTodate)
        Me.pnlDate.Controls.Add(Me.lbldatefrom)
        Me.pnlDate.Controls.Add(Me.ddpFromdate)
        Me.pnlDate.Controls.Add(Me.lblDateTo)
        Me.pnlDate.Location = New System.Drawing.Point(341, 31)
        Me.pnlDate.Name = "pnlDate"
        Me.pnlDate.Size = New System.Drawing.Size(274, 39)
        Me.pnlDate.TabIndex = 84551
        '
        'ddpTodate
        '
        Me.ddpTodate.EditValue = Nothing
        Me.ddpTodate.Location = New System.Drawing.Point(167, 12)
        Me.ddpTodate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpTodate.Name = "ddpTodate"
        Me.ddpTodate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpTodate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpTodate.Size = New System.Drawing.Size(99, 20)
        Me.ddpTodate.TabIndex = 10
        '
        'lbldatefrom
        '
        Me.lbldatefrom.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldatefrom.Appearance.Options.UseFont = True
        Me.lbldatefrom.Location = New System.Drawing.Point(10, 15)
        Me.lbldatefrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbldatefrom.Name = "lbldatefrom"
        Me.lbldatefrom.Size = New System.Drawing.Size(25, 14)
        Me.lbldatefrom.TabIndex = 8
        Me.lbldatefrom.Text = "From"
        '
        'ddpFromdate
        '
        Me.ddpFromdate.EditValue = Nothing
        Me.ddpFromdate.Location = New System.Drawing.Point(43, 12)
        Me.ddpFromdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpFromdate.Name = "ddpFromdate"
        Me.ddpFromdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpFromdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpFromdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpFromdate.Size = New System.Drawing.Size(99, 20)
        Me.ddpFromdate.TabIndex = 7
        '
        'lblDateTo
        '
        Me.lblDateTo.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateTo.Appearance.Options.UseFont = True
        Me.lblDateTo.Location = New System.Drawing.Point(148, 15)
        Me.lblDateTo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblDateTo.Name = "lblDateTo"
        Me.lblDateTo.Size = New System.Drawing.Size(13, 14)
        Me.lblDateTo.TabIndex = 11
        Me.lblDateTo.Text = "To"
        '
        'chkcmbLDsubtype
        '
        Me.chkcmbLDsubtype.EditValue = ""
        Me.chkcmbLDsubtype.Location = New System.Drawing.Point(115, 48)
        Me.chkcmbLDsubtype.Name = "chkcmbLDsubtype"
        Me.chkcmbLDsubtype.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcmbLDsubtype.Properties.Appearance.Options.UseFont = True
        Me.chkcmbLDsubtype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkcmbLDsubtype.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.chkcmbLDsubtype.Size = New System.Drawing.Size(192, 22)
        Me.chkcmbLDsubtype.StyleController = Me.stcTextController
        Me.chkcmbLDsubtype.TabIndex = 84550
        '
        'stcTextController
        '
        Me.stcTextController.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.stcTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.Appearance.Options.UseBackColor = True
        Me.stcTextController.Appearance.Options.UseFont = True
        Me.stcTextController.Appearance.Options.UseForeColor = True
        Me.stcTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stcTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stcTextController.AppearanceDisabled.Options.UseFont = True
        Me.stcTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stcTextController.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceDropDown.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDown.Options.UseFont = True
        Me.stcTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stcTextController.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stcTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stcTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stcTextController.AppearanceFocused.Options.UseFont = True
        Me.stcTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stcTextController.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceReadOnly.Options.UseBackColor = True
        Me.stcTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stcTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'btnExport
        '
        Me.btnExport.ImageOptions.Image = CType(resources.GetObject("btnExport.ImageOptions.Image"), System.Drawing.Image)
        Me.btnExport.Location = New System.Drawing.Point(143, 90)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(87, 28)
        Me.btnExport.StyleController = Me.stcTextController
        Me.btnExport.TabIndex = 6
        Me.btnExport.Text = "Export"
        Me.btnExport.ToolTip = "Ctrl + E -Click To Export Data"
        '
        'btnExit
        '
        Me.btnExit.ImageOptions.Image = My.Resources.Resources.LD_EXIT
        Me.btnExit.Location = New System.Drawing.Point(236, 90)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(71, 28)
        Me.btnExit.StyleController = Me.stcTextController
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "Exit"
        Me.btnExit.ToolTip = "Ctrl + X -Click To Exit"
        '
        'btnRefresh
        '
        Me.btnRefresh.ImageOptions.Image = My.Resources.Resources.LD_REFRESH
        Me.btnRefresh.Location = New System.Drawing.Point(55, 90)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(82, 29)
        Me.btnRefresh.StyleController = Me.stcTextController
        Me.btnRefresh.TabIndex = 4
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.ToolTip = "Ctrl + R -Click To Refresh"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(33, 50)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(62, 14)
        Me.LabelControl2.StyleController = Me.stcLabelController
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Field Option"
        '
        'cmbOption
        '
        Me.cmbOption.Location = New System.Drawing.Point(115, 15)
        Me.cmbOption.Name = "cmbOption"
        Me.cmbOption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbOption.Properties.Items.AddRange(New Object() {"LD"})
        Me.cmbOption.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbOption.Size = New System.Drawing.Size(117, 20)
        Me.cmbOption.StyleController = Me.stcTextController
        Me.cmbOption.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(33, 18)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(35, 14)
        Me.LabelControl1.StyleController = Me.stcLabelController
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Option"
        '
        'tabMismatchdata
        '
        Me.tabMismatchdata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMismatchdata.Location = New System.Drawing.Point(0, 142)
        Me.tabMismatchdata.Name = "tabMismatchdata"
        Me.tabMismatchdata.Size = New System.Drawing.Size(675, 332)
        Me.tabMismatchdata.TabIndex = 1
        '
        'FrmDatamismatchReport
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(675, 474)
        Me.Controls.Add(Me.tabMismatchdata)
        Me.Controls.Add(Me.PanelControl1)
        Me.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmDatamismatchReport"
        Me.Text = "Data MisMatch Report"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDate.ResumeLayout(False)
        Me.pnlDate.PerformLayout()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkcmbLDsubtype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabMismatchdata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents stcTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pnlDate As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
End Class

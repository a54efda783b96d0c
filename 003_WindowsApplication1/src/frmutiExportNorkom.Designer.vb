Imports System.Data.SqlClient
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmutiExportNorkom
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
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmutiExportNorkom))
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.nchkboth = New DevExpress.XtraEditors.CheckEdit()
        Me.Stylelbl = New DevExpress.XtraEditors.StyleController()
        Me.ddpEndDate = New DevExpress.XtraEditors.DateEdit()
        Me.chkmodifieddata = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.chkEditEntireDt = New DevExpress.XtraEditors.CheckEdit()
        Me.ddpStartDate = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ntxtbatchno = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbOption = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExport = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.nchkboth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Stylelbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpEndDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpEndDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkmodifieddata.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEditEntireDt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpStartDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpStartDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.ntxtbatchno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.cmdExit)
        Me.GroupControl2.Controls.Add(Me.LabelControl2)
        Me.GroupControl2.Controls.Add(Me.cmdExport)
        Me.GroupControl2.Controls.Add(Me.nchkboth)
        Me.GroupControl2.Controls.Add(Me.ntxtbatchno)
        Me.GroupControl2.Controls.Add(Me.ddpEndDate)
        Me.GroupControl2.Controls.Add(Me.LabelControl1)
        Me.GroupControl2.Controls.Add(Me.chkmodifieddata)
        Me.GroupControl2.Controls.Add(Me.cmbOption)
        Me.GroupControl2.Controls.Add(Me.LabelControl4)
        Me.GroupControl2.Controls.Add(Me.chkEditEntireDt)
        Me.GroupControl2.Controls.Add(Me.ddpStartDate)
        Me.GroupControl2.Controls.Add(Me.LabelControl5)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl2.Location = New System.Drawing.Point(2, 2)
        Me.GroupControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(454, 124)
        Me.GroupControl2.TabIndex = 20
        Me.GroupControl2.Text = "Download Options"
        '
        'nchkboth
        '
        Me.nchkboth.Location = New System.Drawing.Point(377, 26)
        Me.nchkboth.Margin = New System.Windows.Forms.Padding(2)
        Me.nchkboth.Name = "nchkboth"
        Me.nchkboth.Properties.Caption = "Both"
        Me.nchkboth.Size = New System.Drawing.Size(59, 20)
        Me.nchkboth.StyleController = Me.Stylelbl
        Me.nchkboth.TabIndex = 298
        '
        'Stylelbl
        '
        Me.Stylelbl.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stylelbl.Appearance.Options.UseFont = True
        Me.Stylelbl.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Stylelbl.AppearanceDisabled.Options.UseFont = True
        Me.Stylelbl.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Stylelbl.AppearanceDropDown.Options.UseFont = True
        Me.Stylelbl.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Stylelbl.AppearanceDropDownHeader.Options.UseFont = True
        Me.Stylelbl.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Stylelbl.AppearanceFocused.Options.UseFont = True
        '
        'ddpEndDate
        '
        Me.ddpEndDate.AllowDrop = True
        Me.ddpEndDate.EditValue = Nothing
        Me.ddpEndDate.EnterMoveNextControl = True
        Me.ddpEndDate.Location = New System.Drawing.Point(99, 47)
        Me.ddpEndDate.Margin = New System.Windows.Forms.Padding(2)
        Me.ddpEndDate.Name = "ddpEndDate"
        Me.ddpEndDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpEndDate.Properties.Appearance.Options.UseFont = True
        Me.ddpEndDate.Properties.AutoHeight = False
        Me.ddpEndDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpEndDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpEndDate.Properties.DisplayFormat.FormatString = "dd-MMM-yyyy"
        Me.ddpEndDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpEndDate.Properties.EditFormat.FormatString = "dd-MMM-yyyy"
        Me.ddpEndDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpEndDate.Properties.Mask.EditMask = "dd-MMM-yyyy"
        Me.ddpEndDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpEndDate.Size = New System.Drawing.Size(115, 20)
        Me.ddpEndDate.TabIndex = 296
        '
        'chkmodifieddata
        '
        Me.chkmodifieddata.Location = New System.Drawing.Point(218, 26)
        Me.chkmodifieddata.Margin = New System.Windows.Forms.Padding(2)
        Me.chkmodifieddata.Name = "chkmodifieddata"
        Me.chkmodifieddata.Properties.Caption = "Modified Data"
        Me.chkmodifieddata.Size = New System.Drawing.Size(155, 20)
        Me.chkmodifieddata.StyleController = Me.Stylelbl
        Me.chkmodifieddata.TabIndex = 21
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(8, 50)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(56, 16)
        Me.LabelControl4.StyleController = Me.Stylelbl
        Me.LabelControl4.TabIndex = 297
        Me.LabelControl4.Text = "End Date"
        '
        'chkEditEntireDt
        '
        Me.chkEditEntireDt.Location = New System.Drawing.Point(8, 1)
        Me.chkEditEntireDt.Margin = New System.Windows.Forms.Padding(2)
        Me.chkEditEntireDt.Name = "chkEditEntireDt"
        Me.chkEditEntireDt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEditEntireDt.Properties.Appearance.Options.UseFont = True
        Me.chkEditEntireDt.Properties.Caption = ""
        Me.chkEditEntireDt.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkEditEntireDt.Size = New System.Drawing.Size(106, 19)
        Me.chkEditEntireDt.TabIndex = 0
        '
        'ddpStartDate
        '
        Me.ddpStartDate.AllowDrop = True
        Me.ddpStartDate.EditValue = Nothing
        Me.ddpStartDate.EnterMoveNextControl = True
        Me.ddpStartDate.Location = New System.Drawing.Point(99, 24)
        Me.ddpStartDate.Margin = New System.Windows.Forms.Padding(2)
        Me.ddpStartDate.Name = "ddpStartDate"
        Me.ddpStartDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpStartDate.Properties.Appearance.Options.UseFont = True
        Me.ddpStartDate.Properties.AutoHeight = False
        Me.ddpStartDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpStartDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpStartDate.Properties.DisplayFormat.FormatString = "dd-MMM-yyyy"
        Me.ddpStartDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpStartDate.Properties.EditFormat.FormatString = "dd-MMM-yyyy"
        Me.ddpStartDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpStartDate.Properties.Mask.EditMask = "dd-MMM-yyyy"
        Me.ddpStartDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpStartDate.Size = New System.Drawing.Size(115, 20)
        Me.ddpStartDate.TabIndex = 1
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(8, 27)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(63, 16)
        Me.LabelControl5.StyleController = Me.Stylelbl
        Me.LabelControl5.TabIndex = 294
        Me.LabelControl5.Text = "Start Date"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.GroupControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(458, 134)
        Me.PanelControl1.TabIndex = 22
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(8, 97)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(55, 16)
        Me.LabelControl2.StyleController = Me.Stylelbl
        Me.LabelControl2.TabIndex = 297
        Me.LabelControl2.Text = "Batch No."
        '
        'ntxtbatchno
        '
        Me.ntxtbatchno.Location = New System.Drawing.Point(99, 94)
        Me.ntxtbatchno.Name = "ntxtbatchno"
        Me.ntxtbatchno.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.ntxtbatchno.Properties.Appearance.Options.UseFont = True
        Me.ntxtbatchno.Properties.Mask.EditMask = "n2"
        Me.ntxtbatchno.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ntxtbatchno.Size = New System.Drawing.Size(115, 20)
        Me.ntxtbatchno.TabIndex = 296
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(8, 73)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(41, 16)
        Me.LabelControl1.StyleController = Me.Stylelbl
        Me.LabelControl1.TabIndex = 295
        Me.LabelControl1.Text = "Option"
        '
        'cmbOption
        '
        Me.cmbOption.Location = New System.Drawing.Point(99, 70)
        Me.cmbOption.Name = "cmbOption"
        Me.cmbOption.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.cmbOption.Properties.Appearance.Options.UseFont = True
        Me.cmbOption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbOption.Properties.Items.AddRange(New Object() {"FATCA", "Norkom_Fircosoft", "CRS", "Norkom_DQ"})
        Me.cmbOption.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbOption.Size = New System.Drawing.Size(115, 20)
        Me.cmbOption.TabIndex = 23
        '
        'cmdExit
        '
        Me.cmdExit.ImageOptions.Image = CType(resources.GetObject("cmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExit.Location = New System.Drawing.Point(265, 80)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(39, 34)
        Me.cmdExit.TabIndex = 22
        '
        'cmdExport
        '
        Me.cmdExport.ImageOptions.Image = CType(resources.GetObject("cmdExport.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExport.Location = New System.Drawing.Point(220, 80)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(39, 34)
        Me.cmdExport.TabIndex = 21
        '
        'frmutiExportNorkom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(458, 134)
        Me.Controls.Add(Me.PanelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmutiExportNorkom"
        Me.Text = "Utility - Norkom Export"
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.nchkboth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Stylelbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpEndDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpEndDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkmodifieddata.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEditEntireDt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpStartDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpStartDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.ntxtbatchno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEmail_Entry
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEmail_Entry))
        Me.grConEmailRecord = New DevExpress.XtraGrid.GridControl()
        Me.grvwEmailRecords = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.dteditEndOpening = New DevExpress.XtraEditors.DateEdit()
        Me.chkEditEntireDt = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.dteditStartOpening = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.lectype = New DevExpress.XtraEditors.LookUpEdit()
        CType(Me.grConEmailRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwEmailRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteditEndOpening.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteditEndOpening.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEditEntireDt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteditStartOpening.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteditStartOpening.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lectype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grConEmailRecord
        '
        Me.grConEmailRecord.Location = New System.Drawing.Point(3, 42)
        Me.grConEmailRecord.MainView = Me.grvwEmailRecords
        Me.grConEmailRecord.Name = "grConEmailRecord"
        Me.grConEmailRecord.Size = New System.Drawing.Size(1128, 445)
        Me.grConEmailRecord.TabIndex = 314
        Me.grConEmailRecord.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwEmailRecords})
        '
        'grvwEmailRecords
        '
        Me.grvwEmailRecords.GridControl = Me.grConEmailRecord
        Me.grvwEmailRecords.Name = "grvwEmailRecords"
        Me.grvwEmailRecords.OptionsBehavior.Editable = False
        Me.grvwEmailRecords.OptionsView.AutoCalcPreviewLineCount = True
        Me.grvwEmailRecords.OptionsView.RowAutoHeight = True
        Me.grvwEmailRecords.OptionsView.ShowAutoFilterRow = True
        Me.grvwEmailRecords.OptionsView.ShowGroupPanel = False
        '
        'dteditEndOpening
        '
        Me.dteditEndOpening.AllowDrop = True
        Me.dteditEndOpening.EditValue = Nothing
        Me.dteditEndOpening.EnterMoveNextControl = True
        Me.dteditEndOpening.Location = New System.Drawing.Point(730, 9)
        Me.dteditEndOpening.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dteditEndOpening.Name = "dteditEndOpening"
        Me.dteditEndOpening.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dteditEndOpening.Properties.Appearance.Options.UseFont = True
        Me.dteditEndOpening.Properties.AutoHeight = False
        Me.dteditEndOpening.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteditEndOpening.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteditEndOpening.Properties.DisplayFormat.FormatString = "G"
        Me.dteditEndOpening.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteditEndOpening.Properties.EditFormat.FormatString = "G"
        Me.dteditEndOpening.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteditEndOpening.Properties.Mask.EditMask = "G"
        Me.dteditEndOpening.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dteditEndOpening.Size = New System.Drawing.Size(148, 24)
        Me.dteditEndOpening.TabIndex = 320
        '
        'chkEditEntireDt
        '
        Me.chkEditEntireDt.Location = New System.Drawing.Point(322, 10)
        Me.chkEditEntireDt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkEditEntireDt.Name = "chkEditEntireDt"
        Me.chkEditEntireDt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEditEntireDt.Properties.Appearance.Options.UseFont = True
        Me.chkEditEntireDt.Properties.Caption = "≪Entire Dates≫"
        Me.chkEditEntireDt.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkEditEntireDt.Size = New System.Drawing.Size(104, 20)
        Me.chkEditEntireDt.TabIndex = 315
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Location = New System.Drawing.Point(665, 11)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(59, 18)
        Me.LabelControl4.TabIndex = 321
        Me.LabelControl4.Text = "End Date"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Location = New System.Drawing.Point(12, 11)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(73, 18)
        Me.LabelControl2.TabIndex = 317
        Me.LabelControl2.Text = "Category"
        '
        'dteditStartOpening
        '
        Me.dteditStartOpening.AllowDrop = True
        Me.dteditStartOpening.EditValue = Nothing
        Me.dteditStartOpening.EnterMoveNextControl = True
        Me.dteditStartOpening.Location = New System.Drawing.Point(511, 9)
        Me.dteditStartOpening.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dteditStartOpening.Name = "dteditStartOpening"
        Me.dteditStartOpening.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dteditStartOpening.Properties.Appearance.Options.UseFont = True
        Me.dteditStartOpening.Properties.AutoHeight = False
        Me.dteditStartOpening.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteditStartOpening.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteditStartOpening.Properties.DisplayFormat.FormatString = "G"
        Me.dteditStartOpening.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteditStartOpening.Properties.EditFormat.FormatString = "G"
        Me.dteditStartOpening.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteditStartOpening.Properties.Mask.EditMask = "G"
        Me.dteditStartOpening.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dteditStartOpening.Size = New System.Drawing.Size(148, 24)
        Me.dteditStartOpening.TabIndex = 316
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Location = New System.Drawing.Point(437, 11)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(68, 18)
        Me.LabelControl5.TabIndex = 318
        Me.LabelControl5.Text = "Start Date"
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = CType(resources.GetObject("cmdExcel.Image"), System.Drawing.Image)
        Me.cmdExcel.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdExcel.Location = New System.Drawing.Point(1055, 5)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(31, 30)
        Me.cmdExcel.TabIndex = 324
        Me.cmdExcel.Text = "&Ex"
        Me.cmdExcel.ToolTip = "Export To Excel"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Image = CType(resources.GetObject("cmdRefresh.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdRefresh.Location = New System.Drawing.Point(1020, 5)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(31, 30)
        Me.cmdRefresh.TabIndex = 322
        Me.cmdRefresh.Text = "&Rf"
        Me.cmdRefresh.ToolTip = "Refresh"
        '
        'cmdExit
        '
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdExit.Location = New System.Drawing.Point(1090, 5)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(31, 30)
        Me.cmdExit.TabIndex = 325
        Me.cmdExit.Text = "&Ex"
        Me.cmdExit.ToolTip = "Exit form"
        '
        'lectype
        '
        Me.lectype.Location = New System.Drawing.Point(91, 10)
        Me.lectype.Name = "lectype"
        Me.lectype.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lectype.Properties.Appearance.Options.UseFont = True
        Me.lectype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lectype.Properties.NullText = ""
        Me.lectype.Size = New System.Drawing.Size(225, 24)
        Me.lectype.TabIndex = 326
        '
        'frmEmail_Entry
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1132, 485)
        Me.Controls.Add(Me.lectype)
        Me.Controls.Add(Me.dteditEndOpening)
        Me.Controls.Add(Me.chkEditEntireDt)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.dteditStartOpening)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.cmdExcel)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.grConEmailRecord)
        Me.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmEmail_Entry"
        Me.Text = "Email Records"
        CType(Me.grConEmailRecord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwEmailRecords, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteditEndOpening.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteditEndOpening.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEditEntireDt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteditStartOpening.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteditStartOpening.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lectype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddColumn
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAddColumn))
        Me.hleExit = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.GrpDetails = New DevExpress.XtraEditors.GroupControl()
        Me.cBoColumnName = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cBoLayoutName = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LblLayoutName = New DevExpress.XtraEditors.LabelControl()
        Me.cBocolumnType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lBlColumnType = New DevExpress.XtraEditors.LabelControl()
        Me.cBoSummary = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LblSummary = New DevExpress.XtraEditors.LabelControl()
        Me.nTxtWidth = New DevExpress.XtraEditors.TextEdit()
        Me.stccFirmMaster = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtCaption = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LblLayout = New DevExpress.XtraEditors.LabelControl()
        Me.hleSave = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.hLeDelete = New DevExpress.XtraEditors.HyperLinkEdit()
        CType(Me.hleExit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpDetails.SuspendLayout()
        CType(Me.cBoColumnName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cBoLayoutName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cBocolumnType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cBoSummary.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nTxtWidth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccFirmMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtCaption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hleSave.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hLeDelete.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'hleExit
        '
        Me.hleExit.EditValue = "Exit"
        Me.hleExit.Location = New System.Drawing.Point(301, 198)
        Me.hleExit.Name = "hleExit"
        Me.hleExit.Properties.AllowFocused = False
        Me.hleExit.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.hleExit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.hleExit.Properties.Appearance.ForeColor = System.Drawing.SystemColors.InfoText
        Me.hleExit.Properties.Appearance.Options.UseBackColor = True
        Me.hleExit.Properties.Appearance.Options.UseFont = True
        Me.hleExit.Properties.Appearance.Options.UseForeColor = True
        Me.hleExit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hleExit.Properties.Image = Global.WindowsApplication1.My.Resources.ToolBar.LD_EXIT
        Me.hleExit.Properties.ImageAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.hleExit.Size = New System.Drawing.Size(26, 28)
        Me.hleExit.TabIndex = 2
        Me.hleExit.ToolTip = "Exit (Ctrl+Q)"
        '
        'GrpDetails
        '
        Me.GrpDetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpDetails.Controls.Add(Me.cBoColumnName)
        Me.GrpDetails.Controls.Add(Me.cBoLayoutName)
        Me.GrpDetails.Controls.Add(Me.LblLayoutName)
        Me.GrpDetails.Controls.Add(Me.cBocolumnType)
        Me.GrpDetails.Controls.Add(Me.lBlColumnType)
        Me.GrpDetails.Controls.Add(Me.cBoSummary)
        Me.GrpDetails.Controls.Add(Me.LblSummary)
        Me.GrpDetails.Controls.Add(Me.nTxtWidth)
        Me.GrpDetails.Controls.Add(Me.LabelControl2)
        Me.GrpDetails.Controls.Add(Me.cTxtCaption)
        Me.GrpDetails.Controls.Add(Me.LabelControl1)
        Me.GrpDetails.Controls.Add(Me.LblLayout)
        Me.GrpDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpDetails.Location = New System.Drawing.Point(0, 0)
        Me.GrpDetails.Name = "GrpDetails"
        Me.GrpDetails.Size = New System.Drawing.Size(328, 195)
        Me.GrpDetails.TabIndex = 0
        Me.GrpDetails.Text = "Column Details"
        '
        'cBoColumnName
        '
        Me.cBoColumnName.EnterMoveNextControl = True
        Me.cBoColumnName.Location = New System.Drawing.Point(96, 30)
        Me.cBoColumnName.Name = "cBoColumnName"
        Me.cBoColumnName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cBoColumnName.Properties.Appearance.Options.UseFont = True
        Me.cBoColumnName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cBoColumnName.Size = New System.Drawing.Size(229, 25)
        Me.cBoColumnName.TabIndex = 0
        '
        'cBoLayoutName
        '
        Me.cBoLayoutName.EnterMoveNextControl = True
        Me.cBoLayoutName.Location = New System.Drawing.Point(95, 166)
        Me.cBoLayoutName.Name = "cBoLayoutName"
        Me.cBoLayoutName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cBoLayoutName.Properties.Appearance.Options.UseFont = True
        Me.cBoLayoutName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cBoLayoutName.Size = New System.Drawing.Size(229, 25)
        Me.cBoLayoutName.TabIndex = 5
        '
        'LblLayoutName
        '
        Me.LblLayoutName.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLayoutName.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LblLayoutName.Location = New System.Drawing.Point(11, 167)
        Me.LblLayoutName.Name = "LblLayoutName"
        Me.LblLayoutName.Size = New System.Drawing.Size(77, 21)
        Me.LblLayoutName.TabIndex = 7
        Me.LblLayoutName.Text = "Layout Name"
        '
        'cBocolumnType
        '
        Me.cBocolumnType.EnterMoveNextControl = True
        Me.cBocolumnType.Location = New System.Drawing.Point(96, 84)
        Me.cBocolumnType.Name = "cBocolumnType"
        Me.cBocolumnType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cBocolumnType.Properties.Appearance.Options.UseFont = True
        Me.cBocolumnType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cBocolumnType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cBocolumnType.Size = New System.Drawing.Size(228, 25)
        Me.cBocolumnType.TabIndex = 2
        '
        'lBlColumnType
        '
        Me.lBlColumnType.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lBlColumnType.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lBlColumnType.Location = New System.Drawing.Point(12, 84)
        Me.lBlColumnType.Name = "lBlColumnType"
        Me.lBlColumnType.Size = New System.Drawing.Size(77, 21)
        Me.lBlColumnType.TabIndex = 9
        Me.lBlColumnType.Text = "Column Type"
        '
        'cBoSummary
        '
        Me.cBoSummary.EnterMoveNextControl = True
        Me.cBoSummary.Location = New System.Drawing.Point(96, 138)
        Me.cBoSummary.Name = "cBoSummary"
        Me.cBoSummary.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cBoSummary.Properties.Appearance.Options.UseFont = True
        Me.cBoSummary.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cBoSummary.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cBoSummary.Size = New System.Drawing.Size(74, 25)
        Me.cBoSummary.TabIndex = 4
        '
        'LblSummary
        '
        Me.LblSummary.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSummary.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LblSummary.Location = New System.Drawing.Point(12, 139)
        Me.LblSummary.Name = "LblSummary"
        Me.LblSummary.Size = New System.Drawing.Size(77, 21)
        Me.LblSummary.TabIndex = 11
        Me.LblSummary.Text = "Summary"
        '
        'nTxtWidth
        '
        Me.nTxtWidth.EnterMoveNextControl = True
        Me.nTxtWidth.Location = New System.Drawing.Point(96, 111)
        Me.nTxtWidth.Name = "nTxtWidth"
        Me.nTxtWidth.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nTxtWidth.Properties.Appearance.Options.UseFont = True
        Me.nTxtWidth.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.nTxtWidth.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nTxtWidth.Properties.Mask.EditMask = "n0"
        Me.nTxtWidth.Properties.MaxLength = 3
        Me.nTxtWidth.Size = New System.Drawing.Size(74, 25)
        Me.nTxtWidth.StyleController = Me.stccFirmMaster
        Me.nTxtWidth.TabIndex = 3
        Me.nTxtWidth.Tag = "Y"
        '
        'stccFirmMaster
        '
        Me.stccFirmMaster.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccFirmMaster.Appearance.Options.UseFont = True
        Me.stccFirmMaster.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccFirmMaster.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccFirmMaster.AppearanceDisabled.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.stccFirmMaster.AppearanceDisabled.Options.UseBackColor = True
        Me.stccFirmMaster.AppearanceDisabled.Options.UseFont = True
        Me.stccFirmMaster.AppearanceDisabled.Options.UseForeColor = True
        Me.stccFirmMaster.AppearanceDisabled.Options.UseTextOptions = True
        Me.stccFirmMaster.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccFirmMaster.AppearanceDropDown.Options.UseFont = True
        Me.stccFirmMaster.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccFirmMaster.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccFirmMaster.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccFirmMaster.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccFirmMaster.AppearanceFocused.Options.UseBackColor = True
        Me.stccFirmMaster.AppearanceFocused.Options.UseFont = True
        Me.stccFirmMaster.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccFirmMaster.AppearanceReadOnly.Options.UseFont = True
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Location = New System.Drawing.Point(12, 112)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(61, 21)
        Me.LabelControl2.TabIndex = 10
        Me.LabelControl2.Text = "Width"
        '
        'cTxtCaption
        '
        Me.cTxtCaption.EnterMoveNextControl = True
        Me.cTxtCaption.Location = New System.Drawing.Point(96, 57)
        Me.cTxtCaption.Name = "cTxtCaption"
        Me.cTxtCaption.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCaption.Properties.Appearance.Options.UseFont = True
        Me.cTxtCaption.Properties.MaxLength = 50
        Me.cTxtCaption.Size = New System.Drawing.Size(228, 25)
        Me.cTxtCaption.StyleController = Me.stccFirmMaster
        Me.cTxtCaption.TabIndex = 1
        Me.cTxtCaption.Tag = "Y"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Location = New System.Drawing.Point(11, 59)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(61, 21)
        Me.LabelControl1.TabIndex = 8
        Me.LabelControl1.Text = "Caption"
        '
        'LblLayout
        '
        Me.LblLayout.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLayout.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LblLayout.Location = New System.Drawing.Point(12, 31)
        Me.LblLayout.Name = "LblLayout"
        Me.LblLayout.Size = New System.Drawing.Size(61, 21)
        Me.LblLayout.TabIndex = 7
        Me.LblLayout.Text = "Column Name"
        '
        'hleSave
        '
        Me.hleSave.EditValue = ""
        Me.hleSave.Location = New System.Drawing.Point(247, 198)
        Me.hleSave.Name = "hleSave"
        Me.hleSave.Properties.AllowFocused = False
        Me.hleSave.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.hleSave.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.hleSave.Properties.Appearance.ForeColor = System.Drawing.SystemColors.InfoText
        Me.hleSave.Properties.Appearance.Options.UseBackColor = True
        Me.hleSave.Properties.Appearance.Options.UseFont = True
        Me.hleSave.Properties.Appearance.Options.UseForeColor = True
        Me.hleSave.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hleSave.Properties.Image = Global.WindowsApplication1.My.Resources.ToolBar.LD_SAVE
        Me.hleSave.Properties.ImageAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.hleSave.Size = New System.Drawing.Size(26, 28)
        Me.hleSave.TabIndex = 0
        Me.hleSave.ToolTip = "Save (Ctrl+S)"
        '
        'hLeDelete
        '
        Me.hLeDelete.EditValue = ""
        Me.hLeDelete.Location = New System.Drawing.Point(274, 198)
        Me.hLeDelete.Name = "hLeDelete"
        Me.hLeDelete.Properties.AllowFocused = False
        Me.hLeDelete.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.hLeDelete.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.hLeDelete.Properties.Appearance.ForeColor = System.Drawing.SystemColors.InfoText
        Me.hLeDelete.Properties.Appearance.Options.UseBackColor = True
        Me.hLeDelete.Properties.Appearance.Options.UseFont = True
        Me.hLeDelete.Properties.Appearance.Options.UseForeColor = True
        Me.hLeDelete.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hLeDelete.Properties.Image = Global.WindowsApplication1.My.Resources.ToolBar.LD_DELETE
        Me.hLeDelete.Properties.ImageAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.hLeDelete.Size = New System.Drawing.Size(26, 28)
        Me.hLeDelete.TabIndex = 1
        Me.hLeDelete.ToolTip = "Delete"
        '
        'FrmAddColumn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(328, 226)
        Me.Controls.Add(Me.hLeDelete)
        Me.Controls.Add(Me.hleExit)
        Me.Controls.Add(Me.GrpDetails)
        Me.Controls.Add(Me.hleSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(336, 267)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(336, 256)
        Me.Name = "FrmAddColumn"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Column"
        CType(Me.hleExit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpDetails.ResumeLayout(False)
        CType(Me.cBoColumnName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cBoLayoutName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cBocolumnType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cBoSummary.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nTxtWidth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccFirmMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtCaption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hleSave.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hLeDelete.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents hleExit As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents GrpDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents stccFirmMaster As DevExpress.XtraEditors.StyleController
    Friend WithEvents LblLayout As DevExpress.XtraEditors.LabelControl
    Friend WithEvents hleSave As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents nTxtWidth As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtCaption As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblSummary As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cBoSummary As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cBocolumnType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lBlColumnType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cBoLayoutName As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LblLayoutName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cBoColumnName As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents hLeDelete As DevExpress.XtraEditors.HyperLinkEdit
End Class

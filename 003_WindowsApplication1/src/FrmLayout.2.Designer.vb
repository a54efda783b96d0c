<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLayout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLayout))
        Me.GrpDetails = New DevExpress.XtraEditors.GroupControl()
        Me.lblIsDefault = New DevExpress.XtraEditors.LabelControl()
        Me.chkIsDefault = New DevExpress.XtraEditors.CheckEdit()
        Me.CboLayoutName = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LblLayout = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtUserName = New DevExpress.XtraEditors.TextEdit()
        Me.stccFirmMaster = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lBLUserName = New DevExpress.XtraEditors.LabelControl()
        Me.nTxtReportcode = New DevExpress.XtraEditors.TextEdit()
        Me.LblCode = New DevExpress.XtraEditors.LabelControl()
        Me.hleExit = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.hleSave = New DevExpress.XtraEditors.HyperLinkEdit()
        CType(Me.GrpDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpDetails.SuspendLayout()
        CType(Me.chkIsDefault.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CboLayoutName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccFirmMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nTxtReportcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hleExit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hleSave.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpDetails
        '
        Me.GrpDetails.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpDetails.Controls.Add(Me.lblIsDefault)
        Me.GrpDetails.Controls.Add(Me.chkIsDefault)
        Me.GrpDetails.Controls.Add(Me.CboLayoutName)
        Me.GrpDetails.Controls.Add(Me.LblLayout)
        Me.GrpDetails.Controls.Add(Me.cTxtUserName)
        Me.GrpDetails.Controls.Add(Me.lBLUserName)
        Me.GrpDetails.Controls.Add(Me.nTxtReportcode)
        Me.GrpDetails.Controls.Add(Me.LblCode)
        Me.GrpDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpDetails.Location = New System.Drawing.Point(0, 0)
        Me.GrpDetails.Name = "GrpDetails"
        Me.GrpDetails.Size = New System.Drawing.Size(295, 137)
        Me.GrpDetails.TabIndex = 0
        Me.GrpDetails.Text = "Layout Details"
        '
        'lblIsDefault
        '
        Me.lblIsDefault.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIsDefault.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblIsDefault.Location = New System.Drawing.Point(22, 111)
        Me.lblIsDefault.Name = "lblIsDefault"
        Me.lblIsDefault.Size = New System.Drawing.Size(97, 21)
        Me.lblIsDefault.TabIndex = 11
        Me.lblIsDefault.Text = "Is Default"
        '
        'chkIsDefault
        '
        Me.chkIsDefault.Location = New System.Drawing.Point(125, 111)
        Me.chkIsDefault.Name = "chkIsDefault"
        Me.chkIsDefault.Properties.AutoWidth = True
        Me.chkIsDefault.Properties.Caption = ""
        Me.chkIsDefault.Size = New System.Drawing.Size(23, 21)
        Me.chkIsDefault.TabIndex = 3
        '
        'CboLayoutName
        '
        Me.CboLayoutName.EditValue = ""
        Me.CboLayoutName.Location = New System.Drawing.Point(127, 86)
        Me.CboLayoutName.Name = "CboLayoutName"
        Me.CboLayoutName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CboLayoutName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CboLayoutName.Size = New System.Drawing.Size(161, 22)
        Me.CboLayoutName.TabIndex = 2
        '
        'LblLayout
        '
        Me.LblLayout.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLayout.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LblLayout.Location = New System.Drawing.Point(22, 87)
        Me.LblLayout.Name = "LblLayout"
        Me.LblLayout.Size = New System.Drawing.Size(97, 21)
        Me.LblLayout.TabIndex = 3
        Me.LblLayout.Text = "Layout Name"
        '
        'cTxtUserName
        '
        Me.cTxtUserName.EnterMoveNextControl = True
        Me.cTxtUserName.Location = New System.Drawing.Point(127, 30)
        Me.cTxtUserName.Name = "cTxtUserName"
        Me.cTxtUserName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtUserName.Properties.Appearance.Options.UseFont = True
        Me.cTxtUserName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtUserName.Properties.MaxLength = 10
        Me.cTxtUserName.Size = New System.Drawing.Size(161, 25)
        Me.cTxtUserName.StyleController = Me.stccFirmMaster
        Me.cTxtUserName.TabIndex = 0
        Me.cTxtUserName.Tag = "0"
        '
        'stccFirmMaster
        '
        Me.stccFirmMaster.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccFirmMaster.Appearance.Options.UseFont = True
        Me.stccFirmMaster.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccFirmMaster.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccFirmMaster.AppearanceDisabled.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.stccFirmMaster.AppearanceDisabled.Options.UseBackColor = True
        Me.stccFirmMaster.AppearanceDisabled.Options.UseFont = True
        Me.stccFirmMaster.AppearanceDisabled.Options.UseForeColor = True
        Me.stccFirmMaster.AppearanceDisabled.Options.UseTextOptions = True
        Me.stccFirmMaster.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccFirmMaster.AppearanceDropDown.Options.UseFont = True
        Me.stccFirmMaster.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccFirmMaster.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccFirmMaster.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccFirmMaster.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccFirmMaster.AppearanceFocused.Options.UseBackColor = True
        Me.stccFirmMaster.AppearanceFocused.Options.UseFont = True
        Me.stccFirmMaster.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccFirmMaster.AppearanceReadOnly.Options.UseFont = True
        '
        'lBLUserName
        '
        Me.lBLUserName.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lBLUserName.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lBLUserName.Location = New System.Drawing.Point(22, 32)
        Me.lBLUserName.Name = "lBLUserName"
        Me.lBLUserName.Size = New System.Drawing.Size(97, 21)
        Me.lBLUserName.TabIndex = 5
        Me.lBLUserName.Text = "User Name"
        '
        'nTxtReportcode
        '
        Me.nTxtReportcode.EnterMoveNextControl = True
        Me.nTxtReportcode.Location = New System.Drawing.Point(127, 58)
        Me.nTxtReportcode.Name = "nTxtReportcode"
        Me.nTxtReportcode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nTxtReportcode.Properties.Appearance.Options.UseFont = True
        Me.nTxtReportcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.nTxtReportcode.Properties.MaxLength = 10
        Me.nTxtReportcode.Size = New System.Drawing.Size(161, 25)
        Me.nTxtReportcode.StyleController = Me.stccFirmMaster
        Me.nTxtReportcode.TabIndex = 1
        Me.nTxtReportcode.Tag = "1"
        '
        'LblCode
        '
        Me.LblCode.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCode.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LblCode.Location = New System.Drawing.Point(22, 60)
        Me.LblCode.Name = "LblCode"
        Me.LblCode.Size = New System.Drawing.Size(97, 21)
        Me.LblCode.TabIndex = 4
        Me.LblCode.Text = "Report Code"
        '
        'hleExit
        '
        Me.hleExit.EditValue = "Exit"
        Me.hleExit.Location = New System.Drawing.Point(259, 143)
        Me.hleExit.Name = "hleExit"
        Me.hleExit.Properties.AllowFocused = False
        Me.hleExit.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.hleExit.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.hleExit.Properties.Appearance.ForeColor = System.Drawing.SystemColors.InfoText
        Me.hleExit.Properties.Appearance.Options.UseBackColor = True
        Me.hleExit.Properties.Appearance.Options.UseFont = True
        Me.hleExit.Properties.Appearance.Options.UseForeColor = True
        Me.hleExit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hleExit.Properties.Image = My.Resources.Resources.LD_EXIT
        Me.hleExit.Properties.ImageAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.hleExit.Size = New System.Drawing.Size(32, 28)
        Me.hleExit.TabIndex = 1
        '
        'hleSave
        '
        Me.hleSave.EditValue = ""
        Me.hleSave.Location = New System.Drawing.Point(230, 143)
        Me.hleSave.Name = "hleSave"
        Me.hleSave.Properties.AllowFocused = False
        Me.hleSave.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.hleSave.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.hleSave.Properties.Appearance.ForeColor = System.Drawing.SystemColors.InfoText
        Me.hleSave.Properties.Appearance.Options.UseBackColor = True
        Me.hleSave.Properties.Appearance.Options.UseFont = True
        Me.hleSave.Properties.Appearance.Options.UseForeColor = True
        Me.hleSave.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hleSave.Properties.Image = My.Resources.Resources.LD_SAVE
        Me.hleSave.Properties.ImageAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.hleSave.Size = New System.Drawing.Size(31, 28)
        Me.hleSave.TabIndex = 0
        '
        'FrmLayout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(295, 173)
        Me.Controls.Add(Me.hleExit)
        Me.Controls.Add(Me.hleSave)
        Me.Controls.Add(Me.GrpDetails)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(301, 200)
        Me.Name = "FrmLayout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Layout  "
        CType(Me.GrpDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpDetails.ResumeLayout(False)
        CType(Me.chkIsDefault.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CboLayoutName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccFirmMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nTxtReportcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hleExit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hleSave.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMobileVerify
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMobileVerify))
        Me.cTxtMobileNo = New DevExpress.XtraEditors.TextEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LblMobile = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.PnlMain = New DevExpress.XtraEditors.PanelControl()
        Me.CmdVerify = New DevExpress.XtraEditors.SimpleButton()
        Me.LblValidHd = New DevExpress.XtraEditors.LabelControl()
        Me.LblNumberHd = New DevExpress.XtraEditors.LabelControl()
        Me.LblLocalFormatHd = New DevExpress.XtraEditors.LabelControl()
        Me.LblIntFormatHd = New DevExpress.XtraEditors.LabelControl()
        Me.lblCountryPreHd = New DevExpress.XtraEditors.LabelControl()
        Me.LblCountryCodeHd = New DevExpress.XtraEditors.LabelControl()
        Me.LblCountryNameHd = New DevExpress.XtraEditors.LabelControl()
        Me.LblLocationHd = New DevExpress.XtraEditors.LabelControl()
        Me.LblCarriedHd = New DevExpress.XtraEditors.LabelControl()
        Me.LblLineTypeHd = New DevExpress.XtraEditors.LabelControl()
        Me.LblValid = New DevExpress.XtraEditors.LabelControl()
        Me.LblNumber = New DevExpress.XtraEditors.LabelControl()
        Me.LblLocalFormat = New DevExpress.XtraEditors.LabelControl()
        Me.LblIntFormat = New DevExpress.XtraEditors.LabelControl()
        Me.lblCountryPre = New DevExpress.XtraEditors.LabelControl()
        Me.LblCountryCode = New DevExpress.XtraEditors.LabelControl()
        Me.LblCountryName = New DevExpress.XtraEditors.LabelControl()
        Me.LblLocation = New DevExpress.XtraEditors.LabelControl()
        Me.LblCarried = New DevExpress.XtraEditors.LabelControl()
        Me.LblLineType = New DevExpress.XtraEditors.LabelControl()
        Me.CmdExit = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.cTxtMobileNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PnlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'cTxtMobileNo
        '
        Me.cTxtMobileNo.Location = New System.Drawing.Point(79, 18)
        Me.cTxtMobileNo.Name = "cTxtMobileNo"
        Me.cTxtMobileNo.Properties.MaxLength = 10
        Me.cTxtMobileNo.Size = New System.Drawing.Size(171, 22)
        Me.cTxtMobileNo.StyleController = Me.stccTextController
        Me.cTxtMobileNo.TabIndex = 32
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'LblMobile
        '
        Me.LblMobile.Location = New System.Drawing.Point(12, 21)
        Me.LblMobile.Name = "LblMobile"
        Me.LblMobile.Size = New System.Drawing.Size(61, 16)
        Me.LblMobile.StyleController = Me.stccTextController
        Me.LblMobile.TabIndex = 31
        Me.LblMobile.Text = "Mobile No."
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'PnlMain
        '
        Me.PnlMain.Controls.Add(Me.CmdExit)
        Me.PnlMain.Controls.Add(Me.CmdVerify)
        Me.PnlMain.Controls.Add(Me.LblMobile)
        Me.PnlMain.Controls.Add(Me.cTxtMobileNo)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlMain.Location = New System.Drawing.Point(0, 0)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(813, 55)
        Me.PnlMain.TabIndex = 33
        '
        'CmdVerify
        '
        Me.CmdVerify.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdVerify.Appearance.Options.UseFont = True
        Me.CmdVerify.ImageOptions.Image = CType(resources.GetObject("CmdVerify.ImageOptions.Image"), System.Drawing.Image)
        Me.CmdVerify.Location = New System.Drawing.Point(258, 9)
        Me.CmdVerify.Name = "CmdVerify"
        Me.CmdVerify.Size = New System.Drawing.Size(90, 39)
        Me.CmdVerify.TabIndex = 33
        Me.CmdVerify.Text = "Verify"
        '
        'LblValidHd
        '
        Me.LblValidHd.Location = New System.Drawing.Point(12, 61)
        Me.LblValidHd.Name = "LblValidHd"
        Me.LblValidHd.Size = New System.Drawing.Size(39, 19)
        Me.LblValidHd.StyleController = Me.stccLabelController
        Me.LblValidHd.TabIndex = 34
        Me.LblValidHd.Text = "Valid :"
        '
        'LblNumberHd
        '
        Me.LblNumberHd.Location = New System.Drawing.Point(12, 83)
        Me.LblNumberHd.Name = "LblNumberHd"
        Me.LblNumberHd.Size = New System.Drawing.Size(59, 19)
        Me.LblNumberHd.StyleController = Me.stccLabelController
        Me.LblNumberHd.TabIndex = 35
        Me.LblNumberHd.Text = "Number :"
        '
        'LblLocalFormatHd
        '
        Me.LblLocalFormatHd.Location = New System.Drawing.Point(12, 105)
        Me.LblLocalFormatHd.Name = "LblLocalFormatHd"
        Me.LblLocalFormatHd.Size = New System.Drawing.Size(98, 19)
        Me.LblLocalFormatHd.StyleController = Me.stccLabelController
        Me.LblLocalFormatHd.TabIndex = 36
        Me.LblLocalFormatHd.Text = "Local Format :"
        '
        'LblIntFormatHd
        '
        Me.LblIntFormatHd.Location = New System.Drawing.Point(12, 127)
        Me.LblIntFormatHd.Name = "LblIntFormatHd"
        Me.LblIntFormatHd.Size = New System.Drawing.Size(150, 19)
        Me.LblIntFormatHd.StyleController = Me.stccLabelController
        Me.LblIntFormatHd.TabIndex = 37
        Me.LblIntFormatHd.Text = "International Format :"
        '
        'lblCountryPreHd
        '
        Me.lblCountryPreHd.Location = New System.Drawing.Point(12, 149)
        Me.lblCountryPreHd.Name = "lblCountryPreHd"
        Me.lblCountryPreHd.Size = New System.Drawing.Size(108, 19)
        Me.lblCountryPreHd.StyleController = Me.stccLabelController
        Me.lblCountryPreHd.TabIndex = 38
        Me.lblCountryPreHd.Text = "Country Prefix :"
        '
        'LblCountryCodeHd
        '
        Me.LblCountryCodeHd.Location = New System.Drawing.Point(337, 61)
        Me.LblCountryCodeHd.Name = "LblCountryCodeHd"
        Me.LblCountryCodeHd.Size = New System.Drawing.Size(102, 19)
        Me.LblCountryCodeHd.StyleController = Me.stccLabelController
        Me.LblCountryCodeHd.TabIndex = 39
        Me.LblCountryCodeHd.Text = "Country Code :"
        '
        'LblCountryNameHd
        '
        Me.LblCountryNameHd.Location = New System.Drawing.Point(337, 83)
        Me.LblCountryNameHd.Name = "LblCountryNameHd"
        Me.LblCountryNameHd.Size = New System.Drawing.Size(108, 19)
        Me.LblCountryNameHd.StyleController = Me.stccLabelController
        Me.LblCountryNameHd.TabIndex = 40
        Me.LblCountryNameHd.Text = "Country Name :"
        '
        'LblLocationHd
        '
        Me.LblLocationHd.Location = New System.Drawing.Point(337, 105)
        Me.LblLocationHd.Name = "LblLocationHd"
        Me.LblLocationHd.Size = New System.Drawing.Size(63, 19)
        Me.LblLocationHd.StyleController = Me.stccLabelController
        Me.LblLocationHd.TabIndex = 41
        Me.LblLocationHd.Text = "Location :"
        '
        'LblCarriedHd
        '
        Me.LblCarriedHd.Location = New System.Drawing.Point(337, 127)
        Me.LblCarriedHd.Name = "LblCarriedHd"
        Me.LblCarriedHd.Size = New System.Drawing.Size(55, 19)
        Me.LblCarriedHd.StyleController = Me.stccLabelController
        Me.LblCarriedHd.TabIndex = 42
        Me.LblCarriedHd.Text = "Carried :"
        '
        'LblLineTypeHd
        '
        Me.LblLineTypeHd.Location = New System.Drawing.Point(337, 149)
        Me.LblLineTypeHd.Name = "LblLineTypeHd"
        Me.LblLineTypeHd.Size = New System.Drawing.Size(72, 19)
        Me.LblLineTypeHd.StyleController = Me.stccLabelController
        Me.LblLineTypeHd.TabIndex = 43
        Me.LblLineTypeHd.Text = "Line Type :"
        '
        'LblValid
        '
        Me.LblValid.Location = New System.Drawing.Point(178, 61)
        Me.LblValid.Name = "LblValid"
        Me.LblValid.Size = New System.Drawing.Size(54, 19)
        Me.LblValid.StyleController = Me.stccLabelController
        Me.LblValid.TabIndex = 44
        Me.LblValid.Text = "LblValid"
        '
        'LblNumber
        '
        Me.LblNumber.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblNumber.Appearance.Options.UseForeColor = True
        Me.LblNumber.Location = New System.Drawing.Point(178, 83)
        Me.LblNumber.Name = "LblNumber"
        Me.LblNumber.Size = New System.Drawing.Size(54, 19)
        Me.LblNumber.StyleController = Me.stccLabelController
        Me.LblNumber.TabIndex = 45
        Me.LblNumber.Text = "LblValid"
        '
        'LblLocalFormat
        '
        Me.LblLocalFormat.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblLocalFormat.Appearance.Options.UseForeColor = True
        Me.LblLocalFormat.Location = New System.Drawing.Point(178, 105)
        Me.LblLocalFormat.Name = "LblLocalFormat"
        Me.LblLocalFormat.Size = New System.Drawing.Size(54, 19)
        Me.LblLocalFormat.StyleController = Me.stccLabelController
        Me.LblLocalFormat.TabIndex = 46
        Me.LblLocalFormat.Text = "LblValid"
        '
        'LblIntFormat
        '
        Me.LblIntFormat.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblIntFormat.Appearance.Options.UseForeColor = True
        Me.LblIntFormat.Location = New System.Drawing.Point(178, 127)
        Me.LblIntFormat.Name = "LblIntFormat"
        Me.LblIntFormat.Size = New System.Drawing.Size(54, 19)
        Me.LblIntFormat.StyleController = Me.stccLabelController
        Me.LblIntFormat.TabIndex = 47
        Me.LblIntFormat.Text = "LblValid"
        '
        'lblCountryPre
        '
        Me.lblCountryPre.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCountryPre.Appearance.Options.UseForeColor = True
        Me.lblCountryPre.Location = New System.Drawing.Point(178, 149)
        Me.lblCountryPre.Name = "lblCountryPre"
        Me.lblCountryPre.Size = New System.Drawing.Size(54, 19)
        Me.lblCountryPre.StyleController = Me.stccLabelController
        Me.lblCountryPre.TabIndex = 48
        Me.lblCountryPre.Text = "LblValid"
        '
        'LblCountryCode
        '
        Me.LblCountryCode.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblCountryCode.Appearance.Options.UseForeColor = True
        Me.LblCountryCode.Location = New System.Drawing.Point(469, 61)
        Me.LblCountryCode.Name = "LblCountryCode"
        Me.LblCountryCode.Size = New System.Drawing.Size(54, 19)
        Me.LblCountryCode.StyleController = Me.stccLabelController
        Me.LblCountryCode.TabIndex = 49
        Me.LblCountryCode.Text = "LblValid"
        '
        'LblCountryName
        '
        Me.LblCountryName.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblCountryName.Appearance.Options.UseForeColor = True
        Me.LblCountryName.Location = New System.Drawing.Point(469, 83)
        Me.LblCountryName.Name = "LblCountryName"
        Me.LblCountryName.Size = New System.Drawing.Size(54, 19)
        Me.LblCountryName.StyleController = Me.stccLabelController
        Me.LblCountryName.TabIndex = 50
        Me.LblCountryName.Text = "LblValid"
        '
        'LblLocation
        '
        Me.LblLocation.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblLocation.Appearance.Options.UseForeColor = True
        Me.LblLocation.Location = New System.Drawing.Point(469, 105)
        Me.LblLocation.Name = "LblLocation"
        Me.LblLocation.Size = New System.Drawing.Size(54, 19)
        Me.LblLocation.StyleController = Me.stccLabelController
        Me.LblLocation.TabIndex = 51
        Me.LblLocation.Text = "LblValid"
        '
        'LblCarried
        '
        Me.LblCarried.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblCarried.Appearance.Options.UseForeColor = True
        Me.LblCarried.Location = New System.Drawing.Point(469, 127)
        Me.LblCarried.Name = "LblCarried"
        Me.LblCarried.Size = New System.Drawing.Size(54, 19)
        Me.LblCarried.StyleController = Me.stccLabelController
        Me.LblCarried.TabIndex = 52
        Me.LblCarried.Text = "LblValid"
        '
        'LblLineType
        '
        Me.LblLineType.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblLineType.Appearance.Options.UseForeColor = True
        Me.LblLineType.Location = New System.Drawing.Point(469, 149)
        Me.LblLineType.Name = "LblLineType"
        Me.LblLineType.Size = New System.Drawing.Size(54, 19)
        Me.LblLineType.StyleController = Me.stccLabelController
        Me.LblLineType.TabIndex = 53
        Me.LblLineType.Text = "LblValid"
        '
        'CmdExit
        '
        Me.CmdExit.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdExit.Appearance.Options.UseFont = True
        Me.CmdExit.ImageOptions.Image = CType(resources.GetObject("CmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.CmdExit.Location = New System.Drawing.Point(355, 9)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.Size = New System.Drawing.Size(90, 39)
        Me.CmdExit.TabIndex = 34
        Me.CmdExit.Text = "Exit"
        '
        'FrmMobileVerify
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(813, 177)
        Me.Controls.Add(Me.LblLineType)
        Me.Controls.Add(Me.LblCarried)
        Me.Controls.Add(Me.LblLocation)
        Me.Controls.Add(Me.LblCountryName)
        Me.Controls.Add(Me.LblCountryCode)
        Me.Controls.Add(Me.lblCountryPre)
        Me.Controls.Add(Me.LblIntFormat)
        Me.Controls.Add(Me.LblLocalFormat)
        Me.Controls.Add(Me.LblNumber)
        Me.Controls.Add(Me.LblValid)
        Me.Controls.Add(Me.LblLineTypeHd)
        Me.Controls.Add(Me.LblCarriedHd)
        Me.Controls.Add(Me.LblLocationHd)
        Me.Controls.Add(Me.LblCountryNameHd)
        Me.Controls.Add(Me.LblCountryCodeHd)
        Me.Controls.Add(Me.lblCountryPreHd)
        Me.Controls.Add(Me.LblIntFormatHd)
        Me.Controls.Add(Me.LblLocalFormatHd)
        Me.Controls.Add(Me.LblNumberHd)
        Me.Controls.Add(Me.LblValidHd)
        Me.Controls.Add(Me.PnlMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(829, 215)
        Me.MinimumSize = New System.Drawing.Size(829, 215)
        Me.Name = "FrmMobileVerify"
        Me.Text = "Verify Mobile Number"
        CType(Me.cTxtMobileNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PnlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlMain.ResumeLayout(False)
        Me.PnlMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cTxtMobileNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LblMobile As DevExpress.XtraEditors.LabelControl
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents PnlMain As DevExpress.XtraEditors.PanelControl
    Friend WithEvents CmdVerify As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LblValidHd As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblNumberHd As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblLocalFormatHd As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblIntFormatHd As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCountryPreHd As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblCountryCodeHd As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblCountryNameHd As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblLocationHd As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblCarriedHd As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblLineTypeHd As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblValid As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblLocalFormat As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblIntFormat As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCountryPre As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblCountryCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblCountryName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblLocation As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblCarried As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblLineType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CmdExit As DevExpress.XtraEditors.SimpleButton

End Class

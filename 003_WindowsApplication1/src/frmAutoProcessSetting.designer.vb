Partial Class frmAutoProcessSetting
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAutoProcessSetting))
        Me.grpnsdladdressdetails = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.cmdEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.tbmain = New DevExpress.XtraTab.XtraTabControl()
        Me.tbpagPrimary = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.chkCVLKraFlag = New DevExpress.XtraEditors.CheckEdit()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.chkClientTransmit = New DevExpress.XtraEditors.CheckEdit()
        Me.chkNDMLKRAExport = New DevExpress.XtraEditors.CheckEdit()
        Me.chkNSDLExport = New DevExpress.XtraEditors.CheckEdit()
        Me.chkUCCExportflag = New DevExpress.XtraEditors.CheckEdit()
        Me.chkclientverifyFlag = New DevExpress.XtraEditors.CheckEdit()
        Me.chkCDSLExport = New DevExpress.XtraEditors.CheckEdit()
        Me.tblpagUCC = New DevExpress.XtraTab.XtraTabPage()
        Me.pnlchangeBSEpasw = New DevExpress.XtraEditors.GroupControl()
        Me.chkchangeBSEpsw = New DevExpress.XtraEditors.CheckEdit()
        Me.btnChangePassword = New DevExpress.XtraEditors.SimpleButton()
        Me.ctxtNewPassword = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtOldPassword = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtNSEUploadURL = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtNSEMemberID = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtNSEPassword = New DevExpress.XtraEditors.TextEdit()
        Me.lblNSEPassword = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtNSEAuthURL = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtBSERSAKey = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtBSEMemberCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtBSEPassword = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtBSEUserID = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtBSEUploadUrl = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.tbpagDPSetting = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtCDSLPassword = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtCDSLUserId = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtCDSLCerSerialNo = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl74 = New DevExpress.XtraEditors.LabelControl()
        Me.chkCDSLDigiSign = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtCDSLEncryptKey = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtCDSLUploadURL = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.tbpagKRASetting = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtCVLPasskey = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtCVLpswd = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtCVLUserID = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtndmlpasskey = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtndmlPassword = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtndmluserid = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl7 = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtBSEMMemberCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtBSEMPassword = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtBSEMUserId = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtBSEMUploadURL = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.grpnsdladdressdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.tbmain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbmain.SuspendLayout()
        Me.tbpagPrimary.SuspendLayout()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.chkCVLKraFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkClientTransmit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkNDMLKRAExport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkNSDLExport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkUCCExportflag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkclientverifyFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCDSLExport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tblpagUCC.SuspendLayout()
        CType(Me.pnlchangeBSEpasw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlchangeBSEpasw.SuspendLayout()
        CType(Me.chkchangeBSEpsw.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNewPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtOldPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.ctxtNSEUploadURL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNSEMemberID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNSEPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNSEAuthURL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.ctxtBSERSAKey.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBSEMemberCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBSEPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBSEUserID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBSEUploadUrl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagDPSetting.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.ctxtCDSLPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCDSLUserId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCDSLCerSerialNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCDSLDigiSign.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCDSLEncryptKey.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCDSLUploadURL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagKRASetting.SuspendLayout()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl6.SuspendLayout()
        CType(Me.ctxtCVLPasskey.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCVLpswd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCVLUserID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.ctxtndmlpasskey.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtndmlPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtndmluserid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl7.SuspendLayout()
        CType(Me.ctxtBSEMMemberCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBSEMPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBSEMUserId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBSEMUploadURL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpnsdladdressdetails
        '
        Me.grpnsdladdressdetails.CustomizationFormText = "Registered Address Details"
        Me.grpnsdladdressdetails.Location = New System.Drawing.Point(0, 62)
        Me.grpnsdladdressdetails.Name = "grpnsdladdressdetails"
        Me.grpnsdladdressdetails.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.grpnsdladdressdetails.Size = New System.Drawing.Size(514, 312)
        Me.grpnsdladdressdetails.Text = "Address"
        '
        'cmdEdit
        '
        Me.cmdEdit.ImageOptions.Image = CType(resources.GetObject("cmdEdit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdEdit.ImageOptions.ImageIndex = 5
        Me.cmdEdit.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdEdit.Location = New System.Drawing.Point(11, 7)
        Me.cmdEdit.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(36, 30)
        Me.cmdEdit.TabIndex = 248
        Me.cmdEdit.ToolTip = "Edit"
        '
        'cmdExit
        '
        Me.cmdExit.ImageOptions.Image = CType(resources.GetObject("cmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExit.ImageOptions.ImageIndex = 4
        Me.cmdExit.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdExit.Location = New System.Drawing.Point(91, 7)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(36, 30)
        Me.cmdExit.TabIndex = 250
        Me.cmdExit.ToolTip = "Exit"
        '
        'cmdSave
        '
        Me.cmdSave.ImageOptions.Image = CType(resources.GetObject("cmdSave.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSave.ImageOptions.ImageIndex = 1
        Me.cmdSave.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(51, 7)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(36, 30)
        Me.cmdSave.TabIndex = 249
        Me.cmdSave.ToolTip = "Save"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.cmdSave)
        Me.PanelControl1.Controls.Add(Me.cmdExit)
        Me.PanelControl1.Controls.Add(Me.cmdEdit)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(581, 44)
        Me.PanelControl1.TabIndex = 252
        '
        'tbmain
        '
        Me.tbmain.AppearancePage.Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbmain.AppearancePage.Header.Options.UseFont = True
        Me.tbmain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbmain.Location = New System.Drawing.Point(0, 44)
        Me.tbmain.Name = "tbmain"
        Me.tbmain.SelectedTabPage = Me.tbpagPrimary
        Me.tbmain.Size = New System.Drawing.Size(581, 469)
        Me.tbmain.TabIndex = 253
        Me.tbmain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpagPrimary, Me.tblpagUCC, Me.tbpagDPSetting, Me.tbpagKRASetting})
        '
        'tbpagPrimary
        '
        Me.tbpagPrimary.Controls.Add(Me.GroupControl5)
        Me.tbpagPrimary.Name = "tbpagPrimary"
        Me.tbpagPrimary.Size = New System.Drawing.Size(530, 331)
        Me.tbpagPrimary.Text = "Primary"
        '
        'GroupControl5
        '
        Me.GroupControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl5.Appearance.Options.UseFont = True
        Me.GroupControl5.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl5.AppearanceCaption.Options.UseFont = True
        Me.GroupControl5.Controls.Add(Me.chkCVLKraFlag)
        Me.GroupControl5.Controls.Add(Me.chkClientTransmit)
        Me.GroupControl5.Controls.Add(Me.chkNDMLKRAExport)
        Me.GroupControl5.Controls.Add(Me.chkNSDLExport)
        Me.GroupControl5.Controls.Add(Me.chkUCCExportflag)
        Me.GroupControl5.Controls.Add(Me.chkclientverifyFlag)
        Me.GroupControl5.Controls.Add(Me.chkCDSLExport)
        Me.GroupControl5.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl5.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl5.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(530, 104)
        Me.GroupControl5.TabIndex = 102
        Me.GroupControl5.Text = "Export to Excl File logs"
        '
        'chkCVLKraFlag
        '
        Me.chkCVLKraFlag.Location = New System.Drawing.Point(15, 73)
        Me.chkCVLKraFlag.Margin = New System.Windows.Forms.Padding(2)
        Me.chkCVLKraFlag.Name = "chkCVLKraFlag"
        Me.chkCVLKraFlag.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkCVLKraFlag.Properties.Appearance.Options.UseBackColor = True
        Me.chkCVLKraFlag.Properties.Caption = "CVL KRA New Client"
        Me.chkCVLKraFlag.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkCVLKraFlag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCVLKraFlag.Size = New System.Drawing.Size(127, 20)
        Me.chkCVLKraFlag.StyleController = Me.stccLabelController
        Me.chkCVLKraFlag.TabIndex = 9
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'chkClientTransmit
        '
        Me.chkClientTransmit.Location = New System.Drawing.Point(150, 50)
        Me.chkClientTransmit.Margin = New System.Windows.Forms.Padding(2)
        Me.chkClientTransmit.Name = "chkClientTransmit"
        Me.chkClientTransmit.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkClientTransmit.Properties.Appearance.Options.UseBackColor = True
        Me.chkClientTransmit.Properties.Caption = "Client Transmit File"
        Me.chkClientTransmit.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkClientTransmit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkClientTransmit.Size = New System.Drawing.Size(126, 20)
        Me.chkClientTransmit.StyleController = Me.stccLabelController
        Me.chkClientTransmit.TabIndex = 8
        '
        'chkNDMLKRAExport
        '
        Me.chkNDMLKRAExport.Location = New System.Drawing.Point(292, 50)
        Me.chkNDMLKRAExport.Margin = New System.Windows.Forms.Padding(2)
        Me.chkNDMLKRAExport.Name = "chkNDMLKRAExport"
        Me.chkNDMLKRAExport.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkNDMLKRAExport.Properties.Appearance.Options.UseBackColor = True
        Me.chkNDMLKRAExport.Properties.Caption = "NDML KRA Export"
        Me.chkNDMLKRAExport.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkNDMLKRAExport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNDMLKRAExport.Size = New System.Drawing.Size(145, 20)
        Me.chkNDMLKRAExport.StyleController = Me.stccLabelController
        Me.chkNDMLKRAExport.TabIndex = 7
        '
        'chkNSDLExport
        '
        Me.chkNSDLExport.Location = New System.Drawing.Point(292, 27)
        Me.chkNSDLExport.Margin = New System.Windows.Forms.Padding(2)
        Me.chkNSDLExport.Name = "chkNSDLExport"
        Me.chkNSDLExport.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkNSDLExport.Properties.Appearance.Options.UseBackColor = True
        Me.chkNSDLExport.Properties.Caption = "NSDL Export"
        Me.chkNSDLExport.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkNSDLExport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNSDLExport.Size = New System.Drawing.Size(145, 20)
        Me.chkNSDLExport.StyleController = Me.stccLabelController
        Me.chkNSDLExport.TabIndex = 6
        '
        'chkUCCExportflag
        '
        Me.chkUCCExportflag.Location = New System.Drawing.Point(14, 50)
        Me.chkUCCExportflag.Margin = New System.Windows.Forms.Padding(2)
        Me.chkUCCExportflag.Name = "chkUCCExportflag"
        Me.chkUCCExportflag.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkUCCExportflag.Properties.Appearance.Options.UseBackColor = True
        Me.chkUCCExportflag.Properties.Caption = "UCC File Export"
        Me.chkUCCExportflag.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkUCCExportflag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUCCExportflag.Size = New System.Drawing.Size(127, 20)
        Me.chkUCCExportflag.StyleController = Me.stccLabelController
        Me.chkUCCExportflag.TabIndex = 5
        '
        'chkclientverifyFlag
        '
        Me.chkclientverifyFlag.Location = New System.Drawing.Point(14, 27)
        Me.chkclientverifyFlag.Margin = New System.Windows.Forms.Padding(2)
        Me.chkclientverifyFlag.Name = "chkclientverifyFlag"
        Me.chkclientverifyFlag.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkclientverifyFlag.Properties.Appearance.Options.UseBackColor = True
        Me.chkclientverifyFlag.Properties.Caption = "BSE Client Verify"
        Me.chkclientverifyFlag.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkclientverifyFlag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkclientverifyFlag.Size = New System.Drawing.Size(127, 20)
        Me.chkclientverifyFlag.StyleController = Me.stccLabelController
        Me.chkclientverifyFlag.TabIndex = 4
        '
        'chkCDSLExport
        '
        Me.chkCDSLExport.Location = New System.Drawing.Point(150, 27)
        Me.chkCDSLExport.Margin = New System.Windows.Forms.Padding(2)
        Me.chkCDSLExport.Name = "chkCDSLExport"
        Me.chkCDSLExport.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkCDSLExport.Properties.Appearance.Options.UseBackColor = True
        Me.chkCDSLExport.Properties.Caption = "CDSL Export"
        Me.chkCDSLExport.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkCDSLExport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCDSLExport.Size = New System.Drawing.Size(126, 20)
        Me.chkCDSLExport.StyleController = Me.stccLabelController
        Me.chkCDSLExport.TabIndex = 3
        '
        'tblpagUCC
        '
        Me.tblpagUCC.Controls.Add(Me.GroupControl7)
        Me.tblpagUCC.Controls.Add(Me.pnlchangeBSEpasw)
        Me.tblpagUCC.Controls.Add(Me.GroupControl2)
        Me.tblpagUCC.Controls.Add(Me.GroupControl1)
        Me.tblpagUCC.Name = "tblpagUCC"
        Me.tblpagUCC.Size = New System.Drawing.Size(579, 441)
        Me.tblpagUCC.Text = "UCC/IPV"
        '
        'pnlchangeBSEpasw
        '
        Me.pnlchangeBSEpasw.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlchangeBSEpasw.Appearance.Options.UseFont = True
        Me.pnlchangeBSEpasw.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlchangeBSEpasw.AppearanceCaption.Options.UseFont = True
        Me.pnlchangeBSEpasw.Controls.Add(Me.chkchangeBSEpsw)
        Me.pnlchangeBSEpasw.Controls.Add(Me.btnChangePassword)
        Me.pnlchangeBSEpasw.Controls.Add(Me.ctxtNewPassword)
        Me.pnlchangeBSEpasw.Controls.Add(Me.LabelControl8)
        Me.pnlchangeBSEpasw.Controls.Add(Me.ctxtOldPassword)
        Me.pnlchangeBSEpasw.Controls.Add(Me.LabelControl12)
        Me.pnlchangeBSEpasw.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlchangeBSEpasw.Location = New System.Drawing.Point(0, 222)
        Me.pnlchangeBSEpasw.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlchangeBSEpasw.Name = "pnlchangeBSEpasw"
        Me.pnlchangeBSEpasw.Size = New System.Drawing.Size(579, 99)
        Me.pnlchangeBSEpasw.TabIndex = 107
        '
        'chkchangeBSEpsw
        '
        Me.chkchangeBSEpsw.Location = New System.Drawing.Point(9, 2)
        Me.chkchangeBSEpsw.Margin = New System.Windows.Forms.Padding(2)
        Me.chkchangeBSEpsw.Name = "chkchangeBSEpsw"
        Me.chkchangeBSEpsw.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkchangeBSEpsw.Properties.Appearance.Options.UseBackColor = True
        Me.chkchangeBSEpsw.Properties.Caption = "Change BSE Password"
        Me.chkchangeBSEpsw.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkchangeBSEpsw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkchangeBSEpsw.Size = New System.Drawing.Size(162, 20)
        Me.chkchangeBSEpsw.StyleController = Me.stccLabelController
        Me.chkchangeBSEpsw.TabIndex = 30
        '
        'btnChangePassword
        '
        Me.btnChangePassword.ImageOptions.Image = CType(resources.GetObject("btnChangePassword.ImageOptions.Image"), System.Drawing.Image)
        Me.btnChangePassword.ImageOptions.ImageIndex = 5
        Me.btnChangePassword.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnChangePassword.Location = New System.Drawing.Point(411, 59)
        Me.btnChangePassword.Margin = New System.Windows.Forms.Padding(2)
        Me.btnChangePassword.Name = "btnChangePassword"
        Me.btnChangePassword.Size = New System.Drawing.Size(105, 33)
        Me.btnChangePassword.TabIndex = 249
        Me.btnChangePassword.ToolTip = "Edit"
        '
        'ctxtNewPassword
        '
        Me.ctxtNewPassword.Location = New System.Drawing.Point(370, 32)
        Me.ctxtNewPassword.Name = "ctxtNewPassword"
        Me.ctxtNewPassword.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtNewPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtNewPassword.Size = New System.Drawing.Size(146, 22)
        Me.ctxtNewPassword.StyleController = Me.stccLabelController
        Me.ctxtNewPassword.TabIndex = 32
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(276, 35)
        Me.LabelControl8.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(87, 16)
        Me.LabelControl8.StyleController = Me.stccLabelController
        Me.LabelControl8.TabIndex = 31
        Me.LabelControl8.Text = "New Password"
        '
        'ctxtOldPassword
        '
        Me.ctxtOldPassword.Location = New System.Drawing.Point(100, 32)
        Me.ctxtOldPassword.Name = "ctxtOldPassword"
        Me.ctxtOldPassword.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtOldPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtOldPassword.Size = New System.Drawing.Size(168, 22)
        Me.ctxtOldPassword.StyleController = Me.stccLabelController
        Me.ctxtOldPassword.TabIndex = 23
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(11, 35)
        Me.LabelControl12.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(82, 16)
        Me.LabelControl12.StyleController = Me.stccLabelController
        Me.LabelControl12.TabIndex = 22
        Me.LabelControl12.Text = "Old Password"
        '
        'GroupControl2
        '
        Me.GroupControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.Appearance.Options.UseFont = True
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.ctxtNSEUploadURL)
        Me.GroupControl2.Controls.Add(Me.LabelControl11)
        Me.GroupControl2.Controls.Add(Me.ctxtNSEMemberID)
        Me.GroupControl2.Controls.Add(Me.LabelControl7)
        Me.GroupControl2.Controls.Add(Me.ctxtNSEPassword)
        Me.GroupControl2.Controls.Add(Me.lblNSEPassword)
        Me.GroupControl2.Controls.Add(Me.ctxtNSEAuthURL)
        Me.GroupControl2.Controls.Add(Me.LabelControl10)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl2.Location = New System.Drawing.Point(0, 106)
        Me.GroupControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(579, 116)
        Me.GroupControl2.TabIndex = 106
        Me.GroupControl2.Text = "NSE Setting"
        '
        'ctxtNSEUploadURL
        '
        Me.ctxtNSEUploadURL.Location = New System.Drawing.Point(100, 50)
        Me.ctxtNSEUploadURL.Name = "ctxtNSEUploadURL"
        Me.ctxtNSEUploadURL.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtNSEUploadURL.Size = New System.Drawing.Size(416, 22)
        Me.ctxtNSEUploadURL.StyleController = Me.stccLabelController
        Me.ctxtNSEUploadURL.TabIndex = 29
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(11, 53)
        Me.LabelControl11.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(71, 16)
        Me.LabelControl11.StyleController = Me.stccLabelController
        Me.LabelControl11.TabIndex = 28
        Me.LabelControl11.Text = "Upload URL"
        '
        'ctxtNSEMemberID
        '
        Me.ctxtNSEMemberID.Location = New System.Drawing.Point(100, 74)
        Me.ctxtNSEMemberID.Name = "ctxtNSEMemberID"
        Me.ctxtNSEMemberID.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtNSEMemberID.Size = New System.Drawing.Size(168, 22)
        Me.ctxtNSEMemberID.StyleController = Me.stccLabelController
        Me.ctxtNSEMemberID.TabIndex = 25
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(11, 77)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(82, 16)
        Me.LabelControl7.StyleController = Me.stccLabelController
        Me.LabelControl7.TabIndex = 24
        Me.LabelControl7.Text = "Member Code"
        '
        'ctxtNSEPassword
        '
        Me.ctxtNSEPassword.Location = New System.Drawing.Point(370, 74)
        Me.ctxtNSEPassword.Name = "ctxtNSEPassword"
        Me.ctxtNSEPassword.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtNSEPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtNSEPassword.Size = New System.Drawing.Size(146, 22)
        Me.ctxtNSEPassword.StyleController = Me.stccLabelController
        Me.ctxtNSEPassword.TabIndex = 23
        '
        'lblNSEPassword
        '
        Me.lblNSEPassword.Location = New System.Drawing.Point(276, 77)
        Me.lblNSEPassword.Margin = New System.Windows.Forms.Padding(2)
        Me.lblNSEPassword.Name = "lblNSEPassword"
        Me.lblNSEPassword.Size = New System.Drawing.Size(57, 16)
        Me.lblNSEPassword.StyleController = Me.stccLabelController
        Me.lblNSEPassword.TabIndex = 22
        Me.lblNSEPassword.Text = "Password"
        '
        'ctxtNSEAuthURL
        '
        Me.ctxtNSEAuthURL.Location = New System.Drawing.Point(100, 27)
        Me.ctxtNSEAuthURL.Name = "ctxtNSEAuthURL"
        Me.ctxtNSEAuthURL.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtNSEAuthURL.Size = New System.Drawing.Size(416, 22)
        Me.ctxtNSEAuthURL.StyleController = Me.stccLabelController
        Me.ctxtNSEAuthURL.TabIndex = 19
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(11, 30)
        Me.LabelControl10.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(59, 16)
        Me.LabelControl10.StyleController = Me.stccLabelController
        Me.LabelControl10.TabIndex = 18
        Me.LabelControl10.Text = "AUTH URL"
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.ctxtBSERSAKey)
        Me.GroupControl1.Controls.Add(Me.LabelControl5)
        Me.GroupControl1.Controls.Add(Me.ctxtBSEMemberCode)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.ctxtBSEPassword)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.ctxtBSEUserID)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.ctxtBSEUploadUrl)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(579, 106)
        Me.GroupControl1.TabIndex = 105
        Me.GroupControl1.Text = "BSE Setting"
        '
        'ctxtBSERSAKey
        '
        Me.ctxtBSERSAKey.Location = New System.Drawing.Point(370, 76)
        Me.ctxtBSERSAKey.Name = "ctxtBSERSAKey"
        Me.ctxtBSERSAKey.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtBSERSAKey.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtBSERSAKey.Size = New System.Drawing.Size(146, 22)
        Me.ctxtBSERSAKey.StyleController = Me.stccLabelController
        Me.ctxtBSERSAKey.TabIndex = 27
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(276, 79)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(51, 16)
        Me.LabelControl5.StyleController = Me.stccLabelController
        Me.LabelControl5.TabIndex = 26
        Me.LabelControl5.Text = "RSA Key"
        '
        'ctxtBSEMemberCode
        '
        Me.ctxtBSEMemberCode.Location = New System.Drawing.Point(100, 76)
        Me.ctxtBSEMemberCode.Name = "ctxtBSEMemberCode"
        Me.ctxtBSEMemberCode.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtBSEMemberCode.Size = New System.Drawing.Size(168, 22)
        Me.ctxtBSEMemberCode.StyleController = Me.stccLabelController
        Me.ctxtBSEMemberCode.TabIndex = 25
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(11, 79)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(82, 16)
        Me.LabelControl4.StyleController = Me.stccLabelController
        Me.LabelControl4.TabIndex = 24
        Me.LabelControl4.Text = "Member Code"
        '
        'ctxtBSEPassword
        '
        Me.ctxtBSEPassword.Location = New System.Drawing.Point(370, 52)
        Me.ctxtBSEPassword.Name = "ctxtBSEPassword"
        Me.ctxtBSEPassword.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtBSEPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtBSEPassword.Size = New System.Drawing.Size(146, 22)
        Me.ctxtBSEPassword.StyleController = Me.stccLabelController
        Me.ctxtBSEPassword.TabIndex = 23
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(276, 55)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(57, 16)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 22
        Me.LabelControl1.Text = "Password"
        '
        'ctxtBSEUserID
        '
        Me.ctxtBSEUserID.Location = New System.Drawing.Point(100, 52)
        Me.ctxtBSEUserID.Name = "ctxtBSEUserID"
        Me.ctxtBSEUserID.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtBSEUserID.Size = New System.Drawing.Size(168, 22)
        Me.ctxtBSEUserID.StyleController = Me.stccLabelController
        Me.ctxtBSEUserID.TabIndex = 21
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(11, 55)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(44, 16)
        Me.LabelControl2.StyleController = Me.stccLabelController
        Me.LabelControl2.TabIndex = 20
        Me.LabelControl2.Text = "User ID"
        '
        'ctxtBSEUploadUrl
        '
        Me.ctxtBSEUploadUrl.Location = New System.Drawing.Point(100, 27)
        Me.ctxtBSEUploadUrl.Name = "ctxtBSEUploadUrl"
        Me.ctxtBSEUploadUrl.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtBSEUploadUrl.Size = New System.Drawing.Size(416, 22)
        Me.ctxtBSEUploadUrl.StyleController = Me.stccLabelController
        Me.ctxtBSEUploadUrl.TabIndex = 19
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(11, 30)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(71, 16)
        Me.LabelControl3.StyleController = Me.stccLabelController
        Me.LabelControl3.TabIndex = 18
        Me.LabelControl3.Text = "Upload URL"
        '
        'tbpagDPSetting
        '
        Me.tbpagDPSetting.Controls.Add(Me.GroupControl3)
        Me.tbpagDPSetting.Name = "tbpagDPSetting"
        Me.tbpagDPSetting.Size = New System.Drawing.Size(530, 331)
        Me.tbpagDPSetting.Text = "DP Setting"
        '
        'GroupControl3
        '
        Me.GroupControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl3.Appearance.Options.UseFont = True
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.ctxtCDSLPassword)
        Me.GroupControl3.Controls.Add(Me.LabelControl9)
        Me.GroupControl3.Controls.Add(Me.ctxtCDSLUserId)
        Me.GroupControl3.Controls.Add(Me.LabelControl14)
        Me.GroupControl3.Controls.Add(Me.ctxtCDSLCerSerialNo)
        Me.GroupControl3.Controls.Add(Me.LabelControl74)
        Me.GroupControl3.Controls.Add(Me.chkCDSLDigiSign)
        Me.GroupControl3.Controls.Add(Me.ctxtCDSLEncryptKey)
        Me.GroupControl3.Controls.Add(Me.LabelControl6)
        Me.GroupControl3.Controls.Add(Me.ctxtCDSLUploadURL)
        Me.GroupControl3.Controls.Add(Me.LabelControl13)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl3.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(530, 135)
        Me.GroupControl3.TabIndex = 106
        Me.GroupControl3.Text = "CDSL DP Setting"
        '
        'ctxtCDSLPassword
        '
        Me.ctxtCDSLPassword.Location = New System.Drawing.Point(335, 53)
        Me.ctxtCDSLPassword.Name = "ctxtCDSLPassword"
        Me.ctxtCDSLPassword.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtCDSLPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtCDSLPassword.Size = New System.Drawing.Size(184, 22)
        Me.ctxtCDSLPassword.StyleController = Me.stccLabelController
        Me.ctxtCDSLPassword.TabIndex = 34
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(268, 56)
        Me.LabelControl9.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(57, 16)
        Me.LabelControl9.StyleController = Me.stccLabelController
        Me.LabelControl9.TabIndex = 33
        Me.LabelControl9.Text = "Password"
        '
        'ctxtCDSLUserId
        '
        Me.ctxtCDSLUserId.Location = New System.Drawing.Point(122, 53)
        Me.ctxtCDSLUserId.Name = "ctxtCDSLUserId"
        Me.ctxtCDSLUserId.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtCDSLUserId.Size = New System.Drawing.Size(139, 22)
        Me.ctxtCDSLUserId.StyleController = Me.stccLabelController
        Me.ctxtCDSLUserId.TabIndex = 32
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(6, 56)
        Me.LabelControl14.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(44, 16)
        Me.LabelControl14.StyleController = Me.stccLabelController
        Me.LabelControl14.TabIndex = 31
        Me.LabelControl14.Text = "User ID"
        '
        'ctxtCDSLCerSerialNo
        '
        Me.ctxtCDSLCerSerialNo.Location = New System.Drawing.Point(279, 105)
        Me.ctxtCDSLCerSerialNo.Name = "ctxtCDSLCerSerialNo"
        Me.ctxtCDSLCerSerialNo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtCDSLCerSerialNo.Size = New System.Drawing.Size(240, 22)
        Me.ctxtCDSLCerSerialNo.StyleController = Me.stccLabelController
        Me.ctxtCDSLCerSerialNo.TabIndex = 30
        '
        'LabelControl74
        '
        Me.LabelControl74.Location = New System.Drawing.Point(143, 109)
        Me.LabelControl74.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl74.Name = "LabelControl74"
        Me.LabelControl74.Size = New System.Drawing.Size(123, 16)
        Me.LabelControl74.StyleController = Me.stccLabelController
        Me.LabelControl74.TabIndex = 29
        Me.LabelControl74.Text = "Certificate Serial No"
        '
        'chkCDSLDigiSign
        '
        Me.chkCDSLDigiSign.Location = New System.Drawing.Point(4, 107)
        Me.chkCDSLDigiSign.Margin = New System.Windows.Forms.Padding(2)
        Me.chkCDSLDigiSign.Name = "chkCDSLDigiSign"
        Me.chkCDSLDigiSign.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkCDSLDigiSign.Properties.Appearance.Options.UseBackColor = True
        Me.chkCDSLDigiSign.Properties.Caption = "Digital Signature"
        Me.chkCDSLDigiSign.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkCDSLDigiSign.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCDSLDigiSign.Size = New System.Drawing.Size(133, 20)
        Me.chkCDSLDigiSign.StyleController = Me.stccLabelController
        Me.chkCDSLDigiSign.TabIndex = 28
        '
        'ctxtCDSLEncryptKey
        '
        Me.ctxtCDSLEncryptKey.Location = New System.Drawing.Point(122, 79)
        Me.ctxtCDSLEncryptKey.Name = "ctxtCDSLEncryptKey"
        Me.ctxtCDSLEncryptKey.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtCDSLEncryptKey.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtCDSLEncryptKey.Size = New System.Drawing.Size(397, 22)
        Me.ctxtCDSLEncryptKey.StyleController = Me.stccLabelController
        Me.ctxtCDSLEncryptKey.TabIndex = 27
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(6, 82)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(71, 16)
        Me.LabelControl6.StyleController = Me.stccLabelController
        Me.LabelControl6.TabIndex = 26
        Me.LabelControl6.Text = "Encrypt Key"
        '
        'ctxtCDSLUploadURL
        '
        Me.ctxtCDSLUploadURL.Location = New System.Drawing.Point(122, 27)
        Me.ctxtCDSLUploadURL.Name = "ctxtCDSLUploadURL"
        Me.ctxtCDSLUploadURL.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtCDSLUploadURL.Size = New System.Drawing.Size(397, 22)
        Me.ctxtCDSLUploadURL.StyleController = Me.stccLabelController
        Me.ctxtCDSLUploadURL.TabIndex = 19
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(6, 30)
        Me.LabelControl13.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(71, 16)
        Me.LabelControl13.StyleController = Me.stccLabelController
        Me.LabelControl13.TabIndex = 18
        Me.LabelControl13.Text = "Upload URL"
        '
        'tbpagKRASetting
        '
        Me.tbpagKRASetting.Controls.Add(Me.GroupControl6)
        Me.tbpagKRASetting.Controls.Add(Me.GroupControl4)
        Me.tbpagKRASetting.Name = "tbpagKRASetting"
        Me.tbpagKRASetting.Size = New System.Drawing.Size(530, 331)
        Me.tbpagKRASetting.Text = "KRA Setting"
        '
        'GroupControl6
        '
        Me.GroupControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl6.Appearance.Options.UseFont = True
        Me.GroupControl6.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl6.AppearanceCaption.Options.UseFont = True
        Me.GroupControl6.Controls.Add(Me.ctxtCVLPasskey)
        Me.GroupControl6.Controls.Add(Me.LabelControl16)
        Me.GroupControl6.Controls.Add(Me.ctxtCVLpswd)
        Me.GroupControl6.Controls.Add(Me.LabelControl20)
        Me.GroupControl6.Controls.Add(Me.ctxtCVLUserID)
        Me.GroupControl6.Controls.Add(Me.LabelControl21)
        Me.GroupControl6.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl6.Location = New System.Drawing.Point(0, 90)
        Me.GroupControl6.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(530, 90)
        Me.GroupControl6.TabIndex = 107
        Me.GroupControl6.Text = "CVL Setting"
        '
        'ctxtCVLPasskey
        '
        Me.ctxtCVLPasskey.EditValue = "BSECM_credential_"
        Me.ctxtCVLPasskey.Location = New System.Drawing.Point(104, 55)
        Me.ctxtCVLPasskey.Name = "ctxtCVLPasskey"
        Me.ctxtCVLPasskey.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtCVLPasskey.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtCVLPasskey.Size = New System.Drawing.Size(144, 22)
        Me.ctxtCVLPasskey.StyleController = Me.stccLabelController
        Me.ctxtCVLPasskey.TabIndex = 27
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(11, 58)
        Me.LabelControl16.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(83, 16)
        Me.LabelControl16.StyleController = Me.stccLabelController
        Me.LabelControl16.TabIndex = 26
        Me.LabelControl16.Text = "Passkey File :"
        '
        'ctxtCVLpswd
        '
        Me.ctxtCVLpswd.EditValue = "<CVL_PASSWORD>"
        Me.ctxtCVLpswd.Location = New System.Drawing.Point(329, 30)
        Me.ctxtCVLpswd.Name = "ctxtCVLpswd"
        Me.ctxtCVLpswd.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtCVLpswd.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtCVLpswd.Size = New System.Drawing.Size(142, 22)
        Me.ctxtCVLpswd.StyleController = Me.stccLabelController
        Me.ctxtCVLpswd.TabIndex = 23
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(260, 33)
        Me.LabelControl20.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(57, 16)
        Me.LabelControl20.StyleController = Me.stccLabelController
        Me.LabelControl20.TabIndex = 22
        Me.LabelControl20.Text = "Password"
        '
        'ctxtCVLUserID
        '
        Me.ctxtCVLUserID.EditValue = "<CVL_USER_ID>"
        Me.ctxtCVLUserID.Location = New System.Drawing.Point(104, 30)
        Me.ctxtCVLUserID.Name = "ctxtCVLUserID"
        Me.ctxtCVLUserID.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtCVLUserID.Size = New System.Drawing.Size(144, 22)
        Me.ctxtCVLUserID.StyleController = Me.stccLabelController
        Me.ctxtCVLUserID.TabIndex = 21
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(12, 33)
        Me.LabelControl21.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(44, 16)
        Me.LabelControl21.StyleController = Me.stccLabelController
        Me.LabelControl21.TabIndex = 20
        Me.LabelControl21.Text = "User ID"
        '
        'GroupControl4
        '
        Me.GroupControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl4.Appearance.Options.UseFont = True
        Me.GroupControl4.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl4.AppearanceCaption.Options.UseFont = True
        Me.GroupControl4.Controls.Add(Me.ctxtndmlpasskey)
        Me.GroupControl4.Controls.Add(Me.LabelControl15)
        Me.GroupControl4.Controls.Add(Me.ctxtndmlPassword)
        Me.GroupControl4.Controls.Add(Me.LabelControl17)
        Me.GroupControl4.Controls.Add(Me.ctxtndmluserid)
        Me.GroupControl4.Controls.Add(Me.LabelControl18)
        Me.GroupControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl4.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl4.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(530, 90)
        Me.GroupControl4.TabIndex = 106
        Me.GroupControl4.Text = "NDML KRA Setting"
        '
        'ctxtndmlpasskey
        '
        Me.ctxtndmlpasskey.EditValue = "BSECM_credential.NDML"
        Me.ctxtndmlpasskey.Location = New System.Drawing.Point(104, 52)
        Me.ctxtndmlpasskey.Name = "ctxtndmlpasskey"
        Me.ctxtndmlpasskey.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtndmlpasskey.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtndmlpasskey.Size = New System.Drawing.Size(144, 22)
        Me.ctxtndmlpasskey.StyleController = Me.stccLabelController
        Me.ctxtndmlpasskey.TabIndex = 27
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(11, 55)
        Me.LabelControl15.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(83, 16)
        Me.LabelControl15.StyleController = Me.stccLabelController
        Me.LabelControl15.TabIndex = 26
        Me.LabelControl15.Text = "Passkey File :"
        '
        'ctxtndmlPassword
        '
        Me.ctxtndmlPassword.EditValue = "<NDML_PASSWORD>"
        Me.ctxtndmlPassword.Location = New System.Drawing.Point(329, 27)
        Me.ctxtndmlPassword.Name = "ctxtndmlPassword"
        Me.ctxtndmlPassword.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtndmlPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtndmlPassword.Size = New System.Drawing.Size(142, 22)
        Me.ctxtndmlPassword.StyleController = Me.stccLabelController
        Me.ctxtndmlPassword.TabIndex = 23
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(260, 30)
        Me.LabelControl17.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(57, 16)
        Me.LabelControl17.StyleController = Me.stccLabelController
        Me.LabelControl17.TabIndex = 22
        Me.LabelControl17.Text = "Password"
        '
        'ctxtndmluserid
        '
        Me.ctxtndmluserid.EditValue = "<NDML_USER_ID>"
        Me.ctxtndmluserid.Location = New System.Drawing.Point(104, 27)
        Me.ctxtndmluserid.Name = "ctxtndmluserid"
        Me.ctxtndmluserid.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtndmluserid.Size = New System.Drawing.Size(144, 22)
        Me.ctxtndmluserid.StyleController = Me.stccLabelController
        Me.ctxtndmluserid.TabIndex = 21
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(12, 30)
        Me.LabelControl18.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(44, 16)
        Me.LabelControl18.StyleController = Me.stccLabelController
        Me.LabelControl18.TabIndex = 20
        Me.LabelControl18.Text = "User ID"
        '
        'GroupControl7
        '
        Me.GroupControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl7.Appearance.Options.UseFont = True
        Me.GroupControl7.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl7.AppearanceCaption.Options.UseFont = True
        Me.GroupControl7.Controls.Add(Me.ctxtBSEMMemberCode)
        Me.GroupControl7.Controls.Add(Me.LabelControl19)
        Me.GroupControl7.Controls.Add(Me.ctxtBSEMPassword)
        Me.GroupControl7.Controls.Add(Me.LabelControl22)
        Me.GroupControl7.Controls.Add(Me.ctxtBSEMUserId)
        Me.GroupControl7.Controls.Add(Me.LabelControl23)
        Me.GroupControl7.Controls.Add(Me.ctxtBSEMUploadURL)
        Me.GroupControl7.Controls.Add(Me.LabelControl24)
        Me.GroupControl7.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl7.Location = New System.Drawing.Point(0, 321)
        Me.GroupControl7.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl7.Name = "GroupControl7"
        Me.GroupControl7.Size = New System.Drawing.Size(579, 125)
        Me.GroupControl7.TabIndex = 108
        Me.GroupControl7.Text = "BSEM Setting"
        '
        'ctxtBSEMMemberCode
        '
        Me.ctxtBSEMMemberCode.Location = New System.Drawing.Point(102, 76)
        Me.ctxtBSEMMemberCode.Name = "ctxtBSEMMemberCode"
        Me.ctxtBSEMMemberCode.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtBSEMMemberCode.Size = New System.Drawing.Size(168, 22)
        Me.ctxtBSEMMemberCode.StyleController = Me.stccLabelController
        Me.ctxtBSEMMemberCode.TabIndex = 33
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(13, 79)
        Me.LabelControl19.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(82, 16)
        Me.LabelControl19.StyleController = Me.stccLabelController
        Me.LabelControl19.TabIndex = 32
        Me.LabelControl19.Text = "Member Code"
        '
        'ctxtBSEMPassword
        '
        Me.ctxtBSEMPassword.Location = New System.Drawing.Point(372, 52)
        Me.ctxtBSEMPassword.Name = "ctxtBSEMPassword"
        Me.ctxtBSEMPassword.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtBSEMPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtBSEMPassword.Size = New System.Drawing.Size(146, 22)
        Me.ctxtBSEMPassword.StyleController = Me.stccLabelController
        Me.ctxtBSEMPassword.TabIndex = 31
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(278, 55)
        Me.LabelControl22.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(57, 16)
        Me.LabelControl22.StyleController = Me.stccLabelController
        Me.LabelControl22.TabIndex = 30
        Me.LabelControl22.Text = "Password"
        '
        'ctxtBSEMUserId
        '
        Me.ctxtBSEMUserId.Location = New System.Drawing.Point(102, 52)
        Me.ctxtBSEMUserId.Name = "ctxtBSEMUserId"
        Me.ctxtBSEMUserId.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtBSEMUserId.Size = New System.Drawing.Size(168, 22)
        Me.ctxtBSEMUserId.StyleController = Me.stccLabelController
        Me.ctxtBSEMUserId.TabIndex = 29
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(13, 55)
        Me.LabelControl23.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(44, 16)
        Me.LabelControl23.StyleController = Me.stccLabelController
        Me.LabelControl23.TabIndex = 28
        Me.LabelControl23.Text = "User ID"
        '
        'ctxtBSEMUploadURL
        '
        Me.ctxtBSEMUploadURL.Location = New System.Drawing.Point(102, 27)
        Me.ctxtBSEMUploadURL.Name = "ctxtBSEMUploadURL"
        Me.ctxtBSEMUploadURL.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtBSEMUploadURL.Size = New System.Drawing.Size(416, 22)
        Me.ctxtBSEMUploadURL.StyleController = Me.stccLabelController
        Me.ctxtBSEMUploadURL.TabIndex = 27
        '
        'LabelControl24
        '
        Me.LabelControl24.Location = New System.Drawing.Point(13, 30)
        Me.LabelControl24.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(71, 16)
        Me.LabelControl24.StyleController = Me.stccLabelController
        Me.LabelControl24.TabIndex = 26
        Me.LabelControl24.Text = "Upload URL"
        '
        'frmAutoProcessSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(581, 513)
        Me.Controls.Add(Me.tbmain)
        Me.Controls.Add(Me.PanelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAutoProcessSetting"
        Me.Text = "Auto Process Setting"
        CType(Me.grpnsdladdressdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.tbmain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbmain.ResumeLayout(False)
        Me.tbpagPrimary.ResumeLayout(False)
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        CType(Me.chkCVLKraFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkClientTransmit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkNDMLKRAExport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkNSDLExport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkUCCExportflag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkclientverifyFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCDSLExport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tblpagUCC.ResumeLayout(False)
        CType(Me.pnlchangeBSEpasw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlchangeBSEpasw.ResumeLayout(False)
        Me.pnlchangeBSEpasw.PerformLayout()
        CType(Me.chkchangeBSEpsw.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNewPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtOldPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.ctxtNSEUploadURL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNSEMemberID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNSEPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNSEAuthURL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.ctxtBSERSAKey.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBSEMemberCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBSEPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBSEUserID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBSEUploadUrl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagDPSetting.ResumeLayout(False)
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        CType(Me.ctxtCDSLPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCDSLUserId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCDSLCerSerialNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCDSLDigiSign.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCDSLEncryptKey.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCDSLUploadURL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagKRASetting.ResumeLayout(False)
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl6.ResumeLayout(False)
        Me.GroupControl6.PerformLayout()
        CType(Me.ctxtCVLPasskey.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCVLpswd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCVLUserID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        Me.GroupControl4.PerformLayout()
        CType(Me.ctxtndmlpasskey.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtndmlPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtndmluserid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl7.ResumeLayout(False)
        Me.GroupControl7.PerformLayout()
        CType(Me.ctxtBSEMMemberCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBSEMPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBSEMUserId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBSEMUploadURL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

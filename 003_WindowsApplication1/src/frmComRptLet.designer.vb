Partial Class frmComRptLet
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComRptLet))
        Me.grpReportDest = New DevExpress.XtraEditors.GroupControl()
        Me.LESendOutput = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblStyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblSendOutput = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtmsg = New DevExpress.XtraEditors.MemoExEdit()
        Me.lblmsg = New DevExpress.XtraEditors.LabelControl()
        Me.btncriteria = New DevExpress.XtraEditors.SimpleButton()
        Me.imgComRptLet = New DevExpress.Utils.ImageCollection(Me.components)
        Me.grpDateSelection = New DevExpress.XtraEditors.GroupControl()
        Me.lblDateTo = New DevExpress.XtraEditors.LabelControl()
        Me.ddpFromdate = New DevExpress.XtraEditors.DateEdit()
        Me.ddpTodate = New DevExpress.XtraEditors.DateEdit()
        Me.lbldatefrom = New DevExpress.XtraEditors.LabelControl()
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnEmail = New DevExpress.XtraEditors.SimpleButton()
        Me.PicEdit = New DevExpress.XtraEditors.PictureEdit()
        Me.cmdSetting = New DevExpress.XtraEditors.SimpleButton()
        Me.picedit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.PnlHeader1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.UsrRptComFilter1 = New WindowsApplication1.usrRptComFilter()
        CType(Me.grpReportDest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpReportDest.SuspendLayout()
        CType(Me.LESendOutput.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblStyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtmsg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgComRptLet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpDateSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDateSelection.SuspendLayout()
        CType(Me.ddpFromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picedit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PnlHeader1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlHeader1.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpReportDest
        '
        Me.grpReportDest.AppearanceCaption.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpReportDest.AppearanceCaption.Options.UseFont = true
        Me.grpReportDest.Controls.Add(Me.LESendOutput)
        Me.grpReportDest.Controls.Add(Me.lblSendOutput)
        Me.grpReportDest.Controls.Add(Me.ctxtmsg)
        Me.grpReportDest.Controls.Add(Me.lblmsg)
        Me.grpReportDest.Location = New System.Drawing.Point(7, 8)
        Me.grpReportDest.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpReportDest.Name = EncodedStrings.Decode(1870975)
        Me.grpReportDest.Size = New System.Drawing.Size(227, 74)
        Me.grpReportDest.TabIndex = 0
        Me.grpReportDest.Text = EncodedStrings.Decode(1871002)
        '
        'LESendOutput
        '
        Me.LESendOutput.EnterMoveNextControl = True
        Me.LESendOutput.Location = New System.Drawing.Point(117, 22)
        Me.LESendOutput.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LESendOutput.Name = EncodedStrings.Decode(1870925)
        Me.LESendOutput.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LESendOutput.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.LESendOutput.Size = New System.Drawing.Size(88, 22)
        Me.LESendOutput.StyleController = Me.lblStyleController
        Me.LESendOutput.TabIndex = 0
        '
        'lblStyleController
        '
        Me.lblStyleController.Appearance.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.Appearance.Options.UseFont = true
        Me.lblStyleController.AppearanceDisabled.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 9.0!)
        Me.lblStyleController.AppearanceDisabled.Options.UseFont = true
        Me.lblStyleController.AppearanceDropDown.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 9.0!)
        Me.lblStyleController.AppearanceDropDown.Options.UseFont = true
        Me.lblStyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 9.0!)
        Me.lblStyleController.AppearanceDropDownHeader.Options.UseFont = true
        Me.lblStyleController.AppearanceFocused.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 9.0!)
        Me.lblStyleController.AppearanceFocused.Options.UseFont = true
        Me.lblStyleController.AppearanceReadOnly.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 9.0!)
        Me.lblStyleController.AppearanceReadOnly.Options.UseFont = true
        '
        'lblSendOutput
        '
        Me.lblSendOutput.Location = New System.Drawing.Point(12, 25)
        Me.lblSendOutput.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblSendOutput.Name = EncodedStrings.Decode(1871039)
        Me.lblSendOutput.Size = New System.Drawing.Size(95, 16)
        Me.lblSendOutput.StyleController = Me.lblStyleController
        Me.lblSendOutput.TabIndex = 1
        Me.lblSendOutput.Text = EncodedStrings.Decode(1871066)
        '
        'ctxtmsg
        '
        Me.ctxtmsg.Location = New System.Drawing.Point(117, 48)
        Me.ctxtmsg.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtmsg.Name = EncodedStrings.Decode(4898279)
        Me.ctxtmsg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ctxtmsg.Size = New System.Drawing.Size(88, 22)
        Me.ctxtmsg.StyleController = Me.lblStyleController
        Me.ctxtmsg.TabIndex = 1
        '
        'lblmsg
        '
        Me.lblmsg.Appearance.Options.UseTextOptions = true
        Me.lblmsg.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lblmsg.Location = New System.Drawing.Point(13, 49)
        Me.lblmsg.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblmsg.Name = EncodedStrings.Decode(4898294)
        Me.lblmsg.Size = New System.Drawing.Size(64, 16)
        Me.lblmsg.StyleController = Me.lblStyleController
        Me.lblmsg.TabIndex = 28
        Me.lblmsg.Text = EncodedStrings.Decode(4898307)
        '
        'btncriteria
        '
        Me.btncriteria.Appearance.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncriteria.Appearance.Options.UseFont = true
        Me.btncriteria.Appearance.Options.UseTextOptions = true
        Me.btncriteria.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.btncriteria.ImageOptions.ImageIndex = 0
        Me.btncriteria.ImageOptions.ImageList = Me.imgComRptLet
        Me.btncriteria.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btncriteria.Location = New System.Drawing.Point(5, 21)
        Me.btncriteria.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btncriteria.Name = EncodedStrings.Decode(4626887)
        Me.btncriteria.Size = New System.Drawing.Size(38, 33)
        Me.btncriteria.TabIndex = 0
        Me.btncriteria.Text = EncodedStrings.Decode(71298)
        Me.btncriteria.ToolTip = EncodedStrings.Decode(3678485)
        '
        'imgComRptLet
        '
        Me.imgComRptLet.ImageSize = New System.Drawing.Size(28, 28)
        Me.imgComRptLet.ImageStream = CType(resources.GetObject(EncodedStrings.Decode(1961340)), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgComRptLet.Images.SetKeyName(0, EncodedStrings.Decode(1144842))
        Me.imgComRptLet.Images.SetKeyName(1, EncodedStrings.Decode(1870649))
        Me.imgComRptLet.Images.SetKeyName(2, EncodedStrings.Decode(1961389))
        Me.imgComRptLet.Images.SetKeyName(3, EncodedStrings.Decode(1870668))
        Me.imgComRptLet.Images.SetKeyName(4, EncodedStrings.Decode(1961418))
        Me.imgComRptLet.Images.SetKeyName(5, EncodedStrings.Decode(1961443))
        Me.imgComRptLet.Images.SetKeyName(6, EncodedStrings.Decode(1961474))
        '
        'grpDateSelection
        '
        Me.grpDateSelection.AppearanceCaption.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDateSelection.AppearanceCaption.Options.UseFont = true
        Me.grpDateSelection.Controls.Add(Me.lblDateTo)
        Me.grpDateSelection.Controls.Add(Me.ddpFromdate)
        Me.grpDateSelection.Controls.Add(Me.ddpTodate)
        Me.grpDateSelection.Controls.Add(Me.lbldatefrom)
        Me.grpDateSelection.Location = New System.Drawing.Point(240, 8)
        Me.grpDateSelection.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpDateSelection.Name = EncodedStrings.Decode(1871114)
        Me.grpDateSelection.Size = New System.Drawing.Size(162, 74)
        Me.grpDateSelection.TabIndex = 1
        Me.grpDateSelection.Text = EncodedStrings.Decode(1871147)
        '
        'lblDateTo
        '
        Me.lblDateTo.Location = New System.Drawing.Point(13, 51)
        Me.lblDateTo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblDateTo.Name = EncodedStrings.Decode(3678604)
        Me.lblDateTo.Size = New System.Drawing.Size(14, 16)
        Me.lblDateTo.StyleController = Me.lblStyleController
        Me.lblDateTo.TabIndex = 9
        Me.lblDateTo.Text = EncodedStrings.Decode(1871176)
        '
        'ddpFromdate
        '
        Me.ddpFromdate.EditValue = Nothing
        Me.ddpFromdate.Location = New System.Drawing.Point(48, 23)
        Me.ddpFromdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpFromdate.Name = EncodedStrings.Decode(1870883)
        Me.ddpFromdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpFromdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpFromdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpFromdate.Size = New System.Drawing.Size(99, 22)
        Me.ddpFromdate.StyleController = Me.lblStyleController
        Me.ddpFromdate.TabIndex = 0
        '
        'ddpTodate
        '
        Me.ddpTodate.EditValue = Nothing
        Me.ddpTodate.Location = New System.Drawing.Point(48, 47)
        Me.ddpTodate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpTodate.Name = EncodedStrings.Decode(1870906)
        Me.ddpTodate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpTodate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpTodate.Size = New System.Drawing.Size(99, 22)
        Me.ddpTodate.StyleController = Me.lblStyleController
        Me.ddpTodate.TabIndex = 1
        '
        'lbldatefrom
        '
        Me.lbldatefrom.Location = New System.Drawing.Point(13, 26)
        Me.lbldatefrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbldatefrom.Name = EncodedStrings.Decode(3678623)
        Me.lbldatefrom.Size = New System.Drawing.Size(30, 16)
        Me.lbldatefrom.StyleController = Me.lblStyleController
        Me.lbldatefrom.TabIndex = 6
        Me.lbldatefrom.Text = EncodedStrings.Decode(1797114)
        '
        'btnOk
        '
        Me.btnOk.Appearance.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.Appearance.Options.UseFont = true
        Me.btnOk.ImageOptions.ImageIndex = 1
        Me.btnOk.ImageOptions.ImageList = Me.imgComRptLet
        Me.btnOk.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnOk.Location = New System.Drawing.Point(46, 21)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnOk.Name = EncodedStrings.Decode(4892317)
        Me.btnOk.Size = New System.Drawing.Size(38, 33)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = EncodedStrings.Decode(4896266)
        Me.btnOk.ToolTip = EncodedStrings.Decode(4898328)
        '
        'btnExit
        '
        Me.btnExit.Appearance.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Appearance.Options.UseFont = true
        Me.btnExit.ImageOptions.ImageIndex = 3
        Me.btnExit.ImageOptions.ImageList = Me.imgComRptLet
        Me.btnExit.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnExit.Location = New System.Drawing.Point(169, 21)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnExit.Name = EncodedStrings.Decode(1231993)
        Me.btnExit.Size = New System.Drawing.Size(38, 33)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = EncodedStrings.Decode(71289)
        Me.btnExit.ToolTip = EncodedStrings.Decode(3678559)
        '
        'btnEmail
        '
        Me.btnEmail.Appearance.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmail.Appearance.Options.UseFont = true
        Me.btnEmail.ImageOptions.ImageIndex = 6
        Me.btnEmail.ImageOptions.ImageList = Me.imgComRptLet
        Me.btnEmail.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnEmail.Location = New System.Drawing.Point(87, 21)
        Me.btnEmail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnEmail.Name = EncodedStrings.Decode(4626811)
        Me.btnEmail.Size = New System.Drawing.Size(38, 33)
        Me.btnEmail.TabIndex = 2
        Me.btnEmail.Text = EncodedStrings.Decode(1508631)
        Me.btnEmail.ToolTip = EncodedStrings.Decode(4626828)
        '
        'PicEdit
        '
        Me.PicEdit.EditValue = resources.GetObject(EncodedStrings.Decode(4898387))
        Me.PicEdit.Location = New System.Drawing.Point(114, 32)
        Me.PicEdit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PicEdit.Name = EncodedStrings.Decode(4898422)
        Me.PicEdit.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PicEdit.Properties.Appearance.Options.UseBackColor = true
        Me.PicEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PicEdit.Size = New System.Drawing.Size(44, 37)
        Me.PicEdit.TabIndex = 30
        '
        'cmdSetting
        '
        Me.cmdSetting.ImageOptions.ImageIndex = 2
        Me.cmdSetting.ImageOptions.ImageList = Me.imgComRptLet
        Me.cmdSetting.Location = New System.Drawing.Point(128, 21)
        Me.cmdSetting.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdSetting.Name = EncodedStrings.Decode(4898437)
        Me.cmdSetting.Size = New System.Drawing.Size(38, 33)
        Me.cmdSetting.TabIndex = 3
        Me.cmdSetting.Text = EncodedStrings.Decode(1121940)
        Me.cmdSetting.ToolTip = EncodedStrings.Decode(4898458)
        '
        'picedit1
        '
        Me.picedit1.EditValue = resources.GetObject(EncodedStrings.Decode(4898511))
        Me.picedit1.Location = New System.Drawing.Point(78, 45)
        Me.picedit1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.picedit1.Name = EncodedStrings.Decode(4898548)
        Me.picedit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.picedit1.Properties.Appearance.Options.UseBackColor = true
        Me.picedit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picedit1.Size = New System.Drawing.Size(44, 37)
        Me.picedit1.TabIndex = 33
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = true
        Me.GroupControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GroupControl1.Controls.Add(Me.btnOk)
        Me.GroupControl1.Controls.Add(Me.btnEmail)
        Me.GroupControl1.Controls.Add(Me.btncriteria)
        Me.GroupControl1.Controls.Add(Me.cmdSetting)
        Me.GroupControl1.Controls.Add(Me.btnExit)
        Me.GroupControl1.Location = New System.Drawing.Point(408, 8)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl1.Name = EncodedStrings.Decode(1733247)
        Me.GroupControl1.ShowCaption = false
        Me.GroupControl1.Size = New System.Drawing.Size(217, 74)
        Me.GroupControl1.TabIndex = 2
        Me.GroupControl1.Text = EncodedStrings.Decode(1871147)
        '
        'PnlHeader1
        '
        Me.PnlHeader1.Controls.Add(Me.grpReportDest)
        Me.PnlHeader1.Controls.Add(Me.GroupControl1)
        Me.PnlHeader1.Controls.Add(Me.grpDateSelection)
        Me.PnlHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlHeader1.Location = New System.Drawing.Point(0, 0)
        Me.PnlHeader1.Name = EncodedStrings.Decode(4898565)
        Me.PnlHeader1.Size = New System.Drawing.Size(1038, 90)
        Me.PnlHeader1.TabIndex = 34
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PicEdit)
        Me.PanelControl1.Controls.Add(Me.UsrRptComFilter1)
        Me.PanelControl1.Controls.Add(Me.picedit1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 90)
        Me.PanelControl1.Name = EncodedStrings.Decode(1133869)
        Me.PanelControl1.Size = New System.Drawing.Size(1038, 489)
        Me.PanelControl1.TabIndex = 35
        '
        'UsrRptComFilter1
        '
        Me.UsrRptComFilter1.Appearance.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UsrRptComFilter1.Appearance.Options.UseFont = true
        Me.UsrRptComFilter1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrRptComFilter1.Location = New System.Drawing.Point(2, 2)
        Me.UsrRptComFilter1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.UsrRptComFilter1.Name = EncodedStrings.Decode(1871181)
        Me.UsrRptComFilter1.pcFileOtherdata = Nothing
        Me.UsrRptComFilter1.pcRdtext = ""
        Me.UsrRptComFilter1.pcResultData = ""
        Me.UsrRptComFilter1.pcRptFromDate = ""
        Me.UsrRptComFilter1.pcRptOption = ""
        Me.UsrRptComFilter1.pcRptToDate = ""
        Me.UsrRptComFilter1.Size = New System.Drawing.Size(1034, 485)
        Me.UsrRptComFilter1.TabIndex = 3
        '
        'frmComRptLet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1038, 579)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.PnlHeader1)
        Me.Icon = CType(resources.GetObject(EncodedStrings.Decode(1131262)), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = false
        Me.Name = EncodedStrings.Decode(4898586)
        Me.Text = EncodedStrings.Decode(4898611)
        CType(Me.grpReportDest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpReportDest.ResumeLayout(false)
        Me.grpReportDest.PerformLayout
        CType(Me.LESendOutput.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblStyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtmsg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgComRptLet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpDateSelection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDateSelection.ResumeLayout(false)
        Me.grpDateSelection.PerformLayout
        CType(Me.ddpFromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picedit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(false)
        CType(Me.PnlHeader1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlHeader1.ResumeLayout(false)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub

End Class

Partial Class FrmEmailSending
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEmailSending))
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.btnEmail = New DevExpress.XtraEditors.SimpleButton()
        Me.imgComRptLet = New DevExpress.Utils.ImageCollection(Me.components)
        Me.txtStyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.btncriteria = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.grpReportDest = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl76 = New DevExpress.XtraEditors.LabelControl()
        Me.nchkSelectAllClient = New DevExpress.XtraEditors.CheckEdit()
        Me.ddpTodate = New DevExpress.XtraEditors.DateEdit()
        Me.CboReportType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblDateTo = New DevExpress.XtraEditors.LabelControl()
        Me.lblStyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblSendOutput = New DevExpress.XtraEditors.LabelControl()
        Me.ddpFromdate = New DevExpress.XtraEditors.DateEdit()
        Me.lbldatefrom = New DevExpress.XtraEditors.LabelControl()
        Me.GrConMain = New DevExpress.XtraGrid.GridControl()
        Me.GrVwMain = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.imgComRptLet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpReportDest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpReportDest.SuspendLayout()
        CType(Me.nchkSelectAllClient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CboReportType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblStyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrConMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GroupControl1.Controls.Add(Me.btnEmail)
        Me.GroupControl1.Controls.Add(Me.btncriteria)
        Me.GroupControl1.Controls.Add(Me.btnExit)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupControl1.Location = New System.Drawing.Point(758, 20)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.ShowCaption = False
        Me.GroupControl1.Size = New System.Drawing.Size(133, 34)
        Me.GroupControl1.TabIndex = 3
        Me.GroupControl1.Text = "GroupControl1"
        '
        'btnEmail
        '
        Me.btnEmail.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmail.Appearance.Options.UseFont = True
        Me.btnEmail.ImageOptions.ImageIndex = 6
        Me.btnEmail.ImageOptions.ImageList = Me.imgComRptLet
        Me.btnEmail.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnEmail.Location = New System.Drawing.Point(46, 2)
        Me.btnEmail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnEmail.Name = "btnEmail"
        Me.btnEmail.Size = New System.Drawing.Size(36, 29)
        Me.btnEmail.StyleController = Me.txtStyleController
        Me.btnEmail.TabIndex = 1
        Me.btnEmail.Text = " "
        Me.btnEmail.ToolTip = "Send Report (Ctrl+M)"
        '
        'imgComRptLet
        '
        Me.imgComRptLet.ImageSize = New System.Drawing.Size(28, 28)
        Me.imgComRptLet.ImageStream = CType(resources.GetObject("imgComRptLet.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgComRptLet.Images.SetKeyName(0, "search.png")
        Me.imgComRptLet.Images.SetKeyName(1, "addition.png")
        Me.imgComRptLet.Images.SetKeyName(2, "edit.png")
        Me.imgComRptLet.Images.SetKeyName(3, "o.exit.png")
        Me.imgComRptLet.Images.SetKeyName(4, "save.png")
        Me.imgComRptLet.Images.SetKeyName(5, "delete.png")
        Me.imgComRptLet.Images.SetKeyName(6, "email_send.PNG")
        '
        'txtStyleController
        '
        Me.txtStyleController.Appearance.BackColor = System.Drawing.Color.FloralWhite
        Me.txtStyleController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStyleController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtStyleController.Appearance.Options.UseBackColor = True
        Me.txtStyleController.Appearance.Options.UseFont = True
        Me.txtStyleController.Appearance.Options.UseForeColor = True
        Me.txtStyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.txtStyleController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.txtStyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.txtStyleController.AppearanceDisabled.Options.UseFont = True
        Me.txtStyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.txtStyleController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStyleController.AppearanceDropDown.Options.UseFont = True
        Me.txtStyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.txtStyleController.AppearanceFocused.BackColor = System.Drawing.Color.FloralWhite
        Me.txtStyleController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStyleController.AppearanceFocused.Options.UseBackColor = True
        Me.txtStyleController.AppearanceFocused.Options.UseFont = True
        Me.txtStyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStyleController.AppearanceReadOnly.Options.UseFont = True
        '
        'btncriteria
        '
        Me.btncriteria.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncriteria.Appearance.Options.UseFont = True
        Me.btncriteria.Appearance.Options.UseTextOptions = True
        Me.btncriteria.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.btncriteria.ImageOptions.ImageIndex = 0
        Me.btncriteria.ImageOptions.ImageList = Me.imgComRptLet
        Me.btncriteria.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btncriteria.Location = New System.Drawing.Point(6, 2)
        Me.btncriteria.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btncriteria.Name = "btncriteria"
        Me.btncriteria.Size = New System.Drawing.Size(36, 29)
        Me.btncriteria.TabIndex = 0
        Me.btncriteria.Text = "Set"
        Me.btncriteria.ToolTip = "Define Criteria (Ctrl+D)"
        '
        'btnExit
        '
        Me.btnExit.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Appearance.Options.UseFont = True
        Me.btnExit.ImageOptions.ImageIndex = 3
        Me.btnExit.ImageOptions.ImageList = Me.imgComRptLet
        Me.btnExit.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.btnExit.Location = New System.Drawing.Point(88, 2)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(36, 29)
        Me.btnExit.StyleController = Me.txtStyleController
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "Exit"
        Me.btnExit.ToolTip = "Close Window (Esc)"
        '
        'grpReportDest
        '
        Me.grpReportDest.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpReportDest.AppearanceCaption.Options.UseFont = True
        Me.grpReportDest.Controls.Add(Me.LabelControl76)
        Me.grpReportDest.Controls.Add(Me.nchkSelectAllClient)
        Me.grpReportDest.Controls.Add(Me.ddpTodate)
        Me.grpReportDest.Controls.Add(Me.CboReportType)
        Me.grpReportDest.Controls.Add(Me.GroupControl1)
        Me.grpReportDest.Controls.Add(Me.lblDateTo)
        Me.grpReportDest.Controls.Add(Me.lblSendOutput)
        Me.grpReportDest.Controls.Add(Me.ddpFromdate)
        Me.grpReportDest.Controls.Add(Me.lbldatefrom)
        Me.grpReportDest.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpReportDest.Location = New System.Drawing.Point(0, 0)
        Me.grpReportDest.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpReportDest.Name = "grpReportDest"
        Me.grpReportDest.Size = New System.Drawing.Size(893, 56)
        Me.grpReportDest.TabIndex = 0
        Me.grpReportDest.Text = "Report Destination"
        '
        'LabelControl76
        '
        Me.LabelControl76.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl76.Appearance.Options.UseFont = True
        Me.LabelControl76.Location = New System.Drawing.Point(649, 26)
        Me.LabelControl76.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl76.Name = "LabelControl76"
        Me.LabelControl76.Size = New System.Drawing.Size(42, 14)
        Me.LabelControl76.TabIndex = 12
        Me.LabelControl76.Text = "Contain"
        '
        'nchkSelectAllClient
        '
        Me.nchkSelectAllClient.Location = New System.Drawing.Point(705, 23)
        Me.nchkSelectAllClient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkSelectAllClient.Name = "nchkSelectAllClient"
        Me.nchkSelectAllClient.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 6.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nchkSelectAllClient.Properties.Appearance.Options.UseFont = True
        Me.nchkSelectAllClient.Properties.Caption = ""
        Me.nchkSelectAllClient.Size = New System.Drawing.Size(19, 19)
        Me.nchkSelectAllClient.TabIndex = 11
        '
        'ddpTodate
        '
        Me.ddpTodate.EditValue = Nothing
        Me.ddpTodate.Location = New System.Drawing.Point(497, 26)
        Me.ddpTodate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpTodate.Name = "ddpTodate"
        Me.ddpTodate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpTodate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpTodate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        Me.ddpTodate.Size = New System.Drawing.Size(136, 20)
        Me.ddpTodate.StyleController = Me.txtStyleController
        Me.ddpTodate.TabIndex = 2
        '
        'CboReportType
        '
        Me.CboReportType.Location = New System.Drawing.Point(81, 26)
        Me.CboReportType.Name = "CboReportType"
        Me.CboReportType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CboReportType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CboReportType.Size = New System.Drawing.Size(149, 20)
        Me.CboReportType.TabIndex = 0
        '
        'lblDateTo
        '
        Me.lblDateTo.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateTo.Appearance.Options.UseFont = True
        Me.lblDateTo.Location = New System.Drawing.Point(451, 27)
        Me.lblDateTo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblDateTo.Name = "lblDateTo"
        Me.lblDateTo.Size = New System.Drawing.Size(40, 14)
        Me.lblDateTo.StyleController = Me.lblStyleController
        Me.lblDateTo.TabIndex = 9
        Me.lblDateTo.Text = "Date To"
        '
        'lblStyleController
        '
        Me.lblStyleController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.Appearance.Options.UseFont = True
        Me.lblStyleController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.AppearanceDisabled.Options.UseFont = True
        Me.lblStyleController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.AppearanceDropDown.Options.UseFont = True
        Me.lblStyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.lblStyleController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.AppearanceFocused.Options.UseFont = True
        Me.lblStyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.AppearanceReadOnly.Options.UseFont = True
        '
        'lblSendOutput
        '
        Me.lblSendOutput.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSendOutput.Appearance.Options.UseFont = True
        Me.lblSendOutput.Location = New System.Drawing.Point(9, 27)
        Me.lblSendOutput.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblSendOutput.Name = "lblSendOutput"
        Me.lblSendOutput.Size = New System.Drawing.Size(60, 14)
        Me.lblSendOutput.StyleController = Me.lblStyleController
        Me.lblSendOutput.TabIndex = 1
        Me.lblSendOutput.Text = "Email Type"
        '
        'ddpFromdate
        '
        Me.ddpFromdate.EditValue = Nothing
        Me.ddpFromdate.Location = New System.Drawing.Point(295, 25)
        Me.ddpFromdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpFromdate.Name = "ddpFromdate"
        Me.ddpFromdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpFromdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpFromdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        Me.ddpFromdate.Size = New System.Drawing.Size(136, 20)
        Me.ddpFromdate.StyleController = Me.txtStyleController
        Me.ddpFromdate.TabIndex = 1
        '
        'lbldatefrom
        '
        Me.lbldatefrom.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldatefrom.Appearance.Options.UseFont = True
        Me.lbldatefrom.Location = New System.Drawing.Point(237, 26)
        Me.lbldatefrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbldatefrom.Name = "lbldatefrom"
        Me.lbldatefrom.Size = New System.Drawing.Size(52, 14)
        Me.lbldatefrom.StyleController = Me.lblStyleController
        Me.lbldatefrom.TabIndex = 6
        Me.lbldatefrom.Text = "Date From"
        '
        'GrConMain
        '
        Me.GrConMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConMain.Location = New System.Drawing.Point(0, 56)
        Me.GrConMain.MainView = Me.GrVwMain
        Me.GrConMain.Name = "GrConMain"
        Me.GrConMain.Size = New System.Drawing.Size(893, 301)
        Me.GrConMain.TabIndex = 4
        Me.GrConMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwMain})
        '
        'GrVwMain
        '
        Me.GrVwMain.GridControl = Me.GrConMain
        Me.GrVwMain.Name = "GrVwMain"
        Me.GrVwMain.OptionsBehavior.Editable = False
        Me.GrVwMain.OptionsView.ColumnAutoWidth = False
        '
        'FrmEmailSending
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(893, 357)
        Me.Controls.Add(Me.GrConMain)
        Me.Controls.Add(Me.grpReportDest)
        Me.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmEmailSending"
        Me.Text = "Send Internal Email"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.imgComRptLet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpReportDest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpReportDest.ResumeLayout(False)
        Me.grpReportDest.PerformLayout()
        CType(Me.nchkSelectAllClient.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CboReportType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblStyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrConMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

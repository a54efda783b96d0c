Partial Class frmcomrpt
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmcomrpt))
        Me.txtStyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblStyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblPageSkip = New DevExpress.XtraEditors.LabelControl()
        Me.lblDateTo = New DevExpress.XtraEditors.LabelControl()
        Me.ddpTodate = New DevExpress.XtraEditors.DateEdit()
        Me.ddpFromdate = New DevExpress.XtraEditors.DateEdit()
        Me.lbldatefrom = New DevExpress.XtraEditors.LabelControl()
        Me.chkPageSkip = New DevExpress.XtraEditors.CheckEdit()
        Me.cTxtFileName = New DevExpress.XtraEditors.TextEdit()
        Me.lblFileName = New DevExpress.XtraEditors.LabelControl()
        Me.lblSendOutput = New DevExpress.XtraEditors.LabelControl()
        Me.LESendOutput = New DevExpress.XtraEditors.LookUpEdit()
        Me.grpReportDest = New DevExpress.XtraEditors.GroupControl()
        Me.btncriteria = New DevExpress.XtraEditors.SimpleButton()
        Me.imglist = New DevExpress.Utils.ImageCollection(Me.components)
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton()
        Me.grpDateSelection = New DevExpress.XtraEditors.GroupControl()
        Me.rdoption = New DevExpress.XtraEditors.RadioGroup()
        Me.rdoptionInward = New DevExpress.XtraEditors.RadioGroup()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.UsrRptComFilter1 = New WindowsApplication1.usrRptComFilter()
        CType(Me.txtStyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblStyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPageSkip.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtFileName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LESendOutput.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpReportDest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpReportDest.SuspendLayout()
        CType(Me.imglist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpDateSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDateSelection.SuspendLayout()
        CType(Me.rdoption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rdoptionInward.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtStyleController
        '
        Me.txtStyleController.Appearance.BackColor = System.Drawing.Color.FloralWhite
        Me.txtStyleController.Appearance.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStyleController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtStyleController.Appearance.Options.UseBackColor = True
        Me.txtStyleController.Appearance.Options.UseFont = True
        Me.txtStyleController.Appearance.Options.UseForeColor = True
        Me.txtStyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.txtStyleController.AppearanceDisabled.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.txtStyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.txtStyleController.AppearanceDisabled.Options.UseFont = True
        Me.txtStyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.txtStyleController.AppearanceDropDown.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStyleController.AppearanceDropDown.Options.UseFont = True
        Me.txtStyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.txtStyleController.AppearanceFocused.BackColor = System.Drawing.Color.FloralWhite
        Me.txtStyleController.AppearanceFocused.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStyleController.AppearanceFocused.Options.UseBackColor = True
        Me.txtStyleController.AppearanceFocused.Options.UseFont = True
        Me.txtStyleController.AppearanceReadOnly.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStyleController.AppearanceReadOnly.Options.UseFont = True
        '
        'lblStyleController
        '
        Me.lblStyleController.Appearance.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.Appearance.Options.UseFont = True
        Me.lblStyleController.AppearanceDisabled.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.AppearanceDisabled.Options.UseFont = True
        Me.lblStyleController.AppearanceDropDown.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.AppearanceDropDown.Options.UseFont = True
        Me.lblStyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.lblStyleController.AppearanceFocused.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.AppearanceFocused.Options.UseFont = True
        Me.lblStyleController.AppearanceReadOnly.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.AppearanceReadOnly.Options.UseFont = True
        '
        'lblPageSkip
        '
        Me.lblPageSkip.Appearance.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPageSkip.Appearance.Options.UseFont = True
        Me.lblPageSkip.Location = New System.Drawing.Point(332, 53)
        Me.lblPageSkip.Margin = New System.Windows.Forms.Padding(2)
        Me.lblPageSkip.Name = StringStore.GetString(4892095)
        Me.lblPageSkip.Size = New System.Drawing.Size(48, 14)
        Me.lblPageSkip.StyleController = Me.lblStyleController
        Me.lblPageSkip.TabIndex = 10
        Me.lblPageSkip.Text = StringStore.GetString(1870864)
        '
        'lblDateTo
        '
        Me.lblDateTo.Appearance.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateTo.Appearance.Options.UseFont = True
        Me.lblDateTo.Location = New System.Drawing.Point(5, 46)
        Me.lblDateTo.Margin = New System.Windows.Forms.Padding(2)
        Me.lblDateTo.Name = StringStore.GetString(3678604)
        Me.lblDateTo.Size = New System.Drawing.Size(13, 14)
        Me.lblDateTo.StyleController = Me.lblStyleController
        Me.lblDateTo.TabIndex = 9
        Me.lblDateTo.Text = StringStore.GetString(1871176)
        '
        'ddpTodate
        '
        Me.ddpTodate.EditValue = Nothing
        Me.ddpTodate.Location = New System.Drawing.Point(35, 44)
        Me.ddpTodate.Margin = New System.Windows.Forms.Padding(2)
        Me.ddpTodate.Name = StringStore.GetString(1870906)
        Me.ddpTodate.Properties.Appearance.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpTodate.Properties.Appearance.Options.UseFont = True
        Me.ddpTodate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpTodate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpTodate.Size = New System.Drawing.Size(83, 20)
        Me.ddpTodate.StyleController = Me.txtStyleController
        Me.ddpTodate.TabIndex = 1
        '
        'ddpFromdate
        '
        Me.ddpFromdate.EditValue = Nothing
        Me.ddpFromdate.Location = New System.Drawing.Point(35, 22)
        Me.ddpFromdate.Margin = New System.Windows.Forms.Padding(2)
        Me.ddpFromdate.Name = StringStore.GetString(1870883)
        Me.ddpFromdate.Properties.Appearance.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpFromdate.Properties.Appearance.Options.UseFont = True
        Me.ddpFromdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpFromdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpFromdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpFromdate.Size = New System.Drawing.Size(83, 20)
        Me.ddpFromdate.StyleController = Me.txtStyleController
        Me.ddpFromdate.TabIndex = 0
        '
        'lbldatefrom
        '
        Me.lbldatefrom.Appearance.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldatefrom.Appearance.Options.UseFont = True
        Me.lbldatefrom.Location = New System.Drawing.Point(5, 24)
        Me.lbldatefrom.Margin = New System.Windows.Forms.Padding(2)
        Me.lbldatefrom.Name = StringStore.GetString(3678623)
        Me.lbldatefrom.Size = New System.Drawing.Size(25, 14)
        Me.lbldatefrom.StyleController = Me.lblStyleController
        Me.lbldatefrom.TabIndex = 6
        Me.lbldatefrom.Text = StringStore.GetString(1797114)
        '
        'chkPageSkip
        '
        Me.chkPageSkip.Location = New System.Drawing.Point(394, 51)
        Me.chkPageSkip.Margin = New System.Windows.Forms.Padding(2)
        Me.chkPageSkip.Name = StringStore.GetString(1870841)
        Me.chkPageSkip.Properties.Caption = StringStore.GetString(4892118)
        Me.chkPageSkip.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkPageSkip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPageSkip.Size = New System.Drawing.Size(14, 19)
        Me.chkPageSkip.StyleController = Me.lblStyleController
        Me.chkPageSkip.TabIndex = 2
        '
        'cTxtFileName
        '
        Me.cTxtFileName.EnterMoveNextControl = True
        Me.cTxtFileName.Location = New System.Drawing.Point(86, 44)
        Me.cTxtFileName.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtFileName.Name = StringStore.GetString(1870950)
        Me.cTxtFileName.Properties.Appearance.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFileName.Properties.Appearance.Options.UseFont = True
        Me.cTxtFileName.Size = New System.Drawing.Size(96, 20)
        Me.cTxtFileName.StyleController = Me.txtStyleController
        Me.cTxtFileName.TabIndex = 1
        '
        'lblFileName
        '
        Me.lblFileName.Appearance.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.Appearance.Options.UseFont = True
        Me.lblFileName.Location = New System.Drawing.Point(5, 45)
        Me.lblFileName.Margin = New System.Windows.Forms.Padding(2)
        Me.lblFileName.Name = StringStore.GetString(4892133)
        Me.lblFileName.Size = New System.Drawing.Size(49, 14)
        Me.lblFileName.StyleController = Me.lblStyleController
        Me.lblFileName.TabIndex = 2
        Me.lblFileName.Text = StringStore.GetString(1871095)
        '
        'lblSendOutput
        '
        Me.lblSendOutput.Appearance.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSendOutput.Appearance.Options.UseFont = True
        Me.lblSendOutput.Location = New System.Drawing.Point(5, 24)
        Me.lblSendOutput.Margin = New System.Windows.Forms.Padding(2)
        Me.lblSendOutput.Name = StringStore.GetString(1871039)
        Me.lblSendOutput.Size = New System.Drawing.Size(82, 14)
        Me.lblSendOutput.StyleController = Me.lblStyleController
        Me.lblSendOutput.TabIndex = 1
        Me.lblSendOutput.Text = StringStore.GetString(1871066)
        '
        'LESendOutput
        '
        Me.LESendOutput.EnterMoveNextControl = True
        Me.LESendOutput.Location = New System.Drawing.Point(86, 22)
        Me.LESendOutput.Margin = New System.Windows.Forms.Padding(2)
        Me.LESendOutput.Name = StringStore.GetString(1870925)
        Me.LESendOutput.Properties.Appearance.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LESendOutput.Properties.Appearance.Options.UseFont = True
        Me.LESendOutput.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LESendOutput.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.LESendOutput.Size = New System.Drawing.Size(96, 20)
        Me.LESendOutput.StyleController = Me.txtStyleController
        Me.LESendOutput.TabIndex = 0
        '
        'grpReportDest
        '
        Me.grpReportDest.AppearanceCaption.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpReportDest.AppearanceCaption.Options.UseFont = True
        Me.grpReportDest.Controls.Add(Me.cTxtFileName)
        Me.grpReportDest.Controls.Add(Me.LESendOutput)
        Me.grpReportDest.Controls.Add(Me.lblSendOutput)
        Me.grpReportDest.Controls.Add(Me.lblFileName)
        Me.grpReportDest.Location = New System.Drawing.Point(6, 2)
        Me.grpReportDest.Margin = New System.Windows.Forms.Padding(2)
        Me.grpReportDest.Name = StringStore.GetString(1870975)
        Me.grpReportDest.Size = New System.Drawing.Size(188, 71)
        Me.grpReportDest.TabIndex = 0
        Me.grpReportDest.Text = StringStore.GetString(1871002)
        '
        'btncriteria
        '
        Me.btncriteria.Appearance.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncriteria.Appearance.Options.UseFont = True
        Me.btncriteria.Appearance.Options.UseTextOptions = True
        Me.btncriteria.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.btncriteria.ImageOptions.Image = CType(resources.GetObject(StringStore.GetString(4892156)), System.Drawing.Image)
        Me.btncriteria.ImageOptions.ImageIndex = 0
        Me.btncriteria.ImageOptions.ImageList = Me.imglist
        Me.btncriteria.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btncriteria.Location = New System.Drawing.Point(8, 8)
        Me.btncriteria.Margin = New System.Windows.Forms.Padding(2)
        Me.btncriteria.Name = StringStore.GetString(4626887)
        Me.btncriteria.Size = New System.Drawing.Size(36, 30)
        Me.btncriteria.StyleController = Me.lblStyleController
        Me.btncriteria.TabIndex = 0
        Me.btncriteria.Text = StringStore.GetString(71298)
        Me.btncriteria.ToolTip = StringStore.GetString(4892217)
        '
        'imglist
        '
        Me.imglist.ImageSize = New System.Drawing.Size(24, 24)
        Me.imglist.ImageStream = CType(resources.GetObject(StringStore.GetString(1870610)), DevExpress.Utils.ImageCollectionStreamer)
        Me.imglist.Images.SetKeyName(0, StringStore.GetString(1144842))
        Me.imglist.Images.SetKeyName(1, StringStore.GetString(1870649))
        Me.imglist.Images.SetKeyName(2, StringStore.GetString(1870668))
        '
        'btnExit
        '
        Me.btnExit.Appearance.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Appearance.Options.UseFont = True
        Me.btnExit.ImageOptions.Image = CType(resources.GetObject(StringStore.GetString(2824483)), System.Drawing.Image)
        Me.btnExit.ImageOptions.ImageIndex = 2
        Me.btnExit.ImageOptions.ImageList = Me.imglist
        Me.btnExit.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(88, 9)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(2)
        Me.btnExit.Name = StringStore.GetString(1231993)
        Me.btnExit.Size = New System.Drawing.Size(36, 30)
        Me.btnExit.StyleController = Me.lblStyleController
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = StringStore.GetString(71289)
        Me.btnExit.ToolTip = StringStore.GetString(3678559)
        '
        'btnOk
        '
        Me.btnOk.Appearance.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.Appearance.Options.UseFont = True
        Me.btnOk.ImageOptions.Image = CType(resources.GetObject(StringStore.GetString(4892268)), System.Drawing.Image)
        Me.btnOk.ImageOptions.ImageIndex = 1
        Me.btnOk.ImageOptions.ImageList = Me.imglist
        Me.btnOk.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnOk.Location = New System.Drawing.Point(48, 9)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(2)
        Me.btnOk.Name = StringStore.GetString(4892317)
        Me.btnOk.Size = New System.Drawing.Size(36, 30)
        Me.btnOk.StyleController = Me.lblStyleController
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = StringStore.GetString(4892328)
        Me.btnOk.ToolTip = StringStore.GetString(4892335)
        '
        'grpDateSelection
        '
        Me.grpDateSelection.AppearanceCaption.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDateSelection.AppearanceCaption.Options.UseFont = True
        Me.grpDateSelection.Controls.Add(Me.lblDateTo)
        Me.grpDateSelection.Controls.Add(Me.ddpFromdate)
        Me.grpDateSelection.Controls.Add(Me.ddpTodate)
        Me.grpDateSelection.Controls.Add(Me.lbldatefrom)
        Me.grpDateSelection.Location = New System.Drawing.Point(198, 2)
        Me.grpDateSelection.Margin = New System.Windows.Forms.Padding(2)
        Me.grpDateSelection.Name = StringStore.GetString(1871114)
        Me.grpDateSelection.Size = New System.Drawing.Size(122, 71)
        Me.grpDateSelection.TabIndex = 1
        Me.grpDateSelection.Text = StringStore.GetString(1871147)
        '
        'rdoption
        '
        Me.rdoption.Location = New System.Drawing.Point(326, 5)
        Me.rdoption.Margin = New System.Windows.Forms.Padding(2)
        Me.rdoption.Name = StringStore.GetString(1870718)
        Me.rdoption.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.rdoption.Properties.Appearance.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoption.Properties.Appearance.Options.UseBackColor = True
        Me.rdoption.Properties.Appearance.Options.UseFont = True
        Me.rdoption.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.rdoption.Properties.Columns = 1
        Me.rdoption.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, StringStore.GetString(1870735)), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, StringStore.GetString(1870750))})
        Me.rdoption.Size = New System.Drawing.Size(58, 38)
        Me.rdoption.StyleController = Me.lblStyleController
        Me.rdoption.TabIndex = 3
        '
        'rdoptionInward
        '
        Me.rdoptionInward.Location = New System.Drawing.Point(318, 2)
        Me.rdoptionInward.Margin = New System.Windows.Forms.Padding(2)
        Me.rdoptionInward.Name = StringStore.GetString(1870782)
        Me.rdoptionInward.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.rdoptionInward.Properties.Appearance.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoptionInward.Properties.Appearance.Options.UseBackColor = True
        Me.rdoptionInward.Properties.Appearance.Options.UseFont = True
        Me.rdoptionInward.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.rdoptionInward.Properties.Columns = 1
        Me.rdoptionInward.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, StringStore.GetString(1870811)), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, StringStore.GetString(1870828))})
        Me.rdoptionInward.Size = New System.Drawing.Size(67, 38)
        Me.rdoptionInward.StyleController = Me.lblStyleController
        Me.rdoptionInward.TabIndex = 2
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GroupControl1.Controls.Add(Me.btncriteria)
        Me.GroupControl1.Controls.Add(Me.btnOk)
        Me.GroupControl1.Controls.Add(Me.btnExit)
        Me.GroupControl1.Location = New System.Drawing.Point(385, 2)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl1.Name = StringStore.GetString(1733247)
        Me.GroupControl1.ShowCaption = False
        Me.GroupControl1.Size = New System.Drawing.Size(130, 49)
        Me.GroupControl1.TabIndex = 4
        Me.GroupControl1.Text = StringStore.GetString(1871147)
        '
        'UsrRptComFilter1
        '
        Me.UsrRptComFilter1.Appearance.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UsrRptComFilter1.Appearance.Options.UseFont = True
        Me.UsrRptComFilter1.Location = New System.Drawing.Point(6, 82)
        Me.UsrRptComFilter1.Margin = New System.Windows.Forms.Padding(2)
        Me.UsrRptComFilter1.Name = StringStore.GetString(1871181)
        Me.UsrRptComFilter1.pcFileOtherdata = Nothing
        Me.UsrRptComFilter1.pcRdtext = ""
        Me.UsrRptComFilter1.pcResultData = ""
        Me.UsrRptComFilter1.pcRptFromDate = ""
        Me.UsrRptComFilter1.pcRptOption = ""
        Me.UsrRptComFilter1.pcRptToDate = ""
        Me.UsrRptComFilter1.Size = New System.Drawing.Size(503, 367)
        Me.UsrRptComFilter1.TabIndex = 5
        '
        'frmcomrpt
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(515, 460)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.UsrRptComFilter1)
        Me.Controls.Add(Me.rdoption)
        Me.Controls.Add(Me.lblPageSkip)
        Me.Controls.Add(Me.grpDateSelection)
        Me.Controls.Add(Me.grpReportDest)
        Me.Controls.Add(Me.chkPageSkip)
        Me.Controls.Add(Me.rdoptionInward)
        Me.Font = New System.Drawing.Font(StringStore.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject(StringStore.GetString(1131262)), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(705, 623)
        Me.MinimumSize = New System.Drawing.Size(525, 488)
        Me.Name = StringStore.GetString(4892386)
        Me.Text = StringStore.GetString(4892405)
        CType(Me.txtStyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblStyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPageSkip.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtFileName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LESendOutput.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpReportDest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpReportDest.ResumeLayout(False)
        Me.grpReportDest.PerformLayout()
        CType(Me.imglist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpDateSelection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDateSelection.ResumeLayout(False)
        Me.grpDateSelection.PerformLayout()
        CType(Me.rdoption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rdoptionInward.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

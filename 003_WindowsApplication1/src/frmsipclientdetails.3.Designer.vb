<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSIPclientDetails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSIPclientDetails))
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtBranchregion = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtClientname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtUCCcode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBranchname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtSIPrefno = New DevExpress.XtraEditors.TextEdit()
        Me.cmbSIPstatus = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtTenure = New DevExpress.XtraEditors.TextEdit()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar5 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImgSIP = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.leTriggerDate = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtAuthoUser = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAuthoStatus = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtFreqauncy = New DevExpress.XtraEditors.TextEdit()
        Me.dPeriodTo = New DevExpress.XtraEditors.DateEdit()
        Me.dPeriodfrom = New DevExpress.XtraEditors.DateEdit()
        Me.grconSIPclientdet = New DevExpress.XtraGrid.GridControl()
        Me.grvwSIPclientDet = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepoleScripCode = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepoleScripName = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.ctxtBranchregion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtUCCcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBranchname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSIPrefno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSIPstatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.ctxtTenure.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgSIP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leTriggerDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAuthoUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAuthoStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFreqauncy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dPeriodTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dPeriodTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dPeriodfrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dPeriodfrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconSIPclientdet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwSIPclientDet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepoleScripCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepoleScripName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 28)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(70, 16)
        Me.LabelControl1.StyleController = Me.stccTextController
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "SIP Ref No."
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(227, 28)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(65, 16)
        Me.LabelControl2.StyleController = Me.stccTextController
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "SIP Status"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(497, 28)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(81, 16)
        Me.LabelControl3.StyleController = Me.stccTextController
        Me.LabelControl3.TabIndex = 2
        Me.LabelControl3.Text = "Branch Name"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(12, 53)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(61, 16)
        Me.LabelControl4.StyleController = Me.stccTextController
        Me.LabelControl4.TabIndex = 3
        Me.LabelControl4.Text = "UCC Code"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(497, 53)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(87, 16)
        Me.LabelControl5.StyleController = Me.stccTextController
        Me.LabelControl5.TabIndex = 4
        Me.LabelControl5.Text = "Branch Region"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(411, 32)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(72, 16)
        Me.LabelControl6.StyleController = Me.stccTextController
        Me.LabelControl6.TabIndex = 5
        Me.LabelControl6.Text = "Period From"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(597, 30)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(56, 16)
        Me.LabelControl7.StyleController = Me.stccTextController
        Me.LabelControl7.TabIndex = 6
        Me.LabelControl7.Text = "Period To"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(206, 59)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(83, 16)
        Me.LabelControl8.StyleController = Me.stccTextController
        Me.LabelControl8.TabIndex = 7
        Me.LabelControl8.Text = "Auth. Remark"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(11, 59)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(61, 16)
        Me.LabelControl9.StyleController = Me.stccTextController
        Me.LabelControl9.TabIndex = 8
        Me.LabelControl9.Text = "Frequency"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(411, 59)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(61, 16)
        Me.LabelControl11.StyleController = Me.stccTextController
        Me.LabelControl11.TabIndex = 10
        Me.LabelControl11.Text = "Auth User"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(11, 32)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(73, 16)
        Me.LabelControl12.StyleController = Me.stccTextController
        Me.LabelControl12.TabIndex = 11
        Me.LabelControl12.Text = "Trigger Date"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.ctxtBranchregion)
        Me.GroupControl1.Controls.Add(Me.ctxtClientname)
        Me.GroupControl1.Controls.Add(Me.ctxtUCCcode)
        Me.GroupControl1.Controls.Add(Me.ctxtBranchname)
        Me.GroupControl1.Controls.Add(Me.ctxtSIPrefno)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.LabelControl5)
        Me.GroupControl1.Controls.Add(Me.cmbSIPstatus)
        Me.GroupControl1.Location = New System.Drawing.Point(2, 33)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(769, 78)
        Me.GroupControl1.TabIndex = 13
        '
        'ctxtBranchregion
        '
        Me.ctxtBranchregion.Location = New System.Drawing.Point(589, 50)
        Me.ctxtBranchregion.Name = "ctxtBranchregion"
        Me.ctxtBranchregion.Size = New System.Drawing.Size(173, 22)
        Me.ctxtBranchregion.StyleController = Me.stccTextController
        Me.ctxtBranchregion.TabIndex = 5
        '
        'ctxtClientname
        '
        Me.ctxtClientname.Location = New System.Drawing.Point(225, 50)
        Me.ctxtClientname.Name = "ctxtClientname"
        Me.ctxtClientname.Size = New System.Drawing.Size(266, 22)
        Me.ctxtClientname.StyleController = Me.stccTextController
        Me.ctxtClientname.TabIndex = 4
        '
        'ctxtUCCcode
        '
        Me.ctxtUCCcode.Location = New System.Drawing.Point(93, 50)
        Me.ctxtUCCcode.Name = "ctxtUCCcode"
        Me.ctxtUCCcode.Size = New System.Drawing.Size(126, 22)
        Me.ctxtUCCcode.StyleController = Me.stccTextController
        Me.ctxtUCCcode.TabIndex = 3
        '
        'ctxtBranchname
        '
        Me.ctxtBranchname.Location = New System.Drawing.Point(589, 25)
        Me.ctxtBranchname.Name = "ctxtBranchname"
        Me.ctxtBranchname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBranchname.Size = New System.Drawing.Size(173, 22)
        Me.ctxtBranchname.StyleController = Me.stccTextController
        Me.ctxtBranchname.TabIndex = 2
        '
        'ctxtSIPrefno
        '
        Me.ctxtSIPrefno.Location = New System.Drawing.Point(93, 25)
        Me.ctxtSIPrefno.Name = "ctxtSIPrefno"
        Me.ctxtSIPrefno.Size = New System.Drawing.Size(128, 22)
        Me.ctxtSIPrefno.StyleController = Me.stccTextController
        Me.ctxtSIPrefno.TabIndex = 0
        '
        'cmbSIPstatus
        '
        Me.cmbSIPstatus.Location = New System.Drawing.Point(298, 25)
        Me.cmbSIPstatus.Name = "cmbSIPstatus"
        Me.cmbSIPstatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbSIPstatus.Properties.Items.AddRange(New Object() {"Active", "Suspend", "Close", "Verify", "Reject"})
        Me.cmbSIPstatus.Size = New System.Drawing.Size(193, 22)
        Me.cmbSIPstatus.StyleController = Me.stccTextController
        Me.cmbSIPstatus.TabIndex = 1
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.ctxtTenure)
        Me.GroupControl2.Controls.Add(Me.LabelControl10)
        Me.GroupControl2.Controls.Add(Me.leTriggerDate)
        Me.GroupControl2.Controls.Add(Me.ctxtAuthoUser)
        Me.GroupControl2.Controls.Add(Me.ctxtAuthoStatus)
        Me.GroupControl2.Controls.Add(Me.ctxtFreqauncy)
        Me.GroupControl2.Controls.Add(Me.dPeriodTo)
        Me.GroupControl2.Controls.Add(Me.dPeriodfrom)
        Me.GroupControl2.Controls.Add(Me.LabelControl6)
        Me.GroupControl2.Controls.Add(Me.LabelControl7)
        Me.GroupControl2.Controls.Add(Me.LabelControl8)
        Me.GroupControl2.Controls.Add(Me.LabelControl9)
        Me.GroupControl2.Controls.Add(Me.LabelControl12)
        Me.GroupControl2.Controls.Add(Me.LabelControl11)
        Me.GroupControl2.Location = New System.Drawing.Point(2, 117)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(769, 85)
        Me.GroupControl2.TabIndex = 14
        '
        'ctxtTenure
        '
        Me.ctxtTenure.Location = New System.Drawing.Point(298, 29)
        Me.ctxtTenure.MenuManager = Me.brMainMenu
        Me.ctxtTenure.Name = "ctxtTenure"
        Me.ctxtTenure.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtTenure.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.ctxtTenure.Size = New System.Drawing.Size(109, 22)
        Me.ctxtTenure.StyleController = Me.stccTextController
        Me.ctxtTenure.TabIndex = 1
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar5})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImgSIP
        Me.brMainMenu.MaxItemId = 0
        '
        'Bar5
        '
        Me.Bar5.BarName = "Main menu"
        Me.Bar5.DockCol = 0
        Me.Bar5.DockRow = 0
        Me.Bar5.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar5.FloatLocation = New System.Drawing.Point(456, 145)
        Me.Bar5.OptionsBar.AllowQuickCustomization = False
        Me.Bar5.OptionsBar.DisableClose = True
        Me.Bar5.OptionsBar.DisableCustomization = True
        Me.Bar5.OptionsBar.DrawBorder = False
        Me.Bar5.OptionsBar.RotateWhenVertical = False
        Me.Bar5.OptionsBar.UseWholeRow = True
        Me.Bar5.Text = "Main menu"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Size = New System.Drawing.Size(778, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 402)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Size = New System.Drawing.Size(778, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 373)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(778, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 373)
        '
        'ImgSIP
        '
        Me.ImgSIP.ImageStream = CType(resources.GetObject("ImgSIP.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgSIP.Images.SetKeyName(0, "LD_ADD.png")
        Me.ImgSIP.Images.SetKeyName(1, "LD_EDIT.png")
        Me.ImgSIP.Images.SetKeyName(2, "LD_SAVE.png")
        Me.ImgSIP.InsertImage(My.Resources.Resources.LD_SEARCH, "LD_SEARCH", GetType(My.Resources.Resources), 3)
        Me.ImgSIP.Images.SetKeyName(3, "LD_SEARCH")
        Me.ImgSIP.Images.SetKeyName(4, "LD_Browse.png")
        Me.ImgSIP.Images.SetKeyName(5, "LD_EXIT.png")
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(206, 32)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(42, 16)
        Me.LabelControl10.StyleController = Me.stccTextController
        Me.LabelControl10.TabIndex = 26
        Me.LabelControl10.Text = "Tenure"
        '
        'leTriggerDate
        '
        Me.leTriggerDate.Location = New System.Drawing.Point(93, 29)
        Me.leTriggerDate.MenuManager = Me.brMainMenu
        Me.leTriggerDate.Name = "leTriggerDate"
        Me.leTriggerDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leTriggerDate.Properties.NullText = ""
        Me.leTriggerDate.Size = New System.Drawing.Size(107, 22)
        Me.leTriggerDate.StyleController = Me.stccTextController
        Me.leTriggerDate.TabIndex = 0
        '
        'ctxtAuthoUser
        '
        Me.ctxtAuthoUser.Enabled = False
        Me.ctxtAuthoUser.Location = New System.Drawing.Point(491, 56)
        Me.ctxtAuthoUser.Name = "ctxtAuthoUser"
        Me.ctxtAuthoUser.Size = New System.Drawing.Size(101, 22)
        Me.ctxtAuthoUser.StyleController = Me.stccTextController
        Me.ctxtAuthoUser.TabIndex = 6
        '
        'ctxtAuthoStatus
        '
        Me.ctxtAuthoStatus.Location = New System.Drawing.Point(298, 56)
        Me.ctxtAuthoStatus.Name = "ctxtAuthoStatus"
        Me.ctxtAuthoStatus.Size = New System.Drawing.Size(110, 22)
        Me.ctxtAuthoStatus.StyleController = Me.stccTextController
        Me.ctxtAuthoStatus.TabIndex = 5
        '
        'ctxtFreqauncy
        '
        Me.ctxtFreqauncy.EditValue = "Monthly"
        Me.ctxtFreqauncy.Location = New System.Drawing.Point(93, 56)
        Me.ctxtFreqauncy.Name = "ctxtFreqauncy"
        Me.ctxtFreqauncy.Size = New System.Drawing.Size(107, 22)
        Me.ctxtFreqauncy.StyleController = Me.stccTextController
        Me.ctxtFreqauncy.TabIndex = 4
        Me.ctxtFreqauncy.ToolTipTitle = " "
        '
        'dPeriodTo
        '
        Me.dPeriodTo.AllowDrop = True
        Me.dPeriodTo.EditValue = New Date(2018, 7, 26, 14, 25, 40, 0)
        Me.dPeriodTo.Location = New System.Drawing.Point(660, 29)
        Me.dPeriodTo.Name = "dPeriodTo"
        Me.dPeriodTo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.dPeriodTo.Properties.AutoHeight = False
        Me.dPeriodTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dPeriodTo.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dPeriodTo.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dPeriodTo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dPeriodTo.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dPeriodTo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dPeriodTo.Properties.NullDate = New Date(2018, 7, 26, 19, 50, 4, 0)
        Me.dPeriodTo.Size = New System.Drawing.Size(102, 22)
        Me.dPeriodTo.StyleController = Me.stccTextController
        Me.dPeriodTo.TabIndex = 3
        '
        'dPeriodfrom
        '
        Me.dPeriodfrom.AllowDrop = True
        Me.dPeriodfrom.EditValue = New Date(2018, 7, 26, 14, 25, 25, 0)
        Me.dPeriodfrom.Location = New System.Drawing.Point(491, 29)
        Me.dPeriodfrom.Name = "dPeriodfrom"
        Me.dPeriodfrom.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.dPeriodfrom.Properties.AutoHeight = False
        Me.dPeriodfrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dPeriodfrom.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dPeriodfrom.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dPeriodfrom.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dPeriodfrom.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dPeriodfrom.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dPeriodfrom.Properties.NullDate = New Date(2018, 7, 26, 19, 50, 4, 0)
        Me.dPeriodfrom.Size = New System.Drawing.Size(101, 22)
        Me.dPeriodfrom.StyleController = Me.stccTextController
        Me.dPeriodfrom.TabIndex = 2
        '
        'grconSIPclientdet
        '
        Me.grconSIPclientdet.Location = New System.Drawing.Point(4, 205)
        Me.grconSIPclientdet.MainView = Me.grvwSIPclientDet
        Me.grconSIPclientdet.Name = "grconSIPclientdet"
        Me.grconSIPclientdet.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepoleScripCode, Me.RepoleScripName})
        Me.grconSIPclientdet.Size = New System.Drawing.Size(767, 193)
        Me.grconSIPclientdet.TabIndex = 0
        Me.grconSIPclientdet.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwSIPclientDet})
        '
        'grvwSIPclientDet
        '
        Me.grvwSIPclientDet.GridControl = Me.grconSIPclientdet
        Me.grvwSIPclientDet.Name = "grvwSIPclientDet"
        Me.grvwSIPclientDet.OptionsView.ShowAutoFilterRow = True
        Me.grvwSIPclientDet.OptionsView.ShowGroupPanel = False
        '
        'RepoleScripCode
        '
        Me.RepoleScripCode.AutoHeight = False
        Me.RepoleScripCode.Name = "RepoleScripCode"
        '
        'RepoleScripName
        '
        Me.RepoleScripName.AutoHeight = False
        Me.RepoleScripName.Name = "RepoleScripName"
        '
        'frmSIPclientDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(778, 402)
        Me.Controls.Add(Me.grconSIPclientdet)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmSIPclientDetails"
        Me.Text = "SIP Client Details"
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.ctxtBranchregion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtUCCcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBranchname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSIPrefno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSIPstatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.ctxtTenure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgSIP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leTriggerDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAuthoUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAuthoStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFreqauncy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dPeriodTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dPeriodTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dPeriodfrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dPeriodfrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconSIPclientdet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwSIPclientDet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepoleScripCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepoleScripName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

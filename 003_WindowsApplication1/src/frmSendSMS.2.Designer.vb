Partial Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSendSMS))
        Me.stcLabelcontroller = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stcTextcontroller = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.SpneMinutes = New DevExpress.XtraEditors.SpinEdit()
        Me.chkAutoRefresh = New DevExpress.XtraEditors.CheckEdit()
        Me.chkDefaultMessage = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.dtTodate = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.dtFromDate = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.leSMSProvider = New DevExpress.XtraEditors.LookUpEdit()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.imgErrorLog = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.grconSMSDetail = New DevExpress.XtraGrid.GridControl()
        Me.grvwSMSDetail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tbpage = New DevExpress.XtraTab.XtraTabControl()
        Me.tbpagSendSMS = New DevExpress.XtraTab.XtraTabPage()
        Me.chkClearAllSend = New DevExpress.XtraEditors.CheckEdit()
        Me.chkSelectAllSend = New DevExpress.XtraEditors.CheckEdit()
        Me.tbpagSetting = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.grConSMSType = New DevExpress.XtraGrid.GridControl()
        Me.grvwSMSType = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.grConMessage = New DevExpress.XtraGrid.GridControl()
        Me.grvwMessage = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.chkMessageEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.tbpagViewLog = New DevExpress.XtraTab.XtraTabPage()
        Me.chkClearAllResend = New DevExpress.XtraEditors.CheckEdit()
        Me.chkSelectAllResend = New DevExpress.XtraEditors.CheckEdit()
        Me.grconViewLog = New DevExpress.XtraGrid.GridControl()
        Me.grvwViewLog = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tmAutoRefresh = New System.Windows.Forms.Timer(Me.components)
        CType(Me.stcLabelcontroller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcTextcontroller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpneMinutes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAutoRefresh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDefaultMessage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.dtTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTodate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtFromDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtFromDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leSMSProvider.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgErrorLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconSMSDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwSMSDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbpage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpage.SuspendLayout()
        Me.tbpagSendSMS.SuspendLayout()
        CType(Me.chkClearAllSend.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSelectAllSend.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagSetting.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.grConSMSType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwSMSType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.grConMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMessageEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagViewLog.SuspendLayout()
        CType(Me.chkClearAllResend.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSelectAllResend.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconViewLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwViewLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stcLabelcontroller
        '
        Me.stcLabelcontroller.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.Appearance.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceDisabled.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDropDown.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceDropDown.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDropDownHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceFocused.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceReadOnly.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceReadOnly.Options.UseFont = True
        '
        'stcTextcontroller
        '
        Me.stcTextcontroller.Appearance.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.Appearance.Options.UseBackColor = True
        Me.stcTextcontroller.Appearance.Options.UseFont = True
        Me.stcTextcontroller.Appearance.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stcTextcontroller.AppearanceDisabled.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDisabled.Options.UseFont = True
        Me.stcTextcontroller.AppearanceDisabled.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceDropDown.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.AppearanceDropDown.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDropDown.Options.UseFont = True
        Me.stcTextcontroller.AppearanceDropDown.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceDropDownHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcTextcontroller.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stcTextcontroller.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.AppearanceFocused.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceFocused.Options.UseFont = True
        Me.stcTextcontroller.AppearanceFocused.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceReadOnly.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseFont = True
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseForeColor = True
        '
        'SpneMinutes
        '
        Me.SpneMinutes.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SpneMinutes.Location = New System.Drawing.Point(674, 32)
        Me.SpneMinutes.Margin = New System.Windows.Forms.Padding(2)
        Me.SpneMinutes.Name = "SpneMinutes"
        Me.SpneMinutes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.SpneMinutes.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.SpneMinutes.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SpneMinutes.Size = New System.Drawing.Size(42, 20)
        Me.SpneMinutes.TabIndex = 16
        '
        'chkAutoRefresh
        '
        Me.chkAutoRefresh.Location = New System.Drawing.Point(698, 12)
        Me.chkAutoRefresh.Margin = New System.Windows.Forms.Padding(2)
        Me.chkAutoRefresh.Name = "chkAutoRefresh"
        Me.chkAutoRefresh.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoRefresh.Properties.Appearance.Options.UseFont = True
        Me.chkAutoRefresh.Properties.Caption = ""
        Me.chkAutoRefresh.Size = New System.Drawing.Size(18, 19)
        Me.chkAutoRefresh.TabIndex = 13
        '
        'chkDefaultMessage
        '
        Me.chkDefaultMessage.Location = New System.Drawing.Point(530, 32)
        Me.chkDefaultMessage.Margin = New System.Windows.Forms.Padding(2)
        Me.chkDefaultMessage.Name = "chkDefaultMessage"
        Me.chkDefaultMessage.Properties.Caption = ""
        Me.chkDefaultMessage.Size = New System.Drawing.Size(17, 19)
        Me.chkDefaultMessage.TabIndex = 6
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(352, 32)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(103, 14)
        Me.LabelControl3.StyleController = Me.stcLabelcontroller
        Me.LabelControl3.TabIndex = 5
        Me.LabelControl3.Text = "Default Message"
        '
        'GroupControl5
        '
        Me.GroupControl5.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl5.Appearance.Options.UseFont = True
        Me.GroupControl5.AppearanceCaption.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl5.AppearanceCaption.Options.UseFont = True
        Me.GroupControl5.Controls.Add(Me.LabelControl1)
        Me.GroupControl5.Controls.Add(Me.dtTodate)
        Me.GroupControl5.Controls.Add(Me.LabelControl2)
        Me.GroupControl5.Controls.Add(Me.LabelControl9)
        Me.GroupControl5.Controls.Add(Me.dtFromDate)
        Me.GroupControl5.Controls.Add(Me.LabelControl8)
        Me.GroupControl5.Controls.Add(Me.LabelControl6)
        Me.GroupControl5.Controls.Add(Me.SpneMinutes)
        Me.GroupControl5.Controls.Add(Me.LabelControl4)
        Me.GroupControl5.Controls.Add(Me.chkAutoRefresh)
        Me.GroupControl5.Controls.Add(Me.chkDefaultMessage)
        Me.GroupControl5.Controls.Add(Me.leSMSProvider)
        Me.GroupControl5.Controls.Add(Me.LabelControl3)
        Me.GroupControl5.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl5.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl5.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.ShowCaption = False
        Me.GroupControl5.Size = New System.Drawing.Size(762, 67)
        Me.GroupControl5.TabIndex = 14
        Me.GroupControl5.Text = "SMS Detail"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(13, 32)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(25, 14)
        Me.LabelControl1.StyleController = Me.stcLabelcontroller
        Me.LabelControl1.TabIndex = 31
        Me.LabelControl1.Text = "--or--"
        '
        'dtTodate
        '
        Me.dtTodate.EditValue = Nothing
        Me.dtTodate.Location = New System.Drawing.Point(190, 32)
        Me.dtTodate.Name = "dtTodate"
        Me.dtTodate.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTodate.Properties.Appearance.Options.UseFont = True
        Me.dtTodate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtTodate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTodate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtTodate.Size = New System.Drawing.Size(113, 20)
        Me.dtTodate.StyleController = Me.stcTextcontroller
        Me.dtTodate.TabIndex = 9
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(171, 32)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(13, 14)
        Me.LabelControl2.StyleController = Me.stcLabelcontroller
        Me.LabelControl2.TabIndex = 7
        Me.LabelControl2.Text = "To"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Location = New System.Drawing.Point(13, 9)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(121, 12)
        Me.LabelControl9.StyleController = Me.stcLabelcontroller
        Me.LabelControl9.TabIndex = 30
        Me.LabelControl9.Text = "View Pending SMS from"
        '
        'dtFromDate
        '
        Me.dtFromDate.EditValue = Nothing
        Me.dtFromDate.Location = New System.Drawing.Point(46, 32)
        Me.dtFromDate.Name = "dtFromDate"
        Me.dtFromDate.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtFromDate.Properties.Appearance.Options.UseFont = True
        Me.dtFromDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtFromDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtFromDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtFromDate.Size = New System.Drawing.Size(114, 20)
        Me.dtFromDate.StyleController = Me.stcTextcontroller
        Me.dtFromDate.TabIndex = 8
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(590, 32)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(66, 14)
        Me.LabelControl8.StyleController = Me.stcLabelcontroller
        Me.LabelControl8.TabIndex = 29
        Me.LabelControl8.Text = "(0-Infinity)"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(590, 12)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl6.StyleController = Me.stcLabelcontroller
        Me.LabelControl6.TabIndex = 28
        Me.LabelControl6.Text = "Auto Refresh"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(352, 12)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(66, 14)
        Me.LabelControl4.StyleController = Me.stcLabelcontroller
        Me.LabelControl4.TabIndex = 27
        Me.LabelControl4.Text = "SMS Detail"
        '
        'leSMSProvider
        '
        Me.leSMSProvider.Location = New System.Drawing.Point(468, 12)
        Me.leSMSProvider.Margin = New System.Windows.Forms.Padding(2)
        Me.leSMSProvider.Name = "leSMSProvider"
        Me.leSMSProvider.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leSMSProvider.Properties.Appearance.Options.UseFont = True
        Me.leSMSProvider.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leSMSProvider.Properties.NullText = ""
        Me.leSMSProvider.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leSMSProvider.Size = New System.Drawing.Size(79, 20)
        Me.leSMSProvider.StyleController = Me.stcTextcontroller
        Me.leSMSProvider.TabIndex = 26
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        Me.brMainMenu.MaxItemId = 0
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Main menu"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Main menu"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(768, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 422)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(768, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 393)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(768, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 393)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.InsertGalleryImage("new_16x16.png", "images/actions/new_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/new_16x16.png"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, "new_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("addfile_16x16.png", "images/actions/addfile_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/addfile_16x16.png"), 1)
        Me.ImageCollectionNew.Images.SetKeyName(1, "addfile_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "Delete.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "save_16x16.png")
        '
        'imgErrorLog
        '
        Me.imgErrorLog.ImageSize = New System.Drawing.Size(24, 24)
        Me.imgErrorLog.ImageStream = CType(resources.GetObject("imgErrorLog.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgErrorLog.Images.SetKeyName(0, "log.png")
        Me.imgErrorLog.Images.SetKeyName(1, "warning.ico")
        Me.imgErrorLog.Images.SetKeyName(2, "Delete.png")
        Me.imgErrorLog.Images.SetKeyName(3, "Retweet.png")
        '
        'ToolTipController1
        '
        Me.ToolTipController1.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolTipController1.Appearance.Options.UseFont = True
        Me.ToolTipController1.AppearanceTitle.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolTipController1.AppearanceTitle.Options.UseFont = True
        Me.ToolTipController1.ShowBeak = True
        '
        'grconSMSDetail
        '
        Me.grconSMSDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconSMSDetail.Location = New System.Drawing.Point(0, 0)
        Me.grconSMSDetail.MainView = Me.grvwSMSDetail
        Me.grconSMSDetail.Margin = New System.Windows.Forms.Padding(2)
        Me.grconSMSDetail.Name = "grconSMSDetail"
        Me.grconSMSDetail.Size = New System.Drawing.Size(762, 363)
        Me.grconSMSDetail.TabIndex = 10
        Me.grconSMSDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwSMSDetail})
        '
        'grvwSMSDetail
        '
        Me.grvwSMSDetail.Appearance.ViewCaption.BackColor = System.Drawing.Color.White
        Me.grvwSMSDetail.Appearance.ViewCaption.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvwSMSDetail.Appearance.ViewCaption.ForeColor = System.Drawing.Color.Black
        Me.grvwSMSDetail.Appearance.ViewCaption.Options.UseBackColor = True
        Me.grvwSMSDetail.Appearance.ViewCaption.Options.UseFont = True
        Me.grvwSMSDetail.Appearance.ViewCaption.Options.UseForeColor = True
        Me.grvwSMSDetail.ColumnPanelRowHeight = 30
        Me.grvwSMSDetail.GridControl = Me.grconSMSDetail
        Me.grvwSMSDetail.Name = "grvwSMSDetail"
        Me.grvwSMSDetail.OptionsView.ShowGroupPanel = False
        Me.grvwSMSDetail.OptionsView.ShowViewCaption = True
        Me.grvwSMSDetail.ViewCaption = "SMS Details"
        Me.grvwSMSDetail.ViewCaptionHeight = 3
        '
        'tbpage
        '
        Me.tbpage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbpage.Location = New System.Drawing.Point(0, 29)
        Me.tbpage.Name = "tbpage"
        Me.tbpage.SelectedTabPage = Me.tbpagSendSMS
        Me.tbpage.Size = New System.Drawing.Size(768, 393)
        Me.tbpage.TabIndex = 11
        Me.tbpage.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpagSetting, Me.tbpagSendSMS, Me.tbpagViewLog})
        '
        'tbpagSendSMS
        '
        Me.tbpagSendSMS.Appearance.Header.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagSendSMS.Appearance.Header.Options.UseFont = True
        Me.tbpagSendSMS.Appearance.HeaderActive.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagSendSMS.Appearance.HeaderActive.Options.UseFont = True
        Me.tbpagSendSMS.Appearance.HeaderDisabled.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagSendSMS.Appearance.HeaderDisabled.Options.UseFont = True
        Me.tbpagSendSMS.Appearance.HeaderHotTracked.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagSendSMS.Appearance.HeaderHotTracked.Options.UseFont = True
        Me.tbpagSendSMS.Appearance.PageClient.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagSendSMS.Appearance.PageClient.Options.UseFont = True
        Me.tbpagSendSMS.Controls.Add(Me.chkClearAllSend)
        Me.tbpagSendSMS.Controls.Add(Me.chkSelectAllSend)
        Me.tbpagSendSMS.Controls.Add(Me.grconSMSDetail)
        Me.tbpagSendSMS.Name = "tbpagSendSMS"
        Me.tbpagSendSMS.Size = New System.Drawing.Size(762, 363)
        Me.tbpagSendSMS.Text = "Send SMS"
        '
        'chkClearAllSend
        '
        Me.chkClearAllSend.Location = New System.Drawing.Point(635, 2)
        Me.chkClearAllSend.Margin = New System.Windows.Forms.Padding(2)
        Me.chkClearAllSend.Name = "chkClearAllSend"
        Me.chkClearAllSend.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkClearAllSend.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkClearAllSend.Properties.Appearance.Options.UseBackColor = True
        Me.chkClearAllSend.Properties.Appearance.Options.UseFont = True
        Me.chkClearAllSend.Properties.Caption = "Clear All"
        Me.chkClearAllSend.Size = New System.Drawing.Size(72, 19)
        Me.chkClearAllSend.TabIndex = 13
        '
        'chkSelectAllSend
        '
        Me.chkSelectAllSend.Location = New System.Drawing.Point(553, 2)
        Me.chkSelectAllSend.Margin = New System.Windows.Forms.Padding(2)
        Me.chkSelectAllSend.Name = "chkSelectAllSend"
        Me.chkSelectAllSend.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkSelectAllSend.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSelectAllSend.Properties.Appearance.Options.UseBackColor = True
        Me.chkSelectAllSend.Properties.Appearance.Options.UseFont = True
        Me.chkSelectAllSend.Properties.Caption = "Select All"
        Me.chkSelectAllSend.Size = New System.Drawing.Size(72, 19)
        Me.chkSelectAllSend.TabIndex = 12
        '
        'tbpagSetting
        '
        Me.tbpagSetting.Appearance.Header.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.tbpagSetting.Appearance.Header.Options.UseFont = True
        Me.tbpagSetting.Controls.Add(Me.GroupControl1)
        Me.tbpagSetting.Controls.Add(Me.GroupControl4)
        Me.tbpagSetting.Controls.Add(Me.GroupControl5)
        Me.tbpagSetting.Margin = New System.Windows.Forms.Padding(2)
        Me.tbpagSetting.Name = "tbpagSetting"
        Me.tbpagSetting.Size = New System.Drawing.Size(762, 363)
        Me.tbpagSetting.Text = "Setting"
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.LabelControl7)
        Me.GroupControl1.Controls.Add(Me.grConSMSType)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(320, 67)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(442, 296)
        Me.GroupControl1.TabIndex = 17
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Location = New System.Drawing.Point(5, 3)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(92, 12)
        Me.LabelControl7.StyleController = Me.stcLabelcontroller
        Me.LabelControl7.TabIndex = 12
        Me.LabelControl7.Text = "SMS Type Detail"
        Me.LabelControl7.ToolTip = resources.GetString("LabelControl7.ToolTip")
        Me.LabelControl7.ToolTipController = Me.ToolTipController1
        Me.LabelControl7.ToolTipTitle = "Information"
        '
        'grConSMSType
        '
        Me.grConSMSType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConSMSType.Location = New System.Drawing.Point(2, 20)
        Me.grConSMSType.MainView = Me.grvwSMSType
        Me.grConSMSType.Margin = New System.Windows.Forms.Padding(2)
        Me.grConSMSType.Name = "grConSMSType"
        Me.grConSMSType.Size = New System.Drawing.Size(438, 274)
        Me.grConSMSType.TabIndex = 11
        Me.grConSMSType.ToolTipController = Me.ToolTipController1
        Me.grConSMSType.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwSMSType})
        '
        'grvwSMSType
        '
        Me.grvwSMSType.Appearance.ViewCaption.BackColor = System.Drawing.Color.White
        Me.grvwSMSType.Appearance.ViewCaption.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvwSMSType.Appearance.ViewCaption.ForeColor = System.Drawing.Color.Black
        Me.grvwSMSType.Appearance.ViewCaption.Options.UseBackColor = True
        Me.grvwSMSType.Appearance.ViewCaption.Options.UseFont = True
        Me.grvwSMSType.Appearance.ViewCaption.Options.UseForeColor = True
        Me.grvwSMSType.ColumnPanelRowHeight = 30
        Me.grvwSMSType.GridControl = Me.grConSMSType
        Me.grvwSMSType.Name = "grvwSMSType"
        Me.grvwSMSType.OptionsView.ShowGroupPanel = False
        Me.grvwSMSType.OptionsView.ShowIndicator = False
        Me.grvwSMSType.ViewCaption = "SMS Details"
        Me.grvwSMSType.ViewCaptionHeight = 3
        '
        'GroupControl4
        '
        Me.GroupControl4.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl4.Appearance.Options.UseFont = True
        Me.GroupControl4.AppearanceCaption.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl4.AppearanceCaption.Options.UseFont = True
        Me.GroupControl4.Controls.Add(Me.LabelControl5)
        Me.GroupControl4.Controls.Add(Me.grConMessage)
        Me.GroupControl4.Controls.Add(Me.chkMessageEdit)
        Me.GroupControl4.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupControl4.Location = New System.Drawing.Point(0, 67)
        Me.GroupControl4.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(320, 296)
        Me.GroupControl4.TabIndex = 16
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(5, 2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(89, 12)
        Me.LabelControl5.StyleController = Me.stcLabelcontroller
        Me.LabelControl5.TabIndex = 12
        Me.LabelControl5.Text = "SMS Message"
        Me.LabelControl5.ToolTip = resources.GetString("LabelControl5.ToolTip")
        Me.LabelControl5.ToolTipController = Me.ToolTipController1
        Me.LabelControl5.ToolTipTitle = "Information"
        '
        'grConMessage
        '
        Me.grConMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConMessage.Location = New System.Drawing.Point(2, 20)
        Me.grConMessage.MainView = Me.grvwMessage
        Me.grConMessage.Margin = New System.Windows.Forms.Padding(2)
        Me.grConMessage.Name = "grConMessage"
        Me.grConMessage.Size = New System.Drawing.Size(316, 274)
        Me.grConMessage.TabIndex = 11
        Me.grConMessage.ToolTipController = Me.ToolTipController1
        Me.grConMessage.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwMessage})
        '
        'grvwMessage
        '
        Me.grvwMessage.Appearance.ViewCaption.BackColor = System.Drawing.Color.White
        Me.grvwMessage.Appearance.ViewCaption.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvwMessage.Appearance.ViewCaption.ForeColor = System.Drawing.Color.Black
        Me.grvwMessage.Appearance.ViewCaption.Options.UseBackColor = True
        Me.grvwMessage.Appearance.ViewCaption.Options.UseFont = True
        Me.grvwMessage.Appearance.ViewCaption.Options.UseForeColor = True
        Me.grvwMessage.ColumnPanelRowHeight = 30
        Me.grvwMessage.GridControl = Me.grConMessage
        Me.grvwMessage.Name = "grvwMessage"
        Me.grvwMessage.OptionsView.ShowGroupPanel = False
        Me.grvwMessage.OptionsView.ShowIndicator = False
        Me.grvwMessage.ViewCaption = "SMS Details"
        Me.grvwMessage.ViewCaptionHeight = 3
        '
        'chkMessageEdit
        '
        Me.chkMessageEdit.Location = New System.Drawing.Point(107, 2)
        Me.chkMessageEdit.Margin = New System.Windows.Forms.Padding(2)
        Me.chkMessageEdit.Name = "chkMessageEdit"
        Me.chkMessageEdit.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMessageEdit.Properties.Appearance.Options.UseFont = True
        Me.chkMessageEdit.Properties.Caption = "Edit"
        Me.chkMessageEdit.Size = New System.Drawing.Size(44, 19)
        Me.chkMessageEdit.TabIndex = 1
        '
        'tbpagViewLog
        '
        Me.tbpagViewLog.Appearance.Header.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagViewLog.Appearance.Header.Options.UseFont = True
        Me.tbpagViewLog.Appearance.HeaderActive.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagViewLog.Appearance.HeaderActive.Options.UseFont = True
        Me.tbpagViewLog.Controls.Add(Me.chkClearAllResend)
        Me.tbpagViewLog.Controls.Add(Me.chkSelectAllResend)
        Me.tbpagViewLog.Controls.Add(Me.grconViewLog)
        Me.tbpagViewLog.Name = "tbpagViewLog"
        Me.tbpagViewLog.Size = New System.Drawing.Size(762, 363)
        Me.tbpagViewLog.Text = "View Failed Log"
        '
        'chkClearAllResend
        '
        Me.chkClearAllResend.Location = New System.Drawing.Point(635, 2)
        Me.chkClearAllResend.Margin = New System.Windows.Forms.Padding(2)
        Me.chkClearAllResend.Name = "chkClearAllResend"
        Me.chkClearAllResend.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkClearAllResend.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkClearAllResend.Properties.Appearance.Options.UseBackColor = True
        Me.chkClearAllResend.Properties.Appearance.Options.UseFont = True
        Me.chkClearAllResend.Properties.Caption = "Clear All"
        Me.chkClearAllResend.Size = New System.Drawing.Size(72, 19)
        Me.chkClearAllResend.TabIndex = 15
        '
        'chkSelectAllResend
        '
        Me.chkSelectAllResend.Location = New System.Drawing.Point(553, 2)
        Me.chkSelectAllResend.Margin = New System.Windows.Forms.Padding(2)
        Me.chkSelectAllResend.Name = "chkSelectAllResend"
        Me.chkSelectAllResend.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkSelectAllResend.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSelectAllResend.Properties.Appearance.Options.UseBackColor = True
        Me.chkSelectAllResend.Properties.Appearance.Options.UseFont = True
        Me.chkSelectAllResend.Properties.Caption = "Select All"
        Me.chkSelectAllResend.Size = New System.Drawing.Size(72, 19)
        Me.chkSelectAllResend.TabIndex = 14
        '
        'grconViewLog
        '
        Me.grconViewLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconViewLog.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconViewLog.Location = New System.Drawing.Point(0, 0)
        Me.grconViewLog.MainView = Me.grvwViewLog
        Me.grconViewLog.Margin = New System.Windows.Forms.Padding(2)
        Me.grconViewLog.Name = "grconViewLog"
        Me.grconViewLog.Size = New System.Drawing.Size(762, 363)
        Me.grconViewLog.TabIndex = 11
        Me.grconViewLog.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwViewLog})
        '
        'grvwViewLog
        '
        Me.grvwViewLog.Appearance.ViewCaption.BackColor = System.Drawing.Color.White
        Me.grvwViewLog.Appearance.ViewCaption.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvwViewLog.Appearance.ViewCaption.ForeColor = System.Drawing.Color.Black
        Me.grvwViewLog.Appearance.ViewCaption.Options.UseBackColor = True
        Me.grvwViewLog.Appearance.ViewCaption.Options.UseFont = True
        Me.grvwViewLog.Appearance.ViewCaption.Options.UseForeColor = True
        Me.grvwViewLog.ColumnPanelRowHeight = 30
        Me.grvwViewLog.GridControl = Me.grconViewLog
        Me.grvwViewLog.Name = "grvwViewLog"
        Me.grvwViewLog.OptionsView.ShowGroupPanel = False
        Me.grvwViewLog.OptionsView.ShowViewCaption = True
        Me.grvwViewLog.ViewCaption = "Log Information"
        Me.grvwViewLog.ViewCaptionHeight = 3
        '
        'tmAutoRefresh
        '
        Me.tmAutoRefresh.Interval = 5000
        '
        'frmSendSMS
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(768, 422)
        Me.Controls.Add(Me.tbpage)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSendSMS"
        Me.Text = "Send SMS"
        CType(Me.stcLabelcontroller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcTextcontroller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpneMinutes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAutoRefresh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDefaultMessage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        Me.GroupControl5.PerformLayout()
        CType(Me.dtTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTodate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtFromDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtFromDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leSMSProvider.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgErrorLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconSMSDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwSMSDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbpage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpage.ResumeLayout(False)
        Me.tbpagSendSMS.ResumeLayout(False)
        CType(Me.chkClearAllSend.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSelectAllSend.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagSetting.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.grConSMSType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwSMSType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        Me.GroupControl4.PerformLayout()
        CType(Me.grConMessage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwMessage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMessageEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagViewLog.ResumeLayout(False)
        CType(Me.chkClearAllResend.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSelectAllResend.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconViewLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwViewLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

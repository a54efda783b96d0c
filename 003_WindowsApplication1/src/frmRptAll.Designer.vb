Partial Class frmRptAll
    Inherits DevExpress.XtraEditors.XtraForm

    'Windows Form Designer generated code 
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRptAll))
        Me.BarManagerRptAll = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ImgList = New DevExpress.Utils.ImageCollection(Me.components)
        Me.lblStyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.chkinward = New DevExpress.XtraEditors.CheckEdit()
        Me.lblreport = New DevExpress.XtraEditors.LabelControl()
        Me.lblAcType = New System.Windows.Forms.Label()
        Me.leAccountType = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtFilter = New DevExpress.XtraEditors.TextEdit()
        Me.CboReport = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboFilter = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblfilter = New DevExpress.XtraEditors.LabelControl()
        Me.txtUccCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblmodifynumber = New System.Windows.Forms.Label()
        Me.ctxtCondition = New DevExpress.XtraEditors.TextEdit()
        Me.lblCondition = New DevExpress.XtraEditors.LabelControl()
        Me.pandate = New DevExpress.XtraEditors.PanelControl()
        Me.chkfirstTransmit = New DevExpress.XtraEditors.CheckEdit()
        Me.chkDate = New DevExpress.XtraEditors.CheckEdit()
        Me.btnfilter = New DevExpress.XtraEditors.SimpleButton()
        Me.ddpTodate = New DevExpress.XtraEditors.DateEdit()
        Me.ddpFromDate = New DevExpress.XtraEditors.DateEdit()
        Me.lblTodate = New DevExpress.XtraEditors.LabelControl()
        Me.lblFromdate = New DevExpress.XtraEditors.LabelControl()
        Me.cboStyleFormats = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblwindowdef = New DevExpress.XtraEditors.LabelControl()
        Me.panInward = New DevExpress.XtraEditors.PanelControl()
        Me.rdoptionInward = New DevExpress.XtraEditors.RadioGroup()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.Panfranking = New DevExpress.XtraEditors.PanelControl()
        Me.rdOption = New DevExpress.XtraEditors.RadioGroup()
        Me.lblFranking = New DevExpress.XtraEditors.LabelControl()
        Me.pnlmain = New DevExpress.XtraEditors.PanelControl()
        Me.UsrRptComFilter1 = New WindowsApplication1.usrRptComFilter()
        Me.grConMain = New DevExpress.XtraGrid.GridControl()
        Me.grvwmain = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.BarManagerRptAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblStyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.chkinward.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAccountType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CboReport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUccCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCondition.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pandate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pandate.SuspendLayout()
        CType(Me.chkfirstTransmit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboStyleFormats.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panInward, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panInward.SuspendLayout()
        CType(Me.rdoptionInward.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panfranking, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panfranking.SuspendLayout()
        CType(Me.rdOption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlmain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlmain.SuspendLayout()
        CType(Me.grConMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwmain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'BarManagerRptAll
        Me.BarManagerRptAll.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlTop)
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlBottom)
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlLeft)
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlRight)
        Me.BarManagerRptAll.Form = Me
        Me.BarManagerRptAll.HideBarsWhenMerging = False
        Me.BarManagerRptAll.Images = Me.ImageCollectionNew
        'Bar1
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.commitfont, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = Global.WindowsApplication1.My.Resources.comTools
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.Text = Global.WindowsApplication1.My.Resources.comTools
        'barDockControlTop
        Me.barDockControlTop.Appearance.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.commitfont, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barDockControlTop.Appearance.Options.UseFont = True
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManagerRptAll
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1106, 29)
        'barDockControlBottom
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 463)
        Me.barDockControlBottom.Manager = Me.BarManagerRptAll
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1106, 0)
        'barDockControlLeft
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.BarManagerRptAll
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 434)
        'barDockControlRight
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1106, 29)
        Me.barDockControlRight.Manager = Me.BarManagerRptAll
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 434)
        'ImageCollectionNew
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.InsertGalleryImage(Global.WindowsApplication1.My.Resources.STR_NEWR, "images/outlook%20inspired/newfolder_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/outlook%20inspired/newfolder_16x16.png"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, Global.WindowsApplication1.My.Resources.STR_NEWR)
        Me.ImageCollectionNew.InsertGalleryImage(Global.WindowsApplication1.My.Resources.comhelp, "images/miscellaneous/question_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/miscellaneous/question_16x16.png"), 1)
        Me.ImageCollectionNew.Images.SetKeyName(1, Global.WindowsApplication1.My.Resources.comhelp)
        Me.ImageCollectionNew.InsertGalleryImage(Global.WindowsApplication1.My.Resources.comDelete, "images/edit/delete_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/edit/delete_16x16.png"), 2)
        Me.ImageCollectionNew.Images.SetKeyName(2, Global.WindowsApplication1.My.Resources.comDelete)
        Me.ImageCollectionNew.Images.SetKeyName(3, Global.WindowsApplication1.My.Resources.comcan0123)
        Me.ImageCollectionNew.InsertGalleryImage(Global.WindowsApplication1.My.Resources.closeinward, "images/outlook%20inspired/incomingmail_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/outlook%20inspired/incomingmail_16x16.png"), 4)
        Me.ImageCollectionNew.Images.SetKeyName(4, Global.WindowsApplication1.My.Resources.closeinward)
        Me.ImageCollectionNew.InsertGalleryImage(Global.WindowsApplication1.My.Resources.Openout, "images/outlook%20inspired/outgoingmail_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/outlook%20inspired/outgoingmail_16x16.png"), 5)
        Me.ImageCollectionNew.Images.SetKeyName(5, Global.WindowsApplication1.My.Resources.Openout)
        'ImgList
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgList.Images.SetKeyName(0, Global.WindowsApplication1.My.Resources.comtick)
        Me.ImgList.Images.SetKeyName(1, Global.WindowsApplication1.My.Resources.comedit)
        Me.ImgList.Images.SetKeyName(2, Global.WindowsApplication1.My.Resources.comNew)
        Me.ImgList.Images.SetKeyName(3, Global.WindowsApplication1.My.Resources.comcan)
        Me.ImgList.Images.SetKeyName(4, Global.WindowsApplication1.My.Resources.comDelete)
        Me.ImgList.Images.SetKeyName(5, Global.WindowsApplication1.My.Resources.comhelp)
        'lblStyleController
        Me.lblStyleController.Appearance.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.commitfont, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.Appearance.Options.UseFont = True
        Me.lblStyleController.AppearanceDisabled.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.commitfont, 9.0!)
        Me.lblStyleController.AppearanceDisabled.Options.UseFont = True
        Me.lblStyleController.AppearanceDropDown.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.commitfont, 9.0!)
        Me.lblStyleController.AppearanceDropDown.Options.UseFont = True
        Me.lblStyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.commitfont, 9.0!)
        Me.lblStyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.lblStyleController.AppearanceFocused.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.commitfont, 9.0!)
        Me.lblStyleController.AppearanceFocused.Options.UseFont = True
        Me.lblStyleController.AppearanceReadOnly.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.commitfont, 9.0!)
        Me.lblStyleController.AppearanceReadOnly.Options.UseFont = True
        'PanelControl1
        Me.PanelControl1.Controls.Add(Me.chkinward)
        Me.PanelControl1.Controls.Add(Me.lblreport)
        Me.PanelControl1.Controls.Add(Me.lblAcType)
        Me.PanelControl1.Controls.Add(Me.leAccountType)
        Me.PanelControl1.Controls.Add(Me.ctxtFilter)
        Me.PanelControl1.Controls.Add(Me.CboReport)
        Me.PanelControl1.Controls.Add(Me.cboFilter)
        Me.PanelControl1.Controls.Add(Me.lblfilter)
        Me.PanelControl1.Controls.Add(Me.txtUccCode)
        Me.PanelControl1.Controls.Add(Me.lblmodifynumber)
        Me.PanelControl1.Controls.Add(Me.ctxtCondition)
        Me.PanelControl1.Controls.Add(Me.lblCondition)
        Me.PanelControl1.Controls.Add(Me.pandate)
        Me.PanelControl1.Controls.Add(Me.cboStyleFormats)
        Me.PanelControl1.Controls.Add(Me.lblwindowdef)
        Me.PanelControl1.Controls.Add(Me.panInward)
        Me.PanelControl1.Controls.Add(Me.Panfranking)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 29)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1106, 69)
        Me.PanelControl1.TabIndex = 16
        'chkinward
        Me.chkinward.Location = New System.Drawing.Point(523, 49)
        Me.chkinward.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkinward.MenuManager = Me.BarManagerRptAll
        Me.chkinward.Name = "chkinward"
        Me.chkinward.Properties.Caption = "Only Inward"
        Me.chkinward.Size = New System.Drawing.Size(103, 19)
        Me.chkinward.TabIndex = 21
        Me.chkinward.Visible = False
        'lblreport
        Me.lblreport.Location = New System.Drawing.Point(720, 24)
        Me.lblreport.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblreport.Name = "lblreport"
        Me.lblreport.Size = New System.Drawing.Size(40, 16)
        Me.lblreport.StyleController = Me.lblStyleController
        Me.lblreport.TabIndex = 31
        Me.lblreport.Text = "Report"
        Me.lblreport.Visible = False
        'lblAcType
        Me.lblAcType.AutoSize = True
        Me.lblAcType.Location = New System.Drawing.Point(1030, 23)
        Me.lblAcType.Name = "lblAcType"
        Me.lblAcType.Size = New System.Drawing.Size(50, 13)
        Me.lblAcType.TabIndex = 28
        Me.lblAcType.Text = "Ac. Type"
        Me.lblAcType.Visible = False
        'leAccountType
        Me.leAccountType.Location = New System.Drawing.Point(1101, 29)
        Me.leAccountType.MenuManager = Me.BarManagerRptAll
        Me.leAccountType.Name = "leAccountType"
        Me.leAccountType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAccountType.Properties.NullText = ""
        Me.leAccountType.Size = New System.Drawing.Size(121, 22)
        Me.leAccountType.StyleController = Me.lblStyleController
        Me.leAccountType.TabIndex = 27
        Me.leAccountType.Visible = False
        'ctxtFilter
        Me.ctxtFilter.Location = New System.Drawing.Point(1022, 19)
        Me.ctxtFilter.MenuManager = Me.BarManagerRptAll
        Me.ctxtFilter.Name = "ctxtFilter"
        Me.ctxtFilter.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFilter.Size = New System.Drawing.Size(75, 22)
        Me.ctxtFilter.StyleController = Me.lblStyleController
        Me.ctxtFilter.TabIndex = 26
        Me.ctxtFilter.Visible = False
        'CboReport
        Me.CboReport.EditValue = ""
        Me.CboReport.Location = New System.Drawing.Point(768, 22)
        Me.CboReport.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CboReport.MenuManager = Me.BarManagerRptAll
        Me.CboReport.Name = "CboReport"
        Me.CboReport.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CboReport.Size = New System.Drawing.Size(93, 22)
        Me.CboReport.StyleController = Me.lblStyleController
        Me.CboReport.TabIndex = 23
        Me.CboReport.Visible = False
        'cboFilter
        Me.cboFilter.Location = New System.Drawing.Point(928, 19)
        Me.cboFilter.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboFilter.MenuManager = Me.BarManagerRptAll
        Me.cboFilter.Name = "cboFilter"
        Me.cboFilter.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboFilter.Properties.Items.AddRange(New Object() {"", "Like", "Equal", "NotEqual"})
        Me.cboFilter.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboFilter.Size = New System.Drawing.Size(90, 22)
        Me.cboFilter.StyleController = Me.lblStyleController
        Me.cboFilter.TabIndex = 25
        Me.cboFilter.Visible = False
        'lblfilter
        Me.lblfilter.Location = New System.Drawing.Point(892, 22)
        Me.lblfilter.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblfilter.Name = "lblfilter"
        Me.lblfilter.Size = New System.Drawing.Size(32, 16)
        Me.lblfilter.StyleController = Me.lblStyleController
        Me.lblfilter.TabIndex = 24
        Me.lblfilter.Text = "Filter"
        Me.lblfilter.Visible = False
        'txtUccCode
        Me.txtUccCode.Location = New System.Drawing.Point(1103, 21)
        Me.txtUccCode.MenuManager = Me.BarManagerRptAll
        Me.txtUccCode.Name = "txtUccCode"
        Me.txtUccCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUccCode.Size = New System.Drawing.Size(119, 22)
        Me.txtUccCode.StyleController = Me.lblStyleController
        Me.txtUccCode.TabIndex = 30
        Me.txtUccCode.Visible = False
        'lblmodifynumber
        Me.lblmodifynumber.AutoSize = True
        Me.lblmodifynumber.Location = New System.Drawing.Point(435, 49)
        Me.lblmodifynumber.Name = "lblmodifynumber"
        Me.lblmodifynumber.Size = New System.Drawing.Size(56, 13)
        Me.lblmodifynumber.TabIndex = 29
        Me.lblmodifynumber.Text = "Modify No"
        Me.lblmodifynumber.Visible = False
        'ctxtCondition
        Me.ctxtCondition.EditValue = ""
        Me.ctxtCondition.Location = New System.Drawing.Point(779, 19)
        Me.ctxtCondition.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCondition.MenuManager = Me.BarManagerRptAll
        Me.ctxtCondition.Name = "ctxtCondition"
        Me.ctxtCondition.Properties.Appearance.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.commitfont, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCondition.Properties.Appearance.Options.UseFont = True
        Me.ctxtCondition.Size = New System.Drawing.Size(93, 20)
        Me.ctxtCondition.TabIndex = 20
        Me.ctxtCondition.Visible = False
        'lblCondition
        Me.lblCondition.Location = New System.Drawing.Point(712, 22)
        Me.lblCondition.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblCondition.Name = "lblCondition"
        Me.lblCondition.Size = New System.Drawing.Size(74, 16)
        Me.lblCondition.StyleController = Me.lblStyleController
        Me.lblCondition.TabIndex = 19
        Me.lblCondition.Text = "lblCondition"
        Me.lblCondition.Visible = False
        'pandate
        Me.pandate.Controls.Add(Me.chkfirstTransmit)
        Me.pandate.Controls.Add(Me.chkDate)
        Me.pandate.Controls.Add(Me.btnfilter)
        Me.pandate.Controls.Add(Me.ddpTodate)
        Me.pandate.Controls.Add(Me.ddpFromDate)
        Me.pandate.Controls.Add(Me.lblTodate)
        Me.pandate.Controls.Add(Me.lblFromdate)
        Me.pandate.Location = New System.Drawing.Point(7, 6)
        Me.pandate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pandate.Name = "pandate"
        Me.pandate.Size = New System.Drawing.Size(334, 53)
        Me.pandate.TabIndex = 10
        'chkfirstTransmit
        Me.chkfirstTransmit.Location = New System.Drawing.Point(141, 2)
        Me.chkfirstTransmit.MenuManager = Me.BarManagerRptAll
        Me.chkfirstTransmit.Name = "chkfirstTransmit"
        Me.chkfirstTransmit.Properties.Caption = "First Transmitted"
        Me.chkfirstTransmit.Size = New System.Drawing.Size(139, 20)
        Me.chkfirstTransmit.StyleController = Me.lblStyleController
        Me.chkfirstTransmit.TabIndex = 15
        'chkDate
        Me.chkDate.AllowDrop = True
        Me.chkDate.Location = New System.Drawing.Point(5, 1)
        Me.chkDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkDate.Name = "chkDate"
        Me.chkDate.Properties.AutoWidth = True
        Me.chkDate.Properties.Caption = "Dates"
        Me.chkDate.Size = New System.Drawing.Size(102, 20)
        Me.chkDate.StyleController = Me.lblStyleController
        Me.chkDate.TabIndex = 11
        'btnfilter
        Me.btnfilter.ImageOptions.Image = CType(resources.GetObject("btnfilter.ImageOptions.Image"), System.Drawing.Image)
        Me.btnfilter.Location = New System.Drawing.Point(286, 7)
        Me.btnfilter.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnfilter.Name = "btnfilter"
        Me.btnfilter.Size = New System.Drawing.Size(40, 39)
        Me.btnfilter.TabIndex = 14
        Me.btnfilter.ToolTip = "Filter"
        Me.btnfilter.Visible = False
        'ddpTodate
        Me.ddpTodate.EditValue = Nothing
        Me.ddpTodate.Location = New System.Drawing.Point(165, 24)
        Me.ddpTodate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpTodate.Name = "ddpTodate"
        Me.ddpTodate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpTodate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpTodate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpTodate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpTodate.Size = New System.Drawing.Size(106, 22)
        Me.ddpTodate.StyleController = Me.lblStyleController
        Me.ddpTodate.TabIndex = 2
        'ddpFromDate
        Me.ddpFromDate.EditValue = Nothing
        Me.ddpFromDate.Location = New System.Drawing.Point(38, 24)
        Me.ddpFromDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpFromDate.Name = "ddpFromDate"
        Me.ddpFromDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpFromDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpFromDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpFromDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpFromDate.Size = New System.Drawing.Size(102, 22)
        Me.ddpFromDate.StyleController = Me.lblStyleController
        Me.ddpFromDate.TabIndex = 1
        'lblTodate
        Me.lblTodate.Location = New System.Drawing.Point(144, 26)
        Me.lblTodate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTodate.Name = "lblTodate"
        Me.lblTodate.Size = New System.Drawing.Size(22, 16)
        Me.lblTodate.StyleController = Me.lblStyleController
        Me.lblTodate.TabIndex = 1
        Me.lblTodate.Text = "TO:"
        'lblFromdate
        Me.lblFromdate.Location = New System.Drawing.Point(5, 26)
        Me.lblFromdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblFromdate.Name = "lblFromdate"
        Me.lblFromdate.Size = New System.Drawing.Size(38, 16)
        Me.lblFromdate.StyleController = Me.lblStyleController
        Me.lblFromdate.TabIndex = 0
        Me.lblFromdate.Text = "FROM:"
        'cboStyleFormats
        Me.cboStyleFormats.Location = New System.Drawing.Point(654, 18)
        Me.cboStyleFormats.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboStyleFormats.MenuManager = Me.BarManagerRptAll
        Me.cboStyleFormats.Name = "cboStyleFormats"
        Me.cboStyleFormats.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboStyleFormats.Size = New System.Drawing.Size(64, 22)
        Me.cboStyleFormats.StyleController = Me.lblStyleController
        Me.cboStyleFormats.TabIndex = 13
        Me.cboStyleFormats.Visible = False
        'lblwindowdef
        Me.lblwindowdef.Location = New System.Drawing.Point(570, 20)
        Me.lblwindowdef.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblwindowdef.Name = "lblwindowdef"
        Me.lblwindowdef.Size = New System.Drawing.Size(94, 16)
        Me.lblwindowdef.StyleController = Me.lblStyleController
        Me.lblwindowdef.TabIndex = 12
        Me.lblwindowdef.Text = "Style Formatting"
        Me.lblwindowdef.Visible = False
        'panInward
        Me.panInward.Controls.Add(Me.rdoptionInward)
        Me.panInward.Controls.Add(Me.LabelControl2)
        Me.panInward.Controls.Add(Me.LabelControl1)
        Me.panInward.Location = New System.Drawing.Point(357, 11)
        Me.panInward.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.panInward.Name = "panInward"
        Me.panInward.Size = New System.Drawing.Size(54, 37)
        Me.panInward.TabIndex = 18
        'rdoptionInward
        Me.rdoptionInward.Location = New System.Drawing.Point(58, -1)
        Me.rdoptionInward.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rdoptionInward.Name = "rdoptionInward"
        Me.rdoptionInward.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.rdoptionInward.Properties.Appearance.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.commitfont, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoptionInward.Properties.Appearance.Options.UseBackColor = True
        Me.rdoptionInward.Properties.Appearance.Options.UseFont = True
        Me.rdoptionInward.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.rdoptionInward.Properties.Columns = 1
        Me.rdoptionInward.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Inward"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Outward")})
        Me.rdoptionInward.Size = New System.Drawing.Size(103, 40)
        Me.rdoptionInward.StyleController = Me.lblStyleController
        Me.rdoptionInward.TabIndex = 20
        'LabelControl2
        Me.LabelControl2.Location = New System.Drawing.Point(4, 4)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(46, 16)
        Me.LabelControl2.StyleController = Me.lblStyleController
        Me.LabelControl2.TabIndex = 19
        Me.LabelControl2.Text = "Exclude"
        'LabelControl1
        Me.LabelControl1.Location = New System.Drawing.Point(4, 19)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(44, 16)
        Me.LabelControl1.StyleController = Me.lblStyleController
        Me.LabelControl1.TabIndex = 18
        Me.LabelControl1.Text = "Include"
        'Panfranking
        Me.Panfranking.AutoSize = True
        Me.Panfranking.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panfranking.Controls.Add(Me.rdOption)
        Me.Panfranking.Controls.Add(Me.lblFranking)
        Me.Panfranking.Location = New System.Drawing.Point(373, 10)
        Me.Panfranking.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panfranking.Name = "Panfranking"
        Me.Panfranking.Size = New System.Drawing.Size(193, 37)
        Me.Panfranking.TabIndex = 17
        'rdOption
        Me.rdOption.Location = New System.Drawing.Point(55, 7)
        Me.rdOption.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rdOption.MenuManager = Me.BarManagerRptAll
        Me.rdOption.Name = "rdOption"
        Me.rdOption.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.rdOption.Properties.Appearance.Options.UseBackColor = True
        Me.rdOption.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.rdOption.Properties.Columns = 2
        Me.rdOption.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("R"c, Global.WindowsApplication1.My.Resources.proVer), New DevExpress.XtraEditors.Controls.RadioGroupItem("S"c, Global.WindowsApplication1.My.Resources.proDate)})
        Me.rdOption.Size = New System.Drawing.Size(131, 24)
        Me.rdOption.StyleController = Me.lblStyleController
        Me.rdOption.TabIndex = 17
        'lblFranking
        Me.lblFranking.Location = New System.Drawing.Point(4, 11)
        Me.lblFranking.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblFranking.Name = "lblFranking"
        Me.lblFranking.Size = New System.Drawing.Size(53, 16)
        Me.lblFranking.StyleController = Me.lblStyleController
        Me.lblFranking.TabIndex = 18
        Me.lblFranking.Text = Global.WindowsApplication1.My.Resources.com2038
        'pnlmain
        Me.pnlmain.Controls.Add(Me.UsrRptComFilter1)
        Me.pnlmain.Controls.Add(Me.grConMain)
        Me.pnlmain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlmain.Location = New System.Drawing.Point(0, 98)
        Me.pnlmain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlmain.Name = "pnlmain"
        Me.pnlmain.Size = New System.Drawing.Size(1106, 365)
        Me.pnlmain.TabIndex = 16
        'UsrRptComFilter1
        Me.UsrRptComFilter1.Location = New System.Drawing.Point(267, 0)
        Me.UsrRptComFilter1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.UsrRptComFilter1.Name = "UsrRptComFilter1"
        Me.UsrRptComFilter1.pcFileOtherdata = Nothing
        Me.UsrRptComFilter1.pcRdtext = Nothing
        Me.UsrRptComFilter1.pcResultData = ""
        Me.UsrRptComFilter1.pcRptFromDate = ""
        Me.UsrRptComFilter1.pcRptOption = ""
        Me.UsrRptComFilter1.pcRptToDate = ""
        Me.UsrRptComFilter1.Size = New System.Drawing.Size(558, 400)
        Me.UsrRptComFilter1.TabIndex = 40
        'grConMain
        Me.grConMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConMain.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConMain.Location = New System.Drawing.Point(2, 2)
        Me.grConMain.MainView = Me.grvwmain
        Me.grConMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConMain.Name = "grConMain"
        Me.grConMain.Size = New System.Drawing.Size(1102, 361)
        Me.grConMain.TabIndex = 18
        Me.grConMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwmain, Me.GridView1})
        'grvwmain
        Me.grvwmain.Appearance.HeaderPanel.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.commitfont, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvwmain.Appearance.HeaderPanel.Options.UseFont = True
        Me.grvwmain.ColumnPanelRowHeight = 50
        Me.grvwmain.GridControl = Me.grConMain
        Me.grvwmain.Name = "grvwmain"
        Me.grvwmain.OptionsBehavior.Editable = False
        Me.grvwmain.OptionsClipboard.ClipboardMode = DevExpress.Export.ClipboardMode.PlainText
        Me.grvwmain.OptionsClipboard.CopyColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwmain.OptionsCustomization.AllowGroup = False
        Me.grvwmain.OptionsSelection.InvertSelection = True
        Me.grvwmain.OptionsSelection.MultiSelect = True
        Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.grvwmain.OptionsView.ShowAutoFilterRow = True
        Me.grvwmain.OptionsView.ShowFooter = True
        Me.grvwmain.OptionsView.ShowGroupPanel = False
        'GridView1
        Me.GridView1.GridControl = Me.grConMain
        Me.GridView1.Name = "GridView1"
        'frmRptAll
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1106, 463)
        Me.Controls.Add(Me.pnlmain)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmRptAll"
        Me.Text = "frmRptAll"
        CType(Me.BarManagerRptAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblStyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.chkinward.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAccountType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CboReport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUccCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCondition.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pandate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pandate.ResumeLayout(False)
        Me.pandate.PerformLayout()
        CType(Me.chkfirstTransmit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboStyleFormats.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panInward, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panInward.ResumeLayout(False)
        Me.panInward.PerformLayout()
        CType(Me.rdoptionInward.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panfranking, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panfranking.ResumeLayout(False)
        Me.Panfranking.PerformLayout()
        CType(Me.rdOption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlmain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlmain.ResumeLayout(False)
        CType(Me.grConMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwmain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

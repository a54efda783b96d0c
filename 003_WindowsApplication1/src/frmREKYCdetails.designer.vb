Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.XtraEditors
Partial Class frmREKYCdetails
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmREKYCdetails))
        Me.CmdApprove = New DevExpress.XtraEditors.SimpleButton()
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.CmdTRejecct = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControlleft = New DevExpress.XtraEditors.PanelControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.panelcustprofile = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.PictureEditProfile = New DevExpress.XtraEditors.PictureEdit()
        Me.ctxtName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtdob = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtMobile = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtemail = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblname = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblDob = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblEmail = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblMobile = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.tbpageformdata = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabControl2 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelCertofiedDt = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtesignSignDoneon = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtClientSignDoneBy = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TabbedControlGroup2 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.tbpagerejectiondt = New DevExpress.XtraTab.XtraTabPage()
        Me.Panelrejection = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl3 = New DevExpress.XtraLayout.LayoutControl()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.ctxtRejectiinRemark = New DevExpress.XtraEditors.TextEdit()
        Me.lerejectreason = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.PctImage = New DevExpress.XtraEditors.PictureEdit()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdRotate = New DevExpress.XtraEditors.SimpleButton()
        Me.ZoomTrackBarControl1 = New DevExpress.XtraEditors.ZoomTrackBarControl()
        Me.cmdNextImage = New DevExpress.XtraEditors.SimpleButton()
        Me.SplitContainerControl3 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.PictureEdit2 = New DevExpress.XtraEditors.PictureEdit()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.AxWindowsMediaPlayer1 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtClientcode = New DevExpress.XtraEditors.TextEdit()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.XtraTabControl3 = New DevExpress.XtraTab.XtraTabControl()
        Me.tbpgviewpdf = New DevExpress.XtraTab.XtraTabPage()
        Me.PdfViewer1 = New DevExpress.XtraPdfViewer.PdfViewer()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.ctxtpdfdesc = New DevExpress.XtraEditors.TextEdit()
        Me.cmdpdfsave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdnext = New DevExpress.XtraEditors.SimpleButton()
        Me.tbpgviewdoc = New DevExpress.XtraTab.XtraTabPage()
        Me.tbpgipvupload = New DevExpress.XtraTab.XtraTabPage()
        Me.tbpageipvquestions = New DevExpress.XtraTab.XtraTabPage()
        CType(Me.StyleController1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PanelControlleft,System.ComponentModel.ISupportInitialize).BeginInit
        Me.PanelControlleft.SuspendLayout
        CType(Me.XtraTabControl1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.XtraTabControl1.SuspendLayout
        Me.XtraTabPage1.SuspendLayout
        CType(Me.panelcustprofile,System.ComponentModel.ISupportInitialize).BeginInit
        Me.panelcustprofile.SuspendLayout
        CType(Me.LayoutControl1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.LayoutControl1.SuspendLayout
        CType(Me.PictureEditProfile.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ctxtName.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ctxtdob.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ctxtMobile.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ctxtemail.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlGroup1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.TabbedControlGroup1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlGroup2,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.lblname,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.lblDob,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.lblEmail,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.lblMobile,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.EmptySpaceItem2,System.ComponentModel.ISupportInitialize).BeginInit
        Me.tbpageformdata.SuspendLayout
        CType(Me.XtraTabControl2,System.ComponentModel.ISupportInitialize).BeginInit
        Me.XtraTabPage4.SuspendLayout
        CType(Me.PanelCertofiedDt,System.ComponentModel.ISupportInitialize).BeginInit
        Me.PanelCertofiedDt.SuspendLayout
        CType(Me.LayoutControl2,System.ComponentModel.ISupportInitialize).BeginInit
        Me.LayoutControl2.SuspendLayout
        CType(Me.ctxtesignSignDoneon.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ctxtClientSignDoneBy.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlGroup3,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.TabbedControlGroup2,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlGroup4,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem2,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem3,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.EmptySpaceItem1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.tbpagerejectiondt.SuspendLayout
        CType(Me.Panelrejection,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Panelrejection.SuspendLayout
        CType(Me.LayoutControl3,System.ComponentModel.ISupportInitialize).BeginInit
        Me.LayoutControl3.SuspendLayout
        CType(Me.ctxtRejectiinRemark.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.lerejectreason.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlGroup5,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.EmptySpaceItem3,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlGroup6,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem5,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem4,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LayoutControlItem6,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.EmptySpaceItem4,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.EmptySpaceItem5,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.EmptySpaceItem6,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.GroupControl4,System.ComponentModel.ISupportInitialize).BeginInit
        Me.GroupControl4.SuspendLayout
        CType(Me.PctImage.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PanelControl2,System.ComponentModel.ISupportInitialize).BeginInit
        Me.PanelControl2.SuspendLayout
        CType(Me.ZoomTrackBarControl1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ZoomTrackBarControl1.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.SplitContainerControl3,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SplitContainerControl3.SuspendLayout
        CType(Me.PictureEdit2.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.GroupControl3,System.ComponentModel.ISupportInitialize).BeginInit
        Me.GroupControl3.SuspendLayout
        CType(Me.AxWindowsMediaPlayer1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PanelControl1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.PanelControl1.SuspendLayout
        CType(Me.PanelControl3,System.ComponentModel.ISupportInitialize).BeginInit
        Me.PanelControl3.SuspendLayout
        CType(Me.ctxtClientName.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ctxtClientcode.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.SplitContainerControl1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SplitContainerControl1.SuspendLayout
        CType(Me.XtraTabControl3,System.ComponentModel.ISupportInitialize).BeginInit
        Me.XtraTabControl3.SuspendLayout
        Me.tbpgviewpdf.SuspendLayout
        CType(Me.PanelControl4,System.ComponentModel.ISupportInitialize).BeginInit
        Me.PanelControl4.SuspendLayout
        CType(Me.ctxtpdfdesc.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        Me.tbpgviewdoc.SuspendLayout
        Me.tbpgipvupload.SuspendLayout
        Me.SuspendLayout
        '
        'CmdApprove
        '
        Me.CmdApprove.ImageOptions.Image = CType(resources.GetObject("CmdApprove.ImageOptions.Image"),System.Drawing.Image)
        Me.CmdApprove.Location = New System.Drawing.Point(103, 11)
        Me.CmdApprove.Name = "CmdApprove"
        Me.CmdApprove.Size = New System.Drawing.Size(89, 31)
        Me.CmdApprove.StyleController = Me.StyleController1
        Me.CmdApprove.TabIndex = 28
        Me.CmdApprove.Text = "Approve"
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.StyleController1.Appearance.Options.UseFont = true
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.StyleController1.AppearanceDisabled.Options.UseFont = true
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.StyleController1.AppearanceDropDown.Options.UseFont = true
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = true
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.StyleController1.AppearanceFocused.Options.UseFont = true
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = true
        '
        'CmdTRejecct
        '
        Me.CmdTRejecct.ImageOptions.Image = CType(resources.GetObject("CmdTRejecct.ImageOptions.Image"),System.Drawing.Image)
        Me.CmdTRejecct.Location = New System.Drawing.Point(8, 11)
        Me.CmdTRejecct.Name = "CmdTRejecct"
        Me.CmdTRejecct.Size = New System.Drawing.Size(89, 31)
        Me.CmdTRejecct.StyleController = Me.StyleController1
        Me.CmdTRejecct.TabIndex = 29
        Me.CmdTRejecct.Text = "Reject"
        '
        'PanelControlleft
        '
        Me.PanelControlleft.Controls.Add(Me.XtraTabControl1)
        Me.PanelControlleft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControlleft.Location = New System.Drawing.Point(0, 0)
        Me.PanelControlleft.Name = "PanelControlleft"
        Me.PanelControlleft.Size = New System.Drawing.Size(706, 510)
        Me.PanelControlleft.TabIndex = 1
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(2, 2)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(702, 506)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.tbpageformdata, Me.XtraTabPage4, Me.tbpagerejectiondt})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.XtraTabPage1.Appearance.Header.Options.UseFont = true
        Me.XtraTabPage1.Controls.Add(Me.panelcustprofile)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(696, 478)
        Me.XtraTabPage1.Text = "Customer Details"
        '
        'panelcustprofile
        '
        Me.panelcustprofile.Controls.Add(Me.LayoutControl1)
        Me.panelcustprofile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelcustprofile.Location = New System.Drawing.Point(0, 0)
        Me.panelcustprofile.Name = "panelcustprofile"
        Me.panelcustprofile.Size = New System.Drawing.Size(696, 478)
        Me.panelcustprofile.TabIndex = 0
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.Control.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.LayoutControl1.Appearance.Control.Options.UseFont = true
        Me.LayoutControl1.Controls.Add(Me.PictureEditProfile)
        Me.LayoutControl1.Controls.Add(Me.ctxtName)
        Me.LayoutControl1.Controls.Add(Me.ctxtdob)
        Me.LayoutControl1.Controls.Add(Me.ctxtMobile)
        Me.LayoutControl1.Controls.Add(Me.ctxtemail)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(692, 208)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'PictureEditProfile
        '
        Me.PictureEditProfile.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureEditProfile.Location = New System.Drawing.Point(24, 49)
        Me.PictureEditProfile.Name = "PictureEditProfile"
        Me.PictureEditProfile.Properties.AllowZoomOnMouseWheel = DevExpress.Utils.DefaultBoolean.[True]
        Me.PictureEditProfile.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.PictureEditProfile.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.PictureEditProfile.Size = New System.Drawing.Size(109, 135)
        Me.PictureEditProfile.StyleController = Me.LayoutControl1
        Me.PictureEditProfile.TabIndex = 5
        '
        'ctxtName
        '
        Me.ctxtName.Location = New System.Drawing.Point(237, 49)
        Me.ctxtName.Name = "ctxtName"
        Me.ctxtName.Size = New System.Drawing.Size(431, 22)
        Me.ctxtName.StyleController = Me.LayoutControl1
        Me.ctxtName.TabIndex = 4
        '
        'ctxtdob
        '
        Me.ctxtdob.Location = New System.Drawing.Point(237, 75)
        Me.ctxtdob.Name = "ctxtdob"
        Me.ctxtdob.Size = New System.Drawing.Size(431, 22)
        Me.ctxtdob.StyleController = Me.LayoutControl1
        Me.ctxtdob.TabIndex = 4
        '
        'ctxtMobile
        '
        Me.ctxtMobile.Location = New System.Drawing.Point(237, 101)
        Me.ctxtMobile.Name = "ctxtMobile"
        Me.ctxtMobile.Size = New System.Drawing.Size(431, 22)
        Me.ctxtMobile.StyleController = Me.LayoutControl1
        Me.ctxtMobile.TabIndex = 4
        '
        'ctxtemail
        '
        Me.ctxtemail.Location = New System.Drawing.Point(237, 127)
        Me.ctxtemail.Name = "ctxtemail"
        Me.ctxtemail.Size = New System.Drawing.Size(431, 22)
        Me.ctxtemail.StyleController = Me.LayoutControl1
        Me.ctxtemail.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = false
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TabbedControlGroup1})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(692, 208)
        Me.LayoutControlGroup1.TextVisible = false
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.TabbedControlGroup1.AppearanceGroup.Options.UseFont = true
        Me.TabbedControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.TabbedControlGroup1.AppearanceItemCaption.Options.UseFont = true
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Options.UseFont = true
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup2
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(672, 188)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = true
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.lblname, Me.lblDob, Me.lblEmail, Me.lblMobile, Me.EmptySpaceItem2})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(648, 139)
        Me.LayoutControlGroup2.Text = "Customer Details"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.PictureEditProfile
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(113, 139)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = false
        '
        'lblname
        '
        Me.lblname.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.lblname.AppearanceItemCaption.Options.UseFont = true
        Me.lblname.Control = Me.ctxtName
        Me.lblname.Location = New System.Drawing.Point(113, 0)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(535, 26)
        Me.lblname.Spacing = New DevExpress.XtraLayout.Utils.Padding(10, 0, 0, 0)
        Me.lblname.Text = "Client NM"
        Me.lblname.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblname.TextSize = New System.Drawing.Size(85, 20)
        Me.lblname.TextToControlDistance = 5
        '
        'lblDob
        '
        Me.lblDob.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.lblDob.AppearanceItemCaption.Options.UseFont = true
        Me.lblDob.Control = Me.ctxtdob
        Me.lblDob.CustomizationFormText = "Client NM"
        Me.lblDob.Location = New System.Drawing.Point(113, 26)
        Me.lblDob.Name = "lblDob"
        Me.lblDob.Size = New System.Drawing.Size(535, 26)
        Me.lblDob.Spacing = New DevExpress.XtraLayout.Utils.Padding(10, 0, 0, 0)
        Me.lblDob.Text = "Dob"
        Me.lblDob.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblDob.TextSize = New System.Drawing.Size(85, 20)
        Me.lblDob.TextToControlDistance = 5
        '
        'lblEmail
        '
        Me.lblEmail.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.lblEmail.AppearanceItemCaption.Options.UseFont = true
        Me.lblEmail.Control = Me.ctxtemail
        Me.lblEmail.CustomizationFormText = "Client NM"
        Me.lblEmail.Location = New System.Drawing.Point(113, 78)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(535, 26)
        Me.lblEmail.Spacing = New DevExpress.XtraLayout.Utils.Padding(10, 0, 0, 0)
        Me.lblEmail.Text = "Email ID"
        Me.lblEmail.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblEmail.TextSize = New System.Drawing.Size(85, 20)
        Me.lblEmail.TextToControlDistance = 5
        '
        'lblMobile
        '
        Me.lblMobile.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.lblMobile.AppearanceItemCaption.Options.UseFont = true
        Me.lblMobile.Control = Me.ctxtMobile
        Me.lblMobile.CustomizationFormText = "Client NM"
        Me.lblMobile.Location = New System.Drawing.Point(113, 52)
        Me.lblMobile.Name = "lblMobile"
        Me.lblMobile.Size = New System.Drawing.Size(535, 26)
        Me.lblMobile.Spacing = New DevExpress.XtraLayout.Utils.Padding(10, 0, 0, 0)
        Me.lblMobile.Text = "Mobile No"
        Me.lblMobile.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblMobile.TextSize = New System.Drawing.Size(85, 20)
        Me.lblMobile.TextToControlDistance = 5
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = false
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(113, 104)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(535, 35)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'tbpageformdata
        '
        Me.tbpageformdata.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.tbpageformdata.Appearance.Header.Options.UseFont = true
        Me.tbpageformdata.Controls.Add(Me.XtraTabControl2)
        Me.tbpageformdata.Name = "tbpageformdata"
        Me.tbpageformdata.Size = New System.Drawing.Size(696, 478)
        Me.tbpageformdata.Text = "Client Details"
        '
        'XtraTabControl2
        '
        Me.XtraTabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl2.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl2.Name = "XtraTabControl2"
        Me.XtraTabControl2.Size = New System.Drawing.Size(696, 478)
        Me.XtraTabControl2.TabIndex = 0
        '
        'XtraTabPage4
        '
        Me.XtraTabPage4.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.XtraTabPage4.Appearance.Header.Options.UseFont = true
        Me.XtraTabPage4.Controls.Add(Me.PanelCertofiedDt)
        Me.XtraTabPage4.Name = "XtraTabPage4"
        Me.XtraTabPage4.Size = New System.Drawing.Size(696, 478)
        Me.XtraTabPage4.Text = "Clt Sign Details"
        '
        'PanelCertofiedDt
        '
        Me.PanelCertofiedDt.Controls.Add(Me.LayoutControl2)
        Me.PanelCertofiedDt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelCertofiedDt.Location = New System.Drawing.Point(0, 0)
        Me.PanelCertofiedDt.Name = "PanelCertofiedDt"
        Me.PanelCertofiedDt.Size = New System.Drawing.Size(696, 478)
        Me.PanelCertofiedDt.TabIndex = 0
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.ctxtesignSignDoneon)
        Me.LayoutControl2.Controls.Add(Me.ctxtClientSignDoneBy)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.Root = Me.LayoutControlGroup3
        Me.LayoutControl2.Size = New System.Drawing.Size(692, 474)
        Me.LayoutControl2.TabIndex = 0
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'ctxtesignSignDoneon
        '
        Me.ctxtesignSignDoneon.Location = New System.Drawing.Point(167, 73)
        Me.ctxtesignSignDoneon.Name = "ctxtesignSignDoneon"
        Me.ctxtesignSignDoneon.Size = New System.Drawing.Size(501, 20)
        Me.ctxtesignSignDoneon.StyleController = Me.LayoutControl2
        Me.ctxtesignSignDoneon.TabIndex = 5
        '
        'ctxtClientSignDoneBy
        '
        Me.ctxtClientSignDoneBy.Location = New System.Drawing.Point(167, 49)
        Me.ctxtClientSignDoneBy.Name = "ctxtClientSignDoneBy"
        Me.ctxtClientSignDoneBy.Size = New System.Drawing.Size(501, 20)
        Me.ctxtClientSignDoneBy.StyleController = Me.LayoutControl2
        Me.ctxtClientSignDoneBy.TabIndex = 4
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup3.GroupBordersVisible = false
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TabbedControlGroup2, Me.EmptySpaceItem1})
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(692, 474)
        Me.LayoutControlGroup3.TextVisible = false
        '
        'TabbedControlGroup2
        '
        Me.TabbedControlGroup2.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.TabbedControlGroup2.AppearanceTabPage.Header.Options.UseFont = true
        Me.TabbedControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.TabbedControlGroup2.Name = "TabbedControlGroup2"
        Me.TabbedControlGroup2.SelectedTabPage = Me.LayoutControlGroup4
        Me.TabbedControlGroup2.Size = New System.Drawing.Size(672, 97)
        Me.TabbedControlGroup2.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup4})
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.LayoutControlGroup4.AppearanceGroup.Options.UseFont = true
        Me.LayoutControlGroup4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.LayoutControlGroup4.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem3})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(648, 48)
        Me.LayoutControlGroup4.Text = "Client Signature Edit/Approve"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtClientSignDoneBy
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(648, 24)
        Me.LayoutControlItem2.Text = "Client Sign Done By"
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(130, 16)
        Me.LayoutControlItem2.TextToControlDistance = 5
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtesignSignDoneon
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(648, 24)
        Me.LayoutControlItem3.Text = "eSign"
        Me.LayoutControlItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(130, 20)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = false
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 97)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(672, 357)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'tbpagerejectiondt
        '
        Me.tbpagerejectiondt.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.tbpagerejectiondt.Appearance.Header.Options.UseFont = true
        Me.tbpagerejectiondt.Controls.Add(Me.Panelrejection)
        Me.tbpagerejectiondt.Name = "tbpagerejectiondt"
        Me.tbpagerejectiondt.PageVisible = false
        Me.tbpagerejectiondt.Size = New System.Drawing.Size(696, 478)
        Me.tbpagerejectiondt.Text = "Rejection Details"
        '
        'Panelrejection
        '
        Me.Panelrejection.Controls.Add(Me.LayoutControl3)
        Me.Panelrejection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panelrejection.Location = New System.Drawing.Point(0, 0)
        Me.Panelrejection.Name = "Panelrejection"
        Me.Panelrejection.Size = New System.Drawing.Size(696, 478)
        Me.Panelrejection.TabIndex = 0
        '
        'LayoutControl3
        '
        Me.LayoutControl3.Controls.Add(Me.cmdSave)
        Me.LayoutControl3.Controls.Add(Me.ctxtRejectiinRemark)
        Me.LayoutControl3.Controls.Add(Me.lerejectreason)
        Me.LayoutControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl3.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl3.Name = "LayoutControl3"
        Me.LayoutControl3.Root = Me.LayoutControlGroup5
        Me.LayoutControl3.Size = New System.Drawing.Size(692, 474)
        Me.LayoutControl3.TabIndex = 0
        Me.LayoutControl3.Text = "LayoutControl3"
        '
        'cmdSave
        '
        Me.cmdSave.ImageOptions.Image = CType(resources.GetObject("cmdSave.ImageOptions.Image"),System.Drawing.Image)
        Me.cmdSave.Location = New System.Drawing.Point(135, 103)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(88, 22)
        Me.cmdSave.StyleController = Me.LayoutControl3
        Me.cmdSave.TabIndex = 48
        Me.cmdSave.Text = "Save"
        '
        'ctxtRejectiinRemark
        '
        Me.ctxtRejectiinRemark.Enabled = false
        Me.ctxtRejectiinRemark.Location = New System.Drawing.Point(142, 69)
        Me.ctxtRejectiinRemark.Name = "ctxtRejectiinRemark"
        Me.ctxtRejectiinRemark.Properties.MaxLength = 60
        Me.ctxtRejectiinRemark.Size = New System.Drawing.Size(526, 20)
        Me.ctxtRejectiinRemark.StyleController = Me.LayoutControl3
        Me.ctxtRejectiinRemark.TabIndex = 47
        '
        'lerejectreason
        '
        Me.lerejectreason.Location = New System.Drawing.Point(142, 45)
        Me.lerejectreason.Name = "lerejectreason"
        Me.lerejectreason.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lerejectreason.Properties.NullText = ""
        Me.lerejectreason.Size = New System.Drawing.Size(526, 20)
        Me.lerejectreason.StyleController = Me.LayoutControl3
        Me.lerejectreason.TabIndex = 46
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup5.GroupBordersVisible = false
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem3, Me.LayoutControlGroup6})
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(692, 474)
        Me.LayoutControlGroup5.TextVisible = false
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = false
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 129)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(672, 325)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.LayoutControlGroup6.AppearanceGroup.Options.UseFont = true
        Me.LayoutControlGroup6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.LayoutControlGroup6.AppearanceItemCaption.Options.UseFont = true
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem4, Me.LayoutControlItem6, Me.EmptySpaceItem4, Me.EmptySpaceItem5, Me.EmptySpaceItem6})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(672, 129)
        Me.LayoutControlGroup6.Text = "Rejection Details"
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtRejectiinRemark
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(648, 24)
        Me.LayoutControlItem5.Text = "Rejection Remark"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(107, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.lerejectreason
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(648, 24)
        Me.LayoutControlItem4.Text = "Client Rejection Reason"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(107, 16)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cmdSave
        Me.LayoutControlItem6.Location = New System.Drawing.Point(111, 58)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(92, 26)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = false
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = false
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 58)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(111, 26)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = false
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(203, 58)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(445, 26)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = false
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(0, 48)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(648, 10)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'GroupControl4
        '
        Me.GroupControl4.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupControl4.AppearanceCaption.Options.UseFont = true
        Me.GroupControl4.Controls.Add(Me.PctImage)
        Me.GroupControl4.Controls.Add(Me.PanelControl2)
        Me.GroupControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl4.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(317, 480)
        Me.GroupControl4.TabIndex = 2
        Me.GroupControl4.Text = "Document"
        '
        'PctImage
        '
        Me.PctImage.Cursor = System.Windows.Forms.Cursors.Default
        Me.PctImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PctImage.Location = New System.Drawing.Point(2, 62)
        Me.PctImage.Name = "PctImage"
        Me.PctImage.Properties.AllowScrollViaMouseDrag = true
        Me.PctImage.Properties.AllowZoomOnMouseWheel = DevExpress.Utils.DefaultBoolean.[True]
        Me.PctImage.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.PctImage.Size = New System.Drawing.Size(313, 416)
        Me.PctImage.TabIndex = 1
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.cmdRotate)
        Me.PanelControl2.Controls.Add(Me.ZoomTrackBarControl1)
        Me.PanelControl2.Controls.Add(Me.cmdNextImage)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(2, 25)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(313, 37)
        Me.PanelControl2.TabIndex = 0
        '
        'cmdRotate
        '
        Me.cmdRotate.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdRotate.ImageOptions.Image = CType(resources.GetObject("cmdRotate.ImageOptions.Image"),System.Drawing.Image)
        Me.cmdRotate.Location = New System.Drawing.Point(235, 2)
        Me.cmdRotate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRotate.Name = "cmdRotate"
        Me.cmdRotate.Size = New System.Drawing.Size(36, 33)
        Me.cmdRotate.TabIndex = 32
        Me.cmdRotate.ToolTip = "Rotate Image"
        '
        'ZoomTrackBarControl1
        '
        Me.ZoomTrackBarControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZoomTrackBarControl1.EditValue = 5
        Me.ZoomTrackBarControl1.Location = New System.Drawing.Point(2, 2)
        Me.ZoomTrackBarControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ZoomTrackBarControl1.Name = "ZoomTrackBarControl1"
        Me.ZoomTrackBarControl1.Properties.Alignment = DevExpress.Utils.VertAlignment.Center
        Me.ZoomTrackBarControl1.Properties.Middle = 5
        Me.ZoomTrackBarControl1.Size = New System.Drawing.Size(269, 33)
        Me.ZoomTrackBarControl1.TabIndex = 31
        Me.ZoomTrackBarControl1.Value = 5
        '
        'cmdNextImage
        '
        Me.cmdNextImage.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdNextImage.ImageOptions.Image = CType(resources.GetObject("cmdNextImage.ImageOptions.Image"),System.Drawing.Image)
        Me.cmdNextImage.Location = New System.Drawing.Point(271, 2)
        Me.cmdNextImage.Name = "cmdNextImage"
        Me.cmdNextImage.Size = New System.Drawing.Size(40, 33)
        Me.cmdNextImage.StyleController = Me.StyleController1
        Me.cmdNextImage.TabIndex = 30
        Me.cmdNextImage.ToolTip = "Next Image"
        '
        'SplitContainerControl3
        '
        Me.SplitContainerControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl3.Horizontal = false
        Me.SplitContainerControl3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl3.Name = "SplitContainerControl3"
        '
        'SplitContainerControl3.Panel1
        '
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.PictureEdit2)
        Me.SplitContainerControl3.Panel1.Text = "Panel1"
        '
        'SplitContainerControl3.Panel2
        '
        Me.SplitContainerControl3.Panel2.Controls.Add(Me.GroupControl3)
        Me.SplitContainerControl3.Panel2.Text = "Panel2"
        Me.SplitContainerControl3.Size = New System.Drawing.Size(317, 480)
        Me.SplitContainerControl3.SplitterPosition = 203
        Me.SplitContainerControl3.TabIndex = 3
        Me.SplitContainerControl3.Text = "SplitContainerControl3"
        '
        'PictureEdit2
        '
        Me.PictureEdit2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureEdit2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureEdit2.Location = New System.Drawing.Point(0, 0)
        Me.PictureEdit2.Name = "PictureEdit2"
        Me.PictureEdit2.Properties.AllowScrollViaMouseDrag = true
        Me.PictureEdit2.Properties.AllowZoomOnMouseWheel = DevExpress.Utils.DefaultBoolean.[True]
        Me.PictureEdit2.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.PictureEdit2.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.PictureEdit2.Size = New System.Drawing.Size(317, 203)
        Me.PictureEdit2.TabIndex = 1
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupControl3.AppearanceCaption.Options.UseFont = true
        Me.GroupControl3.Controls.Add(Me.AxWindowsMediaPlayer1)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl3.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(317, 272)
        Me.GroupControl3.TabIndex = 2
        Me.GroupControl3.Text = "Video IPV"
        '
        'AxWindowsMediaPlayer1
        '
        Me.AxWindowsMediaPlayer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxWindowsMediaPlayer1.Enabled = true
        Me.AxWindowsMediaPlayer1.Location = New System.Drawing.Point(2, 25)
        Me.AxWindowsMediaPlayer1.Name = "AxWindowsMediaPlayer1"
        Me.AxWindowsMediaPlayer1.OcxState = CType(resources.GetObject("AxWindowsMediaPlayer1.OcxState"),System.Windows.Forms.AxHost.State)
        Me.AxWindowsMediaPlayer1.Size = New System.Drawing.Size(313, 245)
        Me.AxWindowsMediaPlayer1.TabIndex = 0
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Controls.Add(Me.LabelControl4)
        Me.PanelControl1.Controls.Add(Me.ctxtClientName)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.ctxtClientcode)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1034, 54)
        Me.PanelControl1.TabIndex = 3
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.CmdApprove)
        Me.PanelControl3.Controls.Add(Me.cmdExit)
        Me.PanelControl3.Controls.Add(Me.CmdTRejecct)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl3.Location = New System.Drawing.Point(737, 2)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(295, 50)
        Me.PanelControl3.TabIndex = 39
        '
        'cmdExit
        '
        Me.cmdExit.ImageOptions.Image = CType(resources.GetObject("cmdExit.ImageOptions.Image"),System.Drawing.Image)
        Me.cmdExit.Location = New System.Drawing.Point(198, 11)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(89, 31)
        Me.cmdExit.StyleController = Me.StyleController1
        Me.cmdExit.TabIndex = 30
        Me.cmdExit.Text = "Exit"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(230, 20)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(76, 16)
        Me.LabelControl4.StyleController = Me.StyleController1
        Me.LabelControl4.TabIndex = 38
        Me.LabelControl4.Text = "Client Name"
        '
        'ctxtClientName
        '
        Me.ctxtClientName.Location = New System.Drawing.Point(315, 17)
        Me.ctxtClientName.Name = "ctxtClientName"
        Me.ctxtClientName.Size = New System.Drawing.Size(288, 22)
        Me.ctxtClientName.StyleController = Me.StyleController1
        Me.ctxtClientName.TabIndex = 37
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(7, 20)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(71, 16)
        Me.LabelControl1.StyleController = Me.StyleController1
        Me.LabelControl1.TabIndex = 34
        Me.LabelControl1.Text = "Client Code"
        '
        'ctxtClientcode
        '
        Me.ctxtClientcode.Location = New System.Drawing.Point(88, 17)
        Me.ctxtClientcode.Name = "ctxtClientcode"
        Me.ctxtClientcode.Size = New System.Drawing.Size(134, 22)
        Me.ctxtClientcode.StyleController = Me.StyleController1
        Me.ctxtClientcode.TabIndex = 33
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 54)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.PanelControlleft)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.XtraTabControl3)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1034, 510)
        Me.SplitContainerControl1.SplitterPosition = 706
        Me.SplitContainerControl1.TabIndex = 4
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'XtraTabControl3
        '
        Me.XtraTabControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.XtraTabControl3.Appearance.Options.UseFont = true
        Me.XtraTabControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl3.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl3.Name = "XtraTabControl3"
        Me.XtraTabControl3.SelectedTabPage = Me.tbpgviewpdf
        Me.XtraTabControl3.Size = New System.Drawing.Size(323, 510)
        Me.XtraTabControl3.TabIndex = 0
        Me.XtraTabControl3.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpgviewpdf, Me.tbpgviewdoc, Me.tbpgipvupload, Me.tbpageipvquestions})
        '
        'tbpgviewpdf
        '
        Me.tbpgviewpdf.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tbpgviewpdf.Appearance.Header.Options.UseFont = true
        Me.tbpgviewpdf.Controls.Add(Me.PdfViewer1)
        Me.tbpgviewpdf.Controls.Add(Me.PanelControl4)
        Me.tbpgviewpdf.Name = "tbpgviewpdf"
        Me.tbpgviewpdf.Size = New System.Drawing.Size(317, 480)
        Me.tbpgviewpdf.Text = "PDF"
        '
        'PdfViewer1
        '
        Me.PdfViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfViewer1.Location = New System.Drawing.Point(0, 25)
        Me.PdfViewer1.Name = "PdfViewer1"
        Me.PdfViewer1.Size = New System.Drawing.Size(317, 455)
        Me.PdfViewer1.TabIndex = 5
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.ctxtpdfdesc)
        Me.PanelControl4.Controls.Add(Me.cmdpdfsave)
        Me.PanelControl4.Controls.Add(Me.cmdnext)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl4.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(317, 25)
        Me.PanelControl4.TabIndex = 0
        '
        'ctxtpdfdesc
        '
        Me.ctxtpdfdesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctxtpdfdesc.Location = New System.Drawing.Point(2, 2)
        Me.ctxtpdfdesc.Name = "ctxtpdfdesc"
        Me.ctxtpdfdesc.Size = New System.Drawing.Size(259, 20)
        Me.ctxtpdfdesc.TabIndex = 2
        '
        'cmdpdfsave
        '
        Me.cmdpdfsave.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdpdfsave.ImageOptions.Image = CType(resources.GetObject("cmdpdfsave.ImageOptions.Image"),System.Drawing.Image)
        Me.cmdpdfsave.Location = New System.Drawing.Point(261, 2)
        Me.cmdpdfsave.Name = "cmdpdfsave"
        Me.cmdpdfsave.Size = New System.Drawing.Size(27, 21)
        Me.cmdpdfsave.TabIndex = 1
        '
        'cmdnext
        '
        Me.cmdnext.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdnext.ImageOptions.Image = CType(resources.GetObject("cmdnext.ImageOptions.Image"),System.Drawing.Image)
        Me.cmdnext.Location = New System.Drawing.Point(288, 2)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.Size = New System.Drawing.Size(27, 21)
        Me.cmdnext.TabIndex = 0
        '
        'tbpgviewdoc
        '
        Me.tbpgviewdoc.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.tbpgviewdoc.Appearance.Header.Options.UseFont = true
        Me.tbpgviewdoc.Controls.Add(Me.GroupControl4)
        Me.tbpgviewdoc.Name = "tbpgviewdoc"
        Me.tbpgviewdoc.Size = New System.Drawing.Size(317, 480)
        Me.tbpgviewdoc.Text = "Document"
        '
        'tbpgipvupload
        '
        Me.tbpgipvupload.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tbpgipvupload.Appearance.Header.Options.UseFont = true
        Me.tbpgipvupload.Controls.Add(Me.SplitContainerControl3)
        Me.tbpgipvupload.Name = "tbpgipvupload"
        Me.tbpgipvupload.Size = New System.Drawing.Size(317, 480)
        Me.tbpgipvupload.Text = "IPV"
        '
        'tbpageipvquestions
        '
        Me.tbpageipvquestions.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tbpageipvquestions.Appearance.Header.Options.UseFont = true
        Me.tbpageipvquestions.Name = "tbpageipvquestions"
        Me.tbpageipvquestions.Size = New System.Drawing.Size(317, 480)
        Me.tbpageipvquestions.Text = "IPV Questions"
        '
        'frmREKYCdetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1034, 564)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "frmREKYCdetails"
        Me.Text = "Client KYC details view"
        CType(Me.StyleController1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PanelControlleft,System.ComponentModel.ISupportInitialize).EndInit
        Me.PanelControlleft.ResumeLayout(false)
        CType(Me.XtraTabControl1,System.ComponentModel.ISupportInitialize).EndInit
        Me.XtraTabControl1.ResumeLayout(false)
        Me.XtraTabPage1.ResumeLayout(false)
        CType(Me.panelcustprofile,System.ComponentModel.ISupportInitialize).EndInit
        Me.panelcustprofile.ResumeLayout(false)
        CType(Me.LayoutControl1,System.ComponentModel.ISupportInitialize).EndInit
        Me.LayoutControl1.ResumeLayout(false)
        CType(Me.PictureEditProfile.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ctxtName.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ctxtdob.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ctxtMobile.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ctxtemail.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlGroup1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.TabbedControlGroup1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlGroup2,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.lblname,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.lblDob,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.lblEmail,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.lblMobile,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.EmptySpaceItem2,System.ComponentModel.ISupportInitialize).EndInit
        Me.tbpageformdata.ResumeLayout(false)
        CType(Me.XtraTabControl2,System.ComponentModel.ISupportInitialize).EndInit
        Me.XtraTabPage4.ResumeLayout(false)
        CType(Me.PanelCertofiedDt,System.ComponentModel.ISupportInitialize).EndInit
        Me.PanelCertofiedDt.ResumeLayout(false)
        CType(Me.LayoutControl2,System.ComponentModel.ISupportInitialize).EndInit
        Me.LayoutControl2.ResumeLayout(false)
        CType(Me.ctxtesignSignDoneon.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ctxtClientSignDoneBy.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlGroup3,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.TabbedControlGroup2,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlGroup4,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem2,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem3,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.EmptySpaceItem1,System.ComponentModel.ISupportInitialize).EndInit
        Me.tbpagerejectiondt.ResumeLayout(false)
        CType(Me.Panelrejection,System.ComponentModel.ISupportInitialize).EndInit
        Me.Panelrejection.ResumeLayout(false)
        CType(Me.LayoutControl3,System.ComponentModel.ISupportInitialize).EndInit
        Me.LayoutControl3.ResumeLayout(false)
        CType(Me.ctxtRejectiinRemark.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.lerejectreason.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlGroup5,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.EmptySpaceItem3,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlGroup6,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem5,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem4,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LayoutControlItem6,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.EmptySpaceItem4,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.EmptySpaceItem5,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.EmptySpaceItem6,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.GroupControl4,System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupControl4.ResumeLayout(false)
        CType(Me.PctImage.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PanelControl2,System.ComponentModel.ISupportInitialize).EndInit
        Me.PanelControl2.ResumeLayout(false)
        Me.PanelControl2.PerformLayout
        CType(Me.ZoomTrackBarControl1.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ZoomTrackBarControl1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.SplitContainerControl3,System.ComponentModel.ISupportInitialize).EndInit
        Me.SplitContainerControl3.ResumeLayout(false)
        CType(Me.PictureEdit2.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.GroupControl3,System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupControl3.ResumeLayout(false)
        CType(Me.AxWindowsMediaPlayer1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PanelControl1,System.ComponentModel.ISupportInitialize).EndInit
        Me.PanelControl1.ResumeLayout(false)
        Me.PanelControl1.PerformLayout
        CType(Me.PanelControl3,System.ComponentModel.ISupportInitialize).EndInit
        Me.PanelControl3.ResumeLayout(false)
        CType(Me.ctxtClientName.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ctxtClientcode.Properties,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.SplitContainerControl1,System.ComponentModel.ISupportInitialize).EndInit
        Me.SplitContainerControl1.ResumeLayout(false)
        CType(Me.XtraTabControl3,System.ComponentModel.ISupportInitialize).EndInit
        Me.XtraTabControl3.ResumeLayout(false)
        Me.tbpgviewpdf.ResumeLayout(false)
        CType(Me.PanelControl4,System.ComponentModel.ISupportInitialize).EndInit
        Me.PanelControl4.ResumeLayout(false)
        CType(Me.ctxtpdfdesc.Properties,System.ComponentModel.ISupportInitialize).EndInit
        Me.tbpgviewdoc.ResumeLayout(false)
        Me.tbpgipvupload.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub

End Class

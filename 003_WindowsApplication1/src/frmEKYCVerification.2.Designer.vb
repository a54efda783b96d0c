Partial Class frmEKYCVerification
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEKYCVerification))
        Me.CmdApprove = New DevExpress.XtraEditors.SimpleButton()
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.CmdTRejecct = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControlleft = New DevExpress.XtraEditors.PanelControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPagecustomer = New DevExpress.XtraTab.XtraTabPage()
        Me.panelcustprofile = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtlogintypecode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtlogintype = New DevExpress.XtraEditors.TextEdit()
        Me.cMemoEditconsent = New DevExpress.XtraEditors.MemoEdit()
        Me.lepandobmatch = New DevExpress.XtraEditors.LookUpEdit()
        Me.lepannamematch = New DevExpress.XtraEditors.LookUpEdit()
        Me.leKycchange = New DevExpress.XtraEditors.LookUpEdit()
        Me.ddpdateofbirth = New DevExpress.XtraEditors.DateEdit()
        Me.PictureEditProfile = New DevExpress.XtraEditors.PictureEdit()
        Me.ctxtName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtMobile = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtemail = New DevExpress.XtraEditors.TextEdit()
        Me.chkConsentflag = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblname = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblEmail = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblMobile = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.tbpageformdata = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabControl2 = New DevExpress.XtraTab.XtraTabControl()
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
        Me.ctxtDocDescription = New DevExpress.XtraEditors.TextEdit()
        Me.PctImage = New DevExpress.XtraEditors.PictureEdit()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdRotate = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdPrevious = New DevExpress.XtraEditors.SimpleButton()
        Me.ZoomTrackBarControl1 = New DevExpress.XtraEditors.ZoomTrackBarControl()
        Me.cmdNextImage = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.SplitContainerControl3 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.PictureEdit2 = New DevExpress.XtraEditors.PictureEdit()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.AxWindowsMediaPlayer1 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.PanelControlright = New DevExpress.XtraEditors.PanelControl()
        Me.XtraTabControlDoc = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPagedoc = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPagepdf = New DevExpress.XtraTab.XtraTabPage()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.cmdpreviouspdf = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDocSave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdNextPdf = New DevExpress.XtraEditors.SimpleButton()
        Me.ctxtpdfdesc = New DevExpress.XtraEditors.TextEdit()
        Me.PdfViewer1 = New DevExpress.XtraPdfViewer.PdfViewer()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.XtraTabPageipv = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtEsignstatus = New DevExpress.XtraEditors.TextEdit()
        Me.cmdEsign = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtClientcode = New DevExpress.XtraEditors.TextEdit()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.cMemoEdit1 = New DevExpress.XtraEditors.MemoEdit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControlleft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControlleft.SuspendLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPagecustomer.SuspendLayout()
        CType(Me.panelcustprofile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelcustprofile.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ctxtlogintypecode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtlogintype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cMemoEditconsent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lepandobmatch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lepannamematch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leKycchange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpdateofbirth.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpdateofbirth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEditProfile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtemail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkConsentflag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMobile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpageformdata.SuspendLayout()
        CType(Me.XtraTabControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagerejectiondt.SuspendLayout()
        CType(Me.Panelrejection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panelrejection.SuspendLayout()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl3.SuspendLayout()
        CType(Me.ctxtRejectiinRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lerejectreason.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.ctxtDocDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PctImage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.ZoomTrackBarControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZoomTrackBarControl1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.SplitContainerControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl3.SuspendLayout()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControlright, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControlright.SuspendLayout()
        CType(Me.XtraTabControlDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControlDoc.SuspendLayout()
        Me.XtraTabPagedoc.SuspendLayout()
        Me.XtraTabPagepdf.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.ctxtpdfdesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPageipv.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.ctxtEsignstatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.cMemoEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdApprove
        '
        Me.CmdApprove.Enabled = False
        Me.CmdApprove.ImageOptions.Image = CType(resources.GetObject("CmdApprove.ImageOptions.Image"), System.Drawing.Image)
        Me.CmdApprove.Location = New System.Drawing.Point(881, 4)
        Me.CmdApprove.Name = "CmdApprove"
        Me.CmdApprove.Size = New System.Drawing.Size(89, 31)
        Me.CmdApprove.StyleController = Me.StyleController1
        Me.CmdApprove.TabIndex = 28
        Me.CmdApprove.Text = "&Approve"
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.Appearance.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDisabled.Options.UseFont = True
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDropDown.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceFocused.Options.UseFont = True
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
        '
        'CmdTRejecct
        '
        Me.CmdTRejecct.ImageOptions.Image = CType(resources.GetObject("CmdTRejecct.ImageOptions.Image"), System.Drawing.Image)
        Me.CmdTRejecct.Location = New System.Drawing.Point(789, 5)
        Me.CmdTRejecct.Name = "CmdTRejecct"
        Me.CmdTRejecct.Size = New System.Drawing.Size(89, 31)
        Me.CmdTRejecct.StyleController = Me.StyleController1
        Me.CmdTRejecct.TabIndex = 29
        Me.CmdTRejecct.Text = "Re&ject"
        '
        'PanelControlleft
        '
        Me.PanelControlleft.Controls.Add(Me.XtraTabControl1)
        Me.PanelControlleft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControlleft.Location = New System.Drawing.Point(0, 0)
        Me.PanelControlleft.Name = "PanelControlleft"
        Me.PanelControlleft.Size = New System.Drawing.Size(697, 612)
        Me.PanelControlleft.TabIndex = 1
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.Appearance.Options.UseFont = True
        Me.XtraTabControl1.AppearancePage.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.AppearancePage.Header.Options.UseFont = True
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(2, 2)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPagecustomer
        Me.XtraTabControl1.Size = New System.Drawing.Size(693, 608)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPagecustomer, Me.tbpageformdata, Me.tbpagerejectiondt})
        '
        'XtraTabPagecustomer
        '
        Me.XtraTabPagecustomer.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabPagecustomer.Appearance.Header.Options.UseFont = True
        Me.XtraTabPagecustomer.Controls.Add(Me.panelcustprofile)
        Me.XtraTabPagecustomer.Name = "XtraTabPagecustomer"
        Me.XtraTabPagecustomer.Size = New System.Drawing.Size(687, 580)
        Me.XtraTabPagecustomer.Text = "Customer Profile"
        '
        'panelcustprofile
        '
        Me.panelcustprofile.Controls.Add(Me.LayoutControl1)
        Me.panelcustprofile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelcustprofile.Location = New System.Drawing.Point(0, 0)
        Me.panelcustprofile.Name = "panelcustprofile"
        Me.panelcustprofile.Size = New System.Drawing.Size(687, 580)
        Me.panelcustprofile.TabIndex = 0
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.Control.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControl1.Appearance.Control.Options.UseFont = True
        Me.LayoutControl1.Controls.Add(Me.ctxtlogintypecode)
        Me.LayoutControl1.Controls.Add(Me.ctxtlogintype)
        Me.LayoutControl1.Controls.Add(Me.cMemoEditconsent)
        Me.LayoutControl1.Controls.Add(Me.lepandobmatch)
        Me.LayoutControl1.Controls.Add(Me.lepannamematch)
        Me.LayoutControl1.Controls.Add(Me.leKycchange)
        Me.LayoutControl1.Controls.Add(Me.ddpdateofbirth)
        Me.LayoutControl1.Controls.Add(Me.PictureEditProfile)
        Me.LayoutControl1.Controls.Add(Me.ctxtName)
        Me.LayoutControl1.Controls.Add(Me.ctxtMobile)
        Me.LayoutControl1.Controls.Add(Me.ctxtemail)
        Me.LayoutControl1.Controls.Add(Me.chkConsentflag)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(683, 433)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ctxtlogintypecode
        '
        Me.ctxtlogintypecode.Location = New System.Drawing.Point(466, 152)
        Me.ctxtlogintypecode.Name = "ctxtlogintypecode"
        Me.ctxtlogintypecode.Size = New System.Drawing.Size(193, 22)
        Me.ctxtlogintypecode.StyleController = Me.LayoutControl1
        Me.ctxtlogintypecode.TabIndex = 15
        '
        'ctxtlogintype
        '
        Me.ctxtlogintype.Location = New System.Drawing.Point(234, 152)
        Me.ctxtlogintype.Name = "ctxtlogintype"
        Me.ctxtlogintype.Size = New System.Drawing.Size(160, 22)
        Me.ctxtlogintype.StyleController = Me.LayoutControl1
        Me.ctxtlogintype.TabIndex = 14
        '
        'cMemoEditconsent
        '
        Me.cMemoEditconsent.Location = New System.Drawing.Point(147, 325)
        Me.cMemoEditconsent.Name = "cMemoEditconsent"
        Me.cMemoEditconsent.Properties.ReadOnly = True
        Me.cMemoEditconsent.Size = New System.Drawing.Size(512, 54)
        Me.cMemoEditconsent.StyleController = Me.LayoutControl1
        Me.cMemoEditconsent.TabIndex = 13
        '
        'lepandobmatch
        '
        Me.lepandobmatch.Location = New System.Drawing.Point(147, 274)
        Me.lepandobmatch.Name = "lepandobmatch"
        Me.lepandobmatch.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lepandobmatch.Properties.NullText = ""
        Me.lepandobmatch.Size = New System.Drawing.Size(512, 22)
        Me.lepandobmatch.StyleController = Me.LayoutControl1
        Me.lepandobmatch.TabIndex = 12
        '
        'lepannamematch
        '
        Me.lepannamematch.Location = New System.Drawing.Point(147, 248)
        Me.lepannamematch.Name = "lepannamematch"
        Me.lepannamematch.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lepannamematch.Properties.NullText = ""
        Me.lepannamematch.Size = New System.Drawing.Size(512, 22)
        Me.lepannamematch.StyleController = Me.LayoutControl1
        Me.lepannamematch.TabIndex = 11
        '
        'leKycchange
        '
        Me.leKycchange.Location = New System.Drawing.Point(147, 222)
        Me.leKycchange.Name = "leKycchange"
        Me.leKycchange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leKycchange.Properties.NullText = ""
        Me.leKycchange.Size = New System.Drawing.Size(512, 22)
        Me.leKycchange.StyleController = Me.LayoutControl1
        Me.leKycchange.TabIndex = 10
        '
        'ddpdateofbirth
        '
        Me.ddpdateofbirth.EditValue = Nothing
        Me.ddpdateofbirth.Location = New System.Drawing.Point(234, 74)
        Me.ddpdateofbirth.Name = "ddpdateofbirth"
        Me.ddpdateofbirth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpdateofbirth.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpdateofbirth.Size = New System.Drawing.Size(425, 22)
        Me.ddpdateofbirth.StyleController = Me.LayoutControl1
        Me.ddpdateofbirth.TabIndex = 6
        '
        'PictureEditProfile
        '
        Me.PictureEditProfile.Location = New System.Drawing.Point(24, 48)
        Me.PictureEditProfile.Name = "PictureEditProfile"
        Me.PictureEditProfile.Properties.AllowZoomOnMouseWheel = DevExpress.Utils.DefaultBoolean.[True]
        Me.PictureEditProfile.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.PictureEditProfile.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.PictureEditProfile.Size = New System.Drawing.Size(106, 126)
        Me.PictureEditProfile.StyleController = Me.LayoutControl1
        Me.PictureEditProfile.TabIndex = 5
        '
        'ctxtName
        '
        Me.ctxtName.Location = New System.Drawing.Point(234, 48)
        Me.ctxtName.Name = "ctxtName"
        Me.ctxtName.Size = New System.Drawing.Size(425, 22)
        Me.ctxtName.StyleController = Me.LayoutControl1
        Me.ctxtName.TabIndex = 4
        '
        'ctxtMobile
        '
        Me.ctxtMobile.Location = New System.Drawing.Point(234, 100)
        Me.ctxtMobile.Name = "ctxtMobile"
        Me.ctxtMobile.Size = New System.Drawing.Size(425, 22)
        Me.ctxtMobile.StyleController = Me.LayoutControl1
        Me.ctxtMobile.TabIndex = 4
        '
        'ctxtemail
        '
        Me.ctxtemail.Location = New System.Drawing.Point(234, 126)
        Me.ctxtemail.Name = "ctxtemail"
        Me.ctxtemail.Size = New System.Drawing.Size(425, 22)
        Me.ctxtemail.StyleController = Me.LayoutControl1
        Me.ctxtemail.TabIndex = 4
        '
        'chkConsentflag
        '
        Me.chkConsentflag.Location = New System.Drawing.Point(32, 300)
        Me.chkConsentflag.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.chkConsentflag.Name = "chkConsentflag"
        Me.chkConsentflag.Properties.Caption = "Yes"
        Me.chkConsentflag.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkConsentflag.Size = New System.Drawing.Size(147, 19)
        Me.chkConsentflag.StyleController = Me.LayoutControl1
        Me.chkConsentflag.TabIndex = 5
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TabbedControlGroup1, Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(683, 433)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TabbedControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TabbedControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup2
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(663, 178)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.lblname, Me.lblEmail, Me.lblMobile, Me.LayoutControlItem2, Me.LayoutControlItem13, Me.LayoutControlItem17})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(639, 130)
        Me.LayoutControlGroup2.Text = "Profile Info"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.PictureEditProfile
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(110, 130)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'lblname
        '
        Me.lblname.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblname.AppearanceItemCaption.Options.UseFont = True
        Me.lblname.Control = Me.ctxtName
        Me.lblname.Location = New System.Drawing.Point(110, 0)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(529, 26)
        Me.lblname.Spacing = New DevExpress.XtraLayout.Utils.Padding(10, 0, 0, 0)
        Me.lblname.Text = "Name"
        Me.lblname.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblname.TextSize = New System.Drawing.Size(85, 20)
        Me.lblname.TextToControlDistance = 5
        '
        'lblEmail
        '
        Me.lblEmail.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblEmail.AppearanceItemCaption.Options.UseFont = True
        Me.lblEmail.Control = Me.ctxtemail
        Me.lblEmail.CustomizationFormText = "Name"
        Me.lblEmail.Location = New System.Drawing.Point(110, 78)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(529, 26)
        Me.lblEmail.Spacing = New DevExpress.XtraLayout.Utils.Padding(10, 0, 0, 0)
        Me.lblEmail.Text = "Email"
        Me.lblEmail.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblEmail.TextSize = New System.Drawing.Size(85, 20)
        Me.lblEmail.TextToControlDistance = 5
        '
        'lblMobile
        '
        Me.lblMobile.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblMobile.AppearanceItemCaption.Options.UseFont = True
        Me.lblMobile.Control = Me.ctxtMobile
        Me.lblMobile.CustomizationFormText = "Name"
        Me.lblMobile.Location = New System.Drawing.Point(110, 52)
        Me.lblMobile.Name = "lblMobile"
        Me.lblMobile.Size = New System.Drawing.Size(529, 26)
        Me.lblMobile.Spacing = New DevExpress.XtraLayout.Utils.Padding(10, 0, 0, 0)
        Me.lblMobile.Text = "Mobile No"
        Me.lblMobile.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblMobile.TextSize = New System.Drawing.Size(85, 20)
        Me.lblMobile.TextToControlDistance = 5
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ddpdateofbirth
        Me.LayoutControlItem2.Location = New System.Drawing.Point(110, 26)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(529, 26)
        Me.LayoutControlItem2.Spacing = New DevExpress.XtraLayout.Utils.Padding(10, 0, 0, 0)
        Me.LayoutControlItem2.Text = "Date Of Bir&th"
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(85, 20)
        Me.LayoutControlItem2.TextToControlDistance = 5
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.ctxtlogintype
        Me.LayoutControlItem13.Location = New System.Drawing.Point(110, 104)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(264, 26)
        Me.LayoutControlItem13.Spacing = New DevExpress.XtraLayout.Utils.Padding(10, 0, 0, 0)
        Me.LayoutControlItem13.Text = "Login Type"
        Me.LayoutControlItem13.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(85, 20)
        Me.LayoutControlItem13.TextToControlDistance = 5
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.ctxtlogintypecode
        Me.LayoutControlItem17.Location = New System.Drawing.Point(374, 104)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(265, 26)
        Me.LayoutControlItem17.Text = " Code"
        Me.LayoutControlItem17.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(55, 20)
        Me.LayoutControlItem17.TextToControlDistance = 5
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem10, Me.EmptySpaceItem7, Me.LayoutControlItem18, Me.EmptySpaceItem1})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 178)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(663, 235)
        Me.LayoutControlGroup3.Text = "Kyc Information"
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.leKycchange
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(639, 26)
        Me.LayoutControlItem14.Text = "Kyc / MIS Change Request"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(112, 15)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.lepannamematch
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(639, 26)
        Me.LayoutControlItem15.Text = "PAN Name Match"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(112, 15)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.lepandobmatch
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(639, 26)
        Me.LayoutControlItem16.Text = "PAN date Of Birth"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(112, 15)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.cMemoEditconsent
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 103)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(639, 58)
        Me.LayoutControlItem10.Text = "Consent"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(112, 15)
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 161)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(639, 30)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.chkConsentflag
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 78)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 4)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(159, 25)
        Me.LayoutControlItem18.Text = "LayoutControlItem2"
        Me.LayoutControlItem18.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextToControlDistance = 0
        Me.LayoutControlItem18.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(159, 78)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(480, 25)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'tbpageformdata
        '
        Me.tbpageformdata.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tbpageformdata.Appearance.Header.Options.UseFont = True
        Me.tbpageformdata.Controls.Add(Me.XtraTabControl2)
        Me.tbpageformdata.Name = "tbpageformdata"
        Me.tbpageformdata.Size = New System.Drawing.Size(687, 580)
        Me.tbpageformdata.Text = "Form Submit Data"
        '
        'XtraTabControl2
        '
        Me.XtraTabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl2.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl2.Name = "XtraTabControl2"
        Me.XtraTabControl2.Size = New System.Drawing.Size(687, 580)
        Me.XtraTabControl2.TabIndex = 0
        '
        'tbpagerejectiondt
        '
        Me.tbpagerejectiondt.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tbpagerejectiondt.Appearance.Header.Options.UseFont = True
        Me.tbpagerejectiondt.Controls.Add(Me.Panelrejection)
        Me.tbpagerejectiondt.Name = "tbpagerejectiondt"
        Me.tbpagerejectiondt.PageVisible = False
        Me.tbpagerejectiondt.Size = New System.Drawing.Size(687, 580)
        Me.tbpagerejectiondt.Text = "Rejection Details"
        '
        'Panelrejection
        '
        Me.Panelrejection.Controls.Add(Me.LayoutControl3)
        Me.Panelrejection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panelrejection.Location = New System.Drawing.Point(0, 0)
        Me.Panelrejection.Name = "Panelrejection"
        Me.Panelrejection.Size = New System.Drawing.Size(687, 580)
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
        Me.LayoutControl3.Size = New System.Drawing.Size(683, 576)
        Me.LayoutControl3.TabIndex = 0
        Me.LayoutControl3.Text = "LayoutControl3"
        '
        'cmdSave
        '
        Me.cmdSave.ImageOptions.Image = CType(resources.GetObject("cmdSave.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSave.Location = New System.Drawing.Point(135, 127)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(87, 22)
        Me.cmdSave.StyleController = Me.LayoutControl3
        Me.cmdSave.TabIndex = 48
        Me.cmdSave.Text = "Save"
        '
        'ctxtRejectiinRemark
        '
        Me.ctxtRejectiinRemark.Location = New System.Drawing.Point(134, 68)
        Me.ctxtRejectiinRemark.Name = "ctxtRejectiinRemark"
        Me.ctxtRejectiinRemark.Size = New System.Drawing.Size(525, 20)
        Me.ctxtRejectiinRemark.StyleController = Me.LayoutControl3
        Me.ctxtRejectiinRemark.TabIndex = 47
        '
        'lerejectreason
        '
        Me.lerejectreason.Location = New System.Drawing.Point(134, 44)
        Me.lerejectreason.Name = "lerejectreason"
        Me.lerejectreason.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lerejectreason.Properties.NullText = ""
        Me.lerejectreason.Size = New System.Drawing.Size(525, 20)
        Me.lerejectreason.StyleController = Me.LayoutControl3
        Me.lerejectreason.TabIndex = 46
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup5.GroupBordersVisible = False
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem3, Me.LayoutControlGroup6})
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(683, 576)
        Me.LayoutControlGroup5.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 153)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(663, 403)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup6.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem4, Me.LayoutControlItem6, Me.EmptySpaceItem4, Me.EmptySpaceItem5, Me.EmptySpaceItem6})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(663, 153)
        Me.LayoutControlGroup6.Text = "Rejection Details"
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtRejectiinRemark
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(639, 24)
        Me.LayoutControlItem5.Text = "Rejection Remark"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(99, 15)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.lerejectreason
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(639, 24)
        Me.LayoutControlItem4.Text = "Rejection Reason"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(99, 15)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cmdSave
        Me.LayoutControlItem6.Location = New System.Drawing.Point(111, 83)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(91, 26)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 83)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(111, 26)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(202, 83)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(437, 26)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(0, 48)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(639, 35)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'GroupControl4
        '
        Me.GroupControl4.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl4.AppearanceCaption.Options.UseFont = True
        Me.GroupControl4.Controls.Add(Me.ctxtDocDescription)
        Me.GroupControl4.Controls.Add(Me.PctImage)
        Me.GroupControl4.Controls.Add(Me.PanelControl2)
        Me.GroupControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl4.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.ShowCaption = False
        Me.GroupControl4.Size = New System.Drawing.Size(316, 580)
        Me.GroupControl4.TabIndex = 2
        Me.GroupControl4.Text = "Download"
        '
        'ctxtDocDescription
        '
        Me.ctxtDocDescription.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctxtDocDescription.EditValue = ""
        Me.ctxtDocDescription.Location = New System.Drawing.Point(2, 39)
        Me.ctxtDocDescription.Name = "ctxtDocDescription"
        Me.ctxtDocDescription.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ctxtDocDescription.Properties.Appearance.Options.UseBackColor = True
        Me.ctxtDocDescription.Properties.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ctxtDocDescription.Properties.ReadOnly = True
        Me.ctxtDocDescription.Size = New System.Drawing.Size(312, 22)
        Me.ctxtDocDescription.StyleController = Me.StyleController1
        Me.ctxtDocDescription.TabIndex = 2
        '
        'PctImage
        '
        Me.PctImage.CausesValidation = False
        Me.PctImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PctImage.Location = New System.Drawing.Point(2, 39)
        Me.PctImage.Name = "PctImage"
        Me.PctImage.Properties.AllowScrollViaMouseDrag = True
        Me.PctImage.Properties.AllowZoomOnMouseWheel = DevExpress.Utils.DefaultBoolean.[True]
        Me.PctImage.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.PctImage.Size = New System.Drawing.Size(312, 539)
        Me.PctImage.TabIndex = 1
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.cmdRotate)
        Me.PanelControl2.Controls.Add(Me.cmdPrevious)
        Me.PanelControl2.Controls.Add(Me.ZoomTrackBarControl1)
        Me.PanelControl2.Controls.Add(Me.cmdNextImage)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(312, 37)
        Me.PanelControl2.TabIndex = 0
        '
        'cmdRotate
        '
        Me.cmdRotate.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdRotate.ImageOptions.Image = CType(resources.GetObject("cmdRotate.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRotate.Location = New System.Drawing.Point(2, 2)
        Me.cmdRotate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRotate.Name = "cmdRotate"
        Me.cmdRotate.Size = New System.Drawing.Size(42, 33)
        Me.cmdRotate.TabIndex = 32
        Me.cmdRotate.ToolTip = "Rotate Image"
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdPrevious.ImageOptions.Image = CType(resources.GetObject("cmdPrevious.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdPrevious.Location = New System.Drawing.Point(236, 2)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(37, 33)
        Me.cmdPrevious.StyleController = Me.StyleController1
        Me.cmdPrevious.TabIndex = 32
        Me.cmdPrevious.ToolTip = "Previous
"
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
        Me.ZoomTrackBarControl1.Size = New System.Drawing.Size(271, 33)
        Me.ZoomTrackBarControl1.TabIndex = 31
        Me.ZoomTrackBarControl1.Value = 5
        '
        'cmdNextImage
        '
        Me.cmdNextImage.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdNextImage.ImageOptions.Image = CType(resources.GetObject("cmdNextImage.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdNextImage.Location = New System.Drawing.Point(273, 2)
        Me.cmdNextImage.Name = "cmdNextImage"
        Me.cmdNextImage.Size = New System.Drawing.Size(37, 33)
        Me.cmdNextImage.StyleController = Me.StyleController1
        Me.cmdNextImage.TabIndex = 30
        Me.cmdNextImage.ToolTip = "Next"
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.SplitContainerControl3)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(316, 580)
        Me.GroupControl1.TabIndex = 3
        Me.GroupControl1.Text = "Video Reference"
        '
        'SplitContainerControl3
        '
        Me.SplitContainerControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl3.Horizontal = False
        Me.SplitContainerControl3.Location = New System.Drawing.Point(2, 23)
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
        Me.SplitContainerControl3.Size = New System.Drawing.Size(312, 555)
        Me.SplitContainerControl3.SplitterPosition = 191
        Me.SplitContainerControl3.TabIndex = 3
        Me.SplitContainerControl3.Text = "SplitContainerControl3"
        '
        'PictureEdit2
        '
        Me.PictureEdit2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureEdit2.Location = New System.Drawing.Point(0, 0)
        Me.PictureEdit2.Name = "PictureEdit2"
        Me.PictureEdit2.Properties.AllowScrollViaMouseDrag = True
        Me.PictureEdit2.Properties.AllowZoomOnMouseWheel = DevExpress.Utils.DefaultBoolean.[True]
        Me.PictureEdit2.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.PictureEdit2.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.PictureEdit2.Size = New System.Drawing.Size(312, 191)
        Me.PictureEdit2.TabIndex = 1
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.AxWindowsMediaPlayer1)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl3.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(312, 359)
        Me.GroupControl3.TabIndex = 2
        Me.GroupControl3.Text = "Live Video Recording"
        '
        'AxWindowsMediaPlayer1
        '
        Me.AxWindowsMediaPlayer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxWindowsMediaPlayer1.Enabled = True
        Me.AxWindowsMediaPlayer1.Location = New System.Drawing.Point(2, 23)
        Me.AxWindowsMediaPlayer1.Name = "AxWindowsMediaPlayer1"
        Me.AxWindowsMediaPlayer1.OcxState = CType(resources.GetObject("AxWindowsMediaPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWindowsMediaPlayer1.Size = New System.Drawing.Size(308, 334)
        Me.AxWindowsMediaPlayer1.TabIndex = 0
        '
        'PanelControlright
        '
        Me.PanelControlright.Controls.Add(Me.XtraTabControlDoc)
        Me.PanelControlright.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControlright.Location = New System.Drawing.Point(0, 0)
        Me.PanelControlright.Name = "PanelControlright"
        Me.PanelControlright.Size = New System.Drawing.Size(326, 612)
        Me.PanelControlright.TabIndex = 2
        '
        'XtraTabControlDoc
        '
        Me.XtraTabControlDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControlDoc.Location = New System.Drawing.Point(2, 2)
        Me.XtraTabControlDoc.Name = "XtraTabControlDoc"
        Me.XtraTabControlDoc.SelectedTabPage = Me.XtraTabPagedoc
        Me.XtraTabControlDoc.Size = New System.Drawing.Size(322, 608)
        Me.XtraTabControlDoc.TabIndex = 31
        Me.XtraTabControlDoc.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPagepdf, Me.XtraTabPagedoc, Me.XtraTabPageipv})
        '
        'XtraTabPagedoc
        '
        Me.XtraTabPagedoc.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.XtraTabPagedoc.Appearance.Header.Options.UseFont = True
        Me.XtraTabPagedoc.Controls.Add(Me.GroupControl4)
        Me.XtraTabPagedoc.Name = "XtraTabPagedoc"
        Me.XtraTabPagedoc.Size = New System.Drawing.Size(316, 580)
        Me.XtraTabPagedoc.Text = "Documents"
        '
        'XtraTabPagepdf
        '
        Me.XtraTabPagepdf.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.XtraTabPagepdf.Appearance.Header.Options.UseFont = True
        Me.XtraTabPagepdf.Controls.Add(Me.LayoutControl2)
        Me.XtraTabPagepdf.Name = "XtraTabPagepdf"
        Me.XtraTabPagepdf.Size = New System.Drawing.Size(316, 580)
        Me.XtraTabPagepdf.Text = "Form Media"
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.cmdpreviouspdf)
        Me.LayoutControl2.Controls.Add(Me.SimpleButton1)
        Me.LayoutControl2.Controls.Add(Me.cmdDocSave)
        Me.LayoutControl2.Controls.Add(Me.cmdNextPdf)
        Me.LayoutControl2.Controls.Add(Me.ctxtpdfdesc)
        Me.LayoutControl2.Controls.Add(Me.PdfViewer1)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.Root = Me.Root
        Me.LayoutControl2.Size = New System.Drawing.Size(316, 580)
        Me.LayoutControl2.TabIndex = 41
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'cmdpreviouspdf
        '
        Me.cmdpreviouspdf.ImageOptions.Image = CType(resources.GetObject("cmdpreviouspdf.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdpreviouspdf.Location = New System.Drawing.Point(238, 12)
        Me.cmdpreviouspdf.Name = "cmdpreviouspdf"
        Me.cmdpreviouspdf.Size = New System.Drawing.Size(31, 22)
        Me.cmdpreviouspdf.StyleController = Me.LayoutControl2
        Me.cmdpreviouspdf.TabIndex = 9
        Me.cmdpreviouspdf.Text = ".."
        Me.cmdpreviouspdf.ToolTip = "Previous
"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(12, 546)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(292, 22)
        Me.SimpleButton1.StyleController = Me.LayoutControl2
        Me.SimpleButton1.TabIndex = 8
        Me.SimpleButton1.Text = ".."
        '
        'cmdDocSave
        '
        Me.cmdDocSave.ImageOptions.Image = CType(resources.GetObject("cmdDocSave.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdDocSave.Location = New System.Drawing.Point(203, 12)
        Me.cmdDocSave.Name = "cmdDocSave"
        Me.cmdDocSave.Size = New System.Drawing.Size(31, 22)
        Me.cmdDocSave.StyleController = Me.LayoutControl2
        Me.cmdDocSave.TabIndex = 7
        Me.cmdDocSave.Text = ".."
        Me.cmdDocSave.ToolTip = "Save"
        '
        'cmdNextPdf
        '
        Me.cmdNextPdf.ImageOptions.Image = CType(resources.GetObject("cmdNextPdf.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdNextPdf.Location = New System.Drawing.Point(273, 12)
        Me.cmdNextPdf.Name = "cmdNextPdf"
        Me.cmdNextPdf.Size = New System.Drawing.Size(31, 22)
        Me.cmdNextPdf.StyleController = Me.LayoutControl2
        Me.cmdNextPdf.TabIndex = 6
        Me.cmdNextPdf.Text = ".."
        Me.cmdNextPdf.ToolTip = "Next"
        '
        'ctxtpdfdesc
        '
        Me.ctxtpdfdesc.Location = New System.Drawing.Point(12, 12)
        Me.ctxtpdfdesc.Name = "ctxtpdfdesc"
        Me.ctxtpdfdesc.Size = New System.Drawing.Size(187, 20)
        Me.ctxtpdfdesc.StyleController = Me.LayoutControl2
        Me.ctxtpdfdesc.TabIndex = 5
        '
        'PdfViewer1
        '
        Me.PdfViewer1.Location = New System.Drawing.Point(12, 38)
        Me.PdfViewer1.Name = "PdfViewer1"
        Me.PdfViewer1.Size = New System.Drawing.Size(292, 504)
        Me.PdfViewer1.TabIndex = 4
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem8, Me.LayoutControlItem7, Me.LayoutControlItem9})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(316, 580)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.PdfViewer1
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(296, 508)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.SimpleButton1
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 534)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(296, 26)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.cmdpreviouspdf
        Me.LayoutControlItem12.Location = New System.Drawing.Point(226, 0)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(35, 26)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtpdfdesc
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(191, 26)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.cmdDocSave
        Me.LayoutControlItem7.Location = New System.Drawing.Point(191, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(35, 26)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.cmdNextPdf
        Me.LayoutControlItem9.Location = New System.Drawing.Point(261, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(35, 26)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'XtraTabPageipv
        '
        Me.XtraTabPageipv.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.XtraTabPageipv.Appearance.Header.Options.UseFont = True
        Me.XtraTabPageipv.Controls.Add(Me.GroupControl1)
        Me.XtraTabPageipv.Name = "XtraTabPageipv"
        Me.XtraTabPageipv.Size = New System.Drawing.Size(316, 580)
        Me.XtraTabPageipv.Text = "Live Video"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.ctxtEsignstatus)
        Me.PanelControl1.Controls.Add(Me.cmdEsign)
        Me.PanelControl1.Controls.Add(Me.CmdApprove)
        Me.PanelControl1.Controls.Add(Me.LabelControl4)
        Me.PanelControl1.Controls.Add(Me.CmdTRejecct)
        Me.PanelControl1.Controls.Add(Me.ctxtClientName)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.ctxtClientcode)
        Me.PanelControl1.Controls.Add(Me.cmdExit)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1028, 39)
        Me.PanelControl1.TabIndex = 3
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(459, 13)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(68, 15)
        Me.LabelControl2.StyleController = Me.StyleController1
        Me.LabelControl2.TabIndex = 41
        Me.LabelControl2.Text = "Esign Status"
        '
        'ctxtEsignstatus
        '
        Me.ctxtEsignstatus.Location = New System.Drawing.Point(544, 9)
        Me.ctxtEsignstatus.Name = "ctxtEsignstatus"
        Me.ctxtEsignstatus.Size = New System.Drawing.Size(146, 22)
        Me.ctxtEsignstatus.StyleController = Me.StyleController1
        Me.ctxtEsignstatus.TabIndex = 40
        '
        'cmdEsign
        '
        Me.cmdEsign.ImageOptions.Image = CType(resources.GetObject("cmdEsign.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdEsign.Location = New System.Drawing.Point(696, 5)
        Me.cmdEsign.Name = "cmdEsign"
        Me.cmdEsign.Size = New System.Drawing.Size(89, 31)
        Me.cmdEsign.StyleController = Me.StyleController1
        Me.cmdEsign.TabIndex = 39
        Me.cmdEsign.Text = "&Esign"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(178, 14)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(68, 15)
        Me.LabelControl4.StyleController = Me.StyleController1
        Me.LabelControl4.TabIndex = 38
        Me.LabelControl4.Text = "Client Name"
        '
        'ctxtClientName
        '
        Me.ctxtClientName.Location = New System.Drawing.Point(260, 10)
        Me.ctxtClientName.Name = "ctxtClientName"
        Me.ctxtClientName.Size = New System.Drawing.Size(192, 22)
        Me.ctxtClientName.StyleController = Me.StyleController1
        Me.ctxtClientName.TabIndex = 37
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(9, 14)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(61, 15)
        Me.LabelControl1.StyleController = Me.StyleController1
        Me.LabelControl1.TabIndex = 34
        Me.LabelControl1.Text = "Client Code"
        '
        'ctxtClientcode
        '
        Me.ctxtClientcode.Location = New System.Drawing.Point(81, 10)
        Me.ctxtClientcode.Name = "ctxtClientcode"
        Me.ctxtClientcode.Size = New System.Drawing.Size(93, 22)
        Me.ctxtClientcode.StyleController = Me.StyleController1
        Me.ctxtClientcode.TabIndex = 33
        '
        'cmdExit
        '
        Me.cmdExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdExit.Location = New System.Drawing.Point(974, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(52, 35)
        Me.cmdExit.StyleController = Me.StyleController1
        Me.cmdExit.TabIndex = 30
        Me.cmdExit.Text = "Exit"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 39)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.PanelControlleft)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.PanelControlright)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1028, 612)
        Me.SplitContainerControl1.SplitterPosition = 697
        Me.SplitContainerControl1.TabIndex = 4
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'XtraTabPage4
        '
        Me.XtraTabPage4.Name = "XtraTabPage4"
        Me.XtraTabPage4.Size = New System.Drawing.Size(316, 453)
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(316, 453)
        '
        'cMemoEdit1
        '
        Me.cMemoEdit1.Location = New System.Drawing.Point(160, 297)
        Me.cMemoEdit1.Name = "cMemoEdit1"
        Me.cMemoEdit1.Size = New System.Drawing.Size(499, 72)
        Me.cMemoEdit1.StyleController = Me.LayoutControl1
        Me.cMemoEdit1.TabIndex = 13
        '
        'frmEKYCVerification
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 651)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEKYCVerification"
        Me.Text = ".."
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControlleft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControlleft.ResumeLayout(False)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPagecustomer.ResumeLayout(False)
        CType(Me.panelcustprofile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelcustprofile.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ctxtlogintypecode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtlogintype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cMemoEditconsent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lepandobmatch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lepannamematch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leKycchange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpdateofbirth.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpdateofbirth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEditProfile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtemail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkConsentflag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMobile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpageformdata.ResumeLayout(False)
        CType(Me.XtraTabControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagerejectiondt.ResumeLayout(False)
        CType(Me.Panelrejection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panelrejection.ResumeLayout(False)
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl3.ResumeLayout(False)
        CType(Me.ctxtRejectiinRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lerejectreason.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        CType(Me.ctxtDocDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PctImage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.ZoomTrackBarControl1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZoomTrackBarControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.SplitContainerControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl3.ResumeLayout(False)
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControlright, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControlright.ResumeLayout(False)
        CType(Me.XtraTabControlDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControlDoc.ResumeLayout(False)
        Me.XtraTabPagedoc.ResumeLayout(False)
        Me.XtraTabPagepdf.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.ctxtpdfdesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPageipv.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.ctxtEsignstatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.cMemoEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

Partial Class UsrNORBENODet
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UsrNORBENODet))
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ImageCollection2 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControlItemuid = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblsubbrokvaliddt = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup45 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Reporejdate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroupfatca = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.tabNORBENOSpecific = New DevExpress.XtraTab.XtraTabControl()
        Me.tabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.grpTeamLeaderDetails = New System.Windows.Forms.GroupBox()
        Me.geSourceBankBranch = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gRvWSourceBank = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CSBKBRCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSBKBRNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.geFranchiseeCode = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gRvwFranchisee = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CFRANCHISEECODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CFRANCHISEENAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ctxtSourceBankBranchName = New DevExpress.XtraEditors.TextEdit()
        Me.lblSourceBankBranch = New DevExpress.XtraEditors.LabelControl()
        Me.geTeamLeaderAgentCode = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gRvwTeamLeaderAgent = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CTEAMLEADERAGENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CTEAMLEADERAGENTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ctxtFranchiseeName = New DevExpress.XtraEditors.TextEdit()
        Me.lblFranchiseeCode = New DevExpress.XtraEditors.LabelControl()
        Me.geTeamLeaderDSTCode = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.gRvWTeamLeaderDST = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CTEAMLEADERDSTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CTEAMLEADERDSTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ctxtTeamLeaderAgentName = New DevExpress.XtraEditors.TextEdit()
        Me.lblTeamLeaderAgentCode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtTeamLeaderDSTName = New DevExpress.XtraEditors.TextEdit()
        Me.lblTeamLeaderDSTCode = New DevExpress.XtraEditors.LabelControl()
        Me.grpICMS = New System.Windows.Forms.GroupBox()
        Me.geAccessBranch = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grVwAccessBranch = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CSBRCODEE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSBRNAMEE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.geDealerCode = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grVwDealer = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CDEALERCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CDEALERNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ctxtAccessBranch = New DevExpress.XtraEditors.TextEdit()
        Me.lblAccessBranch = New DevExpress.XtraEditors.LabelControl()
        Me.geAgentCode = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grVwAgentCode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CAGENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CAGENTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ctxtDealerName = New DevExpress.XtraEditors.TextEdit()
        Me.lblDealerCode = New DevExpress.XtraEditors.LabelControl()
        Me.geICMSDSTCode = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grVwICMSDST = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CICMSDSTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CICMSDSTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ctxtidbiagentname = New DevExpress.XtraEditors.TextEdit()
        Me.lblAgentCode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtICMSDSTName = New DevExpress.XtraEditors.TextEdit()
        Me.lblICMSDSTCode = New DevExpress.XtraEditors.LabelControl()
        Me.grpBankDSTDetails = New System.Windows.Forms.GroupBox()
        Me.geSourceBranch = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grVwSourceBranch = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CSBRCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSBRNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.geProfileCode = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grVwProfile = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CPROFILEID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CPROFILENAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ctxtSourceBranchName = New DevExpress.XtraEditors.TextEdit()
        Me.lblSourceBranch = New DevExpress.XtraEditors.LabelControl()
        Me.geDSACode = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grVwDSA = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CDSACODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CDSANAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ctxtProfileName = New DevExpress.XtraEditors.TextEdit()
        Me.lblProfileCode = New DevExpress.XtraEditors.LabelControl()
        Me.geBankDSTCode = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grVwDST = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CDSTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CDSTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ctxtDSAName = New DevExpress.XtraEditors.TextEdit()
        Me.lblDSACode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtBankDSTName = New DevExpress.XtraEditors.TextEdit()
        Me.lblNORBENOBankDSTCode = New DevExpress.XtraEditors.LabelControl()
        Me.tabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.grpDocumentProof = New System.Windows.Forms.GroupBox()
        Me.grConDocumentProof = New DevExpress.XtraGrid.GridControl()
        Me.grvwidbidocumentproof = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CDOCUMENTDESC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepProof = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.RepositoryItemGridleldclientpoacategoryView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CHOLDER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CDOCUMENTNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CPLACEOFISSUE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DDATEOFISSUE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DDATEOFEXPIRY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NDOCUMENTID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepIssueDate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.RepExpiryDate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.geDocumentProof = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grpCorporateDetails = New System.Windows.Forms.GroupBox()
        Me.ctxtCorporateName = New DevExpress.XtraEditors.TextEdit()
        Me.lblAddress = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtCorporateAddress = New DevExpress.XtraEditors.TextEdit()
        Me.lblCorporateName = New DevExpress.XtraEditors.LabelControl()
        Me.grpChequeDetails = New System.Windows.Forms.GroupBox()
        Me.lblDrawnonBank = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtidbiaccountno = New DevExpress.XtraEditors.TextEdit()
        Me.lblAccountno = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtDrawnonBank = New DevExpress.XtraEditors.TextEdit()
        Me.lblAmount = New DevExpress.XtraEditors.LabelControl()
        Me.ddpidbichequedate = New DevExpress.XtraEditors.DateEdit()
        Me.ntxtidbichqamount = New DevExpress.XtraEditors.TextEdit()
        Me.lblChequeDate = New DevExpress.XtraEditors.LabelControl()
        Me.lblChequename = New DevExpress.XtraEditors.LabelControl()
        Me.ccboPayMentMode = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ctxtidbichqno = New DevExpress.XtraEditors.TextEdit()
        Me.lblPaymentMode = New DevExpress.XtraEditors.LabelControl()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItemuid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblsubbrokvaliddt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Reporejdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Reporejdate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroupfatca, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabNORBENOSpecific, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabNORBENOSpecific.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me.grpTeamLeaderDetails.SuspendLayout()
        CType(Me.geSourceBankBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gRvWSourceBank, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.geFranchiseeCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gRvwFranchisee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSourceBankBranchName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.geTeamLeaderAgentCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gRvwTeamLeaderAgent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFranchiseeName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.geTeamLeaderDSTCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gRvWTeamLeaderDST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtTeamLeaderAgentName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtTeamLeaderDSTName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpICMS.SuspendLayout()
        CType(Me.geAccessBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwAccessBranch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.geDealerCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwDealer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAccessBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.geAgentCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwAgentCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDealerName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.geICMSDSTCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwICMSDST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtidbiagentname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtICMSDSTName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBankDSTDetails.SuspendLayout()
        CType(Me.geSourceBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwSourceBranch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.geProfileCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSourceBranchName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.geDSACode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwDSA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtProfileName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.geBankDSTCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwDST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDSAName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBankDSTName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPage2.SuspendLayout()
        Me.grpDocumentProof.SuspendLayout()
        CType(Me.grConDocumentProof, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwidbidocumentproof, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepProof, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemGridleldclientpoacategoryView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepIssueDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepIssueDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepExpiryDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepExpiryDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.geDocumentProof, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCorporateDetails.SuspendLayout()
        CType(Me.ctxtCorporateName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCorporateAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpChequeDetails.SuspendLayout()
        CType(Me.ctxtidbiaccountno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDrawnonBank.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpidbichequedate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpidbichequedate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtidbichqamount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboPayMentMode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtidbichqno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'ImageCollection2
        '
        Me.ImageCollection2.ImageSize = New System.Drawing.Size(24, 20)
        Me.ImageCollection2.ImageStream = CType(resources.GetObject("ImageCollection2.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection2.Images.SetKeyName(0, "txnmsg.jpg")
        '
        'LayoutControlItemuid
        '
        Me.LayoutControlItemuid.CustomizationFormText = "LayoutControlItemuid"
        Me.LayoutControlItemuid.Location = New System.Drawing.Point(296, 50)
        Me.LayoutControlItemuid.Name = "LayoutControlItemuid"
        Me.LayoutControlItemuid.Size = New System.Drawing.Size(30, 23)
        Me.LayoutControlItemuid.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItemuid.TextVisible = False
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "Add.ico")
        Me.ImageCollectionNew.Images.SetKeyName(1, "Application.ico")
        Me.ImageCollectionNew.Images.SetKeyName(2, "Edit.ico")
        Me.ImageCollectionNew.Images.SetKeyName(3, "Filter.ico")
        Me.ImageCollectionNew.Images.SetKeyName(4, "print.ico")
        Me.ImageCollectionNew.Images.SetKeyName(5, "reset.bmp")
        Me.ImageCollectionNew.Images.SetKeyName(6, "search.ico")
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.CustomizationFormText = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 366)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(769, 44)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.CustomizationFormText = "Sub Broking ID"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem14.Name = "LayoutControlItemSTAFFID"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(213, 28)
        Me.LayoutControlItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem14.Text = "Sub Broking ID"
        Me.LayoutControlItem14.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(38, 18)
        Me.LayoutControlItem14.TextToControlDistance = 5
        '
        'lblsubbrokvaliddt
        '
        Me.lblsubbrokvaliddt.CustomizationFormText = "Sub-Broking Id Valid Date"
        Me.lblsubbrokvaliddt.Location = New System.Drawing.Point(0, 0)
        Me.lblsubbrokvaliddt.Name = "lblsubbrokvaliddt"
        Me.lblsubbrokvaliddt.Size = New System.Drawing.Size(880, 28)
        Me.lblsubbrokvaliddt.Text = "Sub-Broking Id Valid Date"
        Me.lblsubbrokvaliddt.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblsubbrokvaliddt.TextSize = New System.Drawing.Size(105, 18)
        Me.lblsubbrokvaliddt.TextToControlDistance = 5
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "Terms  Bill Clearing Period"
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 354)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(285, 230)
        '
        'LayoutControlGroup45
        '
        Me.LayoutControlGroup45.CustomizationFormText = "Terms  Tolerance Limits"
        Me.LayoutControlGroup45.Location = New System.Drawing.Point(0, 62)
        Me.LayoutControlGroup45.Name = "LayoutControlGroup45"
        Me.LayoutControlGroup45.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup45.Size = New System.Drawing.Size(255, 90)
        Me.LayoutControlGroup45.Text = "Mobile Bar Code For Sub Broker"
        '
        'Reporejdate
        '
        Me.Reporejdate.AutoHeight = False
        Me.Reporejdate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Reporejdate.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Reporejdate.Name = "Reporejdate"
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.CustomizationFormText = "Void Cheque Details"
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup7.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(251, 56)
        Me.LayoutControlGroup7.Text = "Void Cheque Details"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.Control.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControl1.Appearance.Control.Options.UseFont = True
        Me.LayoutControl1.Appearance.ControlDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControl1.Appearance.ControlDisabled.Options.UseFont = True
        Me.LayoutControl1.Appearance.ControlFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControl1.Appearance.ControlFocused.Options.UseFont = True
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.AutoScroll = False
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroupfatca})
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(0, 188, 297, 492)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(984, 546)
        Me.LayoutControl1.StyleController = Me.StyleController
        Me.LayoutControl1.TabIndex = 1
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'LayoutControlGroupfatca
        '
        Me.LayoutControlGroupfatca.CustomizationFormText = "FATCA"
        Me.LayoutControlGroupfatca.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroupfatca.Name = "LayoutControlGroupfatca"
        Me.LayoutControlGroupfatca.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroupfatca.Size = New System.Drawing.Size(962, 547)
        Me.LayoutControlGroupfatca.Text = "FATCA"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 5, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(984, 546)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'tabNORBENOSpecific
        '
        Me.tabNORBENOSpecific.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tabNORBENOSpecific.Appearance.Options.UseFont = True
        Me.tabNORBENOSpecific.AppearancePage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabNORBENOSpecific.AppearancePage.Header.Options.UseFont = True
        Me.tabNORBENOSpecific.AppearancePage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tabNORBENOSpecific.AppearancePage.HeaderActive.Options.UseFont = True
        Me.tabNORBENOSpecific.AppearancePage.HeaderDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tabNORBENOSpecific.AppearancePage.HeaderDisabled.Options.UseFont = True
        Me.tabNORBENOSpecific.AppearancePage.HeaderHotTracked.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tabNORBENOSpecific.AppearancePage.HeaderHotTracked.Options.UseFont = True
        Me.tabNORBENOSpecific.Location = New System.Drawing.Point(8, 17)
        Me.tabNORBENOSpecific.Margin = New System.Windows.Forms.Padding(2)
        Me.tabNORBENOSpecific.Name = "tabNORBENOSpecific"
        Me.tabNORBENOSpecific.SelectedTabPage = Me.tabPage1
        Me.tabNORBENOSpecific.Size = New System.Drawing.Size(969, 513)
        Me.tabNORBENOSpecific.TabIndex = 237
        Me.tabNORBENOSpecific.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabPage1, Me.tabPage2})
        '
        'tabPage1
        '
        Me.tabPage1.Controls.Add(Me.grpTeamLeaderDetails)
        Me.tabPage1.Controls.Add(Me.grpICMS)
        Me.tabPage1.Controls.Add(Me.grpBankDSTDetails)
        Me.tabPage1.Margin = New System.Windows.Forms.Padding(2)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Size = New System.Drawing.Size(963, 484)
        Me.tabPage1.Text = "Team Leader, ICMS and Bank DST Details"
        '
        'grpTeamLeaderDetails
        '
        Me.grpTeamLeaderDetails.Controls.Add(Me.geSourceBankBranch)
        Me.grpTeamLeaderDetails.Controls.Add(Me.geFranchiseeCode)
        Me.grpTeamLeaderDetails.Controls.Add(Me.ctxtSourceBankBranchName)
        Me.grpTeamLeaderDetails.Controls.Add(Me.lblSourceBankBranch)
        Me.grpTeamLeaderDetails.Controls.Add(Me.geTeamLeaderAgentCode)
        Me.grpTeamLeaderDetails.Controls.Add(Me.ctxtFranchiseeName)
        Me.grpTeamLeaderDetails.Controls.Add(Me.lblFranchiseeCode)
        Me.grpTeamLeaderDetails.Controls.Add(Me.geTeamLeaderDSTCode)
        Me.grpTeamLeaderDetails.Controls.Add(Me.ctxtTeamLeaderAgentName)
        Me.grpTeamLeaderDetails.Controls.Add(Me.lblTeamLeaderAgentCode)
        Me.grpTeamLeaderDetails.Controls.Add(Me.ctxtTeamLeaderDSTName)
        Me.grpTeamLeaderDetails.Controls.Add(Me.lblTeamLeaderDSTCode)
        Me.grpTeamLeaderDetails.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTeamLeaderDetails.Location = New System.Drawing.Point(2, 236)
        Me.grpTeamLeaderDetails.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grpTeamLeaderDetails.Name = "grpTeamLeaderDetails"
        Me.grpTeamLeaderDetails.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grpTeamLeaderDetails.Size = New System.Drawing.Size(653, 119)
        Me.grpTeamLeaderDetails.TabIndex = 2
        Me.grpTeamLeaderDetails.TabStop = False
        Me.grpTeamLeaderDetails.Text = "Team Leader, Source Bank Branch Details"
        '
        'geSourceBankBranch
        '
        Me.geSourceBankBranch.EditValue = "Select"
        Me.geSourceBankBranch.Enabled = False
        Me.geSourceBankBranch.EnterMoveNextControl = True
        Me.geSourceBankBranch.Location = New System.Drawing.Point(145, 87)
        Me.geSourceBankBranch.Margin = New System.Windows.Forms.Padding(2)
        Me.geSourceBankBranch.Name = "geSourceBankBranch"
        Me.geSourceBankBranch.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.geSourceBankBranch.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.geSourceBankBranch.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.geSourceBankBranch.Properties.DisplayMember = "CSBKBRCODE"
        Me.geSourceBankBranch.Properties.NullText = ""
        Me.geSourceBankBranch.Properties.PopupFormSize = New System.Drawing.Size(200, 300)
        Me.geSourceBankBranch.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.LiveResize
        Me.geSourceBankBranch.Properties.ValueMember = "CSBKBRNAME"
        Me.geSourceBankBranch.Properties.View = Me.gRvWSourceBank
        Me.geSourceBankBranch.Size = New System.Drawing.Size(86, 20)
        Me.geSourceBankBranch.StyleController = Me.StyleController
        Me.geSourceBankBranch.TabIndex = 10
        Me.geSourceBankBranch.TabStop = False
        Me.geSourceBankBranch.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'gRvWSourceBank
        '
        Me.gRvWSourceBank.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CSBKBRCODE, Me.CSBKBRNAME})
        Me.gRvWSourceBank.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gRvWSourceBank.Name = "gRvWSourceBank"
        Me.gRvWSourceBank.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gRvWSourceBank.OptionsView.ShowAutoFilterRow = True
        Me.gRvWSourceBank.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gRvWSourceBank.OptionsView.ShowGroupPanel = False
        '
        'CSBKBRCODE
        '
        Me.CSBKBRCODE.AppearanceCell.Options.UseTextOptions = True
        Me.CSBKBRCODE.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.CSBKBRCODE.Caption = "Branch Code"
        Me.CSBKBRCODE.FieldName = "CSBKBRCODE"
        Me.CSBKBRCODE.Name = "CSBKBRCODE"
        Me.CSBKBRCODE.Visible = True
        Me.CSBKBRCODE.VisibleIndex = 0
        '
        'CSBKBRNAME
        '
        Me.CSBKBRNAME.Caption = "Branch Name"
        Me.CSBKBRNAME.FieldName = "CSBKBRNAME"
        Me.CSBKBRNAME.Name = "CSBKBRNAME"
        Me.CSBKBRNAME.Visible = True
        Me.CSBKBRNAME.VisibleIndex = 1
        '
        'geFranchiseeCode
        '
        Me.geFranchiseeCode.EditValue = "Select"
        Me.geFranchiseeCode.Enabled = False
        Me.geFranchiseeCode.EnterMoveNextControl = True
        Me.geFranchiseeCode.Location = New System.Drawing.Point(145, 65)
        Me.geFranchiseeCode.Margin = New System.Windows.Forms.Padding(2)
        Me.geFranchiseeCode.Name = "geFranchiseeCode"
        Me.geFranchiseeCode.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.geFranchiseeCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.geFranchiseeCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.geFranchiseeCode.Properties.DisplayMember = "CFRANCHISEECODE"
        Me.geFranchiseeCode.Properties.NullText = ""
        Me.geFranchiseeCode.Properties.PopupFormSize = New System.Drawing.Size(200, 300)
        Me.geFranchiseeCode.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.LiveResize
        Me.geFranchiseeCode.Properties.ValueMember = "CFRANCHISEENAME"
        Me.geFranchiseeCode.Properties.View = Me.gRvwFranchisee
        Me.geFranchiseeCode.Size = New System.Drawing.Size(86, 20)
        Me.geFranchiseeCode.StyleController = Me.StyleController
        Me.geFranchiseeCode.TabIndex = 8
        Me.geFranchiseeCode.TabStop = False
        Me.geFranchiseeCode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'gRvwFranchisee
        '
        Me.gRvwFranchisee.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CFRANCHISEECODE, Me.CFRANCHISEENAME})
        Me.gRvwFranchisee.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gRvwFranchisee.Name = "gRvwFranchisee"
        Me.gRvwFranchisee.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gRvwFranchisee.OptionsView.ShowAutoFilterRow = True
        Me.gRvwFranchisee.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gRvwFranchisee.OptionsView.ShowGroupPanel = False
        '
        'CFRANCHISEECODE
        '
        Me.CFRANCHISEECODE.AppearanceCell.Options.UseTextOptions = True
        Me.CFRANCHISEECODE.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.CFRANCHISEECODE.Caption = "Branch Code"
        Me.CFRANCHISEECODE.FieldName = "CFRANCHISEECODE"
        Me.CFRANCHISEECODE.Name = "CFRANCHISEECODE"
        Me.CFRANCHISEECODE.Visible = True
        Me.CFRANCHISEECODE.VisibleIndex = 0
        '
        'CFRANCHISEENAME
        '
        Me.CFRANCHISEENAME.Caption = "Franchisee Name"
        Me.CFRANCHISEENAME.FieldName = "CFRANCHISEENAME"
        Me.CFRANCHISEENAME.Name = "CFRANCHISEENAME"
        Me.CFRANCHISEENAME.Visible = True
        Me.CFRANCHISEENAME.VisibleIndex = 1
        '
        'ctxtSourceBankBranchName
        '
        Me.ctxtSourceBankBranchName.Enabled = False
        Me.ctxtSourceBankBranchName.EnterMoveNextControl = True
        Me.ctxtSourceBankBranchName.Location = New System.Drawing.Point(234, 87)
        Me.ctxtSourceBankBranchName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtSourceBankBranchName.Name = "ctxtSourceBankBranchName"
        Me.ctxtSourceBankBranchName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSourceBankBranchName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtSourceBankBranchName.Properties.MaxLength = 50
        Me.ctxtSourceBankBranchName.Size = New System.Drawing.Size(412, 20)
        Me.ctxtSourceBankBranchName.StyleController = Me.StyleController
        Me.ctxtSourceBankBranchName.TabIndex = 11
        Me.ctxtSourceBankBranchName.TabStop = False
        Me.ctxtSourceBankBranchName.Tag = "PROTECT"
        '
        'lblSourceBankBranch
        '
        Me.lblSourceBankBranch.Location = New System.Drawing.Point(9, 89)
        Me.lblSourceBankBranch.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblSourceBankBranch.Name = "lblSourceBankBranch"
        Me.lblSourceBankBranch.Size = New System.Drawing.Size(112, 14)
        Me.lblSourceBankBranch.StyleController = Me.StyleController
        Me.lblSourceBankBranch.TabIndex = 3
        Me.lblSourceBankBranch.Text = "Source Bank Branch"
        '
        'geTeamLeaderAgentCode
        '
        Me.geTeamLeaderAgentCode.EditValue = "Select"
        Me.geTeamLeaderAgentCode.Enabled = False
        Me.geTeamLeaderAgentCode.EnterMoveNextControl = True
        Me.geTeamLeaderAgentCode.Location = New System.Drawing.Point(145, 43)
        Me.geTeamLeaderAgentCode.Margin = New System.Windows.Forms.Padding(2)
        Me.geTeamLeaderAgentCode.Name = "geTeamLeaderAgentCode"
        Me.geTeamLeaderAgentCode.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.geTeamLeaderAgentCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.geTeamLeaderAgentCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.geTeamLeaderAgentCode.Properties.DisplayMember = "CTEAMLEADERAGENTCODE"
        Me.geTeamLeaderAgentCode.Properties.NullText = ""
        Me.geTeamLeaderAgentCode.Properties.PopupFormSize = New System.Drawing.Size(200, 300)
        Me.geTeamLeaderAgentCode.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.LiveResize
        Me.geTeamLeaderAgentCode.Properties.ValueMember = "CTEAMLEADERAGENTNAME"
        Me.geTeamLeaderAgentCode.Properties.View = Me.gRvwTeamLeaderAgent
        Me.geTeamLeaderAgentCode.Size = New System.Drawing.Size(86, 20)
        Me.geTeamLeaderAgentCode.StyleController = Me.StyleController
        Me.geTeamLeaderAgentCode.TabIndex = 6
        Me.geTeamLeaderAgentCode.TabStop = False
        Me.geTeamLeaderAgentCode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'gRvwTeamLeaderAgent
        '
        Me.gRvwTeamLeaderAgent.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CTEAMLEADERAGENTCODE, Me.CTEAMLEADERAGENTNAME})
        Me.gRvwTeamLeaderAgent.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gRvwTeamLeaderAgent.Name = "gRvwTeamLeaderAgent"
        Me.gRvwTeamLeaderAgent.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gRvwTeamLeaderAgent.OptionsView.ShowAutoFilterRow = True
        Me.gRvwTeamLeaderAgent.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gRvwTeamLeaderAgent.OptionsView.ShowGroupPanel = False
        '
        'CTEAMLEADERAGENTCODE
        '
        Me.CTEAMLEADERAGENTCODE.AppearanceCell.Options.UseTextOptions = True
        Me.CTEAMLEADERAGENTCODE.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.CTEAMLEADERAGENTCODE.Caption = "Branch Code"
        Me.CTEAMLEADERAGENTCODE.FieldName = "CTEAMLEADERAGENTCODE"
        Me.CTEAMLEADERAGENTCODE.Name = "CTEAMLEADERAGENTCODE"
        Me.CTEAMLEADERAGENTCODE.Visible = True
        Me.CTEAMLEADERAGENTCODE.VisibleIndex = 0
        '
        'CTEAMLEADERAGENTNAME
        '
        Me.CTEAMLEADERAGENTNAME.Caption = "Team Leader Agent Name"
        Me.CTEAMLEADERAGENTNAME.FieldName = "CTEAMLEADERAGENTNAME"
        Me.CTEAMLEADERAGENTNAME.Name = "CTEAMLEADERAGENTNAME"
        Me.CTEAMLEADERAGENTNAME.Visible = True
        Me.CTEAMLEADERAGENTNAME.VisibleIndex = 1
        '
        'ctxtFranchiseeName
        '
        Me.ctxtFranchiseeName.Enabled = False
        Me.ctxtFranchiseeName.EnterMoveNextControl = True
        Me.ctxtFranchiseeName.Location = New System.Drawing.Point(234, 65)
        Me.ctxtFranchiseeName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtFranchiseeName.Name = "ctxtFranchiseeName"
        Me.ctxtFranchiseeName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFranchiseeName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtFranchiseeName.Properties.MaxLength = 50
        Me.ctxtFranchiseeName.Size = New System.Drawing.Size(412, 20)
        Me.ctxtFranchiseeName.StyleController = Me.StyleController
        Me.ctxtFranchiseeName.TabIndex = 9
        Me.ctxtFranchiseeName.TabStop = False
        Me.ctxtFranchiseeName.Tag = "PROTECT"
        '
        'lblFranchiseeCode
        '
        Me.lblFranchiseeCode.Location = New System.Drawing.Point(9, 69)
        Me.lblFranchiseeCode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblFranchiseeCode.Name = "lblFranchiseeCode"
        Me.lblFranchiseeCode.Size = New System.Drawing.Size(83, 14)
        Me.lblFranchiseeCode.StyleController = Me.StyleController
        Me.lblFranchiseeCode.TabIndex = 2
        Me.lblFranchiseeCode.Text = "Franchisee Code"
        '
        'geTeamLeaderDSTCode
        '
        Me.geTeamLeaderDSTCode.EditValue = "Select"
        Me.geTeamLeaderDSTCode.Enabled = False
        Me.geTeamLeaderDSTCode.EnterMoveNextControl = True
        Me.geTeamLeaderDSTCode.Location = New System.Drawing.Point(145, 21)
        Me.geTeamLeaderDSTCode.Margin = New System.Windows.Forms.Padding(2)
        Me.geTeamLeaderDSTCode.Name = "geTeamLeaderDSTCode"
        Me.geTeamLeaderDSTCode.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.geTeamLeaderDSTCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.geTeamLeaderDSTCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.geTeamLeaderDSTCode.Properties.DisplayMember = "CTEAMLEADERDSTCODE"
        Me.geTeamLeaderDSTCode.Properties.NullText = ""
        Me.geTeamLeaderDSTCode.Properties.PopupFormSize = New System.Drawing.Size(300, 300)
        Me.geTeamLeaderDSTCode.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.LiveResize
        Me.geTeamLeaderDSTCode.Properties.ValueMember = "CTEAMLEADERDSTNAME"
        Me.geTeamLeaderDSTCode.Properties.View = Me.gRvWTeamLeaderDST
        Me.geTeamLeaderDSTCode.Size = New System.Drawing.Size(86, 20)
        Me.geTeamLeaderDSTCode.StyleController = Me.StyleController
        Me.geTeamLeaderDSTCode.TabIndex = 4
        Me.geTeamLeaderDSTCode.TabStop = False
        Me.geTeamLeaderDSTCode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'gRvWTeamLeaderDST
        '
        Me.gRvWTeamLeaderDST.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CTEAMLEADERDSTCODE, Me.CTEAMLEADERDSTNAME})
        Me.gRvWTeamLeaderDST.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gRvWTeamLeaderDST.Name = "gRvWTeamLeaderDST"
        Me.gRvWTeamLeaderDST.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gRvWTeamLeaderDST.OptionsView.ShowAutoFilterRow = True
        Me.gRvWTeamLeaderDST.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.gRvWTeamLeaderDST.OptionsView.ShowGroupPanel = False
        '
        'CTEAMLEADERDSTCODE
        '
        Me.CTEAMLEADERDSTCODE.AppearanceCell.Options.UseTextOptions = True
        Me.CTEAMLEADERDSTCODE.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.CTEAMLEADERDSTCODE.Caption = "Branch Code"
        Me.CTEAMLEADERDSTCODE.FieldName = "CTEAMLEADERDSTCODE"
        Me.CTEAMLEADERDSTCODE.Name = "CTEAMLEADERDSTCODE"
        Me.CTEAMLEADERDSTCODE.Visible = True
        Me.CTEAMLEADERDSTCODE.VisibleIndex = 0
        Me.CTEAMLEADERDSTCODE.Width = 90
        '
        'CTEAMLEADERDSTNAME
        '
        Me.CTEAMLEADERDSTNAME.Caption = "Team Leader DST Name"
        Me.CTEAMLEADERDSTNAME.FieldName = "CTEAMLEADERDSTNAME"
        Me.CTEAMLEADERDSTNAME.Name = "CTEAMLEADERDSTNAME"
        Me.CTEAMLEADERDSTNAME.Visible = True
        Me.CTEAMLEADERDSTNAME.VisibleIndex = 1
        Me.CTEAMLEADERDSTNAME.Width = 350
        '
        'ctxtTeamLeaderAgentName
        '
        Me.ctxtTeamLeaderAgentName.Enabled = False
        Me.ctxtTeamLeaderAgentName.EnterMoveNextControl = True
        Me.ctxtTeamLeaderAgentName.Location = New System.Drawing.Point(234, 43)
        Me.ctxtTeamLeaderAgentName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtTeamLeaderAgentName.Name = "ctxtTeamLeaderAgentName"
        Me.ctxtTeamLeaderAgentName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtTeamLeaderAgentName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtTeamLeaderAgentName.Properties.MaxLength = 50
        Me.ctxtTeamLeaderAgentName.Size = New System.Drawing.Size(412, 20)
        Me.ctxtTeamLeaderAgentName.StyleController = Me.StyleController
        Me.ctxtTeamLeaderAgentName.TabIndex = 7
        Me.ctxtTeamLeaderAgentName.TabStop = False
        Me.ctxtTeamLeaderAgentName.Tag = "PROTECT"
        '
        'lblTeamLeaderAgentCode
        '
        Me.lblTeamLeaderAgentCode.Location = New System.Drawing.Point(9, 45)
        Me.lblTeamLeaderAgentCode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblTeamLeaderAgentCode.Name = "lblTeamLeaderAgentCode"
        Me.lblTeamLeaderAgentCode.Size = New System.Drawing.Size(125, 14)
        Me.lblTeamLeaderAgentCode.StyleController = Me.StyleController
        Me.lblTeamLeaderAgentCode.TabIndex = 1
        Me.lblTeamLeaderAgentCode.Text = "Team Leader Agent Code"
        '
        'ctxtTeamLeaderDSTName
        '
        Me.ctxtTeamLeaderDSTName.Enabled = False
        Me.ctxtTeamLeaderDSTName.Location = New System.Drawing.Point(234, 21)
        Me.ctxtTeamLeaderDSTName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtTeamLeaderDSTName.Name = "ctxtTeamLeaderDSTName"
        Me.ctxtTeamLeaderDSTName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtTeamLeaderDSTName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtTeamLeaderDSTName.Properties.MaxLength = 50
        Me.ctxtTeamLeaderDSTName.Size = New System.Drawing.Size(412, 20)
        Me.ctxtTeamLeaderDSTName.StyleController = Me.StyleController
        Me.ctxtTeamLeaderDSTName.TabIndex = 5
        Me.ctxtTeamLeaderDSTName.TabStop = False
        Me.ctxtTeamLeaderDSTName.Tag = "PROTECT"
        '
        'lblTeamLeaderDSTCode
        '
        Me.lblTeamLeaderDSTCode.Location = New System.Drawing.Point(9, 22)
        Me.lblTeamLeaderDSTCode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblTeamLeaderDSTCode.Name = "lblTeamLeaderDSTCode"
        Me.lblTeamLeaderDSTCode.Size = New System.Drawing.Size(118, 14)
        Me.lblTeamLeaderDSTCode.StyleController = Me.StyleController
        Me.lblTeamLeaderDSTCode.TabIndex = 0
        Me.lblTeamLeaderDSTCode.Text = "Team Leader DST Code"
        '
        'grpICMS
        '
        Me.grpICMS.Controls.Add(Me.geAccessBranch)
        Me.grpICMS.Controls.Add(Me.geDealerCode)
        Me.grpICMS.Controls.Add(Me.ctxtAccessBranch)
        Me.grpICMS.Controls.Add(Me.lblAccessBranch)
        Me.grpICMS.Controls.Add(Me.geAgentCode)
        Me.grpICMS.Controls.Add(Me.ctxtDealerName)
        Me.grpICMS.Controls.Add(Me.lblDealerCode)
        Me.grpICMS.Controls.Add(Me.geICMSDSTCode)
        Me.grpICMS.Controls.Add(Me.ctxtidbiagentname)
        Me.grpICMS.Controls.Add(Me.lblAgentCode)
        Me.grpICMS.Controls.Add(Me.ctxtICMSDSTName)
        Me.grpICMS.Controls.Add(Me.lblICMSDSTCode)
        Me.grpICMS.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpICMS.Location = New System.Drawing.Point(2, 119)
        Me.grpICMS.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grpICMS.Name = "grpICMS"
        Me.grpICMS.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grpICMS.Size = New System.Drawing.Size(653, 112)
        Me.grpICMS.TabIndex = 1
        Me.grpICMS.TabStop = False
        Me.grpICMS.Text = "ICMS, Access and Dealer Branch Details"
        '
        'geAccessBranch
        '
        Me.geAccessBranch.EditValue = "Select"
        Me.geAccessBranch.Enabled = False
        Me.geAccessBranch.EnterMoveNextControl = True
        Me.geAccessBranch.Location = New System.Drawing.Point(145, 86)
        Me.geAccessBranch.Margin = New System.Windows.Forms.Padding(2)
        Me.geAccessBranch.Name = "geAccessBranch"
        Me.geAccessBranch.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.geAccessBranch.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.geAccessBranch.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.geAccessBranch.Properties.DisplayMember = "CSBRCODE"
        Me.geAccessBranch.Properties.NullText = ""
        Me.geAccessBranch.Properties.PopupFormSize = New System.Drawing.Size(200, 300)
        Me.geAccessBranch.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.LiveResize
        Me.geAccessBranch.Properties.ValueMember = "CSBRNAME"
        Me.geAccessBranch.Properties.View = Me.grVwAccessBranch
        Me.geAccessBranch.Size = New System.Drawing.Size(86, 20)
        Me.geAccessBranch.StyleController = Me.StyleController
        Me.geAccessBranch.TabIndex = 10
        Me.geAccessBranch.TabStop = False
        Me.geAccessBranch.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'grVwAccessBranch
        '
        Me.grVwAccessBranch.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CSBRCODEE, Me.CSBRNAMEE})
        Me.grVwAccessBranch.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grVwAccessBranch.Name = "grVwAccessBranch"
        Me.grVwAccessBranch.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grVwAccessBranch.OptionsView.ShowAutoFilterRow = True
        Me.grVwAccessBranch.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwAccessBranch.OptionsView.ShowGroupPanel = False
        '
        'CSBRCODEE
        '
        Me.CSBRCODEE.AppearanceCell.Options.UseTextOptions = True
        Me.CSBRCODEE.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.CSBRCODEE.Caption = "Branch Code"
        Me.CSBRCODEE.FieldName = "CSBRCODE"
        Me.CSBRCODEE.Name = "CSBRCODEE"
        Me.CSBRCODEE.Visible = True
        Me.CSBRCODEE.VisibleIndex = 0
        '
        'CSBRNAMEE
        '
        Me.CSBRNAMEE.Caption = "Branch Name"
        Me.CSBRNAMEE.FieldName = "CSBRNAME"
        Me.CSBRNAMEE.Name = "CSBRNAMEE"
        Me.CSBRNAMEE.Visible = True
        Me.CSBRNAMEE.VisibleIndex = 1
        '
        'geDealerCode
        '
        Me.geDealerCode.EditValue = "Select"
        Me.geDealerCode.Enabled = False
        Me.geDealerCode.EnterMoveNextControl = True
        Me.geDealerCode.Location = New System.Drawing.Point(145, 63)
        Me.geDealerCode.Margin = New System.Windows.Forms.Padding(2)
        Me.geDealerCode.Name = "geDealerCode"
        Me.geDealerCode.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.geDealerCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.geDealerCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.geDealerCode.Properties.DisplayMember = "CDEALERCODE"
        Me.geDealerCode.Properties.NullText = ""
        Me.geDealerCode.Properties.PopupFormSize = New System.Drawing.Size(200, 300)
        Me.geDealerCode.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.LiveResize
        Me.geDealerCode.Properties.ValueMember = "CDEALERNAME"
        Me.geDealerCode.Properties.View = Me.grVwDealer
        Me.geDealerCode.Size = New System.Drawing.Size(86, 20)
        Me.geDealerCode.StyleController = Me.StyleController
        Me.geDealerCode.TabIndex = 8
        Me.geDealerCode.TabStop = False
        Me.geDealerCode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'grVwDealer
        '
        Me.grVwDealer.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CDEALERCODE, Me.CDEALERNAME})
        Me.grVwDealer.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grVwDealer.Name = "grVwDealer"
        Me.grVwDealer.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grVwDealer.OptionsView.ShowAutoFilterRow = True
        Me.grVwDealer.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwDealer.OptionsView.ShowGroupPanel = False
        '
        'CDEALERCODE
        '
        Me.CDEALERCODE.AppearanceCell.Options.UseTextOptions = True
        Me.CDEALERCODE.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.CDEALERCODE.Caption = "Branch Code"
        Me.CDEALERCODE.FieldName = "CDEALERCODE"
        Me.CDEALERCODE.Name = "CDEALERCODE"
        Me.CDEALERCODE.Visible = True
        Me.CDEALERCODE.VisibleIndex = 0
        '
        'CDEALERNAME
        '
        Me.CDEALERNAME.Caption = "Dealer Name"
        Me.CDEALERNAME.FieldName = "CDEALERNAME"
        Me.CDEALERNAME.Name = "CDEALERNAME"
        Me.CDEALERNAME.Visible = True
        Me.CDEALERNAME.VisibleIndex = 1
        '
        'ctxtAccessBranch
        '
        Me.ctxtAccessBranch.Enabled = False
        Me.ctxtAccessBranch.EnterMoveNextControl = True
        Me.ctxtAccessBranch.Location = New System.Drawing.Point(234, 86)
        Me.ctxtAccessBranch.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtAccessBranch.Name = "ctxtAccessBranch"
        Me.ctxtAccessBranch.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAccessBranch.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtAccessBranch.Properties.MaxLength = 50
        Me.ctxtAccessBranch.Size = New System.Drawing.Size(412, 20)
        Me.ctxtAccessBranch.StyleController = Me.StyleController
        Me.ctxtAccessBranch.TabIndex = 11
        Me.ctxtAccessBranch.TabStop = False
        Me.ctxtAccessBranch.Tag = "PROTECT"
        '
        'lblAccessBranch
        '
        Me.lblAccessBranch.Location = New System.Drawing.Point(9, 89)
        Me.lblAccessBranch.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblAccessBranch.Name = "lblAccessBranch"
        Me.lblAccessBranch.Size = New System.Drawing.Size(72, 14)
        Me.lblAccessBranch.StyleController = Me.StyleController
        Me.lblAccessBranch.TabIndex = 3
        Me.lblAccessBranch.Text = "Access Branch"
        '
        'geAgentCode
        '
        Me.geAgentCode.EditValue = "Select"
        Me.geAgentCode.Enabled = False
        Me.geAgentCode.EnterMoveNextControl = True
        Me.geAgentCode.Location = New System.Drawing.Point(145, 40)
        Me.geAgentCode.Margin = New System.Windows.Forms.Padding(2)
        Me.geAgentCode.Name = "geAgentCode"
        Me.geAgentCode.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.geAgentCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.geAgentCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.geAgentCode.Properties.DisplayMember = "CAGENTCODE"
        Me.geAgentCode.Properties.NullText = ""
        Me.geAgentCode.Properties.PopupFormSize = New System.Drawing.Size(200, 300)
        Me.geAgentCode.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.LiveResize
        Me.geAgentCode.Properties.ValueMember = "CAGENTNAME"
        Me.geAgentCode.Properties.View = Me.grVwAgentCode
        Me.geAgentCode.Size = New System.Drawing.Size(86, 20)
        Me.geAgentCode.StyleController = Me.StyleController
        Me.geAgentCode.TabIndex = 6
        Me.geAgentCode.TabStop = False
        Me.geAgentCode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'grVwAgentCode
        '
        Me.grVwAgentCode.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CAGENTCODE, Me.CAGENTNAME})
        Me.grVwAgentCode.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grVwAgentCode.Name = "grVwAgentCode"
        Me.grVwAgentCode.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grVwAgentCode.OptionsView.ShowAutoFilterRow = True
        Me.grVwAgentCode.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwAgentCode.OptionsView.ShowGroupPanel = False
        '
        'CAGENTCODE
        '
        Me.CAGENTCODE.AppearanceCell.Options.UseTextOptions = True
        Me.CAGENTCODE.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.CAGENTCODE.Caption = "Branch Code"
        Me.CAGENTCODE.FieldName = "CAGENTCODE"
        Me.CAGENTCODE.Name = "CAGENTCODE"
        Me.CAGENTCODE.Visible = True
        Me.CAGENTCODE.VisibleIndex = 0
        '
        'CAGENTNAME
        '
        Me.CAGENTNAME.Caption = "Agent Name"
        Me.CAGENTNAME.FieldName = "CAGENTNAME"
        Me.CAGENTNAME.Name = "CAGENTNAME"
        Me.CAGENTNAME.Visible = True
        Me.CAGENTNAME.VisibleIndex = 1
        '
        'ctxtDealerName
        '
        Me.ctxtDealerName.Enabled = False
        Me.ctxtDealerName.EnterMoveNextControl = True
        Me.ctxtDealerName.Location = New System.Drawing.Point(234, 63)
        Me.ctxtDealerName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtDealerName.Name = "ctxtDealerName"
        Me.ctxtDealerName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDealerName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtDealerName.Properties.MaxLength = 50
        Me.ctxtDealerName.Size = New System.Drawing.Size(412, 20)
        Me.ctxtDealerName.StyleController = Me.StyleController
        Me.ctxtDealerName.TabIndex = 9
        Me.ctxtDealerName.TabStop = False
        Me.ctxtDealerName.Tag = "PROTECT"
        '
        'lblDealerCode
        '
        Me.lblDealerCode.Location = New System.Drawing.Point(9, 66)
        Me.lblDealerCode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblDealerCode.Name = "lblDealerCode"
        Me.lblDealerCode.Size = New System.Drawing.Size(61, 14)
        Me.lblDealerCode.StyleController = Me.StyleController
        Me.lblDealerCode.TabIndex = 2
        Me.lblDealerCode.Text = "Dealer Code"
        '
        'geICMSDSTCode
        '
        Me.geICMSDSTCode.EditValue = "Select"
        Me.geICMSDSTCode.Enabled = False
        Me.geICMSDSTCode.EnterMoveNextControl = True
        Me.geICMSDSTCode.Location = New System.Drawing.Point(145, 17)
        Me.geICMSDSTCode.Margin = New System.Windows.Forms.Padding(2)
        Me.geICMSDSTCode.Name = "geICMSDSTCode"
        Me.geICMSDSTCode.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.geICMSDSTCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.geICMSDSTCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.geICMSDSTCode.Properties.DisplayMember = "CICMSDSTCODE"
        Me.geICMSDSTCode.Properties.NullText = ""
        Me.geICMSDSTCode.Properties.PopupFormSize = New System.Drawing.Size(300, 300)
        Me.geICMSDSTCode.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.LiveResize
        Me.geICMSDSTCode.Properties.ValueMember = "CICMSDSTNAME"
        Me.geICMSDSTCode.Properties.View = Me.grVwICMSDST
        Me.geICMSDSTCode.Size = New System.Drawing.Size(86, 20)
        Me.geICMSDSTCode.StyleController = Me.StyleController
        Me.geICMSDSTCode.TabIndex = 5
        Me.geICMSDSTCode.TabStop = False
        Me.geICMSDSTCode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'grVwICMSDST
        '
        Me.grVwICMSDST.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CICMSDSTCODE, Me.CICMSDSTNAME})
        Me.grVwICMSDST.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grVwICMSDST.Name = "grVwICMSDST"
        Me.grVwICMSDST.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grVwICMSDST.OptionsView.ShowAutoFilterRow = True
        Me.grVwICMSDST.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwICMSDST.OptionsView.ShowGroupPanel = False
        '
        'CICMSDSTCODE
        '
        Me.CICMSDSTCODE.AppearanceCell.Options.UseTextOptions = True
        Me.CICMSDSTCODE.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.CICMSDSTCODE.Caption = "Branch Code"
        Me.CICMSDSTCODE.FieldName = "CICMSDSTCODE"
        Me.CICMSDSTCODE.Name = "CICMSDSTCODE"
        Me.CICMSDSTCODE.Visible = True
        Me.CICMSDSTCODE.VisibleIndex = 0
        Me.CICMSDSTCODE.Width = 90
        '
        'CICMSDSTNAME
        '
        Me.CICMSDSTNAME.Caption = "ICMS DST Name"
        Me.CICMSDSTNAME.FieldName = "CICMSDSTNAME"
        Me.CICMSDSTNAME.Name = "CICMSDSTNAME"
        Me.CICMSDSTNAME.Visible = True
        Me.CICMSDSTNAME.VisibleIndex = 1
        Me.CICMSDSTNAME.Width = 350
        '
        'ctxtidbiagentname
        '
        Me.ctxtidbiagentname.Enabled = False
        Me.ctxtidbiagentname.EnterMoveNextControl = True
        Me.ctxtidbiagentname.Location = New System.Drawing.Point(234, 40)
        Me.ctxtidbiagentname.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtidbiagentname.Name = "ctxtidbiagentname"
        Me.ctxtidbiagentname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtidbiagentname.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtidbiagentname.Properties.MaxLength = 50
        Me.ctxtidbiagentname.Size = New System.Drawing.Size(412, 20)
        Me.ctxtidbiagentname.StyleController = Me.StyleController
        Me.ctxtidbiagentname.TabIndex = 7
        Me.ctxtidbiagentname.TabStop = False
        Me.ctxtidbiagentname.Tag = "PROTECT"
        '
        'lblAgentCode
        '
        Me.lblAgentCode.Location = New System.Drawing.Point(9, 43)
        Me.lblAgentCode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblAgentCode.Name = "lblAgentCode"
        Me.lblAgentCode.Size = New System.Drawing.Size(57, 14)
        Me.lblAgentCode.StyleController = Me.StyleController
        Me.lblAgentCode.TabIndex = 1
        Me.lblAgentCode.Text = "Agent Code"
        '
        'ctxtICMSDSTName
        '
        Me.ctxtICMSDSTName.Enabled = False
        Me.ctxtICMSDSTName.Location = New System.Drawing.Point(234, 17)
        Me.ctxtICMSDSTName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtICMSDSTName.Name = "ctxtICMSDSTName"
        Me.ctxtICMSDSTName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtICMSDSTName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtICMSDSTName.Properties.MaxLength = 50
        Me.ctxtICMSDSTName.Size = New System.Drawing.Size(412, 20)
        Me.ctxtICMSDSTName.StyleController = Me.StyleController
        Me.ctxtICMSDSTName.TabIndex = 5
        Me.ctxtICMSDSTName.TabStop = False
        Me.ctxtICMSDSTName.Tag = "PROTECT"
        '
        'lblICMSDSTCode
        '
        Me.lblICMSDSTCode.Location = New System.Drawing.Point(9, 20)
        Me.lblICMSDSTCode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblICMSDSTCode.Name = "lblICMSDSTCode"
        Me.lblICMSDSTCode.Size = New System.Drawing.Size(79, 14)
        Me.lblICMSDSTCode.StyleController = Me.StyleController
        Me.lblICMSDSTCode.TabIndex = 0
        Me.lblICMSDSTCode.Text = "ICMS DST Code"
        '
        'grpBankDSTDetails
        '
        Me.grpBankDSTDetails.Controls.Add(Me.geSourceBranch)
        Me.grpBankDSTDetails.Controls.Add(Me.geProfileCode)
        Me.grpBankDSTDetails.Controls.Add(Me.ctxtSourceBranchName)
        Me.grpBankDSTDetails.Controls.Add(Me.lblSourceBranch)
        Me.grpBankDSTDetails.Controls.Add(Me.geDSACode)
        Me.grpBankDSTDetails.Controls.Add(Me.ctxtProfileName)
        Me.grpBankDSTDetails.Controls.Add(Me.lblProfileCode)
        Me.grpBankDSTDetails.Controls.Add(Me.geBankDSTCode)
        Me.grpBankDSTDetails.Controls.Add(Me.ctxtDSAName)
        Me.grpBankDSTDetails.Controls.Add(Me.lblDSACode)
        Me.grpBankDSTDetails.Controls.Add(Me.ctxtBankDSTName)
        Me.grpBankDSTDetails.Controls.Add(Me.lblNORBENOBankDSTCode)
        Me.grpBankDSTDetails.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBankDSTDetails.Location = New System.Drawing.Point(2, 5)
        Me.grpBankDSTDetails.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grpBankDSTDetails.Name = "grpBankDSTDetails"
        Me.grpBankDSTDetails.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grpBankDSTDetails.Size = New System.Drawing.Size(653, 113)
        Me.grpBankDSTDetails.TabIndex = 0
        Me.grpBankDSTDetails.TabStop = False
        Me.grpBankDSTDetails.Text = "Bank, DSA and Profile Code Details"
        '
        'geSourceBranch
        '
        Me.geSourceBranch.EditValue = "Select"
        Me.geSourceBranch.Enabled = False
        Me.geSourceBranch.EnterMoveNextControl = True
        Me.geSourceBranch.Location = New System.Drawing.Point(145, 86)
        Me.geSourceBranch.Margin = New System.Windows.Forms.Padding(2)
        Me.geSourceBranch.Name = "geSourceBranch"
        Me.geSourceBranch.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.geSourceBranch.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.geSourceBranch.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.geSourceBranch.Properties.DisplayMember = "CSBRCODE"
        Me.geSourceBranch.Properties.NullText = ""
        Me.geSourceBranch.Properties.PopupFormSize = New System.Drawing.Size(200, 300)
        Me.geSourceBranch.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.LiveResize
        Me.geSourceBranch.Properties.ValueMember = "CSBRNAME"
        Me.geSourceBranch.Properties.View = Me.grVwSourceBranch
        Me.geSourceBranch.Size = New System.Drawing.Size(86, 20)
        Me.geSourceBranch.StyleController = Me.StyleController
        Me.geSourceBranch.TabIndex = 10
        Me.geSourceBranch.TabStop = False
        Me.geSourceBranch.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'grVwSourceBranch
        '
        Me.grVwSourceBranch.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CSBRCODE, Me.CSBRNAME})
        Me.grVwSourceBranch.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grVwSourceBranch.Name = "grVwSourceBranch"
        Me.grVwSourceBranch.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grVwSourceBranch.OptionsView.ShowAutoFilterRow = True
        Me.grVwSourceBranch.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwSourceBranch.OptionsView.ShowGroupPanel = False
        '
        'CSBRCODE
        '
        Me.CSBRCODE.AppearanceCell.Options.UseTextOptions = True
        Me.CSBRCODE.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.CSBRCODE.Caption = "Branch Code"
        Me.CSBRCODE.FieldName = "CSBRCODE"
        Me.CSBRCODE.Name = "CSBRCODE"
        Me.CSBRCODE.Visible = True
        Me.CSBRCODE.VisibleIndex = 0
        '
        'CSBRNAME
        '
        Me.CSBRNAME.Caption = "Source Branch"
        Me.CSBRNAME.FieldName = "CSBRNAME"
        Me.CSBRNAME.Name = "CSBRNAME"
        Me.CSBRNAME.Visible = True
        Me.CSBRNAME.VisibleIndex = 1
        '
        'geProfileCode
        '
        Me.geProfileCode.EditValue = "Select"
        Me.geProfileCode.Enabled = False
        Me.geProfileCode.EnterMoveNextControl = True
        Me.geProfileCode.Location = New System.Drawing.Point(145, 64)
        Me.geProfileCode.Margin = New System.Windows.Forms.Padding(2)
        Me.geProfileCode.Name = "geProfileCode"
        Me.geProfileCode.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.geProfileCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.geProfileCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.geProfileCode.Properties.DisplayMember = "CPROFILEID"
        Me.geProfileCode.Properties.NullText = ""
        Me.geProfileCode.Properties.PopupFormSize = New System.Drawing.Size(200, 300)
        Me.geProfileCode.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.LiveResize
        Me.geProfileCode.Properties.ValueMember = "CPROFILENAME"
        Me.geProfileCode.Properties.View = Me.grVwProfile
        Me.geProfileCode.Size = New System.Drawing.Size(86, 20)
        Me.geProfileCode.StyleController = Me.StyleController
        Me.geProfileCode.TabIndex = 8
        Me.geProfileCode.TabStop = False
        Me.geProfileCode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'grVwProfile
        '
        Me.grVwProfile.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CPROFILEID, Me.CPROFILENAME})
        Me.grVwProfile.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grVwProfile.Name = "grVwProfile"
        Me.grVwProfile.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grVwProfile.OptionsView.ShowAutoFilterRow = True
        Me.grVwProfile.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwProfile.OptionsView.ShowGroupPanel = False
        '
        'CPROFILEID
        '
        Me.CPROFILEID.AppearanceCell.Options.UseTextOptions = True
        Me.CPROFILEID.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.CPROFILEID.Caption = "Profile Code"
        Me.CPROFILEID.FieldName = "CPROFILEID"
        Me.CPROFILEID.Name = "CPROFILEID"
        Me.CPROFILEID.Visible = True
        Me.CPROFILEID.VisibleIndex = 0
        '
        'CPROFILENAME
        '
        Me.CPROFILENAME.Caption = "Profile Name"
        Me.CPROFILENAME.FieldName = "CPROFILENAME"
        Me.CPROFILENAME.Name = "CPROFILENAME"
        Me.CPROFILENAME.Visible = True
        Me.CPROFILENAME.VisibleIndex = 1
        '
        'ctxtSourceBranchName
        '
        Me.ctxtSourceBranchName.Enabled = False
        Me.ctxtSourceBranchName.EnterMoveNextControl = True
        Me.ctxtSourceBranchName.Location = New System.Drawing.Point(234, 86)
        Me.ctxtSourceBranchName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtSourceBranchName.Name = "ctxtSourceBranchName"
        Me.ctxtSourceBranchName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSourceBranchName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtSourceBranchName.Properties.MaxLength = 50
        Me.ctxtSourceBranchName.Size = New System.Drawing.Size(412, 20)
        Me.ctxtSourceBranchName.StyleController = Me.StyleController
        Me.ctxtSourceBranchName.TabIndex = 11
        Me.ctxtSourceBranchName.TabStop = False
        Me.ctxtSourceBranchName.Tag = "PROTECT"
        '
        'lblSourceBranch
        '
        Me.lblSourceBranch.Location = New System.Drawing.Point(9, 87)
        Me.lblSourceBranch.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblSourceBranch.Name = "lblSourceBranch"
        Me.lblSourceBranch.Size = New System.Drawing.Size(74, 14)
        Me.lblSourceBranch.StyleController = Me.StyleController
        Me.lblSourceBranch.TabIndex = 3
        Me.lblSourceBranch.Text = "Source Branch"
        '
        'geDSACode
        '
        Me.geDSACode.EditValue = ""
        Me.geDSACode.Enabled = False
        Me.geDSACode.EnterMoveNextControl = True
        Me.geDSACode.Location = New System.Drawing.Point(145, 42)
        Me.geDSACode.Margin = New System.Windows.Forms.Padding(2)
        Me.geDSACode.Name = "geDSACode"
        Me.geDSACode.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.geDSACode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.geDSACode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.geDSACode.Properties.DisplayMember = "CDSACODE"
        Me.geDSACode.Properties.NullText = ""
        Me.geDSACode.Properties.PopupFormSize = New System.Drawing.Size(200, 300)
        Me.geDSACode.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.LiveResize
        Me.geDSACode.Properties.ValueMember = "CDSANAME"
        Me.geDSACode.Properties.View = Me.grVwDSA
        Me.geDSACode.Size = New System.Drawing.Size(86, 20)
        Me.geDSACode.StyleController = Me.StyleController
        Me.geDSACode.TabIndex = 6
        Me.geDSACode.TabStop = False
        Me.geDSACode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'grVwDSA
        '
        Me.grVwDSA.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CDSACODE, Me.CDSANAME})
        Me.grVwDSA.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grVwDSA.Name = "grVwDSA"
        Me.grVwDSA.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grVwDSA.OptionsView.ShowAutoFilterRow = True
        Me.grVwDSA.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwDSA.OptionsView.ShowGroupPanel = False
        '
        'CDSACODE
        '
        Me.CDSACODE.AppearanceCell.Options.UseTextOptions = True
        Me.CDSACODE.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.CDSACODE.Caption = "Branch Code"
        Me.CDSACODE.FieldName = "CDSACODE"
        Me.CDSACODE.Name = "CDSACODE"
        Me.CDSACODE.Visible = True
        Me.CDSACODE.VisibleIndex = 0
        '
        'CDSANAME
        '
        Me.CDSANAME.Caption = "DSA Name"
        Me.CDSANAME.FieldName = "CDSANAME"
        Me.CDSANAME.Name = "CDSANAME"
        Me.CDSANAME.Visible = True
        Me.CDSANAME.VisibleIndex = 1
        '
        'ctxtProfileName
        '
        Me.ctxtProfileName.Enabled = False
        Me.ctxtProfileName.EnterMoveNextControl = True
        Me.ctxtProfileName.Location = New System.Drawing.Point(234, 64)
        Me.ctxtProfileName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtProfileName.Name = "ctxtProfileName"
        Me.ctxtProfileName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtProfileName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtProfileName.Properties.MaxLength = 50
        Me.ctxtProfileName.Size = New System.Drawing.Size(412, 20)
        Me.ctxtProfileName.StyleController = Me.StyleController
        Me.ctxtProfileName.TabIndex = 9
        Me.ctxtProfileName.TabStop = False
        Me.ctxtProfileName.Tag = "PROTECT"
        '
        'lblProfileCode
        '
        Me.lblProfileCode.Location = New System.Drawing.Point(9, 65)
        Me.lblProfileCode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblProfileCode.Name = "lblProfileCode"
        Me.lblProfileCode.Size = New System.Drawing.Size(59, 14)
        Me.lblProfileCode.StyleController = Me.StyleController
        Me.lblProfileCode.TabIndex = 2
        Me.lblProfileCode.Text = "Profile Code"
        '
        'geBankDSTCode
        '
        Me.geBankDSTCode.EditValue = ""
        Me.geBankDSTCode.Enabled = False
        Me.geBankDSTCode.EnterMoveNextControl = True
        Me.geBankDSTCode.Location = New System.Drawing.Point(145, 20)
        Me.geBankDSTCode.Margin = New System.Windows.Forms.Padding(2)
        Me.geBankDSTCode.Name = "geBankDSTCode"
        Me.geBankDSTCode.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.geBankDSTCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.geBankDSTCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.geBankDSTCode.Properties.DisplayMember = "CDSTCODE"
        Me.geBankDSTCode.Properties.NullText = ""
        Me.geBankDSTCode.Properties.PopupFormSize = New System.Drawing.Size(300, 300)
        Me.geBankDSTCode.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.LiveResize
        Me.geBankDSTCode.Properties.ValueMember = "CDSTNAME"
        Me.geBankDSTCode.Properties.View = Me.grVwDST
        Me.geBankDSTCode.Size = New System.Drawing.Size(86, 20)
        Me.geBankDSTCode.StyleController = Me.StyleController
        Me.geBankDSTCode.TabIndex = 4
        Me.geBankDSTCode.TabStop = False
        Me.geBankDSTCode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'grVwDST
        '
        Me.grVwDST.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CDSTCODE, Me.CDSTNAME})
        Me.grVwDST.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grVwDST.Name = "grVwDST"
        Me.grVwDST.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grVwDST.OptionsView.ShowAutoFilterRow = True
        Me.grVwDST.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwDST.OptionsView.ShowGroupPanel = False
        '
        'CDSTCODE
        '
        Me.CDSTCODE.AppearanceCell.Options.UseTextOptions = True
        Me.CDSTCODE.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.CDSTCODE.Caption = "Branch Code"
        Me.CDSTCODE.FieldName = "CDSTCODE"
        Me.CDSTCODE.Name = "CDSTCODE"
        Me.CDSTCODE.Visible = True
        Me.CDSTCODE.VisibleIndex = 0
        Me.CDSTCODE.Width = 90
        '
        'CDSTNAME
        '
        Me.CDSTNAME.Caption = "Bank DST Name"
        Me.CDSTNAME.FieldName = "CDSTNAME"
        Me.CDSTNAME.Name = "CDSTNAME"
        Me.CDSTNAME.Visible = True
        Me.CDSTNAME.VisibleIndex = 1
        Me.CDSTNAME.Width = 350
        '
        'ctxtDSAName
        '
        Me.ctxtDSAName.Enabled = False
        Me.ctxtDSAName.EnterMoveNextControl = True
        Me.ctxtDSAName.Location = New System.Drawing.Point(234, 42)
        Me.ctxtDSAName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtDSAName.Name = "ctxtDSAName"
        Me.ctxtDSAName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDSAName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtDSAName.Properties.MaxLength = 50
        Me.ctxtDSAName.Size = New System.Drawing.Size(412, 20)
        Me.ctxtDSAName.StyleController = Me.StyleController
        Me.ctxtDSAName.TabIndex = 7
        Me.ctxtDSAName.TabStop = False
        Me.ctxtDSAName.Tag = "PROTECT"
        '
        'lblDSACode
        '
        Me.lblDSACode.Location = New System.Drawing.Point(9, 43)
        Me.lblDSACode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblDSACode.Name = "lblDSACode"
        Me.lblDSACode.Size = New System.Drawing.Size(50, 14)
        Me.lblDSACode.StyleController = Me.StyleController
        Me.lblDSACode.TabIndex = 1
        Me.lblDSACode.Text = "DSA Code"
        '
        'ctxtBankDSTName
        '
        Me.ctxtBankDSTName.Enabled = False
        Me.ctxtBankDSTName.Location = New System.Drawing.Point(234, 20)
        Me.ctxtBankDSTName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtBankDSTName.Name = "ctxtBankDSTName"
        Me.ctxtBankDSTName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBankDSTName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtBankDSTName.Properties.MaxLength = 50
        Me.ctxtBankDSTName.Size = New System.Drawing.Size(412, 20)
        Me.ctxtBankDSTName.StyleController = Me.StyleController
        Me.ctxtBankDSTName.TabIndex = 5
        Me.ctxtBankDSTName.TabStop = False
        Me.ctxtBankDSTName.Tag = "PROTECT"
        '
        'lblNORBENOBankDSTCode
        '
        Me.lblNORBENOBankDSTCode.Location = New System.Drawing.Point(9, 22)
        Me.lblNORBENOBankDSTCode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblNORBENOBankDSTCode.Name = "lblNORBENOBankDSTCode"
        Me.lblNORBENOBankDSTCode.Size = New System.Drawing.Size(103, 14)
        Me.lblNORBENOBankDSTCode.StyleController = Me.StyleController
        Me.lblNORBENOBankDSTCode.TabIndex = 0
        Me.lblNORBENOBankDSTCode.Text = "Bank DST Code"
        '
        'tabPage2
        '
        Me.tabPage2.Controls.Add(Me.grpDocumentProof)
        Me.tabPage2.Controls.Add(Me.grpCorporateDetails)
        Me.tabPage2.Controls.Add(Me.grpChequeDetails)
        Me.tabPage2.Margin = New System.Windows.Forms.Padding(2)
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Size = New System.Drawing.Size(963, 484)
        Me.tabPage2.Text = "Bank Details"
        '
        'grpDocumentProof
        '
        Me.grpDocumentProof.Controls.Add(Me.grConDocumentProof)
        Me.grpDocumentProof.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDocumentProof.Location = New System.Drawing.Point(2, 151)
        Me.grpDocumentProof.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grpDocumentProof.Name = "grpDocumentProof"
        Me.grpDocumentProof.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grpDocumentProof.Size = New System.Drawing.Size(640, 159)
        Me.grpDocumentProof.TabIndex = 2022222
        Me.grpDocumentProof.TabStop = False
        Me.grpDocumentProof.Text = "Document Proof Details"
        '
        'grConDocumentProof
        '
        Me.grConDocumentProof.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConDocumentProof.Location = New System.Drawing.Point(4, 20)
        Me.grConDocumentProof.MainView = Me.grvwidbidocumentproof
        Me.grConDocumentProof.Margin = New System.Windows.Forms.Padding(2)
        Me.grConDocumentProof.Name = "grConDocumentProof"
        Me.grConDocumentProof.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepProof, Me.RepIssueDate, Me.RepExpiryDate})
        Me.grConDocumentProof.Size = New System.Drawing.Size(632, 142)
        Me.grConDocumentProof.TabIndex = 225
        Me.grConDocumentProof.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwidbidocumentproof, Me.geDocumentProof})
        '
        'grvwidbidocumentproof
        '
        Me.grvwidbidocumentproof.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grvwidbidocumentproof.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvwidbidocumentproof.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grvwidbidocumentproof.ColumnPanelRowHeight = 20
        Me.grvwidbidocumentproof.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CDOCUMENTDESC, Me.CHOLDER, Me.CDOCUMENTNO, Me.CPLACEOFISSUE, Me.DDATEOFISSUE, Me.DDATEOFEXPIRY, Me.NDOCUMENTID})
        Me.grvwidbidocumentproof.CustomizationFormBounds = New System.Drawing.Rectangle(308, 386, 208, 195)
        Me.grvwidbidocumentproof.GridControl = Me.grConDocumentProof
        Me.grvwidbidocumentproof.Name = "grvwidbidocumentproof"
        Me.grvwidbidocumentproof.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.grvwidbidocumentproof.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.grvwidbidocumentproof.OptionsBehavior.Editable = False
        Me.grvwidbidocumentproof.OptionsCustomization.AllowColumnMoving = False
        Me.grvwidbidocumentproof.OptionsCustomization.AllowFilter = False
        Me.grvwidbidocumentproof.OptionsCustomization.AllowGroup = False
        Me.grvwidbidocumentproof.OptionsDetail.AutoZoomDetail = True
        Me.grvwidbidocumentproof.OptionsMenu.EnableColumnMenu = False
        Me.grvwidbidocumentproof.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvwidbidocumentproof.OptionsView.RowAutoHeight = True
        Me.grvwidbidocumentproof.OptionsView.ShowGroupPanel = False
        '
        'CDOCUMENTDESC
        '
        Me.CDOCUMENTDESC.Caption = "Document Description"
        Me.CDOCUMENTDESC.ColumnEdit = Me.RepProof
        Me.CDOCUMENTDESC.FieldName = "CDOCUMENTDESC"
        Me.CDOCUMENTDESC.Name = "CDOCUMENTDESC"
        Me.CDOCUMENTDESC.OptionsFilter.AllowFilter = False
        Me.CDOCUMENTDESC.Visible = True
        Me.CDOCUMENTDESC.VisibleIndex = 0
        Me.CDOCUMENTDESC.Width = 268
        '
        'RepProof
        '
        Me.RepProof.AutoHeight = False
        Me.RepProof.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepProof.DisplayMember = "CDOCUMENTDESC"
        Me.RepProof.Name = "RepProof"
        Me.RepProof.ValueMember = "CDOCUMENTDESC"
        Me.RepProof.View = Me.RepositoryItemGridleldclientpoacategoryView
        '
        'RepositoryItemGridleldclientpoacategoryView
        '
        Me.RepositoryItemGridleldclientpoacategoryView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.RepositoryItemGridleldclientpoacategoryView.Name = "RepositoryItemGridleldclientpoacategoryView"
        Me.RepositoryItemGridleldclientpoacategoryView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.RepositoryItemGridleldclientpoacategoryView.OptionsView.ShowAutoFilterRow = True
        Me.RepositoryItemGridleldclientpoacategoryView.OptionsView.ShowGroupPanel = False
        '
        'CHOLDER
        '
        Me.CHOLDER.Caption = "Document Holder"
        Me.CHOLDER.FieldName = "CHOLDER"
        Me.CHOLDER.Name = "CHOLDER"
        Me.CHOLDER.OptionsFilter.AllowFilter = False
        Me.CHOLDER.Visible = True
        Me.CHOLDER.VisibleIndex = 1
        Me.CHOLDER.Width = 107
        '
        'CDOCUMENTNO
        '
        Me.CDOCUMENTNO.Caption = "Document No"
        Me.CDOCUMENTNO.FieldName = "CDOCUMENTNO"
        Me.CDOCUMENTNO.Name = "CDOCUMENTNO"
        Me.CDOCUMENTNO.OptionsFilter.AllowFilter = False
        Me.CDOCUMENTNO.Visible = True
        Me.CDOCUMENTNO.VisibleIndex = 2
        Me.CDOCUMENTNO.Width = 106
        '
        'CPLACEOFISSUE
        '
        Me.CPLACEOFISSUE.Caption = "Place of Issue"
        Me.CPLACEOFISSUE.FieldName = "CPLACEOFISSUE"
        Me.CPLACEOFISSUE.Name = "CPLACEOFISSUE"
        Me.CPLACEOFISSUE.Visible = True
        Me.CPLACEOFISSUE.VisibleIndex = 3
        Me.CPLACEOFISSUE.Width = 129
        '
        'DDATEOFISSUE
        '
        Me.DDATEOFISSUE.Caption = "Issue Date"
        Me.DDATEOFISSUE.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DDATEOFISSUE.FieldName = "DDATEOFISSUE"
        Me.DDATEOFISSUE.Name = "DDATEOFISSUE"
        Me.DDATEOFISSUE.Visible = True
        Me.DDATEOFISSUE.VisibleIndex = 4
        Me.DDATEOFISSUE.Width = 120
        '
        'DDATEOFEXPIRY
        '
        Me.DDATEOFEXPIRY.Caption = "Expiry Date"
        Me.DDATEOFEXPIRY.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DDATEOFEXPIRY.FieldName = "DDATEOFEXPIRY"
        Me.DDATEOFEXPIRY.Name = "DDATEOFEXPIRY"
        Me.DDATEOFEXPIRY.Visible = True
        Me.DDATEOFEXPIRY.VisibleIndex = 5
        Me.DDATEOFEXPIRY.Width = 120
        '
        'NDOCUMENTID
        '
        Me.NDOCUMENTID.FieldName = "NDOCUMENTID"
        Me.NDOCUMENTID.Name = "NDOCUMENTID"
        '
        'RepIssueDate
        '
        Me.RepIssueDate.AutoHeight = False
        Me.RepIssueDate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepIssueDate.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepIssueDate.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.RepIssueDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RepIssueDate.EditFormat.FormatString = "dd/MM/yyyy"
        Me.RepIssueDate.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RepIssueDate.Mask.EditMask = "dd/MM/yyyy"
        Me.RepIssueDate.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.RepIssueDate.Name = "RepIssueDate"
        '
        'RepExpiryDate
        '
        Me.RepExpiryDate.AutoHeight = False
        Me.RepExpiryDate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepExpiryDate.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepExpiryDate.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.RepExpiryDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RepExpiryDate.EditFormat.FormatString = "dd/MM/yyyy"
        Me.RepExpiryDate.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RepExpiryDate.Mask.EditMask = "dd/MM/yyyy"
        Me.RepExpiryDate.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.RepExpiryDate.Name = "RepExpiryDate"
        '
        'geDocumentProof
        '
        Me.geDocumentProof.GridControl = Me.grConDocumentProof
        Me.geDocumentProof.Name = "geDocumentProof"
        Me.geDocumentProof.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'grpCorporateDetails
        '
        Me.grpCorporateDetails.Controls.Add(Me.ctxtCorporateName)
        Me.grpCorporateDetails.Controls.Add(Me.lblAddress)
        Me.grpCorporateDetails.Controls.Add(Me.ctxtCorporateAddress)
        Me.grpCorporateDetails.Controls.Add(Me.lblCorporateName)
        Me.grpCorporateDetails.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCorporateDetails.Location = New System.Drawing.Point(2, 78)
        Me.grpCorporateDetails.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grpCorporateDetails.Name = "grpCorporateDetails"
        Me.grpCorporateDetails.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grpCorporateDetails.Size = New System.Drawing.Size(640, 67)
        Me.grpCorporateDetails.TabIndex = 222222
        Me.grpCorporateDetails.TabStop = False
        Me.grpCorporateDetails.Text = "Corporate Details"
        '
        'ctxtCorporateName
        '
        Me.ctxtCorporateName.Enabled = False
        Me.ctxtCorporateName.EnterMoveNextControl = True
        Me.ctxtCorporateName.Location = New System.Drawing.Point(99, 17)
        Me.ctxtCorporateName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtCorporateName.Name = "ctxtCorporateName"
        Me.ctxtCorporateName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCorporateName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtCorporateName.Properties.MaxLength = 100
        Me.ctxtCorporateName.Size = New System.Drawing.Size(373, 20)
        Me.ctxtCorporateName.StyleController = Me.StyleController
        Me.ctxtCorporateName.TabIndex = 7
        Me.ctxtCorporateName.Tag = "PROTECT"
        '
        'lblAddress
        '
        Me.lblAddress.Location = New System.Drawing.Point(13, 42)
        Me.lblAddress.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(39, 14)
        Me.lblAddress.StyleController = Me.StyleController
        Me.lblAddress.TabIndex = 0
        Me.lblAddress.Text = "Address"
        '
        'ctxtCorporateAddress
        '
        Me.ctxtCorporateAddress.Enabled = False
        Me.ctxtCorporateAddress.EnterMoveNextControl = True
        Me.ctxtCorporateAddress.Location = New System.Drawing.Point(99, 40)
        Me.ctxtCorporateAddress.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtCorporateAddress.Name = "ctxtCorporateAddress"
        Me.ctxtCorporateAddress.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCorporateAddress.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtCorporateAddress.Properties.MaxLength = 250
        Me.ctxtCorporateAddress.Size = New System.Drawing.Size(536, 20)
        Me.ctxtCorporateAddress.StyleController = Me.StyleController
        Me.ctxtCorporateAddress.TabIndex = 8
        Me.ctxtCorporateAddress.Tag = "PROTECT"
        '
        'lblCorporateName
        '
        Me.lblCorporateName.Location = New System.Drawing.Point(13, 19)
        Me.lblCorporateName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblCorporateName.Name = "lblCorporateName"
        Me.lblCorporateName.Size = New System.Drawing.Size(80, 14)
        Me.lblCorporateName.StyleController = Me.StyleController
        Me.lblCorporateName.TabIndex = 0
        Me.lblCorporateName.Text = "Corporate Name"
        '
        'grpChequeDetails
        '
        Me.grpChequeDetails.Controls.Add(Me.lblDrawnonBank)
        Me.grpChequeDetails.Controls.Add(Me.ctxtidbiaccountno)
        Me.grpChequeDetails.Controls.Add(Me.lblAccountno)
        Me.grpChequeDetails.Controls.Add(Me.ctxtDrawnonBank)
        Me.grpChequeDetails.Controls.Add(Me.lblAmount)
        Me.grpChequeDetails.Controls.Add(Me.ddpidbichequedate)
        Me.grpChequeDetails.Controls.Add(Me.ntxtidbichqamount)
        Me.grpChequeDetails.Controls.Add(Me.lblChequeDate)
        Me.grpChequeDetails.Controls.Add(Me.lblChequename)
        Me.grpChequeDetails.Controls.Add(Me.ccboPayMentMode)
        Me.grpChequeDetails.Controls.Add(Me.ctxtidbichqno)
        Me.grpChequeDetails.Controls.Add(Me.lblPaymentMode)
        Me.grpChequeDetails.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpChequeDetails.Location = New System.Drawing.Point(2, 3)
        Me.grpChequeDetails.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grpChequeDetails.Name = "grpChequeDetails"
        Me.grpChequeDetails.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grpChequeDetails.Size = New System.Drawing.Size(640, 69)
        Me.grpChequeDetails.TabIndex = 202
        Me.grpChequeDetails.TabStop = False
        Me.grpChequeDetails.Text = "Cheque Details"
        '
        'lblDrawnonBank
        '
        Me.lblDrawnonBank.Location = New System.Drawing.Point(13, 41)
        Me.lblDrawnonBank.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblDrawnonBank.Name = "lblDrawnonBank"
        Me.lblDrawnonBank.Size = New System.Drawing.Size(78, 14)
        Me.lblDrawnonBank.StyleController = Me.StyleController
        Me.lblDrawnonBank.TabIndex = 0
        Me.lblDrawnonBank.Text = "Drawn on Bank"
        '
        'ctxtidbiaccountno
        '
        Me.ctxtidbiaccountno.Enabled = False
        Me.ctxtidbiaccountno.EnterMoveNextControl = True
        Me.ctxtidbiaccountno.Location = New System.Drawing.Point(541, 39)
        Me.ctxtidbiaccountno.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtidbiaccountno.Name = "ctxtidbiaccountno"
        Me.ctxtidbiaccountno.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtidbiaccountno.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtidbiaccountno.Properties.MaxLength = 20
        Me.ctxtidbiaccountno.Size = New System.Drawing.Size(94, 20)
        Me.ctxtidbiaccountno.StyleController = Me.StyleController
        Me.ctxtidbiaccountno.TabIndex = 6
        Me.ctxtidbiaccountno.Tag = "PROTECT"
        '
        'lblAccountno
        '
        Me.lblAccountno.Location = New System.Drawing.Point(480, 41)
        Me.lblAccountno.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblAccountno.Name = "lblAccountno"
        Me.lblAccountno.Size = New System.Drawing.Size(60, 14)
        Me.lblAccountno.StyleController = Me.StyleController
        Me.lblAccountno.TabIndex = 0
        Me.lblAccountno.Text = "Account No"
        '
        'ctxtDrawnonBank
        '
        Me.ctxtDrawnonBank.Enabled = False
        Me.ctxtDrawnonBank.EnterMoveNextControl = True
        Me.ctxtDrawnonBank.Location = New System.Drawing.Point(99, 39)
        Me.ctxtDrawnonBank.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtDrawnonBank.Name = "ctxtDrawnonBank"
        Me.ctxtDrawnonBank.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDrawnonBank.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtDrawnonBank.Properties.MaxLength = 100
        Me.ctxtDrawnonBank.Size = New System.Drawing.Size(373, 20)
        Me.ctxtDrawnonBank.StyleController = Me.StyleController
        Me.ctxtDrawnonBank.TabIndex = 5
        Me.ctxtDrawnonBank.Tag = "PROTECT"
        '
        'lblAmount
        '
        Me.lblAmount.Location = New System.Drawing.Point(480, 19)
        Me.lblAmount.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(40, 14)
        Me.lblAmount.StyleController = Me.StyleController
        Me.lblAmount.TabIndex = 0
        Me.lblAmount.Text = "Amount"
        '
        'ddpidbichequedate
        '
        Me.ddpidbichequedate.AllowDrop = True
        Me.ddpidbichequedate.EditValue = New Date(CType(0, Long))
        Me.ddpidbichequedate.Enabled = False
        Me.ddpidbichequedate.EnterMoveNextControl = True
        Me.ddpidbichequedate.Location = New System.Drawing.Point(385, 17)
        Me.ddpidbichequedate.Margin = New System.Windows.Forms.Padding(2)
        Me.ddpidbichequedate.Name = "ddpidbichequedate"
        Me.ddpidbichequedate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpidbichequedate.Properties.Appearance.Options.UseFont = True
        Me.ddpidbichequedate.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpidbichequedate.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ddpidbichequedate.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpidbichequedate.Properties.AppearanceDropDown.Options.UseFont = True
        Me.ddpidbichequedate.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpidbichequedate.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.ddpidbichequedate.Properties.AppearanceDropDownHeaderHighlight.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpidbichequedate.Properties.AppearanceDropDownHeaderHighlight.Options.UseFont = True
        Me.ddpidbichequedate.Properties.AppearanceDropDownHighlight.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpidbichequedate.Properties.AppearanceDropDownHighlight.Options.UseFont = True
        Me.ddpidbichequedate.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpidbichequedate.Properties.AppearanceFocused.Options.UseFont = True
        Me.ddpidbichequedate.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpidbichequedate.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ddpidbichequedate.Properties.AppearanceWeekNumber.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpidbichequedate.Properties.AppearanceWeekNumber.Options.UseFont = True
        Me.ddpidbichequedate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpidbichequedate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpidbichequedate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpidbichequedate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpidbichequedate.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ddpidbichequedate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpidbichequedate.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddpidbichequedate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpidbichequedate.Size = New System.Drawing.Size(87, 20)
        Me.ddpidbichequedate.StyleController = Me.StyleController
        Me.ddpidbichequedate.TabIndex = 3
        '
        'ntxtidbichqamount
        '
        Me.ntxtidbichqamount.Enabled = False
        Me.ntxtidbichqamount.EnterMoveNextControl = True
        Me.ntxtidbichqamount.Location = New System.Drawing.Point(541, 17)
        Me.ntxtidbichqamount.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtidbichqamount.Name = "ntxtidbichqamount"
        Me.ntxtidbichqamount.Properties.Appearance.Options.UseTextOptions = True
        Me.ntxtidbichqamount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtidbichqamount.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ntxtidbichqamount.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtidbichqamount.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ntxtidbichqamount.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtidbichqamount.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.ntxtidbichqamount.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtidbichqamount.Properties.Mask.EditMask = "n2"
        Me.ntxtidbichqamount.Properties.Mask.IgnoreMaskBlank = False
        Me.ntxtidbichqamount.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ntxtidbichqamount.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ntxtidbichqamount.Properties.MaxLength = 9
        Me.ntxtidbichqamount.Size = New System.Drawing.Size(94, 20)
        Me.ntxtidbichqamount.StyleController = Me.StyleController
        Me.ntxtidbichqamount.TabIndex = 4
        '
        'lblChequeDate
        '
        Me.lblChequeDate.Location = New System.Drawing.Point(327, 19)
        Me.lblChequeDate.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblChequeDate.Name = "lblChequeDate"
        Me.lblChequeDate.Size = New System.Drawing.Size(53, 14)
        Me.lblChequeDate.StyleController = Me.StyleController
        Me.lblChequeDate.TabIndex = 0
        Me.lblChequeDate.Text = "Cheque Date"
        '
        'lblChequename
        '
        Me.lblChequename.Location = New System.Drawing.Point(193, 19)
        Me.lblChequename.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblChequename.Name = "lblChequename"
        Me.lblChequename.Size = New System.Drawing.Size(55, 14)
        Me.lblChequename.StyleController = Me.StyleController
        Me.lblChequename.TabIndex = 0
        Me.lblChequename.Text = "Cheque No"
        '
        'ccboPayMentMode
        '
        Me.ccboPayMentMode.Enabled = False
        Me.ccboPayMentMode.EnterMoveNextControl = True
        Me.ccboPayMentMode.Location = New System.Drawing.Point(99, 17)
        Me.ccboPayMentMode.Margin = New System.Windows.Forms.Padding(2)
        Me.ccboPayMentMode.Name = "ccboPayMentMode"
        Me.ccboPayMentMode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Down)})
        Me.ccboPayMentMode.Properties.ImmediatePopup = True
        Me.ccboPayMentMode.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.ccboPayMentMode.Size = New System.Drawing.Size(86, 20)
        Me.ccboPayMentMode.StyleController = Me.StyleController
        Me.ccboPayMentMode.TabIndex = 1
        '
        'ctxtidbichqno
        '
        Me.ctxtidbichqno.Enabled = False
        Me.ctxtidbichqno.EnterMoveNextControl = True
        Me.ctxtidbichqno.Location = New System.Drawing.Point(254, 17)
        Me.ctxtidbichqno.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtidbichqno.Name = "ctxtidbichqno"
        Me.ctxtidbichqno.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtidbichqno.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtidbichqno.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ctxtidbichqno.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtidbichqno.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ctxtidbichqno.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtidbichqno.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.ctxtidbichqno.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtidbichqno.Properties.Mask.EditMask = "n0"
        Me.ctxtidbichqno.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtidbichqno.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtidbichqno.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtidbichqno.Properties.MaxLength = 10
        Me.ctxtidbichqno.Size = New System.Drawing.Size(64, 20)
        Me.ctxtidbichqno.StyleController = Me.StyleController
        Me.ctxtidbichqno.TabIndex = 2
        '
        'lblPaymentMode
        '
        Me.lblPaymentMode.Location = New System.Drawing.Point(13, 19)
        Me.lblPaymentMode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblPaymentMode.Name = "lblPaymentMode"
        Me.lblPaymentMode.Size = New System.Drawing.Size(73, 14)
        Me.lblPaymentMode.StyleController = Me.StyleController
        Me.lblPaymentMode.TabIndex = 0
        Me.lblPaymentMode.Text = "Payment Mode"
        '
        'UsrNORBENODet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tabNORBENOSpecific)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "C.Informatio"
        Me.Size = New System.Drawing.Size(984, 546)
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItemuid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblsubbrokvaliddt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Reporejdate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Reporejdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroupfatca, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabNORBENOSpecific, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabNORBENOSpecific.ResumeLayout(False)
        Me.tabPage1.ResumeLayout(False)
        Me.grpTeamLeaderDetails.ResumeLayout(False)
        Me.grpTeamLeaderDetails.PerformLayout()
        CType(Me.geSourceBankBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gRvWSourceBank, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.geFranchiseeCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gRvwFranchisee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSourceBankBranchName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.geTeamLeaderAgentCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gRvwTeamLeaderAgent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFranchiseeName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.geTeamLeaderDSTCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gRvWTeamLeaderDST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtTeamLeaderAgentName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtTeamLeaderDSTName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpICMS.ResumeLayout(False)
        Me.grpICMS.PerformLayout()
        CType(Me.geAccessBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwAccessBranch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.geDealerCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwDealer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAccessBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.geAgentCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwAgentCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDealerName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.geICMSDSTCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwICMSDST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtidbiagentname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtICMSDSTName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBankDSTDetails.ResumeLayout(False)
        Me.grpBankDSTDetails.PerformLayout()
        CType(Me.geSourceBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwSourceBranch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.geProfileCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwProfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSourceBranchName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.geDSACode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwDSA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtProfileName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.geBankDSTCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwDST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDSAName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBankDSTName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPage2.ResumeLayout(False)
        Me.grpDocumentProof.ResumeLayout(False)
        CType(Me.grConDocumentProof, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwidbidocumentproof, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepProof, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemGridleldclientpoacategoryView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepIssueDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepIssueDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepExpiryDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepExpiryDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.geDocumentProof, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCorporateDetails.ResumeLayout(False)
        Me.grpCorporateDetails.PerformLayout()
        CType(Me.ctxtCorporateName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCorporateAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpChequeDetails.ResumeLayout(False)
        Me.grpChequeDetails.PerformLayout()
        CType(Me.ctxtidbiaccountno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDrawnonBank.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpidbichequedate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpidbichequedate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtidbichqamount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboPayMentMode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtidbichqno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

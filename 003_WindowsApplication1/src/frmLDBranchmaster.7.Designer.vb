Partial Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLDBranchmaster))
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.imgcollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtAPregno = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPanNo = New DevExpress.XtraEditors.TextEdit()
        Me.SpNoOfCopies = New DevExpress.XtraEditors.SpinEdit()
        Me.ctxtPincode = New DevExpress.XtraEditors.TextEdit()
        Me.leCity = New DevExpress.XtraEditors.LookUpEdit()
        Me.leState = New DevExpress.XtraEditors.LookUpEdit()
        Me.leCountry = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.chkCommonbranch = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtPrintBranch = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtCTCLCurr = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtCTCLFOCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtServiceBranch = New DevExpress.XtraEditors.TextEdit()
        Me.leBranchSubType = New DevExpress.XtraEditors.LookUpEdit()
        Me.lebranchcmsyes = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ccboDPID = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.chkSaveToNSDL = New DevExpress.XtraEditors.CheckEdit()
        Me.grconldfirmname = New DevExpress.XtraGrid.GridControl()
        Me.grvwldfirmname = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repochk = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ctxtauthorisedsign2 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtauthorisedsign1 = New DevExpress.XtraEditors.TextEdit()
        Me.ddpbranchclosedate = New DevExpress.XtraEditors.DateEdit()
        Me.chkSaveToCDSL = New DevExpress.XtraEditors.CheckEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.grconldbranchdetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwldbranchdetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddpbranchopendate = New DevExpress.XtraEditors.DateEdit()
        Me.lebranchcmsicici = New DevExpress.XtraEditors.LookUpEdit()
        Me.lebranchcmsscb = New DevExpress.XtraEditors.LookUpEdit()
        Me.lebranchcmsuti = New DevExpress.XtraEditors.LookUpEdit()
        Me.lebranchcmsciti = New DevExpress.XtraEditors.LookUpEdit()
        Me.lebranchcmshdfc = New DevExpress.XtraEditors.LookUpEdit()
        Me.lebranchtype = New DevExpress.XtraEditors.LookUpEdit()
        Me.lebranchcmsidbi = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblbranchstatusactive = New DevExpress.XtraEditors.LabelControl()
        Me.leregionalcode = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtbranchaddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtbranchaddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtbranchaddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtmobileno = New DevExpress.XtraEditors.TextEdit()
        Me.ctxttelephoneno = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtipaddress = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtctclbranch = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtctcldealercode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtftpdiretory = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtbranchcontactperson = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtbranchemailaddress = New DevExpress.XtraEditors.TextEdit()
        Me.chkbranchstatusactive = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtbranchname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtbranchcode = New DevExpress.XtraEditors.TextEdit()
        Me.chkdefaultbranch = New DevExpress.XtraEditors.CheckEdit()
        Me.lbldefaultbranch = New DevExpress.XtraEditors.LabelControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.grpldbranchdetails = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblbranchname = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblbranchcode = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblbranchemailaddress = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lbltelephoneno = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblbranchaddress1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblbranchaddress3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblbranchaddress2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblctclbranch = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblbranchopendate = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblbranchclosedate = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblipaddress = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblftpdiretory = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblbranchtype = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblregionalcode = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblctcldealercode = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblmobileno = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblbranchcontactperson = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.grpldbarnchcmslocation = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblbranchcmshdfc = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblbranchcmsciti = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblbranchcmsscb = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblbranchcmsidbi = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblbranchcmsuti = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblbranchcmsicici = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.grpldbranchauthorisedsign = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblauthorisedsign1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblauthorisedsign2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgcollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ctxtAPregno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPanNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpNoOfCopies.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPincode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCommonbranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtPrintBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtCTCLCurr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtCTCLFOCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtServiceBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leBranchSubType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lebranchcmsyes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboDPID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSaveToNSDL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconldfirmname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwldfirmname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repochk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtauthorisedsign2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtauthorisedsign1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpbranchclosedate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpbranchclosedate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSaveToCDSL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grconldbranchdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwldbranchdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpbranchopendate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpbranchopendate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lebranchcmsicici.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lebranchcmsscb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lebranchcmsuti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lebranchcmsciti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lebranchcmshdfc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lebranchtype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lebranchcmsidbi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leregionalcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtbranchaddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtbranchaddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtbranchaddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtmobileno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxttelephoneno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtipaddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtctclbranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtctcldealercode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtftpdiretory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtbranchcontactperson.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtbranchemailaddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkbranchstatusactive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtbranchname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtbranchcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkdefaultbranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpldbranchdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblbranchname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblbranchcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblbranchemailaddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbltelephoneno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblbranchaddress1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblbranchaddress3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblbranchaddress2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblctclbranch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblbranchopendate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblbranchclosedate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblipaddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblftpdiretory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblbranchtype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblregionalcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblctcldealercode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblmobileno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblbranchcontactperson, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpldbarnchcmslocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblbranchcmshdfc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblbranchcmsciti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblbranchcmsscb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblbranchcmsidbi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblbranchcmsuti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblbranchcmsicici, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpldbranchauthorisedsign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblauthorisedsign1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblauthorisedsign2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        Me.brMainMenu.MaxItemId = 0
        '
        'Bar2
        '
        Me.Bar2.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar2.BarAppearance.Normal.Options.UseFont = True
        Me.Bar2.BarName = "Custom 3"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.Text = "Custom 3"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(805, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 653)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(805, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 624)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(805, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 624)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "add_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "edit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "delete_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "saveall_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "findcustomers_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "viewonweb_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "cancel_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("print_16x16.png", "images/print/print_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/print/print_16x16.png"), 7)
        Me.ImageCollectionNew.Images.SetKeyName(7, "print_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(8, "sendxls_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("refresh_16x16.png", "images/actions/refresh_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh_16x16.png"), 9)
        Me.ImageCollectionNew.Images.SetKeyName(9, "refresh_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("publish_16x16.png", "images/miscellaneous/publish_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/miscellaneous/publish_16x16.png"), 10)
        Me.ImageCollectionNew.Images.SetKeyName(10, "publish_16x16.png")
        '
        'imgcollection
        '
        Me.imgcollection.ImageStream = CType(resources.GetObject("imgcollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgcollection.Images.SetKeyName(0, "ADD.png")
        Me.imgcollection.Images.SetKeyName(1, "EDIT.png")
        Me.imgcollection.Images.SetKeyName(2, "DELETE.png")
        Me.imgcollection.Images.SetKeyName(3, "SAVE.png")
        Me.imgcollection.Images.SetKeyName(4, "SEARCH.png")
        Me.imgcollection.Images.SetKeyName(5, "LD_Browse.png")
        Me.imgcollection.Images.SetKeyName(6, "NEW EXIT 24-1.png")
        Me.imgcollection.Images.SetKeyName(7, "PRINTER.png")
        Me.imgcollection.Images.SetKeyName(8, "NEW EXCEL 24 1.png")
        Me.imgcollection.Images.SetKeyName(9, "REFRESH.png")
        Me.imgcollection.Images.SetKeyName(10, "Browse_Small.png")
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.Controls.Add(Me.ctxtAPregno)
        Me.LayoutControl1.Controls.Add(Me.ctxtPanNo)
        Me.LayoutControl1.Controls.Add(Me.SpNoOfCopies)
        Me.LayoutControl1.Controls.Add(Me.ctxtPincode)
        Me.LayoutControl1.Controls.Add(Me.leCity)
        Me.LayoutControl1.Controls.Add(Me.leState)
        Me.LayoutControl1.Controls.Add(Me.leCountry)
        Me.LayoutControl1.Controls.Add(Me.LabelControl5)
        Me.LayoutControl1.Controls.Add(Me.chkCommonbranch)
        Me.LayoutControl1.Controls.Add(Me.LabelControl4)
        Me.LayoutControl1.Controls.Add(Me.LabelControl3)
        Me.LayoutControl1.Controls.Add(Me.cTxtPrintBranch)
        Me.LayoutControl1.Controls.Add(Me.cTxtCTCLCurr)
        Me.LayoutControl1.Controls.Add(Me.cTxtCTCLFOCode)
        Me.LayoutControl1.Controls.Add(Me.ctxtServiceBranch)
        Me.LayoutControl1.Controls.Add(Me.leBranchSubType)
        Me.LayoutControl1.Controls.Add(Me.lebranchcmsyes)
        Me.LayoutControl1.Controls.Add(Me.LabelControl2)
        Me.LayoutControl1.Controls.Add(Me.ccboDPID)
        Me.LayoutControl1.Controls.Add(Me.chkSaveToNSDL)
        Me.LayoutControl1.Controls.Add(Me.grconldfirmname)
        Me.LayoutControl1.Controls.Add(Me.ctxtauthorisedsign2)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.ctxtauthorisedsign1)
        Me.LayoutControl1.Controls.Add(Me.ddpbranchclosedate)
        Me.LayoutControl1.Controls.Add(Me.chkSaveToCDSL)
        Me.LayoutControl1.Controls.Add(Me.PanelControl1)
        Me.LayoutControl1.Controls.Add(Me.ddpbranchopendate)
        Me.LayoutControl1.Controls.Add(Me.lebranchcmsicici)
        Me.LayoutControl1.Controls.Add(Me.lebranchcmsscb)
        Me.LayoutControl1.Controls.Add(Me.lebranchcmsuti)
        Me.LayoutControl1.Controls.Add(Me.lebranchcmsciti)
        Me.LayoutControl1.Controls.Add(Me.lebranchcmshdfc)
        Me.LayoutControl1.Controls.Add(Me.lebranchtype)
        Me.LayoutControl1.Controls.Add(Me.lebranchcmsidbi)
        Me.LayoutControl1.Controls.Add(Me.lblbranchstatusactive)
        Me.LayoutControl1.Controls.Add(Me.leregionalcode)
        Me.LayoutControl1.Controls.Add(Me.ctxtbranchaddress3)
        Me.LayoutControl1.Controls.Add(Me.ctxtbranchaddress2)
        Me.LayoutControl1.Controls.Add(Me.ctxtbranchaddress1)
        Me.LayoutControl1.Controls.Add(Me.ctxtmobileno)
        Me.LayoutControl1.Controls.Add(Me.ctxttelephoneno)
        Me.LayoutControl1.Controls.Add(Me.ctxtipaddress)
        Me.LayoutControl1.Controls.Add(Me.ctxtctclbranch)
        Me.LayoutControl1.Controls.Add(Me.ctxtctcldealercode)
        Me.LayoutControl1.Controls.Add(Me.ctxtftpdiretory)
        Me.LayoutControl1.Controls.Add(Me.ctxtbranchcontactperson)
        Me.LayoutControl1.Controls.Add(Me.ctxtbranchemailaddress)
        Me.LayoutControl1.Controls.Add(Me.chkbranchstatusactive)
        Me.LayoutControl1.Controls.Add(Me.ctxtbranchname)
        Me.LayoutControl1.Controls.Add(Me.ctxtbranchcode)
        Me.LayoutControl1.Controls.Add(Me.chkdefaultbranch)
        Me.LayoutControl1.Controls.Add(Me.lbldefaultbranch)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(939, 97, 382, 628)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(805, 624)
        Me.LayoutControl1.StyleController = Me.StyleController
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ctxtAPregno
        '
        Me.ctxtAPregno.Location = New System.Drawing.Point(496, 369)
        Me.ctxtAPregno.MenuManager = Me.brMainMenu
        Me.ctxtAPregno.Name = "ctxtAPregno"
        Me.ctxtAPregno.Properties.MaxLength = 20
        Me.ctxtAPregno.Size = New System.Drawing.Size(297, 20)
        Me.ctxtAPregno.StyleController = Me.StyleController
        Me.ctxtAPregno.TabIndex = 53
        '
        'ctxtPanNo
        '
        Me.ctxtPanNo.Location = New System.Drawing.Point(119, 369)
        Me.ctxtPanNo.MenuManager = Me.brMainMenu
        Me.ctxtPanNo.Name = "ctxtPanNo"
        Me.ctxtPanNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPanNo.Properties.MaxLength = 20
        Me.ctxtPanNo.Size = New System.Drawing.Size(266, 20)
        Me.ctxtPanNo.StyleController = Me.StyleController
        Me.ctxtPanNo.TabIndex = 52
        '
        'SpNoOfCopies
        '
        Me.SpNoOfCopies.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpNoOfCopies.Enabled = False
        Me.SpNoOfCopies.Location = New System.Drawing.Point(671, 295)
        Me.SpNoOfCopies.MenuManager = Me.brMainMenu
        Me.SpNoOfCopies.Name = "SpNoOfCopies"
        Me.SpNoOfCopies.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpNoOfCopies.Properties.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.SpNoOfCopies.Size = New System.Drawing.Size(122, 20)
        Me.SpNoOfCopies.StyleController = Me.LayoutControl1
        Me.SpNoOfCopies.TabIndex = 51
        '
        'ctxtPincode
        '
        Me.ctxtPincode.Enabled = False
        Me.ctxtPincode.Location = New System.Drawing.Point(496, 343)
        Me.ctxtPincode.MenuManager = Me.brMainMenu
        Me.ctxtPincode.Name = "ctxtPincode"
        Me.ctxtPincode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPincode.Properties.Appearance.Options.UseFont = True
        Me.ctxtPincode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPincode.Properties.MaxLength = 6
        Me.ctxtPincode.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.ctxtPincode.Size = New System.Drawing.Size(297, 22)
        Me.ctxtPincode.StyleController = Me.LayoutControl1
        Me.ctxtPincode.TabIndex = 50
        Me.ctxtPincode.Tag = ""
        '
        'leCity
        '
        Me.leCity.Enabled = False
        Me.leCity.Location = New System.Drawing.Point(119, 343)
        Me.leCity.MenuManager = Me.brMainMenu
        Me.leCity.Name = "leCity"
        Me.leCity.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leCity.Properties.Appearance.Options.UseFont = True
        Me.leCity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.leCity.Properties.NullText = ""
        Me.leCity.Size = New System.Drawing.Size(266, 20)
        Me.leCity.StyleController = Me.LayoutControl1
        Me.leCity.TabIndex = 48
        '
        'leState
        '
        Me.leState.Enabled = False
        Me.leState.Location = New System.Drawing.Point(496, 319)
        Me.leState.MenuManager = Me.brMainMenu
        Me.leState.Name = "leState"
        Me.leState.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leState.Properties.Appearance.Options.UseFont = True
        Me.leState.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leState.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.leState.Properties.NullText = ""
        Me.leState.Size = New System.Drawing.Size(297, 20)
        Me.leState.StyleController = Me.LayoutControl1
        Me.leState.TabIndex = 47
        '
        'leCountry
        '
        Me.leCountry.Enabled = False
        Me.leCountry.Location = New System.Drawing.Point(119, 319)
        Me.leCountry.MenuManager = Me.brMainMenu
        Me.leCountry.Name = "leCountry"
        Me.leCountry.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leCountry.Properties.Appearance.Options.UseFont = True
        Me.leCountry.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leCountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.leCountry.Properties.NullText = ""
        Me.leCountry.Size = New System.Drawing.Size(266, 20)
        Me.leCountry.StyleController = Me.LayoutControl1
        Me.leCountry.TabIndex = 46
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(442, 295)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(85, 14)
        Me.LabelControl5.StyleController = Me.LayoutControl1
        Me.LabelControl5.TabIndex = 45
        Me.LabelControl5.Text = " Common branch"
        '
        'chkCommonbranch
        '
        Me.chkCommonbranch.Location = New System.Drawing.Point(531, 295)
        Me.chkCommonbranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkCommonbranch.MenuManager = Me.brMainMenu
        Me.chkCommonbranch.Name = "chkCommonbranch"
        Me.chkCommonbranch.Properties.Caption = ""
        Me.chkCommonbranch.Size = New System.Drawing.Size(29, 19)
        Me.chkCommonbranch.StyleController = Me.LayoutControl1
        Me.chkCommonbranch.TabIndex = 44
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl4.Location = New System.Drawing.Point(386, 271)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Padding = New System.Windows.Forms.Padding(5, 2, 0, 0)
        Me.LabelControl4.Size = New System.Drawing.Size(152, 16)
        Me.LabelControl4.StyleController = Me.LayoutControl1
        Me.LabelControl4.TabIndex = 43
        Me.LabelControl4.Text = "CTCL Currency"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.Location = New System.Drawing.Point(603, 446)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Padding = New System.Windows.Forms.Padding(6, 2, 0, 0)
        Me.LabelControl3.Size = New System.Drawing.Size(80, 16)
        Me.LabelControl3.StyleController = Me.LayoutControl1
        Me.LabelControl3.TabIndex = 42
        Me.LabelControl3.Text = "Print Branch"
        '
        'cTxtPrintBranch
        '
        Me.cTxtPrintBranch.Location = New System.Drawing.Point(693, 446)
        Me.cTxtPrintBranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtPrintBranch.MenuManager = Me.brMainMenu
        Me.cTxtPrintBranch.Name = "cTxtPrintBranch"
        Me.cTxtPrintBranch.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPrintBranch.Properties.Appearance.Options.UseFont = True
        Me.cTxtPrintBranch.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtPrintBranch.Properties.MaxLength = 4
        Me.cTxtPrintBranch.Size = New System.Drawing.Size(100, 20)
        Me.cTxtPrintBranch.StyleController = Me.LayoutControl1
        Me.cTxtPrintBranch.TabIndex = 41
        '
        'cTxtCTCLCurr
        '
        Me.cTxtCTCLCurr.Enabled = False
        Me.cTxtCTCLCurr.Location = New System.Drawing.Point(542, 271)
        Me.cTxtCTCLCurr.MenuManager = Me.brMainMenu
        Me.cTxtCTCLCurr.Name = "cTxtCTCLCurr"
        Me.cTxtCTCLCurr.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtCTCLCurr.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCTCLCurr.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtCTCLCurr.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtCTCLCurr.Properties.Appearance.Options.UseFont = True
        Me.cTxtCTCLCurr.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtCTCLCurr.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtCTCLCurr.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCTCLCurr.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtCTCLCurr.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtCTCLCurr.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtCTCLCurr.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtCTCLCurr.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.cTxtCTCLCurr.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCTCLCurr.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtCTCLCurr.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtCTCLCurr.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtCTCLCurr.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtCTCLCurr.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub

End Class

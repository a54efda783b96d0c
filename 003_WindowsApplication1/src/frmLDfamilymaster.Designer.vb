Partial Class frmLDfamilymaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLDfamilymaster))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtAtlasID = New DevExpress.XtraEditors.TextEdit()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNewM = New DevExpress.Utils.ImageCollection(Me.components)
        Me.leStatusType = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkapplychanges = New DevExpress.XtraEditors.CheckEdit()
        Me.dtClosingDate = New DevExpress.XtraEditors.DateEdit()
        Me.dtOpeningDate = New DevExpress.XtraEditors.DateEdit()
        Me.ctxtGSTno = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtMasterFranchise = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtSharedDepositAc = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtFundDepositAc = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBrokPaidAc = New DevExpress.XtraEditors.TextEdit()
        Me.chkActive = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtEmailID = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtFaxnumber = New DevExpress.XtraEditors.TextEdit()
        Me.leDomocile = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkOPTOutflag = New DevExpress.XtraEditors.CheckEdit()
        Me.chkomgeoctm = New DevExpress.XtraEditors.CheckEdit()
        Me.ccboDPID = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.leldfirmname = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkinstitution = New DevExpress.XtraEditors.CheckEdit()
        Me.chkSaveToNSDL = New DevExpress.XtraEditors.CheckEdit()
        Me.chkblockfamily = New DevExpress.XtraEditors.CheckEdit()
        Me.chkSaveToCDSL = New DevExpress.XtraEditors.CheckEdit()
        Me.lebranchcode = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtfamilymobile = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtfamilyomgeoacronym = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtfamilyinterestac = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtfamilycountry = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtfamilystate = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtfamilypin = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtfamilycity = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtfamilyadd3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtfamilyadd2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtfamilyadd1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtfamilyname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtfamilycode = New DevExpress.XtraEditors.TextEdit()
        Me.grconldsegmentinformation = New DevExpress.XtraGrid.GridControl()
        Me.grVwldsegmentinformation = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grcolsegmentexchange = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolsegmentactivated = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolsegmentflag = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repocomboyn = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.grcolsegmentclosuredt = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repoldsegclosuredt1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.grcolsegmentagreementdt = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repoldagreementdt1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.grcapregistrationno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grConfamily = New DevExpress.XtraGrid.GridControl()
        Me.grVwfamily = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ctxtRemark = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPanNo = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblfamilycode = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblfamilyname = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblfamilyadd1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblfamilyadd2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblfamilyadd3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblfamilypin = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblfamilycountry = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblfamilymobile = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblbranchcode = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblfamilyomgeoacronym = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblldfirmname = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblfamilyinterestac = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblfamilyinstitutionflag = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblfamilystate = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblfamilycity = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblfamilysegmentdetails = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ctxtAtlasID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNewM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leStatusType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkapplychanges.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtClosingDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtClosingDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtOpeningDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtOpeningDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtGSTno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMasterFranchise.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSharedDepositAc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFundDepositAc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBrokPaidAc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkActive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmailID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFaxnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leDomocile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOPTOutflag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkomgeoctm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboDPID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leldfirmname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkinstitution.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSaveToNSDL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkblockfamily.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSaveToCDSL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lebranchcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtfamilymobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtfamilyomgeoacronym.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtfamilyinterestac.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtfamilycountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtfamilystate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtfamilypin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtfamilycity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtfamilyadd3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtfamilyadd2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtfamilyadd1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtfamilyname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtfamilycode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconldsegmentinformation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwldsegmentinformation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repocomboyn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repoldsegclosuredt1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repoldsegclosuredt1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repoldagreementdt1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repoldagreementdt1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConfamily, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwfamily, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPanNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblfamilycode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblfamilyname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblfamilyadd1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblfamilyadd2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblfamilyadd3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblfamilypin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblfamilycountry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblfamilymobile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblbranchcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblfamilyomgeoacronym, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblldfirmname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblfamilyinterestac, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblfamilyinstitutionflag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblfamilystate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblfamilycity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblfamilysegmentdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.Controls.Add(Me.ctxtAtlasID)
        Me.LayoutControl1.Controls.Add(Me.leStatusType)
        Me.LayoutControl1.Controls.Add(Me.chkapplychanges)
        Me.LayoutControl1.Controls.Add(Me.dtClosingDate)
        Me.LayoutControl1.Controls.Add(Me.dtOpeningDate)
        Me.LayoutControl1.Controls.Add(Me.ctxtGSTno)
        Me.LayoutControl1.Controls.Add(Me.ctxtMasterFranchise)
        Me.LayoutControl1.Controls.Add(Me.ctxtSharedDepositAc)
        Me.LayoutControl1.Controls.Add(Me.ctxtFundDepositAc)
        Me.LayoutControl1.Controls.Add(Me.ctxtBrokPaidAc)
        Me.LayoutControl1.Controls.Add(Me.chkActive)
        Me.LayoutControl1.Controls.Add(Me.ctxtEmailID)
        Me.LayoutControl1.Controls.Add(Me.ctxtFaxnumber)
        Me.LayoutControl1.Controls.Add(Me.leDomocile)
        Me.LayoutControl1.Controls.Add(Me.chkOPTOutflag)
        Me.LayoutControl1.Controls.Add(Me.chkomgeoctm)
        Me.LayoutControl1.Controls.Add(Me.ccboDPID)
        Me.LayoutControl1.Controls.Add(Me.leldfirmname)
        Me.LayoutControl1.Controls.Add(Me.chkinstitution)
        Me.LayoutControl1.Controls.Add(Me.chkSaveToNSDL)
        Me.LayoutControl1.Controls.Add(Me.chkblockfamily)
        Me.LayoutControl1.Controls.Add(Me.chkSaveToCDSL)
        Me.LayoutControl1.Controls.Add(Me.lebranchcode)
        Me.LayoutControl1.Controls.Add(Me.ctxtfamilymobile)
        Me.LayoutControl1.Controls.Add(Me.ctxtfamilyomgeoacronym)
        Me.LayoutControl1.Controls.Add(Me.ctxtfamilyinterestac)
        Me.LayoutControl1.Controls.Add(Me.ctxtfamilycountry)
        Me.LayoutControl1.Controls.Add(Me.ctxtfamilystate)
        Me.LayoutControl1.Controls.Add(Me.ntxtfamilypin)
        Me.LayoutControl1.Controls.Add(Me.ctxtfamilycity)
        Me.LayoutControl1.Controls.Add(Me.ctxtfamilyadd3)
        Me.LayoutControl1.Controls.Add(Me.ctxtfamilyadd2)
        Me.LayoutControl1.Controls.Add(Me.ctxtfamilyadd1)
        Me.LayoutControl1.Controls.Add(Me.ctxtfamilyname)
        Me.LayoutControl1.Controls.Add(Me.ctxtfamilycode)
        Me.LayoutControl1.Controls.Add(Me.grconldsegmentinformation)
        Me.LayoutControl1.Controls.Add(Me.grConfamily)
        Me.LayoutControl1.Controls.Add(Me.ctxtRemark)
        Me.LayoutControl1.Controls.Add(Me.ctxtPanNo)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 20)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(857, 217, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(1034, 570)
        Me.LayoutControl1.StyleController = Me.StyleController
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ctxtAtlasID
        '
        Me.ctxtAtlasID.Enabled = False
        Me.ctxtAtlasID.Location = New System.Drawing.Point(536, 318)
        Me.ctxtAtlasID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtAtlasID.MenuManager = Me.brMainMenu
        Me.ctxtAtlasID.Name = "ctxtAtlasID"
        Me.ctxtAtlasID.Size = New System.Drawing.Size(139, 20)
        Me.ctxtAtlasID.StyleController = Me.LayoutControl1
        Me.ctxtAtlasID.TabIndex = 266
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
        Me.brMainMenu.Images = Me.ImageCollectionNewM
        '
        'Bar2
        '
        Me.Bar2.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar2.BarAppearance.Normal.Options.UseFont = True
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.Text = "Main menu"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1034, 20)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 590)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1034, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 20)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 570)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1034, 20)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 570)
        '
        'ImageCollectionNewM
        '
        Me.ImageCollectionNewM.ImageStream = CType(resources.GetObject("ImageCollectionNewM.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNewM.Images.SetKeyName(0, "Exit_16.png")
        Me.ImageCollectionNewM.Images.SetKeyName(1, "cross.png")
        Me.ImageCollectionNewM.Images.SetKeyName(2, "Save_16.png")
        Me.ImageCollectionNewM.Images.SetKeyName(3, "check.png")
        Me.ImageCollectionNewM.Images.SetKeyName(4, "Zoom_16x16.png")
        Me.ImageCollectionNewM.Images.SetKeyName(5, "Print_16.png")
        Me.ImageCollectionNewM.Images.SetKeyName(6, "New_16.png")
        Me.ImageCollectionNewM.Images.SetKeyName(7, "Next.png")
        Me.ImageCollectionNewM.Images.SetKeyName(8, "Next.png")
        '
        'leStatusType
        '
        Me.leStatusType.Enabled = False
        Me.leStatusType.Location = New System.Drawing.Point(536, 78)
        Me.leStatusType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leStatusType.MenuManager = Me.brMainMenu
        Me.leStatusType.Name = "leStatusType"
        Me.leStatusType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leStatusType.Properties.CharacterCasing = CharacterCasing.Upper
        Me.leStatusType.Properties.NullText = ""
        Me.leStatusType.Size = New System.Drawing.Size(139, 20)
        Me.leStatusType.StyleController = Me.LayoutControl1
        Me.leStatusType.TabIndex = 265
        '
        'chkapplychanges
        '
        Me.chkapplychanges.Enabled = False
        Me.chkapplychanges.Location = New System.Drawing.Point(321, 222)
        Me.chkapplychanges.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkapplychanges.MenuManager = Me.brMainMenu
        Me.chkapplychanges.Name = "chkapplychanges"
        Me.chkapplychanges.Properties.Caption = ""
        Me.chkapplychanges.Size = New System.Drawing.Size(20, 20)
        Me.chkapplychanges.StyleController = Me.LayoutControl1
        Me.chkapplychanges.TabIndex = 264
        '
        'dtClosingDate
        '
        Me.dtClosingDate.EditValue = New Date(2999, 12, 31, 0, 0, 0, 0)
        Me.dtClosingDate.Enabled = False
        Me.dtClosingDate.Location = New System.Drawing.Point(537, 246)
        Me.dtClosingDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtClosingDate.MenuManager = Me.brMainMenu
        Me.dtClosingDate.Name = "dtClosingDate"
        Me.dtClosingDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtClosingDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtClosingDate.Properties.DisplayFormat.FormatString = "dd-MMM-yyyy"
        Me.dtClosingDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtClosingDate.Properties.EditFormat.FormatString = "dd-MMM-yyyy"
        Me.dtClosingDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtClosingDate.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtClosingDate.Properties.MaxValue = New Date(9999, 12, 31, 0, 0, 0, 0)
        Me.dtClosingDate.Size = New System.Drawing.Size(138, 20)
        Me.dtClosingDate.StyleController = Me.LayoutControl1
        Me.dtClosingDate.TabIndex = 263
        '
        'dtOpeningDate
        '
        Me.dtOpeningDate.EditValue = Nothing
        Me.dtOpeningDate.Enabled = False
        Me.dtOpeningDate.Location = New System.Drawing.Point(537, 222)
        Me.dtOpeningDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtOpeningDate.MenuManager = Me.brMainMenu
        Me.dtOpeningDate.Name = "dtOpeningDate"
        Me.dtOpeningDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtOpeningDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtOpeningDate.Properties.EditFormat.FormatString = "dd-MMM-yyyy"
        Me.dtOpeningDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtOpeningDate.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtOpeningDate.Properties.MaxValue = New Date(9999, 12, 31, 0, 0, 0, 0)
        Me.dtOpeningDate.Size = New System.Drawing.Size(138, 20)
        Me.dtOpeningDate.StyleController = Me.LayoutControl1
        Me.dtOpeningDate.TabIndex = 262
        '
        'ctxtGSTno
        '
        Me.ctxtGSTno.Enabled = False
        Me.ctxtGSTno.Location = New System.Drawing.Point(536, 198)
        Me.ctxtGSTno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtGSTno.MenuManager = Me.brMainMenu
        Me.ctxtGSTno.Name = "ctxtGSTno"
        Me.ctxtGSTno.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtGSTno.Size = New System.Drawing.Size(139, 20)
        Me.ctxtGSTno.StyleController = Me.LayoutControl1
        Me.ctxtGSTno.TabIndex = 261
        '
        'ctxtMasterFranchise
        '
        Me.ctxtMasterFranchise.Enabled = False
        Me.ctxtMasterFranchise.Location = New System.Drawing.Point(536, 174)
        Me.ctxtMasterFranchise.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtMasterFranchise.MenuManager = Me.brMainMenu
        Me.ctxtMasterFranchise.Name = "ctxtMasterFranchise"
        Me.ctxtMasterFranchise.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtMasterFranchise.Size = New System.Drawing.Size(139, 20)
        Me.ctxtMasterFranchise.StyleController = Me.LayoutControl1
        Me.ctxtMasterFranchise.TabIndex = 260
        '
        'ctxtSharedDepositAc
        '
        Me.ctxtSharedDepositAc.Enabled = False
        Me.ctxtSharedDepositAc.Location = New System.Drawing.Point(536, 150)
        Me.ctxtSharedDepositAc.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtSharedDepositAc.MenuManager = Me.brMainMenu
        Me.ctxtSharedDepositAc.Name = "ctxtSharedDepositAc"
        Me.ctxtSharedDepositAc.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtSharedDepositAc.Size = New System.Drawing.Size(139, 20)
        Me.ctxtSharedDepositAc.StyleController = Me.LayoutControl1
        Me.ctxtSharedDepositAc.TabIndex = 259
        '
        'ctxtFundDepositAc
        '
        Me.ctxtFundDepositAc.Enabled = False
        Me.ctxtFundDepositAc.Location = New System.Drawing.Point(536, 126)
        Me.ctxtFundDepositAc.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtFundDepositAc.MenuManager = Me.brMainMenu
        Me.ctxtFundDepositAc.Name = "ctxtFundDepositAc"
        Me.ctxtFundDepositAc.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtFundDepositAc.Size = New System.Drawing.Size(139, 20)
        Me.ctxtFundDepositAc.StyleController = Me.LayoutControl1
        Me.ctxtFundDepositAc.TabIndex = 258
        '
        'ctxtBrokPaidAc
        '
        Me.ctxtBrokPaidAc.Enabled = False
        Me.ctxtBrokPaidAc.Location = New System.Drawing.Point(536, 102)
        Me.ctxtBrokPaidAc.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtBrokPaidAc.MenuManager = Me.brMainMenu
        Me.ctxtBrokPaidAc.Name = "ctxtBrokPaidAc"
        Me.ctxtBrokPaidAc.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtBrokPaidAc.Size = New System.Drawing.Size(139, 20)
        Me.ctxtBrokPaidAc.StyleController = Me.LayoutControl1
        Me.ctxtBrokPaidAc.TabIndex = 257
        '
        'chkActive
        '
        Me.chkActive.Location = New System.Drawing.Point(541, 54)
        Me.chkActive.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkActive.MenuManager = Me.brMainMenu
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Properties.Caption = ""
        Me.chkActive.Size = New System.Drawing.Size(25, 20)
        Me.chkActive.StyleController = Me.LayoutControl1
        Me.chkActive.TabIndex = 253
        '
        'ctxtEmailID
        '
        Me.ctxtEmailID.Enabled = False
        Me.ctxtEmailID.Location = New System.Drawing.Point(109, 342)
        Me.ctxtEmailID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtEmailID.MenuManager = Me.brMainMenu
        Me.ctxtEmailID.Name = "ctxtEmailID"
        Me.ctxtEmailID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtEmailID.Properties.Appearance.Options.UseFont = True
        Me.ctxtEmailID.Properties.EditFormat.FormatString = "{0:dd-MMM-yyyy}"
        Me.ctxtEmailID.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.[Custom]
        Me.ctxtEmailID.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
        Me.ctxtEmailID.Properties.Mask.EditMask = "[-a-zA-Z0-9_]([.]?[-a-zA-Z0-9_])*@([-a-zA-Z0-9]+[.])+([a-zA-Z]){2,6}"
        Me.ctxtEmailID.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtEmailID.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtEmailID.Properties.MaxLength = 80
        Me.ctxtEmailID.Size = New System.Drawing.Size(309, 20)
        Me.ctxtEmailID.StyleController = Me.LayoutControl1
        Me.ctxtEmailID.TabIndex = 251
        '
        'ctxtFaxnumber
        '
        Me.ctxtFaxnumber.Enabled = False
        Me.ctxtFaxnumber.Location = New System.Drawing.Point(536, 342)
        Me.ctxtFaxnumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtFaxnumber.MenuManager = Me.brMainMenu
        Me.ctxtFaxnumber.Name = "ctxtFaxnumber"
        Me.ctxtFaxnumber.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtFaxnumber.Properties.Appearance.Options.UseFont = True
        Me.ctxtFaxnumber.Properties.MaxLength = 10
        Me.ctxtFaxnumber.Properties.Tag = "MOBILE"
        Me.ctxtFaxnumber.Size = New System.Drawing.Size(139, 20)
        Me.ctxtFaxnumber.StyleController = Me.LayoutControl1
        Me.ctxtFaxnumber.TabIndex = 250
        '
        'leDomocile
        '
        Me.leDomocile.Enabled = False
        Me.leDomocile.Location = New System.Drawing.Point(109, 318)
        Me.leDomocile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leDomocile.Name = "leDomocile"
        Me.leDomocile.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.leDomocile.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leDomocile.Properties.Appearance.Options.UseFont = True
        Me.leDomocile.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDomocile.Properties.CharacterCasing = CharacterCasing.Upper
        Me.leDomocile.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leDomocile.Properties.NullText = ""
        Me.leDomocile.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
        Me.leDomocile.Properties.ShowPopupShadow = False
        Me.leDomocile.Size = New System.Drawing.Size(309, 20)
        Me.leDomocile.StyleController = Me.LayoutControl1
        Me.leDomocile.TabIndex = 247
        '
        'chkOPTOutflag
        '
        Me.chkOPTOutflag.Enabled = False
        Me.chkOPTOutflag.Location = New System.Drawing.Point(321, 294)
        Me.chkOPTOutflag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkOPTOutflag.MenuManager = Me.brMainMenu
        Me.chkOPTOutflag.Name = "chkOPTOutflag"
        Me.chkOPTOutflag.Properties.Caption = ""
        Me.chkOPTOutflag.Size = New System.Drawing.Size(37, 20)
        Me.chkOPTOutflag.StyleController = Me.LayoutControl1
        Me.chkOPTOutflag.TabIndex = 245
        '
        'chkomgeoctm
        '
        Me.chkomgeoctm.Enabled = False
        Me.chkomgeoctm.Location = New System.Drawing.Point(321, 270)
        Me.chkomgeoctm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkomgeoctm.MenuManager = Me.brMainMenu
        Me.chkomgeoctm.Name = "chkomgeoctm"
        Me.chkomgeoctm.Properties.Caption = ""
        Me.chkomgeoctm.Size = New System.Drawing.Size(37, 20)
        Me.chkomgeoctm.StyleController = Me.LayoutControl1
        Me.chkomgeoctm.TabIndex = 243
        '
        'ccboDPID
        '
        Me.ccboDPID.Enabled = False
        Me.ccboDPID.Location = New System.Drawing.Point(555, 390)
        Me.ccboDPID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ccboDPID.MenuManager = Me.brMainMenu
        Me.ccboDPID.Name = "ccboDPID"
        Me.ccboDPID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccboDPID.Properties.Appearance.Options.UseFont = True
        Me.ccboDPID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboDPID.Properties.DisplayMember = "strsettlementcode"
        Me.ccboDPID.Properties.ValueMember = "strsettlementcode"
        Me.ccboDPID.Size = New System.Drawing.Size(120, 20)
        Me.ccboDPID.StyleController = Me.LayoutControl1
        Me.ccboDPID.TabIndex = 218
        '
        'leldfirmname
        '
        Me.leldfirmname.Enabled = False
        Me.leldfirmname.Location = New System.Drawing.Point(109, 30)
        Me.leldfirmname.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leldfirmname.Name = "leldfirmname"
        Me.leldfirmname.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.leldfirmname.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leldfirmname.Properties.Appearance.Options.UseFont = True
        Me.leldfirmname.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldfirmname.Properties.CharacterCasing = CharacterCasing.Upper
        Me.leldfirmname.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leldfirmname.Properties.NullText = ""
        Me.leldfirmname.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
        Me.leldfirmname.Properties.ShowPopupShadow = False
        Me.leldfirmname.Size = New System.Drawing.Size(566, 20)
        Me.leldfirmname.StyleController = Me.LayoutControl1
        Me.leldfirmname.TabIndex = 1
        '
        'chkinstitution
        '
        Me.chkinstitution.Enabled = False
        Me.chkinstitution.Location = New System.Drawing.Point(116, 270)
        Me.chkinstitution.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkinstitution.MenuManager = Me.brMainMenu
        Me.chkinstitution.Name = "chkinstitution"
        Me.chkinstitution.Properties.Caption = ""
        Me.chkinstitution.Size = New System.Drawing.Size(25, 20)
        Me.chkinstitution.StyleController = Me.LayoutControl1
        Me.chkinstitution.TabIndex = 14
        '
        'chkSaveToNSDL
        '
        Me.chkSaveToNSDL.Enabled = False
        Me.chkSaveToNSDL.Location = New System.Drawing.Point(333, 390)
        Me.chkSaveToNSDL.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkSaveToNSDL.MenuManager = Me.brMainMenu
        Me.chkSaveToNSDL.Name = "chkSaveToNSDL"
        Me.chkSaveToNSDL.Properties.Caption = ""
        Me.chkSaveToNSDL.Size = New System.Drawing.Size(25, 20)
        Me.chkSaveToNSDL.StyleController = Me.LayoutControl1
        Me.chkSaveToNSDL.TabIndex = 219
        '
        'chkblockfamily
        '
        Me.chkblockfamily.Enabled = False
        Me.chkblockfamily.Location = New System.Drawing.Point(116, 294)
        Me.chkblockfamily.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkblockfamily.MenuManager = Me.brMainMenu
        Me.chkblockfamily.Name = "chkblockfamily"
        Me.chkblockfamily.Properties.Caption = ""
        Me.chkblockfamily.Size = New System.Drawing.Size(25, 20)
        Me.chkblockfamily.StyleController = Me.LayoutControl1
        Me.chkblockfamily.TabIndex = 241
        '
        'chkSaveToCDSL
        '
        Me.chkSaveToCDSL.Enabled = False
        Me.chkSaveToCDSL.Location = New System.Drawing.Point(116, 390)
        Me.chkSaveToCDSL.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkSaveToCDSL.MenuManager = Me.brMainMenu
        Me.chkSaveToCDSL.Name = "chkSaveToCDSL"
        Me.chkSaveToCDSL.Properties.Caption = ""
        Me.chkSaveToCDSL.Size = New System.Drawing.Size(25, 20)
        Me.chkSaveToCDSL.StyleController = Me.LayoutControl1
        Me.chkSaveToCDSL.TabIndex = 217
        '
        'lebranchcode
        '
        Me.lebranchcode.Enabled = False
        Me.lebranchcode.Location = New System.Drawing.Point(312, 54)
        Me.lebranchcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lebranchcode.Name = "lebranchcode"
        Me.lebranchcode.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.lebranchcode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lebranchcode.Properties.Appearance.Options.UseFont = True
        Me.lebranchcode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lebranchcode.Properties.CharacterCasing = CharacterCasing.Upper
        Me.lebranchcode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.lebranchcode.Properties.NullText = ""
        Me.lebranchcode.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
        Me.lebranchcode.Properties.ShowPopupShadow = False
        Me.lebranchcode.Size = New System.Drawing.Size(106, 20)
        Me.lebranchcode.StyleController = Me.LayoutControl1
        Me.lebranchcode.TabIndex = 3
        '
        'ctxtfamilymobile
        '
        Me.ctxtfamilymobile.Enabled = False
        Me.ctxtfamilymobile.Location = New System.Drawing.Point(109, 222)
        Me.ctxtfamilymobile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtfamilymobile.MenuManager = Me.brMainMenu
        Me.ctxtfamilymobile.Name = "ctxtfamilymobile"
        Me.ctxtfamilymobile.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtfamilymobile.Properties.Appearance.Options.UseFont = True
        Me.ctxtfamilymobile.Properties.MaxLength = 10
        Me.ctxtfamilymobile.Properties.Tag = "MOBILE"
        Me.ctxtfamilymobile.Size = New System.Drawing.Size(101, 20)
        Me.ctxtfamilymobile.StyleController = Me.LayoutControl1
        Me.ctxtfamilymobile.TabIndex = 13
        '
        'ctxtfamilyomgeoacronym
        '
        Me.ctxtfamilyomgeoacronym.Enabled = False
        Me.ctxtfamilyomgeoacronym.Location = New System.Drawing.Point(322, 246)
        Me.ctxtfamilyomgeoacronym.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtfamilyomgeoacronym.MenuManager = Me.brMainMenu
        Me.ctxtfamilyomgeoacronym.Name = "ctxtfamilyomgeoacronym"
        Me.ctxtfamilyomgeoacronym.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtfamilyomgeoacronym.Properties.Appearance.Options.UseFont = True
        Me.ctxtfamilyomgeoacronym.Properties.MaxLength = 20
        Me.ctxtfamilyomgeoacronym.Properties.Tag = "MOBILE"
        Me.ctxtfamilyomgeoacronym.Size = New System.Drawing.Size(97, 20)
        Me.ctxtfamilyomgeoacronym.StyleController = Me.LayoutControl1
        Me.ctxtfamilyomgeoacronym.TabIndex = 15
        '
        'ctxtfamilyinterestac
        '
        Me.ctxtfamilyinterestac.Enabled = False
        Me.ctxtfamilyinterestac.Location = New System.Drawing.Point(109, 246)
        Me.ctxtfamilyinterestac.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtfamilyinterestac.MenuManager = Me.brMainMenu
        Me.ctxtfamilyinterestac.Name = "ctxtfamilyinterestac"
        Me.ctxtfamilyinterestac.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtfamilyinterestac.Properties.Appearance.Options.UseFont = True
        Me.ctxtfamilyinterestac.Properties.MaxLength = 10
        Me.ctxtfamilyinterestac.Properties.Tag = "MOBILE"
        Me.ctxtfamilyinterestac.Size = New System.Drawing.Size(101, 20)
        Me.ctxtfamilyinterestac.StyleController = Me.LayoutControl1
        Me.ctxtfamilyinterestac.TabIndex = 16
        '
        'ctxtfamilycountry
        '
        Me.ctxtfamilycountry.Enabled = False
        Me.ctxtfamilycountry.Location = New System.Drawing.Point(317, 198)
        Me.ctxtfamilycountry.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtfamilycountry.MenuManager = Me.brMainMenu
        Me.ctxtfamilycountry.Name = "ctxtfamilycountry"
        Me.ctxtfamilycountry.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtfamilycountry.Properties.Appearance.Options.UseFont = True
        Me.ctxtfamilycountry.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtfamilycountry.Properties.MaxLength = 15
        Me.ctxtfamilycountry.Properties.Tag = "STRING"
        Me.ctxtfamilycountry.Size = New System.Drawing.Size(101, 20)
        Me.ctxtfamilycountry.StyleController = Me.LayoutControl1
        Me.ctxtfamilycountry.TabIndex = 12
        '
        'ctxtfamilystate
        '
        Me.ctxtfamilystate.Enabled = False
        Me.ctxtfamilystate.Location = New System.Drawing.Point(109, 174)
        Me.ctxtfamilystate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtfamilystate.MenuManager = Me.brMainMenu
        Me.ctxtfamilystate.Name = "ctxtfamilystate"
        Me.ctxtfamilystate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtfamilystate.Properties.Appearance.Options.UseFont = True
        Me.ctxtfamilystate.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtfamilystate.Properties.MaxLength = 20
        Me.ctxtfamilystate.Properties.Tag = "STRING"
        Me.ctxtfamilystate.Size = New System.Drawing.Size(103, 20)
        Me.ctxtfamilystate.StyleController = Me.LayoutControl1
        Me.ctxtfamilystate.TabIndex = 11
        '
        'ntxtfamilypin
        '
        Me.ntxtfamilypin.Enabled = False
        Me.ntxtfamilypin.Location = New System.Drawing.Point(317, 174)
        Me.ntxtfamilypin.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ntxtfamilypin.MenuManager = Me.brMainMenu
        Me.ntxtfamilypin.Name = "ntxtfamilypin"
        Me.ntxtfamilypin.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtfamilypin.Properties.Appearance.Options.UseFont = True
        Me.ntxtfamilypin.Properties.MaxLength = 6
        Me.ntxtfamilypin.Properties.Tag = "MOBILE"
        Me.ntxtfamilypin.Size = New System.Drawing.Size(101, 20)
        Me.ntxtfamilypin.StyleController = Me.LayoutControl1
        Me.ntxtfamilypin.TabIndex = 10
        '
        'ctxtfamilycity
        '
        Me.ctxtfamilycity.Enabled = False
        Me.ctxtfamilycity.Location = New System.Drawing.Point(109, 198)
        Me.ctxtfamilycity.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtfamilycity.MenuManager = Me.brMainMenu
        Me.ctxtfamilycity.Name = "ctxtfamilycity"
        Me.ctxtfamilycity.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtfamilycity.Properties.Appearance.Options.UseFont = True
        Me.ctxtfamilycity.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtfamilycity.Properties.MaxLength = 15
        Me.ctxtfamilycity.Properties.Tag = "STRING"
        Me.ctxtfamilycity.Size = New System.Drawing.Size(103, 20)
        Me.ctxtfamilycity.StyleController = Me.LayoutControl1
        Me.ctxtfamilycity.TabIndex = 9
        '
        'ctxtfamilyadd3
        '
        Me.ctxtfamilyadd3.Enabled = False
        Me.ctxtfamilyadd3.Location = New System.Drawing.Point(109, 150)
        Me.ctxtfamilyadd3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtfamilyadd3.MenuManager = Me.brMainMenu
        Me.ctxtfamilyadd3.Name = "ctxtfamilyadd3"
        Me.ctxtfamilyadd3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtfamilyadd3.Properties.Appearance.Options.UseFont = True
        Me.ctxtfamilyadd3.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtfamilyadd3.Properties.MaxLength = 45
        Me.ctxtfamilyadd3.Properties.Tag = "STRING"
        Me.ctxtfamilyadd3.Size = New System.Drawing.Size(309, 20)
        Me.ctxtfamilyadd3.StyleController = Me.LayoutControl1
        Me.ctxtfamilyadd3.TabIndex = 8
        '
        'ctxtfamilyadd2
        '
        Me.ctxtfamilyadd2.Enabled = False
        Me.ctxtfamilyadd2.Location = New System.Drawing.Point(109, 126)
        Me.ctxtfamilyadd2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtfamilyadd2.MenuManager = Me.brMainMenu
        Me.ctxtfamilyadd2.Name = "ctxtfamilyadd2"
        Me.ctxtfamilyadd2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtfamilyadd2.Properties.Appearance.Options.UseFont = True
        Me.ctxtfamilyadd2.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtfamilyadd2.Properties.MaxLength = 45
        Me.ctxtfamilyadd2.Properties.Tag = "STRING"
        Me.ctxtfamilyadd2.Size = New System.Drawing.Size(309, 20)
        Me.ctxtfamilyadd2.StyleController = Me.LayoutControl1
        Me.ctxtfamilyadd2.TabIndex = 7
        '
        'ctxtfamilyadd1
        '
        Me.ctxtfamilyadd1.Enabled = False
        Me.ctxtfamilyadd1.Location = New System.Drawing.Point(109, 102)
        Me.ctxtfamilyadd1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtfamilyadd1.MenuManager = Me.brMainMenu
        Me.ctxtfamilyadd1.Name = "ctxtfamilyadd1"
        Me.ctxtfamilyadd1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtfamilyadd1.Properties.Appearance.Options.UseFont = True
        Me.ctxtfamilyadd1.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtfamilyadd1.Properties.MaxLength = 45
        Me.ctxtfamilyadd1.Properties.Tag = "STRING"
        Me.ctxtfamilyadd1.Size = New System.Drawing.Size(309, 20)
        Me.ctxtfamilyadd1.StyleController = Me.LayoutControl1
        Me.ctxtfamilyadd1.TabIndex = 6
        '
        'ctxtfamilyname
        '
        Me.ctxtfamilyname.Enabled = False
        Me.ctxtfamilyname.Location = New System.Drawing.Point(109, 78)
        Me.ctxtfamilyname.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtfamilyname.MenuManager = Me.brMainMenu
        Me.ctxtfamilyname.Name = "ctxtfamilyname"
        Me.ctxtfamilyname.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtfamilyname.Properties.Appearance.Options.UseFont = True
        Me.ctxtfamilyname.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtfamilyname.Properties.MaxLength = 30
        Me.ctxtfamilyname.Properties.Tag = "STRING"
        Me.ctxtfamilyname.Size = New System.Drawing.Size(309, 20)
        Me.ctxtfamilyname.StyleController = Me.LayoutControl1
        Me.ctxtfamilyname.TabIndex = 4
        '
        'ctxtfamilycode
        '
        Me.ctxtfamilycode.Enabled = False
        Me.ctxtfamilycode.Location = New System.Drawing.Point(109, 54)
        Me.ctxtfamilycode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtfamilycode.MenuManager = Me.brMainMenu
        Me.ctxtfamilycode.Name = "ctxtfamilycode"
        Me.ctxtfamilycode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtfamilycode.Properties.Appearance.Options.UseFont = True
        Me.ctxtfamilycode.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtfamilycode.Properties.MaxLength = 10
        Me.ctxtfamilycode.Properties.Tag = "STRING"
        Me.ctxtfamilycode.Size = New System.Drawing.Size(101, 20)
        Me.ctxtfamilycode.StyleController = Me.LayoutControl1
        Me.ctxtfamilycode.TabIndex = 2
        '
        'grconldsegmentinformation
        '
        Me.grconldsegmentinformation.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconldsegmentinformation.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grconldsegmentinformation.Location = New System.Drawing.Point(684, 19)
        Me.grconldsegmentinformation.MainView = Me.grVwldsegmentinformation
        Me.grconldsegmentinformation.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconldsegmentinformation.Name = "grconldsegmentinformation"
        Me.grconldsegmentinformation.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repoldagreementdt1, Me.Repoldsegclosuredt1, Me.Repocomboyn})
        Me.grconldsegmentinformation.Size = New System.Drawing.Size(346, 396)
        Me.grconldsegmentinformation.TabIndex = 207
        Me.grconldsegmentinformation.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwldsegmentinformation})
        '
        'grVwldsegmentinformation
        '
        Me.grVwldsegmentinformation.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grcolsegmentexchange, Me.grcolsegmentactivated, Me.grcolsegmentflag, Me.grcolsegmentclosuredt, Me.grcolsegmentagreementdt, Me.grcapregistrationno})
        Me.grVwldsegmentinformation.GridControl = Me.grconldsegmentinformation
        Me.grVwldsegmentinformation.Name = "grVwldsegmentinformation"
        Me.grVwldsegmentinformation.OptionsView.ShowGroupPanel = False
        '
        'grcolsegmentexchange
        '
        Me.grcolsegmentexchange.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcolsegmentexchange.AppearanceCell.Options.UseFont = True
        Me.grcolsegmentexchange.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcolsegmentexchange.AppearanceHeader.Options.UseFont = True
        Me.grcolsegmentexchange.Caption = "Exchange"
        Me.grcolsegmentexchange.FieldName = "stsegmentexchange"
        Me.grcolsegmentexchange.Name = "grcolsegmentexchange"
        Me.grcolsegmentexchange.OptionsColumn.AllowEdit = False
        Me.grcolsegmentexchange.Visible = True
        Me.grcolsegmentexchange.VisibleIndex = 0
        Me.grcolsegmentexchange.Width = 50
        '
        'grcolsegmentactivated
        '
        Me.grcolsegmentactivated.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcolsegmentactivated.AppearanceCell.Options.UseFont = True
        Me.grcolsegmentactivated.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcolsegmentactivated.AppearanceHeader.Options.UseFont = True
        Me.grcolsegmentactivated.Caption = "Segment Code"
        Me.grcolsegmentactivated.FieldName = "varsegmentactivated"
        Me.grcolsegmentactivated.Name = "grcolsegmentactivated"
        Me.grcolsegmentactivated.OptionsColumn.AllowEdit = False
        Me.grcolsegmentactivated.Visible = True
        Me.grcolsegmentactivated.VisibleIndex = 1
        Me.grcolsegmentactivated.Width = 99
        '
        'grcolsegmentflag
        '
        Me.grcolsegmentflag.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcolsegmentflag.AppearanceCell.Options.UseFont = True
        Me.grcolsegmentflag.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcolsegmentflag.AppearanceHeader.Options.UseFont = True
        Me.grcolsegmentflag.Caption = "Active"
        Me.grcolsegmentflag.ColumnEdit = Me.Repocomboyn
        Me.grcolsegmentflag.FieldName = "intsegmentflag"
        Me.grcolsegmentflag.Name = "grcolsegmentflag"
        Me.grcolsegmentflag.Visible = True
        Me.grcolsegmentflag.VisibleIndex = 2
        Me.grcolsegmentflag.Width = 36
        '
        'Repocomboyn
        '
        Me.Repocomboyn.AutoHeight = False
        Me.Repocomboyn.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Repocomboyn.Items.AddRange(New Object() {"N", "Y"})
        Me.Repocomboyn.Name = "Repocomboyn"
        '
        'grcolsegmentclosuredt
        '
        Me.grcolsegmentclosuredt.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcolsegmentclosuredt.AppearanceCell.Options.UseFont = True
        Me.grcolsegmentclosuredt.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcolsegmentclosuredt.AppearanceHeader.Options.UseFont = True
        Me.grcolsegmentclosuredt.Caption = "Closure Date"
        Me.grcolsegmentclosuredt.ColumnEdit = Me.Repoldsegclosuredt1
        Me.grcolsegmentclosuredt.FieldName = "dtclosingdate"
        Me.grcolsegmentclosuredt.Name = "grcolsegmentclosuredt"
        Me.grcolsegmentclosuredt.Visible = True
        Me.grcolsegmentclosuredt.VisibleIndex = 4
        Me.grcolsegmentclosuredt.Width = 43
        '
        'Repoldsegclosuredt1
        '
        Me.Repoldsegclosuredt1.AutoHeight = False
        Me.Repoldsegclosuredt1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Repoldsegclosuredt1.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Repoldsegclosuredt1.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.Repoldsegclosuredt1.Name = "Repoldsegclosuredt1"
        '
        'grcolsegmentagreementdt
        '
        Me.grcolsegmentagreementdt.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcolsegmentagreementdt.AppearanceCell.Options.UseFont = True
        Me.grcolsegmentagreementdt.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcolsegmentagreementdt.AppearanceHeader.Options.UseFont = True
        Me.grcolsegmentagreementdt.Caption = "Agreement Date"
        Me.grcolsegmentagreementdt.ColumnEdit = Me.Repoldagreementdt1
        Me.grcolsegmentagreementdt.FieldName = "dtagreementdate"
        Me.grcolsegmentagreementdt.Name = "grcolsegmentagreementdt"
        Me.grcolsegmentagreementdt.Visible = True
        Me.grcolsegmentagreementdt.VisibleIndex = 3
        Me.grcolsegmentagreementdt.Width = 57
        '
        'Repoldagreementdt1
        '
        Me.Repoldagreementdt1.AutoHeight = False
        Me.Repoldagreementdt1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Repoldagreementdt1.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Repoldagreementdt1.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.Repoldagreementdt1.Name = "Repoldagreementdt1"
        '
        'grcapregistrationno
        '
        Me.grcapregistrationno.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcapregistrationno.AppearanceCell.Options.UseFont = True
        Me.grcapregistrationno.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcapregistrationno.AppearanceHeader.Options.UseFont = True
        Me.grcapregistrationno.Caption = "Registration No"
        Me.grcapregistrationno.FieldName = "varsegmentregistrationno"
        Me.grcapregistrationno.Name = "grcapregistrationno"
        Me.grcapregistrationno.Visible = True
        Me.grcapregistrationno.VisibleIndex = 5
        '
        'grConfamily
        '
        Me.grConfamily.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConfamily.Location = New System.Drawing.Point(4, 419)
        Me.grConfamily.MainView = Me.grVwfamily
        Me.grConfamily.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConfamily.MenuManager = Me.brMainMenu
        Me.grConfamily.Name = "grConfamily"
        Me.grConfamily.Size = New System.Drawing.Size(1026, 147)
        Me.grConfamily.TabIndex = 18
        Me.grConfamily.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwfamily})
        '
        'grVwfamily
        '
        Me.grVwfamily.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn3, Me.GridColumn4, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15})
        Me.grVwfamily.GridControl = Me.grConfamily
        Me.grVwfamily.Name = "grVwfamily"
        Me.grVwfamily.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.Caption = "Member Code"
        Me.GridColumn1.FieldName = "Membercode"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 67
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.Caption = "Family Code"
        Me.GridColumn2.FieldName = "varfamilycode"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 67
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn5.AppearanceCell.Options.UseFont = True
        Me.GridColumn5.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn5.AppearanceHeader.Options.UseFont = True
        Me.GridColumn5.Caption = "Family Name"
        Me.GridColumn5.FieldName = "varfamilyname"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 2
        Me.GridColumn5.Width = 67
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn6.AppearanceCell.Options.UseFont = True
        Me.GridColumn6.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn6.AppearanceHeader.Options.UseFont = True
        Me.GridColumn6.Caption = "Address Line 1"
        Me.GridColumn6.FieldName = "varfamilyadd1"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 3
        Me.GridColumn6.Width = 67
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn7.AppearanceCell.Options.UseFont = True
        Me.GridColumn7.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn7.AppearanceHeader.Options.UseFont = True
        Me.GridColumn7.Caption = "Address Line 2"
        Me.GridColumn7.FieldName = "varfamilyadd2"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 4
        Me.GridColumn7.Width = 67
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn8.AppearanceCell.Options.UseFont = True
        Me.GridColumn8.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn8.AppearanceHeader.Options.UseFont = True
        Me.GridColumn8.Caption = "Address Line 3"
        Me.GridColumn8.FieldName = "varfamilyadd3"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 5
        Me.GridColumn8.Width = 67
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.Caption = "City"
        Me.GridColumn3.FieldName = "varfamilycity"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 6
        Me.GridColumn3.Width = 67
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceCell.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceHeader.Options.UseFont = True
        Me.GridColumn4.Caption = "Postal Code"
        Me.GridColumn4.FieldName = "varfamilypin"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 7
        Me.GridColumn4.Width = 67
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn9.AppearanceCell.Options.UseFont = True
        Me.GridColumn9.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn9.AppearanceHeader.Options.UseFont = True
        Me.GridColumn9.Caption = "State"
        Me.GridColumn9.FieldName = "varfamilystate"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 8
        Me.GridColumn9.Width = 67
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn10.AppearanceCell.Options.UseFont = True
        Me.GridColumn10.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn10.AppearanceHeader.Options.UseFont = True
        Me.GridColumn10.Caption = "Country"
        Me.GridColumn10.FieldName = "varfamilycountry"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 9
        Me.GridColumn10.Width = 67
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn11.AppearanceCell.Options.UseFont = True
        Me.GridColumn11.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn11.AppearanceHeader.Options.UseFont = True
        Me.GridColumn11.Caption = "Mobile"
        Me.GridColumn11.FieldName = "varfamilymobile"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 10
        Me.GridColumn11.Width = 67
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn12.AppearanceCell.Options.UseFont = True
        Me.GridColumn12.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn12.AppearanceHeader.Options.UseFont = True
        Me.GridColumn12.Caption = "Email ID"
        Me.GridColumn12.FieldName = "varemailid"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 11
        Me.GridColumn12.Width = 67
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn13.AppearanceCell.Options.UseFont = True
        Me.GridColumn13.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn13.AppearanceHeader.Options.UseFont = True
        Me.GridColumn13.Caption = "Omgeo Acronym"
        Me.GridColumn13.FieldName = "varomgeoacronym"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 12
        Me.GridColumn13.Width = 67
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn14.AppearanceCell.Options.UseFont = True
        Me.GridColumn14.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn14.AppearanceHeader.Options.UseFont = True
        Me.GridColumn14.Caption = "Interest Account"
        Me.GridColumn14.FieldName = "vardepositinterestac"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 13
        Me.GridColumn14.Width = 82
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn15.AppearanceCell.Options.UseFont = True
        Me.GridColumn15.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn15.AppearanceHeader.Options.UseFont = True
        Me.GridColumn15.Caption = "OTP"
        Me.GridColumn15.FieldName = "intotpflag"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 14
        Me.GridColumn15.Width = 55
        '
        'ctxtRemark
        '
        Me.ctxtRemark.Enabled = False
        Me.ctxtRemark.Location = New System.Drawing.Point(109, 366)
        Me.ctxtRemark.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtRemark.MenuManager = Me.brMainMenu
        Me.ctxtRemark.Name = "ctxtRemark"
        Me.ctxtRemark.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtRemark.Size = New System.Drawing.Size(566, 20)
        Me.ctxtRemark.StyleController = Me.LayoutControl1
        Me.ctxtRemark.TabIndex = 252
        '
        'ctxtPanNo
        '
        Me.ctxtPanNo.Enabled = False
        Me.ctxtPanNo.Location = New System.Drawing.Point(536, 270)
        Me.ctxtPanNo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtPanNo.MenuManager = Me.brMainMenu
        Me.ctxtPanNo.Name = "ctxtPanNo"
        Me.ctxtPanNo.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtPanNo.Properties.Mask.EditMask = "[a-zA-Z]{5}[0-9]{4}[a-zA-Z]{1}"
        Me.ctxtPanNo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtPanNo.Properties.MaxLength = 10
        Me.ctxtPanNo.Properties.Tag = ""
        Me.ctxtPanNo.Size = New System.Drawing.Size(139, 20)
        Me.ctxtPanNo.StyleController = Me.LayoutControl1
        Me.ctxtPanNo.TabIndex = 267
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlGroup2, Me.lblfamilysegmentdetails})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1034, 570)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.grConfamily
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 415)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(1030, 151)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup2.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "frmLDFamilyMaster"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblfamilycode, Me.lblfamilyname, Me.lblfamilyadd1, Me.lblfamilyadd2, Me.lblfamilyadd3, Me.lblfamilypin, Me.lblfamilycountry, Me.lblfamilymobile, Me.lblbranchcode, Me.lblfamilyomgeoacronym, Me.lblldfirmname, Me.LayoutControlItem8, Me.LayoutControlItem11, Me.LayoutControlItem18, Me.LayoutControlItem23, Me.LayoutControlItem24, Me.LayoutControlItem25, Me.LayoutControlItem26, Me.LayoutControlItem27, Me.LayoutControlItem28, Me.LayoutControlItem29, Me.LayoutControlItem20, Me.LayoutControlItem30, Me.lblfamilyinterestac, Me.lblfamilyinstitutionflag, Me.LayoutControlItem9, Me.LayoutControlItem5, Me.LayoutControlItem14, Me.LayoutControlItem6, Me.LayoutControlItem1, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.EmptySpaceItem2, Me.EmptySpaceItem4, Me.LayoutControlItem7, Me.LayoutControlItem19, Me.EmptySpaceItem3, Me.EmptySpaceItem5, Me.EmptySpaceItem6, Me.EmptySpaceItem7, Me.EmptySpaceItem8, Me.EmptySpaceItem9, Me.EmptySpaceItem10, Me.LayoutControlItem10, Me.lblfamilystate, Me.lblfamilycity})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "frmLDFamilyMaster"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(680, 415)
        Me.LayoutControlGroup2.Text = "Family Information"
        '
        'lblfamilycode
        '
        Me.lblfamilycode.Control = Me.ctxtfamilycode
        Me.lblfamilycode.CustomizationFormText = "Family Code:"
        Me.lblfamilycode.Location = New System.Drawing.Point(0, 24)
        Me.lblfamilycode.Name = "lblfamilycode"
        Me.lblfamilycode.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblfamilycode.Size = New System.Drawing.Size(205, 24)
        Me.lblfamilycode.Text = "Family Code"
        Me.lblfamilycode.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblfamilycode.TextSize = New System.Drawing.Size(87, 14)
        Me.lblfamilycode.TextToControlDistance = 5
        '
        'lblfamilyname
        '
        Me.lblfamilyname.Control = Me.ctxtfamilyname
        Me.lblfamilyname.CustomizationFormText = "Family Name :"
        Me.lblfamilyname.Location = New System.Drawing.Point(0, 48)
        Me.lblfamilyname.Name = "lblfamilyname"
        Me.lblfamilyname.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblfamilyname.Size = New System.Drawing.Size(413, 24)
        Me.lblfamilyname.Text = "Family Name"
        Me.lblfamilyname.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblfamilyname.TextSize = New System.Drawing.Size(87, 14)
        Me.lblfamilyname.TextToControlDistance = 5
        '
        'lblfamilyadd1
        '
        Me.lblfamilyadd1.Control = Me.ctxtfamilyadd1
        Me.lblfamilyadd1.CustomizationFormText = "Address :"
        Me.lblfamilyadd1.Location = New System.Drawing.Point(0, 72)
        Me.lblfamilyadd1.Name = "lblfamilyadd1"
        Me.lblfamilyadd1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblfamilyadd1.Size = New System.Drawing.Size(413, 24)
        Me.lblfamilyadd1.Text = "Address Line 1"
        Me.lblfamilyadd1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblfamilyadd1.TextSize = New System.Drawing.Size(87, 14)
        Me.lblfamilyadd1.TextToControlDistance = 5
        '
        'lblfamilyadd2
        '
        Me.lblfamilyadd2.Control = Me.ctxtfamilyadd2
        Me.lblfamilyadd2.CustomizationFormText = "Address :"
        Me.lblfamilyadd2.Location = New System.Drawing.Point(0, 96)
        Me.lblfamilyadd2.Name = "lblfamilyadd2"
        Me.lblfamilyadd2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblfamilyadd2.Size = New System.Drawing.Size(413, 24)
        Me.lblfamilyadd2.Text = "Address Line 2"
        Me.lblfamilyadd2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblfamilyadd2.TextSize = New System.Drawing.Size(87, 14)
        Me.lblfamilyadd2.TextToControlDistance = 5
        '
        'lblfamilyadd3
        '
        Me.lblfamilyadd3.Control = Me.ctxtfamilyadd3
        Me.lblfamilyadd3.CustomizationFormText = "Address :"
        Me.lblfamilyadd3.Location = New System.Drawing.Point(0, 120)
        Me.lblfamilyadd3.Name = "lblfamilyadd3"
        Me.lblfamilyadd3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblfamilyadd3.Size = New System.Drawing.Size(413, 24)
        Me.lblfamilyadd3.Text = "Address Line 3"
        Me.lblfamilyadd3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblfamilyadd3.TextSize = New System.Drawing.Size(87, 14)
        Me.lblfamilyadd3.TextToControlDistance = 5
        '
        'lblfamilypin
        '
        Me.lblfamilypin.Control = Me.ntxtfamilypin
        Me.lblfamilypin.CustomizationFormText = "Pin :"
        Me.lblfamilypin.Location = New System.Drawing.Point(207, 144)
        Me.lblfamilypin.Name = "lblfamilypin"
        Me.lblfamilypin.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblfamilypin.Size = New System.Drawing.Size(206, 24)
        Me.lblfamilypin.Text = "Postal Code"
        Me.lblfamilypin.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblfamilypin.TextSize = New System.Drawing.Size(90, 14)
        Me.lblfamilypin.TextToControlDistance = 3
        '
        'lblfamilycountry
        '
        Me.lblfamilycountry.Control = Me.ctxtfamilycountry
        Me.lblfamilycountry.CustomizationFormText = "Country :"
        Me.lblfamilycountry.Location = New System.Drawing.Point(207, 168)
        Me.lblfamilycountry.Name = "lblfamilycountry"
        Me.lblfamilycountry.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblfamilycountry.Size = New System.Drawing.Size(206, 24)
        Me.lblfamilycountry.Text = "Country"
        Me.lblfamilycountry.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblfamilycountry.TextSize = New System.Drawing.Size(90, 14)
        Me.lblfamilycountry.TextToControlDistance = 3
        '
        'lblfamilymobile
        '
        Me.lblfamilymobile.Control = Me.ctxtfamilymobile
        Me.lblfamilymobile.CustomizationFormText = "Mobile No :"
        Me.lblfamilymobile.Location = New System.Drawing.Point(0, 192)
        Me.lblfamilymobile.Name = "lblfamilymobile"
        Me.lblfamilymobile.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblfamilymobile.Size = New System.Drawing.Size(205, 24)
        Me.lblfamilymobile.Text = "Mobile No"
        Me.lblfamilymobile.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblfamilymobile.TextSize = New System.Drawing.Size(87, 14)
        Me.lblfamilymobile.TextToControlDistance = 5
        '
        'lblbranchcode
        '
        Me.lblbranchcode.Control = Me.lebranchcode
        Me.lblbranchcode.CustomizationFormText = "Branch Code :"
        Me.lblbranchcode.Location = New System.Drawing.Point(205, 24)
        Me.lblbranchcode.Name = "lblbranchcode"
        Me.lblbranchcode.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblbranchcode.Size = New System.Drawing.Size(208, 24)
        Me.lblbranchcode.Text = "Branch Code"
        Me.lblbranchcode.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblbranchcode.TextSize = New System.Drawing.Size(87, 14)
        Me.lblbranchcode.TextToControlDistance = 3
        '
        'lblfamilyomgeoacronym
        '
        Me.lblfamilyomgeoacronym.Control = Me.ctxtfamilyomgeoacronym
        Me.lblfamilyomgeoacronym.CustomizationFormText = "Omgeo Acronym :"
        Me.lblfamilyomgeoacronym.Location = New System.Drawing.Point(205, 216)
        Me.lblfamilyomgeoacronym.Name = "lblfamilyomgeoacronym"
        Me.lblfamilyomgeoacronym.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblfamilyomgeoacronym.Size = New System.Drawing.Size(209, 24)
        Me.lblfamilyomgeoacronym.Text = "Omgeo Acronym"
        Me.lblfamilyomgeoacronym.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblfamilyomgeoacronym.TextSize = New System.Drawing.Size(90, 13)
        Me.lblfamilyomgeoacronym.TextToControlDistance = 10
        '
        'lblldfirmname
        '
        Me.lblldfirmname.Control = Me.leldfirmname
        Me.lblldfirmname.CustomizationFormText = "LDFirm Name :"
        Me.lblldfirmname.Location = New System.Drawing.Point(0, 0)
        Me.lblldfirmname.Name = "lblldfirmname"
        Me.lblldfirmname.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblldfirmname.Size = New System.Drawing.Size(670, 24)
        Me.lblldfirmname.Text = "Member Code"
        Me.lblldfirmname.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblldfirmname.TextSize = New System.Drawing.Size(87, 14)
        Me.lblldfirmname.TextToControlDistance = 5
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.chkblockfamily
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 264)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(136, 24)
        Me.LayoutControlItem8.Text = "Block Family"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(87, 15)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.chkOPTOutflag
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(205, 264)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(148, 24)
        Me.LayoutControlItem11.Text = "OTP"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(87, 15)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.chkActive
        Me.LayoutControlItem18.Location = New System.Drawing.Point(413, 24)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(148, 24)
        Me.LayoutControlItem18.Text = "Is Active ?"
        Me.LayoutControlItem18.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(106, 14)
        Me.LayoutControlItem18.TextToControlDistance = 5
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.ctxtBrokPaidAc
        Me.LayoutControlItem23.Location = New System.Drawing.Point(413, 72)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem23.Size = New System.Drawing.Size(257, 24)
        Me.LayoutControlItem23.Text = "Broker Paid Account"
        Me.LayoutControlItem23.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(106, 14)
        Me.LayoutControlItem23.TextToControlDistance = 0
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.ctxtFundDepositAc
        Me.LayoutControlItem24.Location = New System.Drawing.Point(413, 96)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem24.Size = New System.Drawing.Size(257, 24)
        Me.LayoutControlItem24.Text = "Fund Deposit Account"
        Me.LayoutControlItem24.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(106, 14)
        Me.LayoutControlItem24.TextToControlDistance = 0
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.ctxtSharedDepositAc
        Me.LayoutControlItem25.Location = New System.Drawing.Point(413, 120)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem25.Size = New System.Drawing.Size(257, 24)
        Me.LayoutControlItem25.Text = "Shared Deposit Account"
        Me.LayoutControlItem25.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(106, 14)
        Me.LayoutControlItem25.TextToControlDistance = 0
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.ctxtMasterFranchise
        Me.LayoutControlItem26.Location = New System.Drawing.Point(413, 144)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem26.Size = New System.Drawing.Size(257, 24)
        Me.LayoutControlItem26.Text = "Master Franchise"
        Me.LayoutControlItem26.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(106, 14)
        Me.LayoutControlItem26.TextToControlDistance = 0
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.ctxtGSTno
        Me.LayoutControlItem27.Location = New System.Drawing.Point(413, 168)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem27.Size = New System.Drawing.Size(257, 24)
        Me.LayoutControlItem27.Text = "GST No."
        Me.LayoutControlItem27.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(106, 14)
        Me.LayoutControlItem27.TextToControlDistance = 0
        '
        'LayoutControlItem28
        '
        Me.LayoutControlItem28.Control = Me.dtOpeningDate
        Me.LayoutControlItem28.Location = New System.Drawing.Point(414, 192)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem28.Size = New System.Drawing.Size(256, 24)
        Me.LayoutControlItem28.Text = "Opening Date"
        Me.LayoutControlItem28.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(106, 14)
        Me.LayoutControlItem28.TextToControlDistance = 0
        '
        'LayoutControlItem29
        '
        Me.LayoutControlItem29.Control = Me.dtClosingDate
        Me.LayoutControlItem29.Location = New System.Drawing.Point(414, 216)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem29.Size = New System.Drawing.Size(256, 24)
        Me.LayoutControlItem29.Text = "Closing Date"
        Me.LayoutControlItem29.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem29.TextSize = New System.Drawing.Size(106, 14)
        Me.LayoutControlItem29.TextToControlDistance = 0
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.leStatusType
        Me.LayoutControlItem20.Location = New System.Drawing.Point(413, 48)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem20.Size = New System.Drawing.Size(257, 24)
        Me.LayoutControlItem20.Text = "StatusType"
        Me.LayoutControlItem20.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(106, 14)
        Me.LayoutControlItem20.TextToControlDistance = 0
        '
        'LayoutControlItem30
        '
        Me.LayoutControlItem30.Control = Me.chkapplychanges
        Me.LayoutControlItem30.Location = New System.Drawing.Point(205, 192)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem30.Size = New System.Drawing.Size(131, 24)
        Me.LayoutControlItem30.Text = "Apply Changes :"
        Me.LayoutControlItem30.TextSize = New System.Drawing.Size(87, 15)
        '
        'lblfamilyinterestac
        '
        Me.lblfamilyinterestac.Control = Me.ctxtfamilyinterestac
        Me.lblfamilyinterestac.CustomizationFormText = "Interest A/c :"
        Me.lblfamilyinterestac.Location = New System.Drawing.Point(0, 216)
        Me.lblfamilyinterestac.Name = "lblfamilyinterestac"
        Me.lblfamilyinterestac.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblfamilyinterestac.Size = New System.Drawing.Size(205, 24)
        Me.lblfamilyinterestac.Text = "Interest Account"
        Me.lblfamilyinterestac.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblfamilyinterestac.TextSize = New System.Drawing.Size(87, 14)
        Me.lblfamilyinterestac.TextToControlDistance = 5
        '
        'lblfamilyinstitutionflag
        '
        Me.lblfamilyinstitutionflag.Control = Me.chkinstitution
        Me.lblfamilyinstitutionflag.CustomizationFormText = "lblfamilyinstitutionflag"
        Me.lblfamilyinstitutionflag.Location = New System.Drawing.Point(0, 240)
        Me.lblfamilyinstitutionflag.Name = "lblfamilyinstitutionflag"
        Me.lblfamilyinstitutionflag.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblfamilyinstitutionflag.Size = New System.Drawing.Size(136, 24)
        Me.lblfamilyinstitutionflag.Text = "Institution Flag"
        Me.lblfamilyinstitutionflag.TextSize = New System.Drawing.Size(87, 15)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.chkomgeoctm
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(205, 240)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(148, 24)
        Me.LayoutControlItem9.Text = "Omgeo CTM"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(87, 15)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtEmailID
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 312)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(413, 24)
        Me.LayoutControlItem5.Text = "Email Id  :"
        Me.LayoutControlItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(87, 14)
        Me.LayoutControlItem5.TextToControlDistance = 5
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.leDomocile
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 288)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(413, 24)
        Me.LayoutControlItem14.Text = "Domocile"
        Me.LayoutControlItem14.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(87, 14)
        Me.LayoutControlItem14.TextToControlDistance = 5
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtRemark
        Me.LayoutControlItem6.Enabled = False
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 336)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(670, 24)
        Me.LayoutControlItem6.Text = "Remark :"
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(87, 14)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkSaveToCDSL
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 360)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(136, 24)
        Me.LayoutControlItem1.Text = "Save/Send CDSL"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(87, 15)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.chkSaveToNSDL
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(217, 360)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(136, 24)
        Me.LayoutControlItem4.Text = "Save/Send NSDL"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(87, 15)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.ccboDPID
        Me.LayoutControlItem3.CustomizationFormText = "DP ID"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(432, 360)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(238, 24)
        Me.LayoutControlItem3.Text = "DP ID"
        Me.LayoutControlItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(106, 14)
        Me.LayoutControlItem3.TextToControlDistance = 0
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(561, 24)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(109, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(413, 264)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(257, 24)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ctxtAtlasID
        Me.LayoutControlItem7.Location = New System.Drawing.Point(413, 288)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(257, 24)
        Me.LayoutControlItem7.Text = "Atlas ID"
        Me.LayoutControlItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(106, 14)
        Me.LayoutControlItem7.TextToControlDistance = 0
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.ctxtFaxnumber
        Me.LayoutControlItem19.CustomizationFormText = "Fax No."
        Me.LayoutControlItem19.Location = New System.Drawing.Point(413, 312)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem19.Size = New System.Drawing.Size(257, 24)
        Me.LayoutControlItem19.Text = "Fax No."
        Me.LayoutControlItem19.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(106, 14)
        Me.LayoutControlItem19.TextToControlDistance = 0
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(136, 240)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(69, 24)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(353, 240)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(60, 24)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(136, 264)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(69, 24)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(353, 264)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(60, 24)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem8
        '
        Me.EmptySpaceItem8.AllowHotTrack = False
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(336, 192)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(78, 24)
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem9
        '
        Me.EmptySpaceItem9.AllowHotTrack = False
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(136, 360)
        Me.EmptySpaceItem9.Name = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(81, 24)
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem10
        '
        Me.EmptySpaceItem10.AllowHotTrack = False
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(353, 360)
        Me.EmptySpaceItem10.Name = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(79, 24)
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtPanNo
        Me.LayoutControlItem10.Location = New System.Drawing.Point(413, 240)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(257, 24)
        Me.LayoutControlItem10.Text = "Pan No."
        Me.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(106, 14)
        Me.LayoutControlItem10.TextToControlDistance = 0
        '
        'lblfamilystate
        '
        Me.lblfamilystate.Control = Me.ctxtfamilystate
        Me.lblfamilystate.CustomizationFormText = "State :"
        Me.lblfamilystate.Location = New System.Drawing.Point(0, 144)
        Me.lblfamilystate.Name = "lblfamilystate"
        Me.lblfamilystate.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblfamilystate.Size = New System.Drawing.Size(207, 24)
        Me.lblfamilystate.Text = "State"
        Me.lblfamilystate.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblfamilystate.TextSize = New System.Drawing.Size(87, 14)
        Me.lblfamilystate.TextToControlDistance = 5
        '
        'lblfamilycity
        '
        Me.lblfamilycity.Control = Me.ctxtfamilycity
        Me.lblfamilycity.CustomizationFormText = "City :"
        Me.lblfamilycity.Location = New System.Drawing.Point(0, 168)
        Me.lblfamilycity.Name = "lblfamilycity"
        Me.lblfamilycity.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblfamilycity.Size = New System.Drawing.Size(207, 24)
        Me.lblfamilycity.Text = "City"
        Me.lblfamilycity.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblfamilycity.TextSize = New System.Drawing.Size(87, 14)
        Me.lblfamilycity.TextToControlDistance = 5
        '
        'lblfamilysegmentdetails
        '
        Me.lblfamilysegmentdetails.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.lblfamilysegmentdetails.AppearanceItemCaption.Options.UseFont = True
        Me.lblfamilysegmentdetails.AppearanceItemCaption.Options.UseTextOptions = True
        Me.lblfamilysegmentdetails.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblfamilysegmentdetails.Control = Me.grconldsegmentinformation
        Me.lblfamilysegmentdetails.CustomizationFormText = "lblfamilysegmentdetails"
        Me.lblfamilysegmentdetails.Location = New System.Drawing.Point(680, 0)
        Me.lblfamilysegmentdetails.Name = "lblfamilysegmentdetails"
        Me.lblfamilysegmentdetails.Size = New System.Drawing.Size(350, 415)
        Me.lblfamilysegmentdetails.Text = "Exchange Details "
        Me.lblfamilysegmentdetails.TextLocation = DevExpress.Utils.Locations.Top
        Me.lblfamilysegmentdetails.TextSize = New System.Drawing.Size(87, 12)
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
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNFillDisplay.Appearance.ForeColor = System.Drawing.Color.Black
        Me.DNFillDisplay.Appearance.Options.UseBackColor = True
        Me.DNFillDisplay.Appearance.Options.UseFont = True
        Me.DNFillDisplay.Appearance.Options.UseForeColor = True
        Me.DNFillDisplay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.DNFillDisplay.Buttons.Append.Visible = False
        Me.DNFillDisplay.Buttons.CancelEdit.Visible = False
        Me.DNFillDisplay.Buttons.EndEdit.Visible = False
        Me.DNFillDisplay.Buttons.NextPage.Visible = False
        Me.DNFillDisplay.Buttons.PrevPage.Visible = False
        Me.DNFillDisplay.Buttons.Remove.Visible = False
        Me.DNFillDisplay.Location = New System.Drawing.Point(766, 2)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(218, 28)
        Me.DNFillDisplay.TabIndex = 236
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DNFillDisplay.TextStringFormat = "Record {0} of {1}"
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.lebranchcode
        Me.LayoutControlItem13.CustomizationFormText = "Branch Code :"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(209, 28)
        Me.LayoutControlItem13.Name = "lblbranchcode"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(199, 28)
        Me.LayoutControlItem13.Text = "Branch Code"
        Me.LayoutControlItem13.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(60, 18)
        Me.LayoutControlItem13.TextToControlDistance = 5
        '
        'frmLDfamilymaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1034, 590)
        Me.Controls.Add(Me.DNFillDisplay)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "frmLDfamilymaster"
        Me.Text = "Family Master"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ctxtAtlasID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNewM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leStatusType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkapplychanges.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtClosingDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtClosingDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtOpeningDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtOpeningDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtGSTno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMasterFranchise.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSharedDepositAc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFundDepositAc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBrokPaidAc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkActive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmailID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFaxnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leDomocile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOPTOutflag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkomgeoctm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboDPID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leldfirmname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkinstitution.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSaveToNSDL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkblockfamily.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSaveToCDSL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lebranchcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtfamilymobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtfamilyomgeoacronym.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtfamilyinterestac.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtfamilycountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtfamilystate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtfamilypin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtfamilycity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtfamilyadd3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtfamilyadd2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtfamilyadd1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtfamilyname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtfamilycode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconldsegmentinformation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwldsegmentinformation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repocomboyn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repoldsegclosuredt1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repoldsegclosuredt1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repoldagreementdt1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repoldagreementdt1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConfamily, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwfamily, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPanNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblfamilycode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblfamilyname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblfamilyadd1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblfamilyadd2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblfamilyadd3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblfamilypin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblfamilycountry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblfamilymobile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblbranchcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblfamilyomgeoacronym, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblldfirmname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblfamilyinterestac, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblfamilyinstitutionflag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblfamilystate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblfamilycity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblfamilysegmentdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

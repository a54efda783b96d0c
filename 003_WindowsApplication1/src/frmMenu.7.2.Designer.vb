Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart9()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        Dim ToolTip31 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem61 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTip32 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem62 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim LinksInfo19 As DevExpress.XtraBars.LinksInfo
        Dim linksaditemutility As DevExpress.XtraBars.LinkPersistInfo()
        '
        'mnurptduplicatemobile
        '
        Me.mnurptduplicatemobile.Caption = "Duplicate &Mobile Report"
        Me.mnurptduplicatemobile.Id = 295
        Me.mnurptduplicatemobile.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnurptduplicatemobile.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptduplicatemobile.Name = "mnurptduplicatemobile"

        '
        'mnurptduplicateemail
        '
        Me.mnurptduplicateemail.Caption = "Duplicate &Email Report"
        Me.mnurptduplicateemail.Id = 296
        Me.mnurptduplicateemail.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnurptduplicateemail.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptduplicateemail.Name = "mnurptduplicateemail"
        '
        'mnurptutipoa
        '
        Me.mnurptutipoa.Caption = "POA Report"
        Me.mnurptutipoa.Id = 321
        Me.mnurptutipoa.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnurptutipoa.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptutipoa.Name = "mnurptutipoa"

        '
        'mnurptutisa
        '
        Me.mnurptutisa.Caption = "SA Report"
        Me.mnurptutisa.Id = 322
        Me.mnurptutisa.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnurptutisa.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptutisa.Name = "mnurptutisa"
        '
        'mnurptkra
        '
        Me.mnurptkra.Caption = "KRA Report"
        Me.mnurptkra.Id = 325
        Me.mnurptkra.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnurptkra.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptkra.Name = "mnurptkra"
        '
        'mnurptageing
        '
        Me.mnurptageing.Caption = "Ageing Report"
        Me.mnurptageing.Id = 326
        Me.mnurptageing.ImageOptions.Image = CType(resources.GetObject("mnurptageing.ImageOptions.Image"), System.Drawing.Image)
        Me.mnurptageing.ImageOptions.LargeImage = CType(resources.GetObject("mnurptageing.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnurptageing.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnurptageing.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptageing.Name = "mnurptageing"
        '
        'mnurptutifatca
        '
        Me.mnurptutifatca.Caption = "FATCA Report"
        Me.mnurptutifatca.Id = 358
        Me.mnurptutifatca.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnurptutifatca.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptutifatca.ItemInMenuAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnurptutifatca.ItemInMenuAppearance.Normal.Options.UseFont = True
        Me.mnurptutifatca.Name = "mnurptutifatca"
        Me.mnurptutifatca.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnuutiuserreports
        '
        Me.mnuutiuserreports.Caption = "User Reports"
        Me.mnuutiuserreports.Id = 548
        Me.mnuutiuserreports.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuutiuserreports.ItemAppearance.Normal.Options.UseFont = True
        LinksInfo19 = Me.mnuutiuserreports.LinksPersistInfo
        linksaditemutility = New DevExpress.XtraBars.LinkPersistInfo(7) {}
        linksaditemutility(0) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUserlistReport)
        linksaditemutility(1) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptutiuserlogon)
        linksaditemutility(2) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRptUserGroupProfile)
        linksaditemutility(3) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuAuditUserlistReport, True)
        linksaditemutility(4) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRptAuditUserGroupProfileR)
        linksaditemutility(5) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUserOracleAudit)
        linksaditemutility(6) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUserProfileAudit, True)
        linksaditemutility(7) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptactionaudit)
        LinksInfo19.AddRange(linksaditemutility)
        Me.mnuutiuserreports.Name = "mnuutiuserreports"
        '
        'mnuUserlistReport
        '
        Me.mnuUserlistReport.Caption = "User List Report"
        Me.mnuUserlistReport.Id = 510
        Me.mnuUserlistReport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuUserlistReport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuUserlistReport.Name = "mnuUserlistReport"
        Me.mnuUserlistReport.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnurptutiuserlogon
        '
        Me.mnurptutiuserlogon.Caption = "User Log-on Report"
        Me.mnurptutiuserlogon.Id = 515
        Me.mnurptutiuserlogon.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnurptutiuserlogon.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptutiuserlogon.ItemInMenuAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnurptutiuserlogon.ItemInMenuAppearance.Normal.Options.UseFont = True
        Me.mnurptutiuserlogon.Name = "mnurptutiuserlogon"
        Me.mnurptutiuserlogon.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnuRptUserGroupProfile
        '
        Me.mnuRptUserGroupProfile.Caption = "User Group Profile "
        Me.mnuRptUserGroupProfile.Id = 516
        Me.mnuRptUserGroupProfile.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuRptUserGroupProfile.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuRptUserGroupProfile.ItemInMenuAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuRptUserGroupProfile.ItemInMenuAppearance.Normal.Options.UseFont = True
        Me.mnuRptUserGroupProfile.Name = "mnuRptUserGroupProfile"
        Me.mnuRptUserGroupProfile.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnuAuditUserlistReport
        '
        Me.mnuAuditUserlistReport.Caption = "User Details Audit Report"
        Me.mnuAuditUserlistReport.Id = 527
        Me.mnuAuditUserlistReport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuAuditUserlistReport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuAuditUserlistReport.Name = "mnuAuditUserlistReport"
        Me.mnuAuditUserlistReport.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnuRptAuditUserGroupProfileR
        '
        Me.mnuRptAuditUserGroupProfileR.Caption = "User Group Audit Report"
        Me.mnuRptAuditUserGroupProfileR.Id = 528
        Me.mnuRptAuditUserGroupProfileR.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuRptAuditUserGroupProfileR.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuRptAuditUserGroupProfileR.Name = "mnuRptAuditUserGroupProfileR"
        Me.mnuRptAuditUserGroupProfileR.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnuUserOracleAudit
        '
        Me.mnuUserOracleAudit.Caption = "User Oracle Audit"
        Me.mnuUserOracleAudit.Id = 551
        Me.mnuUserOracleAudit.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuUserOracleAudit.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuUserOracleAudit.Name = "mnuUserOracleAudit"
        Me.mnuUserOracleAudit.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnuUserProfileAudit
        '
        Me.mnuUserProfileAudit.Caption = "User Profile Audit"
        Me.mnuUserProfileAudit.Id = 553
        Me.mnuUserProfileAudit.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuUserProfileAudit.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuUserProfileAudit.Name = "mnuUserProfileAudit"
        Me.mnuUserProfileAudit.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnurptactionaudit
        '
        Me.mnurptactionaudit.Caption = "User Action Audit"
        Me.mnurptactionaudit.Id = 560
        Me.mnurptactionaudit.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnurptactionaudit.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptactionaudit.Name = "mnurptactionaudit"
        '
        'mnuRptInOutAudit
        '
        Me.mnuRptInOutAudit.Caption = "Inward outward Report "
        Me.mnuRptInOutAudit.Id = 563
        Me.mnuRptInOutAudit.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuRptInOutAudit.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuRptInOutAudit.ItemInMenuAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuRptInOutAudit.ItemInMenuAppearance.Normal.Options.UseFont = True
        Me.mnuRptInOutAudit.Name = "mnuRptInOutAudit"
        '
        'mnuPCRReports
        '
        Me.mnuPCRReports.Caption = "PCR Reports"
        Me.mnuPCRReports.Id = 564
        Me.mnuPCRReports.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuPCRReports.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuPCRReports.Name = "mnuPCRReports"
        '
        'mnurptUCCExport
        '
        Me.mnurptUCCExport.Caption = "UCC Export Report"
        Me.mnurptUCCExport.Id = 588
        Me.mnurptUCCExport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnurptUCCExport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptUCCExport.Name = "mnurptUCCExport"
        '
        'mnuEmailReport
        '
        Me.mnuEmailReport.Caption = "Email Report"
        Me.mnuEmailReport.Id = 603
        Me.mnuEmailReport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuEmailReport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuEmailReport.Name = "mnuEmailReport"

        '
        'mnurptFATCA
        '
        Me.mnurptFATCA.Caption = "FATCA Detail Report"
        Me.mnurptFATCA.Id = 614
        Me.mnurptFATCA.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnurptFATCA.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptFATCA.Name = "mnurptFATCA"

        '
        'mnurptStockHolding
        '
        Me.mnurptStockHolding.Caption = "SSL Reports"
        Me.mnurptStockHolding.Id = 675

        Dim linksaditem14 As DevExpress.XtraBars.LinksInfo
        Dim linksadd14 As DevExpress.XtraBars.LinkPersistInfo()

        linksaditem14 = Me.mnurptStockHolding.LinksPersistInfo

        linksadd14 = New DevExpress.XtraBars.LinkPersistInfo(0) {}
        linksadd14(0) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRptCALTENEXUcc)

        linksaditem14.AddRange(linksadd14)

        Me.mnurptStockHolding.MenuAppearance.HeaderItemAppearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnurptStockHolding.MenuAppearance.HeaderItemAppearance.Options.UseFont = True
        Me.mnurptStockHolding.Name = "mnurptStockHolding"

        '
        'mnuRptCALTENEXUcc
        '
        Me.mnuRptCALTENEXUcc.Caption = "Common Report"
        Me.mnuRptCALTENEXUcc.Id = 676
        Me.mnuRptCALTENEXUcc.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuRptCALTENEXUcc.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuRptCALTENEXUcc.Name = "mnuRptCALTENEXUcc"

        '
        'mnuRptuserLoginDetails
        '
        Me.mnuRptuserLoginDetails.Caption = "User Login Details"
        Me.mnuRptuserLoginDetails.Id = 690
        Me.mnuRptuserLoginDetails.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuRptuserLoginDetails.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuRptuserLoginDetails.Name = "mnuRptuserLoginDetails"

        '
        'mnurptsmsemaillog
        '
        Me.mnurptsmsemaillog.Caption = "SMS/Email Log"
        Me.mnurptsmsemaillog.Id = 719
        Me.mnurptsmsemaillog.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnurptsmsemaillog.ItemAppearance.Normal.Options.UseFont = True
        Me.mnurptsmsemaillog.Name = "mnurptsmsemaillog"

        '
        'mnUtility
        '
        Me.mnUtility.Caption = "&Utility"
        Me.mnUtility.Id = 3
        Me.mnUtility.ImageOptions.ImageIndex = 5
        Me.mnUtility.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnUtility.ItemAppearance.Normal.Options.UseFont = True
        Me.mnUtility.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys))
        Dim linksaditemutilities As DevExpress.XtraBars.LinksInfo
        Dim linksaditemutilities1 As DevExpress.XtraBars.LinkPersistInfo()
        linksaditemutilities = Me.mnUtility.LinksPersistInfo
        linksaditemutilities1 = New DevExpress.XtraBars.LinkPersistInfo(16) {}
        linksaditemutilities1(0) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuutilityadmin)
        linksaditemutilities1(1) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnulabel, True)
        linksaditemutilities1(2) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnumandatory)
        linksaditemutilities1(3) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuResetDisplay)
        linksaditemutilities1(4) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuprofile, True)
        linksaditemutilities1(5) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuInitBatch)
        linksaditemutilities1(6) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuEditClCode)
        linksaditemutilities1(7) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnujrgJVTransfer, True)
        linksaditemutilities1(8) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRelogin)
        linksaditemutilities1(9) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuErrorLog)
        linksaditemutilities1(10) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuwatermark, True)
        linksaditemutilities1(11) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuSMSSetting)
        linksaditemutilities1(12) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuSendSMS)
        linksaditemutilities1(13) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuMyExcel, True)
        linksaditemutilities1(14) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDailyEmailDetails)
        linksaditemutilities1(15) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuSetDummyFields)
        linksaditemutilities1(16) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuAutoSMSsetting)
        linksaditemutilities.AddRange(linksaditemutilities1)
        Me.mnUtility.MenuAppearance.AppearanceMenu.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnUtility.MenuAppearance.AppearanceMenu.Normal.Options.UseFont = True
        Me.mnUtility.Name = "mnUtility"
        Me.mnUtility.ShowMenuCaption = True
        '
        'mnuutilityadmin
        '
        Me.mnuutilityadmin.Caption = "&Admin"
        Me.mnuutilityadmin.Id = 230
        Me.mnuutilityadmin.ImageOptions.Image = CType(resources.GetObject("mnuutilityadmin.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuutilityadmin.ImageOptions.LargeImage = CType(resources.GetObject("mnuutilityadmin.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuutilityadmin.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuutilityadmin.ItemAppearance.Normal.Options.UseFont = True
        Dim linksaditemutilitiesadmin As DevExpress.XtraBars.LinksInfo
        Dim linksaditemsutilitiesadmin1 As DevExpress.XtraBars.LinkPersistInfo()
        linksaditemutilitiesadmin = Me.mnuutilityadmin.LinksPersistInfo
        linksaditemsutilitiesadmin1 = New DevExpress.XtraBars.LinkPersistInfo(14) {}
        linksaditemsutilitiesadmin1(0) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnCompany)
        linksaditemsutilitiesadmin1(1) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnucompparameter)
        linksaditemsutilitiesadmin1(2) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnUser)
        linksaditemsutilitiesadmin1(3) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuuserrole, True)
        linksaditemsutilitiesadmin1(4) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuChgPassword)
        linksaditemsutilitiesadmin1(5) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnusetmenulevel)
        linksaditemsutilitiesadmin1(6) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUserMenuSetting, True)
        linksaditemsutilitiesadmin1(7) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnubractivation)
        linksaditemsutilitiesadmin1(8) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnudailyDataVerify)
        linksaditemsutilitiesadmin1(9) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUtiUserGroupMast, True)
        linksaditemsutilitiesadmin1(10) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUtiuserlevel)
        linksaditemsutilitiesadmin1(11) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUtiuserprofile)
        linksaditemsutilitiesadmin1(12) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuutiGroupVerify, True)
        linksaditemsutilitiesadmin1(13) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuutiUserlevelVerify)
        linksaditemsutilitiesadmin1(14) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuutiProfileVerify)
        linksaditemutilitiesadmin.AddRange(linksaditemsutilitiesadmin1)

        Me.mnuutilityadmin.Name = "mnuutilityadmin"
        '
        'mnCompany
        '
        Me.mnCompany.Caption = "&Company Information"
        Me.mnCompany.Id = 111
        Me.mnCompany.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnCompany.ItemAppearance.Normal.Options.UseFont = True
        Me.mnCompany.Name = "mnCompany"
        '
        'mnucompparameter
        '
        Me.mnucompparameter.Caption = "Company &Parameter"
        Me.mnucompparameter.Id = 114
        Me.mnucompparameter.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnucompparameter.ItemAppearance.Normal.Options.UseFont = True
        Me.mnucompparameter.Name = "mnucompparameter"
        '
        'mnUser
        '
        Me.mnUser.Caption = "Create &User"
        Me.mnUser.Id = 112
        Me.mnUser.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnUser.ItemAppearance.Normal.Options.UseFont = True
        Me.mnUser.Name = "mnUser"
        '
        'mnuuserrole
        '
        Me.mnuuserrole.Caption = "Userwise &Roles Setting"
        Me.mnuuserrole.Id = 311
        Me.mnuuserrole.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuuserrole.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuuserrole.Name = "mnuuserrole"
        '
        'mnuChgPassword
        '
        Me.mnuChgPassword.Caption = "C&hange Password"
        Me.mnuChgPassword.Id = 121
        Me.mnuChgPassword.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuChgPassword.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuChgPassword.Name = "mnuChgPassword"
        '
        'mnusetmenulevel
        '
        Me.mnusetmenulevel.Caption = "&Set Menu Level"
        Me.mnusetmenulevel.Id = 193
        Me.mnusetmenulevel.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnusetmenulevel.ItemAppearance.Normal.Options.UseFont = True
        Me.mnusetmenulevel.Name = "mnusetmenulevel"
        '
        'mnuUserMenuSetting
        '
        Me.mnuUserMenuSetting.Caption = "Userwise &Menu Setting"
        Me.mnuUserMenuSetting.Id = 309
        Me.mnuUserMenuSetting.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuUserMenuSetting.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuUserMenuSetting.Name = "mnuUserMenuSetting"
        '
        'mnubractivation
        '
        Me.mnubractivation.Caption = "&Branch Activation"
        Me.mnubractivation.Id = 192
        Me.mnubractivation.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnubractivation.ItemAppearance.Normal.Options.UseFont = True
        Me.mnubractivation.Name = "mnubractivation"
        '
        'mnudailyDataVerify
        '
        Me.mnudailyDataVerify.Caption = "Daily Data Verify"
        Me.mnudailyDataVerify.Id = 375
        Me.mnudailyDataVerify.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnudailyDataVerify.ItemAppearance.Normal.Options.UseFont = True
        Me.mnudailyDataVerify.Name = "mnudailyDataVerify"
        '
        'mnuUtiUserGroupMast
        '
        Me.mnuUtiUserGroupMast.Caption = "User Group Master"
        Me.mnuUtiUserGroupMast.Id = 511
        Me.mnuUtiUserGroupMast.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuUtiUserGroupMast.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuUtiUserGroupMast.Name = "mnuUtiUserGroupMast"
        Me.mnuUtiUserGroupMast.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnuUtiuserlevel
        '
        Me.mnuUtiuserlevel.Caption = "User Level Setting"
        Me.mnuUtiuserlevel.Id = 512
        Me.mnuUtiuserlevel.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuUtiuserlevel.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuUtiuserlevel.Name = "mnuUtiuserlevel"
        Me.mnuUtiuserlevel.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnuUtiuserprofile
        '
        Me.mnuUtiuserprofile.Caption = "User Profile Setting"
        Me.mnuUtiuserprofile.Id = 517
        Me.mnuUtiuserprofile.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuUtiuserprofile.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuUtiuserprofile.Name = "mnuUtiuserprofile"
        Me.mnuUtiuserprofile.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnuutiGroupVerify
        '
        Me.mnuutiGroupVerify.Caption = "User Group Approval"
        Me.mnuutiGroupVerify.Id = 545
        Me.mnuutiGroupVerify.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuutiGroupVerify.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuutiGroupVerify.Name = "mnuutiGroupVerify"
        Me.mnuutiGroupVerify.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnuutiUserlevelVerify
        '
        Me.mnuutiUserlevelVerify.Caption = "User Level Approval"
        Me.mnuutiUserlevelVerify.Id = 546
        Me.mnuutiUserlevelVerify.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuutiUserlevelVerify.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuutiUserlevelVerify.Name = "mnuutiUserlevelVerify"
        Me.mnuutiUserlevelVerify.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnuutiProfileVerify
        '
        Me.mnuutiProfileVerify.Caption = "User Profile Approval"
        Me.mnuutiProfileVerify.Id = 552
        Me.mnuutiProfileVerify.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuutiProfileVerify.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuutiProfileVerify.Name = "mnuutiProfileVerify"
        '
        'mnulabel
        '
        Me.mnulabel.Caption = "&Master Label Identifier"
        Me.mnulabel.Id = 113
        Me.mnulabel.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnulabel.ItemAppearance.Normal.Options.UseFont = True
        Me.mnulabel.Name = "mnulabel"
        '
        'mnumandatory
        '
        Me.mnumandatory.Caption = "&Set Mandatory Fields"
        Me.mnumandatory.Id = 115
        Me.mnumandatory.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnumandatory.ItemAppearance.Normal.Options.UseFont = True
        Me.mnumandatory.Name = "mnumandatory"
        '
        'mnuResetDisplay
        '
        Me.mnuResetDisplay.Caption = "&Reset Mandatory Fields"
        Me.mnuResetDisplay.Id = 116
        Me.mnuResetDisplay.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuResetDisplay.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuResetDisplay.Name = "mnuResetDisplay"
        '
        'mnuprofile
        '
        Me.mnuprofile.Caption = "&Create User Profile"
        Me.mnuprofile.Id = 119
        Me.mnuprofile.ImageOptions.Image = CType(resources.GetObject("mnuprofile.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuprofile.ImageOptions.LargeImage = CType(resources.GetObject("mnuprofile.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuprofile.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuprofile.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuprofile.Name = "mnuprofile"
        '
        'mnuInitBatch
        '
        Me.mnuInitBatch.Caption = "Re-&Initialize Batch"
        Me.mnuInitBatch.Id = 120
        Me.mnuInitBatch.ImageOptions.Image = CType(resources.GetObject("mnuInitBatch.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuInitBatch.ImageOptions.LargeImage = CType(resources.GetObject("mnuInitBatch.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuInitBatch.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuInitBatch.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuInitBatch.Name = "mnuInitBatch"
        '
        'mnuEditClCode
        '
        Me.mnuEditClCode.Caption = "&Edit Client Code"
        Me.mnuEditClCode.Id = 222
        Me.mnuEditClCode.ImageOptions.Image = CType(resources.GetObject("mnuEditClCode.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuEditClCode.ImageOptions.LargeImage = CType(resources.GetObject("mnuEditClCode.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuEditClCode.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuEditClCode.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuEditClCode.Name = "mnuEditClCode"
        '
        'mnujrgJVTransfer
        '
        Me.mnujrgJVTransfer.Caption = "LD &JV Transfer"
        Me.mnujrgJVTransfer.Id = 223
        Me.mnujrgJVTransfer.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnujrgJVTransfer.ItemAppearance.Normal.Options.UseFont = True
        Me.mnujrgJVTransfer.Name = "mnujrgJVTransfer"
        '
        'mnuRelogin
        '
        Me.mnuRelogin.Caption = "Re&login"
        Me.mnuRelogin.Id = 227
        Me.mnuRelogin.ImageOptions.Image = CType(resources.GetObject("mnuRelogin.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuRelogin.ImageOptions.LargeImage = CType(resources.GetObject("mnuRelogin.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuRelogin.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuRelogin.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuRelogin.Name = "mnuRelogin"
        '
        'mnuErrorLog
        '
        Me.mnuErrorLog.Caption = "A&pplication Errors "
        Me.mnuErrorLog.Id = 229
        Me.mnuErrorLog.ImageOptions.Image = CType(resources.GetObject("mnuErrorLog.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuErrorLog.ImageOptions.LargeImage = CType(resources.GetObject("mnuErrorLog.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuErrorLog.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuErrorLog.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuErrorLog.Name = "mnuErrorLog"
        '
        'mnuwatermark
        '
        Me.mnuwatermark.Caption = "Edit &Watermark"
        Me.mnuwatermark.Id = 284
        Me.mnuwatermark.ImageOptions.Image = CType(resources.GetObject("mnuwatermark.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuwatermark.ImageOptions.LargeImage = CType(resources.GetObject("mnuwatermark.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuwatermark.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuwatermark.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuwatermark.Name = "mnuwatermark"
        '
        'mnuSMSSetting
        '
        Me.mnuSMSSetting.Caption = "SMS Se&tting"
        Me.mnuSMSSetting.Id = 291
        Me.mnuSMSSetting.ImageOptions.Image = CType(resources.GetObject("mnuSMSSetting.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuSMSSetting.ImageOptions.LargeImage = CType(resources.GetObject("mnuSMSSetting.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuSMSSetting.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSMSSetting.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuSMSSetting.Name = "mnuSMSSetting"
        '
        'mnuSendSMS
        '
        Me.mnuSendSMS.Caption = "Se&nd SMS"
        Me.mnuSendSMS.Id = 293
        Me.mnuSendSMS.ImageOptions.Image = CType(resources.GetObject("mnuSendSMS.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuSendSMS.ImageOptions.LargeImage = CType(resources.GetObject("mnuSendSMS.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuSendSMS.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSendSMS.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuSendSMS.Name = "mnuSendSMS"
        '
        'mnuMyExcel
        '
        Me.mnuMyExcel.Caption = "My Excel"
        Me.mnuMyExcel.Id = 662
        Me.mnuMyExcel.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuMyExcel.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuMyExcel.Name = "mnuMyExcel"
        '
        'mnuDailyEmailDetails
        '
        Me.mnuDailyEmailDetails.Caption = "Daily Email Details"
        Me.mnuDailyEmailDetails.Id = 685
        Me.mnuDailyEmailDetails.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuDailyEmailDetails.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuDailyEmailDetails.Name = "mnuDailyEmailDetails"
        '
        'mnuSetDummyFields
        '
        Me.mnuSetDummyFields.Caption = "Set Dummy Fields"
        Me.mnuSetDummyFields.Id = 695
        Me.mnuSetDummyFields.Name = "mnuSetDummyFields"
        '
        'mnuAutoSMSsetting
        '
        Me.mnuAutoSMSsetting.Caption = "Auto SMS Setting"
        Me.mnuAutoSMSsetting.Id = 718
        Me.mnuAutoSMSsetting.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuAutoSMSsetting.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuAutoSMSsetting.Name = "mnuAutoSMSsetting"
        '
        'mnuhelp
        '
        Me.mnuhelp.Caption = "&Help"
        Me.mnuhelp.Id = 236
        Me.mnuhelp.ImageOptions.ImageIndex = 6
        Dim linksaditemutilitiesshelp As DevExpress.XtraBars.LinksInfo
        Dim linksaditemsutilitieshelp1 As DevExpress.XtraBars.LinkPersistInfo()
        linksaditemutilitiesshelp = Me.mnuhelp.LinksPersistInfo
        linksaditemsutilitieshelp1 = New DevExpress.XtraBars.LinkPersistInfo(2) {}
        linksaditemsutilitieshelp1(0) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuhelpupdates)
        linksaditemsutilitieshelp1(1) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnucheckupdates)
        linksaditemsutilitieshelp1(2) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUpdateLicense)
        linksaditemutilitiesshelp.AddRange(linksaditemsutilitieshelp1)
        Me.mnuhelp.Name = "mnuhelp"
        '
        'mnuhelpupdates
        '
        Me.mnuhelpupdates.Caption = "&Updates"
        Me.mnuhelpupdates.Id = 237
        Me.mnuhelpupdates.ImageOptions.Image = CType(resources.GetObject("mnuhelpupdates.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuhelpupdates.ImageOptions.LargeImage = CType(resources.GetObject("mnuhelpupdates.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuhelpupdates.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuhelpupdates.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuhelpupdates.Name = "mnuhelpupdates"
        '
        'mnucheckupdates
        '
        Me.mnucheckupdates.Caption = "&Check Updates"
        Me.mnucheckupdates.Id = 288
        Me.mnucheckupdates.ImageOptions.Image = CType(resources.GetObject("mnucheckupdates.ImageOptions.Image"), System.Drawing.Image)
        Me.mnucheckupdates.ImageOptions.LargeImage = CType(resources.GetObject("mnucheckupdates.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnucheckupdates.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnucheckupdates.ItemAppearance.Normal.Options.UseFont = True
        Me.mnucheckupdates.Name = "mnucheckupdates"
        '
        'mnuUpdateLicense
        '
        Me.mnuUpdateLicense.Caption = "Update License "
        Me.mnuUpdateLicense.Id = 732
        Me.mnuUpdateLicense.ImageOptions.Image = CType(resources.GetObject("mnuUpdateLicense.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuUpdateLicense.ImageOptions.LargeImage = CType(resources.GetObject("mnuUpdateLicense.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuUpdateLicense.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuUpdateLicense.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuUpdateLicense.Name = "mnuUpdateLicense"
        '
        'mnulookandfeel2
        '
        Me.mnulookandfeel2.Caption = "&Look&&Feel"
        Me.mnulookandfeel2.Id = 342
        Me.mnulookandfeel2.ImageOptions.ImageIndex = 7
        Me.mnulookandfeel2.Name = "mnulookandfeel2"
        '
        'menuexitt
        '
        Me.menuexitt.Caption = "E&xit"
        Me.menuexitt.Id = 123
        Me.menuexitt.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.menuexitt.ImageOptions.ImageIndex = 8
        Me.menuexitt.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuexitt.ItemAppearance.Normal.Options.UseFont = True
        Me.menuexitt.Name = "menuexitt"
        '
        'staticitm_UserId
        '
        Me.staticitm_UserId.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.staticitm_UserId.Caption = "User"
        Me.staticitm_UserId.Id = 544
        Me.staticitm_UserId.ImageOptions.Image = CType(resources.GetObject("staticitm_UserId.ImageOptions.Image"), System.Drawing.Image)
        Me.staticitm_UserId.ImageOptions.LargeImage = CType(resources.GetObject("staticitm_UserId.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.staticitm_UserId.Name = "staticitm_UserId"
        Me.staticitm_UserId.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipItem61.Text = "Logged User"
        ToolTip31.Items.Add(ToolTipItem61)
        Me.staticitm_UserId.SuperTip = ToolTip31
        '
        'baritemutilastlogin
        '
        Me.baritemutilastlogin.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.baritemutilastlogin.Id = 531
        Me.baritemutilastlogin.ImageOptions.ImageIndex = 9
        Me.baritemutilastlogin.ImageOptions.LargeImage = CType(resources.GetObject("baritemutilastlogin.ImageOptions.LargeImage"), System.Drawing.Image)
        Dim linksaditemutilitiessessiondet As DevExpress.XtraBars.LinksInfo
        Dim linksaditemsutilitiesessiondet1 As DevExpress.XtraBars.LinkPersistInfo()
        linksaditemutilitiessessiondet = Me.baritemutilastlogin.LinksPersistInfo
        linksaditemsutilitiesessiondet1 = New DevExpress.XtraBars.LinkPersistInfo(3) {}
        linksaditemsutilitiesessiondet1(0) = New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.ButSuccLogin, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)
        linksaditemsutilitiesessiondet1(1) = New DevExpress.XtraBars.LinkPersistInfo(Me.ButSuccLogOff)
        linksaditemsutilitiesessiondet1(2) = New DevExpress.XtraBars.LinkPersistInfo(Me.ButUnSuccLogIn)
        linksaditemsutilitiesessiondet1(3) = New DevExpress.XtraBars.LinkPersistInfo(Me.ButUnSuccLogInAttempt)
        linksaditemutilitiessessiondet.AddRange(linksaditemsutilitiesessiondet1)
        Me.baritemutilastlogin.Name = "baritemutilastlogin"
        Me.baritemutilastlogin.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.baritemutilastlogin.ShowMenuCaption = True
        ToolTipItem62.Text = "Login Details"
        ToolTip32.Items.Add(ToolTipItem62)
        Me.baritemutilastlogin.SuperTip = ToolTip32
        Me.baritemutilastlogin.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'ButSuccLogin
        '
        Me.ButSuccLogin.Id = 532
        Me.ButSuccLogin.ImageOptions.Image = CType(resources.GetObject("ButSuccLogin.ImageOptions.Image"), System.Drawing.Image)
        Me.ButSuccLogin.ImageOptions.LargeImage = CType(resources.GetObject("ButSuccLogin.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.ButSuccLogin.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButSuccLogin.ItemAppearance.Normal.Options.UseFont = True
        Me.ButSuccLogin.Name = "ButSuccLogin"
        '
        'ButSuccLogOff
        '
        Me.ButSuccLogOff.Id = 533
        Me.ButSuccLogOff.ImageOptions.Image = CType(resources.GetObject("ButSuccLogOff.ImageOptions.Image"), System.Drawing.Image)
        Me.ButSuccLogOff.ImageOptions.LargeImage = CType(resources.GetObject("ButSuccLogOff.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.ButSuccLogOff.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButSuccLogOff.ItemAppearance.Normal.Options.UseFont = True
        Me.ButSuccLogOff.Name = "ButSuccLogOff"
        '
        'ButUnSuccLogIn
        '
        Me.ButUnSuccLogIn.Id = 534
        Me.ButUnSuccLogIn.ImageOptions.Image = CType(resources.GetObject("ButUnSuccLogIn.ImageOptions.Image"), System.Drawing.Image)
        Me.ButUnSuccLogIn.ImageOptions.LargeImage = CType(resources.GetObject("ButUnSuccLogIn.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.ButUnSuccLogIn.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButUnSuccLogIn.ItemAppearance.Normal.Options.UseFont = True
        Me.ButUnSuccLogIn.Name = "ButUnSuccLogIn"
        '
        'ButUnSuccLogInAttempt
        '
        Me.ButUnSuccLogInAttempt.Id = 535

    End Sub

End Class

Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        Dim BarAdditionalLinks1() As DevExpress.XtraBars.LinkPersistInfo
        Me.mnuLDPledgeeMast.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuLDPledgeeMast.Name = "mnuLDPledgeeMast"
        '
        'mnuLdFiiIcXlsFieldMaster
        '
        Me.mnuLdFiiIcXlsFieldMaster.Caption = "Fii Ic &Xls Field Master"
        Me.mnuLdFiiIcXlsFieldMaster.Id = 442
        Me.mnuLdFiiIcXlsFieldMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuLdFiiIcXlsFieldMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuLdFiiIcXlsFieldMaster.Name = "mnuLdFiiIcXlsFieldMaster"
        '
        'mnuLdChequeBookMaster
        '
        Me.mnuLdChequeBookMaster.Caption = "L&d Cheque Book Master"
        Me.mnuLdChequeBookMaster.Id = 443
        Me.mnuLdChequeBookMaster.ImageOptions.Image = CType(resources.GetObject("mnuLdChequeBookMaster.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuLdChequeBookMaster.ImageOptions.LargeImage = CType(resources.GetObject("mnuLdChequeBookMaster.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuLdChequeBookMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuLdChequeBookMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuLdChequeBookMaster.Name = "mnuLdChequeBookMaster"
        '
        'mnuSlipBookDetails
        '
        Me.mnuSlipBookDetails.Caption = "&Slip Book Details"
        Me.mnuSlipBookDetails.Id = 444
        Me.mnuSlipBookDetails.ImageOptions.Image = CType(resources.GetObject("mnuSlipBookDetails.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuSlipBookDetails.ImageOptions.LargeImage = CType(resources.GetObject("mnuSlipBookDetails.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuSlipBookDetails.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSlipBookDetails.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuSlipBookDetails.Name = "mnuSlipBookDetails"
        '
        'mnuProspectiveClientMast
        '
        Me.mnuProspectiveClientMast.Caption = "Prospec&tive Client Master"
        Me.mnuProspectiveClientMast.Id = 445
        Me.mnuProspectiveClientMast.ImageOptions.Image = CType(resources.GetObject("mnuProspectiveClientMast.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuProspectiveClientMast.ImageOptions.LargeImage = CType(resources.GetObject("mnuProspectiveClientMast.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuProspectiveClientMast.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuProspectiveClientMast.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuProspectiveClientMast.Name = "mnuProspectiveClientMast"
        '
        'mnuOpeningBalance
        '
        Me.mnuOpeningBalance.Caption = "Opening &Balance"
        Me.mnuOpeningBalance.Id = 446
        Me.mnuOpeningBalance.ImageOptions.Image = CType(resources.GetObject("mnuOpeningBalance.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuOpeningBalance.ImageOptions.LargeImage = CType(resources.GetObject("mnuOpeningBalance.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuOpeningBalance.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuOpeningBalance.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuOpeningBalance.Name = "mnuOpeningBalance"
        '
        'mnuCommoditymaster
        '
        Me.mnuCommoditymaster.Caption = "Commodity Master"
        Me.mnuCommoditymaster.Id = 738
        Me.mnuCommoditymaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuCommoditymaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCommoditymaster.Name = "mnuCommoditymaster"
        '
        'mnuSetupAccounts
        '
        Me.mnuSetupAccounts.Caption = "&Setup Accounts"
        Me.mnuSetupAccounts.Id = 299
        Me.mnuSetupAccounts.ImageOptions.Image = CType(resources.GetObject("mnuSetupAccounts.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuSetupAccounts.ImageOptions.LargeImage = CType(resources.GetObject("mnuSetupAccounts.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuSetupAccounts.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSetupAccounts.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuSetupAccounts.Name = "mnuSetupAccounts"
        '
        'mnuldclbrokchange
        '
        Me.mnuldclbrokchange.Caption = "Client Brokerage &Modification"
        Me.mnuldclbrokchange.Id = 340
        Me.mnuldclbrokchange.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuldclbrokchange.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldclbrokchange.Name = "mnuldclbrokchange"
        '
        'mnuldBulkBrokUpdate
        '
        Me.mnuldBulkBrokUpdate.Caption = "Bulk Broke&rage Modification "
        Me.mnuldBulkBrokUpdate.Id = 441
        Me.mnuldBulkBrokUpdate.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldBulkBrokUpdate.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldBulkBrokUpdate.Name = "mnuldBulkBrokUpdate"
        '
        'mnubooktypesetup
        '
        Me.mnubooktypesetup.Caption = "Boo&ktype Setup"
        Me.mnubooktypesetup.Id = 319
        Me.mnubooktypesetup.ImageOptions.Image = CType(resources.GetObject("mnubooktypesetup.ImageOptions.Image"), System.Drawing.Image)
        Me.mnubooktypesetup.ImageOptions.LargeImage = CType(resources.GetObject("mnubooktypesetup.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnubooktypesetup.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnubooktypesetup.ItemAppearance.Normal.Options.UseFont = True
        Me.mnubooktypesetup.Name = "mnubooktypesetup"
        '
        'mnuexchangecreation
        '
        Me.mnuexchangecreation.Caption = "E&xchange Master"
        Me.mnuexchangecreation.Id = 317
        Me.mnuexchangecreation.ImageOptions.Image = CType(resources.GetObject("mnuexchangecreation.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuexchangecreation.ImageOptions.LargeImage = CType(resources.GetObject("mnuexchangecreation.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuexchangecreation.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuexchangecreation.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuexchangecreation.Name = "mnuexchangecreation"
        '
        'mnuAccountGroup
        '
        Me.mnuAccountGroup.Caption = "&Account Group Master"
        Me.mnuAccountGroup.Id = 318
        Me.mnuAccountGroup.ImageOptions.Image = CType(resources.GetObject("mnuAccountGroup.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuAccountGroup.ImageOptions.LargeImage = CType(resources.GetObject("mnuAccountGroup.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuAccountGroup.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuAccountGroup.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuAccountGroup.Name = "mnuAccountGroup"
        '
        'mnuldcompanymast
        '
        Me.mnuldcompanymast.Caption = "Compa&ny Master"
        Me.mnuldcompanymast.Id = 369
        Me.mnuldcompanymast.ImageOptions.Image = CType(resources.GetObject("mnuldcompanymast.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuldcompanymast.ImageOptions.LargeImage = CType(resources.GetObject("mnuldcompanymast.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuldcompanymast.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldcompanymast.ItemAppearance.Normal.Options.UseFont = True
        BarAdditionalLinks1 = New DevExpress.XtraBars.LinkPersistInfo(1) {}
        BarAdditionalLinks1(0) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldcompany)
        BarAdditionalLinks1(1) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnubravaNixsMaster)
        Me.mnuldcompanymast.LinksPersistInfo.AddRange(BarAdditionalLinks1)
        Me.mnuldcompanymast.Name = "mnuldcompanymast"
        '
        'mnuldcompany
        '
        Me.mnuldcompany.Caption = "&Cash Market"
        Me.mnuldcompany.Id = 312
        Me.mnuldcompany.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldcompany.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldcompany.Name = "mnuldcompany"
        '
        'mnubravaNixsMaster
        '
        Me.mnubravaNixsMaster.Caption = "&Derivatives Market"
        Me.mnubravaNixsMaster.Id = 370
        Me.mnubravaNixsMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnubravaNixsMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnubravaNixsMaster.Name = "mnubravaNixsMaster"
        '
        'mnuldHOBranch
        '
        Me.mnuldHOBranch.Caption = "&H.O. : Branch Master"
        Me.mnuldHOBranch.Id = 313
        Me.mnuldHOBranch.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldHOBranch.ItemAppearance.Normal.Options.UseFont = True
        BarAdditionalLinks1 = New DevExpress.XtraBars.LinkPersistInfo(4) {}
        BarAdditionalLinks1(0) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldbranchmaster, True)
        BarAdditionalLinks1(1) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnubranchctclmaster, True)
        BarAdditionalLinks1(2) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuIpMaster)
        BarAdditionalLinks1(3) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuctclbranchcode)
        BarAdditionalLinks1(4) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuIpandBranchMaster, True)
        Me.mnuldHOBranch.LinksPersistInfo.AddRange(BarAdditionalLinks1)
        Me.mnuldHOBranch.Name = "mnuldHOBranch"
        '
        'mnuldbranchmaster
        '
        Me.mnuldbranchmaster.Caption = "&Branch Creation"
        Me.mnuldbranchmaster.Id = 281
        Me.mnuldbranchmaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldbranchmaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldbranchmaster.Name = "mnuldbranchmaster"
        '
        'mnubranchctclmaster
        '
        Me.mnubranchctclmaster.Caption = "Branch Ctcl &Limit Master" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.mnubranchctclmaster.Id = 320
        Me.mnubranchctclmaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnubranchctclmaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnubranchctclmaster.Name = "mnubranchctclmaster"
        '
        'mnuIpMaster
        '
        Me.mnuIpMaster.Caption = "&CTCL IP Master"
        Me.mnuIpMaster.Id = 314
        Me.mnuIpMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuIpMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuIpMaster.Name = "mnuIpMaster"
        '
        'mnuctclbranchcode
        '
        Me.mnuctclbranchcode.Caption = "Branch &Group Master"
        Me.mnuctclbranchcode.Id = 315
        Me.mnuctclbranchcode.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuctclbranchcode.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuctclbranchcode.Name = "mnuctclbranchcode"
        '
        'mnuIpandBranchMaster
        '
        Me.mnuIpandBranchMaster.Caption = "CTCL &IP Branch Master"
        Me.mnuIpandBranchMaster.Id = 316
        Me.mnuIpandBranchMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuIpandBranchMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuIpandBranchMaster.Name = "mnuIpandBranchMaster"
        '
        'mnuLdTerminal
        '
        Me.mnuLdTerminal.Caption = "&Terminal Master"
        Me.mnuLdTerminal.Id = 372
        Me.mnuLdTerminal.ImageOptions.Image = CType(resources.GetObject("mnuLdTerminal.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuLdTerminal.ImageOptions.LargeImage = CType(resources.GetObject("mnuLdTerminal.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuLdTerminal.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuLdTerminal.ItemAppearance.Normal.Options.UseFont = True
        BarAdditionalLinks1 = New DevExpress.XtraBars.LinkPersistInfo(1) {}
        BarAdditionalLinks1(0) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuLdBackOfficeTerminal)
        BarAdditionalLinks1(1) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuLdCTCLTerminal)
        Me.mnuLdTerminal.LinksPersistInfo.AddRange(BarAdditionalLinks1)
        Me.mnuLdTerminal.Name = "mnuLdTerminal"
        '
        'mnuLdBackOfficeTerminal
        '
        Me.mnuLdBackOfficeTerminal.Caption = "&Back Office Terminal"
        Me.mnuLdBackOfficeTerminal.Id = 373
        Me.mnuLdBackOfficeTerminal.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuLdBackOfficeTerminal.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuLdBackOfficeTerminal.Name = "mnuLdBackOfficeTerminal"
        '
        'mnuLdCTCLTerminal
        '
        Me.mnuLdCTCLTerminal.Caption = "&CTCL Terminal Master"
        Me.mnuLdCTCLTerminal.Id = 374
        Me.mnuLdCTCLTerminal.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuLdCTCLTerminal.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuLdCTCLTerminal.Name = "mnuLdCTCLTerminal"
        '
        'mnuProductschememaster
        '
        Me.mnuProductschememaster.Caption = "Product Scheme Master"
        Me.mnuProductschememaster.Id = 572
        Me.mnuProductschememaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuProductschememaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuProductschememaster.Name = "mnuProductschememaster"
        '
        'mnuBrokSchemeMaster
        '
        Me.mnuBrokSchemeMaster.Caption = "Brokerage Scheme Master"
        Me.mnuBrokSchemeMaster.Id = 657
        Me.mnuBrokSchemeMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuBrokSchemeMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuBrokSchemeMaster.ItemAppearance.Pressed.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuBrokSchemeMaster.ItemAppearance.Pressed.Options.UseFont = True
        Me.mnuBrokSchemeMaster.Name = "mnuBrokSchemeMaster"
        '
        'mnucdslmasters
        '
        Me.mnucdslmasters.Caption = "&CDSL Masters"
        Me.mnucdslmasters.Id = 262
        Me.mnucdslmasters.ImageOptions.ImageIndex = 3
        BarAdditionalLinks1 = New DevExpress.XtraBars.LinkPersistInfo(12) {}
        BarAdditionalLinks1(0) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDSLComp)
        BarAdditionalLinks1(1) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDSLBranch)
        BarAdditionalLinks1(2) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDSLFamily)
        BarAdditionalLinks1(3) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDSLCharges, True)
        BarAdditionalLinks1(4) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDSLSubFamily)
        BarAdditionalLinks1(5) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnucdslothermaster)
        BarAdditionalLinks1(6) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDSLSMSMessageDetails, True)
        BarAdditionalLinks1(7) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDSLGeneralAccount)
        BarAdditionalLinks1(8) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDSLDepositoryMaster)
        BarAdditionalLinks1(9) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDSLDebarredEntityMaster, True)
        BarAdditionalLinks1(10) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDSLSmsProvider)
        BarAdditionalLinks1(11) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDSLVoucherSeries)
        BarAdditionalLinks1(12) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDSLAutomateEmail, True)
        Me.mnucdslmasters.LinksPersistInfo.AddRange(BarAdditionalLinks1)
        Me.mnucdslmasters.Name = "mnucdslmasters"
        '
        'mnuCDSLComp
        '
        Me.mnuCDSLComp.Caption = "&Company Master"
        Me.mnuCDSLComp.Id = 266
        Me.mnuCDSLComp.ImageOptions.Image = CType(resources.GetObject("mnuCDSLComp.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuCDSLComp.ImageOptions.LargeImage = CType(resources.GetObject("mnuCDSLComp.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuCDSLComp.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuCDSLComp.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLComp.Name = "mnuCDSLComp"
        '
        'mnuCDSLBranch
        '
        Me.mnuCDSLBranch.Caption = "&Branch Master"
        Me.mnuCDSLBranch.Id = 272
        Me.mnuCDSLBranch.ImageOptions.Image = CType(resources.GetObject("mnuCDSLBranch.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuCDSLBranch.ImageOptions.LargeImage = CType(resources.GetObject("mnuCDSLBranch.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuCDSLBranch.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCDSLBranch.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLBranch.Name = "mnuCDSLBranch"
        '
        'mnuCDSLFamily
        '
        Me.mnuCDSLFamily.Caption = "&Family Master"
        Me.mnuCDSLFamily.Id = 265
        Me.mnuCDSLFamily.ImageOptions.Image = CType(resources.GetObject("mnuCDSLFamily.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuCDSLFamily.ImageOptions.LargeImage = CType(resources.GetObject("mnuCDSLFamily.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuCDSLFamily.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuCDSLFamily.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLFamily.Name = "mnuCDSLFamily"
        '
        'mnuCDSLCharges
        '
        Me.mnuCDSLCharges.Caption = "C&harges Master"
        Me.mnuCDSLCharges.Id = 277
        Me.mnuCDSLCharges.ImageOptions.Image = CType(resources.GetObject("mnuCDSLCharges.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuCDSLCharges.ImageOptions.LargeImage = CType(resources.GetObject("mnuCDSLCharges.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuCDSLCharges.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCDSLCharges.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLCharges.Name = "mnuCDSLCharges"
        '
        'mnuCDSLSubFamily
        '
        Me.mnuCDSLSubFamily.Caption = "&Sub - Family Master"
        Me.mnuCDSLSubFamily.Id = 363
        Me.mnuCDSLSubFamily.ImageOptions.Image = CType(resources.GetObject("mnuCDSLSubFamily.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuCDSLSubFamily.ImageOptions.LargeImage = CType(resources.GetObject("mnuCDSLSubFamily.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuCDSLSubFamily.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCDSLSubFamily.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLSubFamily.Name = "mnuCDSLSubFamily"
        '
        'mnucdslothermaster
        '
        Me.mnucdslothermaster.Caption = "&Other Master"
        Me.mnucdslothermaster.Id = 364
        Me.mnucdslothermaster.ImageOptions.Image = CType(resources.GetObject("mnucdslothermaster.ImageOptions.Image"), System.Drawing.Image)
        Me.mnucdslothermaster.ImageOptions.LargeImage = CType(resources.GetObject("mnucdslothermaster.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnucdslothermaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnucdslothermaster.ItemAppearance.Normal.Options.UseFont = True
        BarAdditionalLinks1 = New DevExpress.XtraBars.LinkPersistInfo(8) {}
        BarAdditionalLinks1(0) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnucdslzonal)
        BarAdditionalLinks1(1) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnucdslregion)
        BarAdditionalLinks1(2) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDSLRemissier)
        BarAdditionalLinks1(3) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDSLCourierMaster, True)
        BarAdditionalLinks1(4) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDSLGroupMaster)
        BarAdditionalLinks1(5) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDSLHolidayMaster)
        BarAdditionalLinks1(6) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnucdslpledgeemaster, True)
        BarAdditionalLinks1(7) = New DevExpress.XtraBars.LinkPersistInfo(Me.MnuCDSLRejectioMaster)
        BarAdditionalLinks1(8) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDSLPromotersMast)
        Me.mnucdslothermaster.LinksPersistInfo.AddRange(BarAdditionalLinks1)
        Me.mnucdslothermaster.Name = "mnucdslothermaster"
        '
        'mnucdslzonal
        '
        Me.mnucdslzonal.Caption = "&Zonal Master"
        Me.mnucdslzonal.Id = 365
        Me.mnucdslzonal.ImageOptions.Image = CType(resources.GetObject("mnucdslzonal.ImageOptions.Image"), System.Drawing.Image)
        Me.mnucdslzonal.ImageOptions.LargeImage = CType(resources.GetObject("mnucdslzonal.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnucdslzonal.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnucdslzonal.ItemAppearance.Normal.Options.UseFont = True
        Me.mnucdslzonal.ItemInMenuAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnucdslzonal.ItemInMenuAppearance.Normal.Options.UseFont = True
        Me.mnucdslzonal.Name = "mnucdslzonal"
        '
        'mnucdslregion
        '
        Me.mnucdslregion.Caption = "&Region Master"
        Me.mnucdslregion.Id = 366
        Me.mnucdslregion.ImageOptions.Image = CType(resources.GetObject("mnucdslregion.ImageOptions.Image"), System.Drawing.Image)
        Me.mnucdslregion.ImageOptions.LargeImage = CType(resources.GetObject("mnucdslregion.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnucdslregion.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnucdslregion.ItemAppearance.Normal.Options.UseFont = True
        Me.mnucdslregion.Name = "mnucdslregion"
        '
        'mnuCDSLRemissier
        '
        Me.mnuCDSLRemissier.Caption = "R&emissier Master"
        Me.mnuCDSLRemissier.Id = 367
        Me.mnuCDSLRemissier.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCDSLRemissier.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLRemissier.Name = "mnuCDSLRemissier"
        '
        'mnuCDSLCourierMaster
        '
        Me.mnuCDSLCourierMaster.Caption = "&Courier Master"
        Me.mnuCDSLCourierMaster.Id = 382
        Me.mnuCDSLCourierMaster.ImageOptions.Image = CType(resources.GetObject("mnuCDSLCourierMaster.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuCDSLCourierMaster.ImageOptions.LargeImage = CType(resources.GetObject("mnuCDSLCourierMaster.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuCDSLCourierMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuCDSLCourierMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLCourierMaster.Name = "mnuCDSLCourierMaster"
        '
        'mnuCDSLGroupMaster
        '
        Me.mnuCDSLGroupMaster.Caption = "&Group Master"
        Me.mnuCDSLGroupMaster.Id = 397
        Me.mnuCDSLGroupMaster.ImageOptions.Image = CType(resources.GetObject("mnuCDSLGroupMaster.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuCDSLGroupMaster.ImageOptions.LargeImage = CType(resources.GetObject("mnuCDSLGroupMaster.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuCDSLGroupMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCDSLGroupMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLGroupMaster.Name = "mnuCDSLGroupMaster"
        '
        'mnuCDSLHolidayMaster
        '
        Me.mnuCDSLHolidayMaster.Caption = "&Holiday Master"
        Me.mnuCDSLHolidayMaster.Id = 404
        Me.mnuCDSLHolidayMaster.ImageOptions.Image = CType(resources.GetObject("mnuCDSLHolidayMaster.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuCDSLHolidayMaster.ImageOptions.LargeImage = CType(resources.GetObject("mnuCDSLHolidayMaster.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuCDSLHolidayMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCDSLHolidayMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLHolidayMaster.Name = "mnuCDSLHolidayMaster"
        '
        'mnucdslpledgeemaster
        '
        Me.mnucdslpledgeemaster.Caption = "&Pledgee Preference Master"
        Me.mnucdslpledgeemaster.Id = 403
        Me.mnucdslpledgeemaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnucdslpledgeemaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnucdslpledgeemaster.Name = "mnucdslpledgeemaster"
        '
        'MnuCDSLRejectioMaster
        '
        Me.MnuCDSLRejectioMaster.Caption = "Re&jection Master"
        Me.MnuCDSLRejectioMaster.Id = 407
        Me.MnuCDSLRejectioMaster.ImageOptions.Image = CType(resources.GetObject("MnuCDSLRejectioMaster.ImageOptions.Image"), System.Drawing.Image)
        Me.MnuCDSLRejectioMaster.ImageOptions.LargeImage = CType(resources.GetObject("MnuCDSLRejectioMaster.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.MnuCDSLRejectioMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MnuCDSLRejectioMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.MnuCDSLRejectioMaster.Name = "MnuCDSLRejectioMaster"
        '
        'mnuCDSLPromotersMast
        '
        Me.mnuCDSLPromotersMast.Caption = "Pro&moters Defination Master"
        Me.mnuCDSLPromotersMast.Id = 413
        Me.mnuCDSLPromotersMast.ImageOptions.Image = CType(resources.GetObject("mnuCDSLPromotersMast.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuCDSLPromotersMast.ImageOptions.LargeImage = CType(resources.GetObject("mnuCDSLPromotersMast.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuCDSLPromotersMast.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCDSLPromotersMast.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLPromotersMast.Name = "mnuCDSLPromotersMast"
        '
        'mnuCDSLSMSMessageDetails
        '
        Me.mnuCDSLSMSMessageDetails.Caption = "Sms &Message Details"
        Me.mnuCDSLSMSMessageDetails.Id = 377
        Me.mnuCDSLSMSMessageDetails.ImageOptions.Image = CType(resources.GetObject("mnuCDSLSMSMessageDetails.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuCDSLSMSMessageDetails.ImageOptions.LargeImage = CType(resources.GetObject("mnuCDSLSMSMessageDetails.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuCDSLSMSMessageDetails.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuCDSLSMSMessageDetails.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLSMSMessageDetails.Name = "mnuCDSLSMSMessageDetails"
        '
        'mnuCDSLGeneralAccount
        '
        Me.mnuCDSLGeneralAccount.Caption = "&General Account "
        Me.mnuCDSLGeneralAccount.Id = 380
        Me.mnuCDSLGeneralAccount.ImageOptions.Image = CType(resources.GetObject("mnuCDSLGeneralAccount.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuCDSLGeneralAccount.ImageOptions.LargeImage = CType(resources.GetObject("mnuCDSLGeneralAccount.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuCDSLGeneralAccount.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuCDSLGeneralAccount.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLGeneralAccount.Name = "mnuCDSLGeneralAccount"
        '
        'mnuCDSLDepositoryMaster
        '
        Me.mnuCDSLDepositoryMaster.Caption = "&Depository Master"
        Me.mnuCDSLDepositoryMaster.Id = 387
        Me.mnuCDSLDepositoryMaster.ImageOptions.Image = CType(resources.GetObject("mnuCDSLDepositoryMaster.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuCDSLDepositoryMaster.ImageOptions.LargeImage = CType(resources.GetObject("mnuCDSLDepositoryMaster.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuCDSLDepositoryMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuCDSLDepositoryMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLDepositoryMaster.Name = "mnuCDSLDepositoryMaster"
        '
        'mnuCDSLDebarredEntityMaster
        '
        Me.mnuCDSLDebarredEntityMaster.Caption = "D&ebarred Entity Master"
        Me.mnuCDSLDebarredEntityMaster.Id = 390
        Me.mnuCDSLDebarredEntityMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuCDSLDebarredEntityMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLDebarredEntityMaster.Name = "mnuCDSLDebarredEntityMaster"
        '
        'mnuCDSLSmsProvider
        '
        Me.mnuCDSLSmsProvider.Caption = "Sms &Provider"
        Me.mnuCDSLSmsProvider.Id = 391
        Me.mnuCDSLSmsProvider.ImageOptions.Image = CType(resources.GetObject("mnuCDSLSmsProvider.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuCDSLSmsProvider.ImageOptions.LargeImage = CType(resources.GetObject("mnuCDSLSmsProvider.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuCDSLSmsProvider.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCDSLSmsProvider.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLSmsProvider.Name = "mnuCDSLSmsProvider"
        '
        'mnuCDSLVoucherSeries
        '
        Me.mnuCDSLVoucherSeries.Caption = "&Voucher Series"
        Me.mnuCDSLVoucherSeries.Id = 395
        Me.mnuCDSLVoucherSeries.ImageOptions.Image = CType(resources.GetObject("mnuCDSLVoucherSeries.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuCDSLVoucherSeries.ImageOptions.LargeImage = CType(resources.GetObject("mnuCDSLVoucherSeries.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuCDSLVoucherSeries.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCDSLVoucherSeries.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLVoucherSeries.Name = "mnuCDSLVoucherSeries"
        '
        'mnuCDSLAutomateEmail
        '
        Me.mnuCDSLAutomateEmail.Caption = "&Automate Email"
        Me.mnuCDSLAutomateEmail.Id = 401
        Me.mnuCDSLAutomateEmail.ImageOptions.Image = CType(resources.GetObject("mnuCDSLAutomateEmail.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuCDSLAutomateEmail.ImageOptions.LargeImage = CType(resources.GetObject("mnuCDSLAutomateEmail.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuCDSLAutomateEmail.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCDSLAutomateEmail.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLAutomateEmail.ItemInMenuAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCDSLAutomateEmail.ItemInMenuAppearance.Normal.Options.UseFont = True
        Me.mnuCDSLAutomateEmail.Name = "mnuCDSLAutomateEmail"
        '
        'mnunsdlmasters
        '
        Me.mnunsdlmasters.Caption = "&NSDL Masters"
        Me.mnunsdlmasters.Id = 263
        Me.mnunsdlmasters.ImageOptions.ImageIndex = 3
        BarAdditionalLinks1 = New DevExpress.XtraBars.LinkPersistInfo(16) {}
        BarAdditionalLinks1(0) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnunsdlcomp)
        BarAdditionalLinks1(1) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnunsdlbranch)
        BarAdditionalLinks1(2) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnunsdlfamily)
        BarAdditionalLinks1(3) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnunsdlcharges, True)
        BarAdditionalLinks1(4) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNSDLSMSMessageDetails)
        BarAdditionalLinks1(5) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNSDLRemissier)
        BarAdditionalLinks1(6) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNSDLRegionMaster, True)
        BarAdditionalLinks1(7) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNSDLGeneralAccount)
        BarAdditionalLinks1(8) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNSDLCourierMaster)
        BarAdditionalLinks1(9) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNSDLDebarredMaster, True)
        BarAdditionalLinks1(10) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNSDLVoucherSeries)
        BarAdditionalLinks1(11) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNSDLGroupMaster)
        BarAdditionalLinks1(12) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNSDLAutomateEmail, True)
        BarAdditionalLinks1(13) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNSDLHolidayMaster)
        BarAdditionalLinks1(14) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnunsdlpledgeemaster)
        BarAdditionalLinks1(15) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNSDLRejectionMast, True)
        BarAdditionalLinks1(16) = New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNSDLPromotersMaster)
        Me.mnunsdlmasters.LinksPersistInfo.AddRange(BarAdditionalLinks1)
        Me.mnunsdlmasters.Name = "mnunsdlmasters"
        '
        'mnunsdlcomp
        '
        Me.mnunsdlcomp.Caption = "&Company Master"
        Me.mnunsdlcomp.Id = 273
        Me.mnunsdlcomp.ImageOptions.Image = CType(resources.GetObject("mnunsdlcomp.ImageOptions.Image"), System.Drawing.Image)
        Me.mnunsdlcomp.ImageOptions.LargeImage = CType(resources.GetObject("mnunsdlcomp.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnunsdlcomp.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnunsdlcomp.ItemAppearance.Normal.Options.UseFont = True
        Me.mnunsdlcomp.Name = "mnunsdlcomp"
        '
        'mnunsdlbranch
        '
        Me.mnunsdlbranch.Caption = "&Branch Master"
        Me.mnunsdlbranch.Id = 267
        Me.mnunsdlbranch.ImageOptions.LargeImage = CType(resources.GetObject("mnunsdlbranch.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnunsdlbranch.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnunsdlbranch.ItemAppearance.Normal.Options.UseFont = True
        Me.mnunsdlbranch.Name = "mnunsdlbranch"
        '
        'mnunsdlfamily
        '
        Me.mnunsdlfamily.Caption = "&Family Master"
        Me.mnunsdlfamily.Id = 268
        Me.mnunsdlfamily.ImageOptions.Image = CType(resources.GetObject("mnunsdlfamily.ImageOptions.Image"), System.Drawing.Image)
        Me.mnunsdlfamily.ImageOptions.LargeImage = CType(resources.GetObject("mnunsdlfamily.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnunsdlfamily.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnunsdlfamily.ItemAppearance.Normal.Options.UseFont = True
        Me.mnunsdlfamily.Name = "mnunsdlfamily"
        '
        'mnunsdlcharges
        '
        Me.mnunsdlcharges.Caption = "C&harges Master"
        Me.mnunsdlcharges.Id = 283
        Me.mnunsdlcharges.ImageOptions.Image = CType(resources.GetObject("mnunsdlcharges.ImageOptions.Image"), System.Drawing.Image)
        Me.mnunsdlcharges.ImageOptions.LargeImage = CType(resources.GetObject("mnunsdlcharges.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnunsdlcharges.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnunsdlcharges.ItemAppearance.Normal.Options.UseFont = True
        Me.mnunsdlcharges.Name = "mnunsdlcharges"
        '
        'mnuNSDLSMSMessageDetails
        '
        Me.mnuNSDLSMSMessageDetails.Caption = "&Sms Message Details"
        Me.mnuNSDLSMSMessageDetails.Id = 376
        Me.mnuNSDLSMSMessageDetails.ImageOptions.Image = CType(resources.GetObject("mnuNSDLSMSMessageDetails.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuNSDLSMSMessageDetails.ImageOptions.LargeImage = CType(resources.GetObject("mnuNSDLSMSMessageDetails.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuNSDLSMSMessageDetails.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuNSDLSMSMessageDetails.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuNSDLSMSMessageDetails.Name = "mnuNSDLSMSMessageDetails"
        '
        'mnuNSDLRemissier
        '
        Me.mnuNSDLRemissier.Caption = "&Remissier Master"
        Me.mnuNSDLRemissier.Id = 378
        Me.mnuNSDLRemissier.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuNSDLRemissier.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuNSDLRemissier.Name = "mnuNSDLRemissier"
        '
        'mnuNSDLRegionMaster
        '
        Me.mnuNSDLRegionMaster.Caption = "R&egion Master"
        Me.mnuNSDLRegionMaster.Id = 379
        Me.mnuNSDLRegionMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuNSDLRegionMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuNSDLRegionMaster.Name = "mnuNSDLRegionMaster"
        '
        'mnuNSDLGeneralAccount
        '
        Me.mnuNSDLGeneralAccount.Caption = "&General Account"
        Me.mnuNSDLGeneralAccount.Id = 381
        Me.mnuNSDLGeneralAccount.ImageOptions.Image = CType(resources.GetObject("mnuNSDLGeneralAccount.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuNSDLGeneralAccount.ImageOptions.LargeImage = CType(resources.GetObject("mnuNSDLGeneralAccount.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuNSDLGeneralAccount.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuNSDLGeneralAccount.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuNSDLGeneralAccount.Name = "mnuNSDLGeneralAccount"
        '
        'mnuNSDLCourierMaster
        '
        Me.mnuNSDLCourierMaster.Caption = "C&ourier Master"
        Me.mnuNSDLCourierMaster.Id = 383
        Me.mnuNSDLCourierMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuNSDLCourierMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuNSDLCourierMaster.Name = "mnuNSDLCourierMaster"
        '
        'mnuNSDLDebarredMaster
        '
        Me.mnuNSDLDebarredMaster.Caption = "&Debarred Entity Master"
        Me.mnuNSDLDebarredMaster.Id = 389
        Me.mnuNSDLDebarredMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuNSDLDebarredMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuNSDLDebarredMaster.Name = "mnuNSDLDebarredMaster"
        '
        'mnuNSDLVoucherSeries
        '
        Me.mnuNSDLVoucherSeries.Caption = "&Voucher Series"
        Me.mnuNSDLVoucherSeries.Id = 394
        Me.mnuNSDLVoucherSeries.ImageOptions.Image = CType(resources.GetObject("mnuNSDLVoucherSeries.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuNSDLVoucherSeries.ImageOptions.LargeImage = CType(resources.GetObject("mnuNSDLVoucherSeries.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuNSDLVoucherSeries.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuNSDLVoucherSeries.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuNSDLVoucherSeries.Name = "mnuNSDLVoucherSeries"
        '
        'mnuNSDLGroupMaster
        '
        Me.mnuNSDLGroupMaster.Caption = "G&roup Master"
        Me.mnuNSDLGroupMaster.Id = 398
        Me.mnuNSDLGroupMaster.ImageOptions.Image = CType(resources.GetObject("mnuNSDLGroupMaster.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuNSDLGroupMaster.ImageOptions.LargeImage = CType(resources.GetObject("mnuNSDLGroupMaster.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuNSDLGroupMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuNSDLGroupMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuNSDLGroupMaster.Name = "mnuNSDLGroupMaster"
        '
        'mnuNSDLAutomateEmail
        '
        Me.mnuNSDLAutomateEmail.Caption = "&Automate Email"
    End Sub

End Class

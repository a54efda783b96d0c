Imports System
Imports System.IO
Imports Microsoft.VisualBasic
Imports DevExpress.XtraEditors
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Data.OleDb
Imports System.Math


Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmMenu))
        Me.mnuNomineeDetails.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuNomineeDetails.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuNomineeDetails.Name = "mnuNomineeDetails"
        '
        'mnuDPRecoveryModule
        '
        Me.mnuDPRecoveryModule.Caption = "DP Recovery Telecaller Module"
        Me.mnuDPRecoveryModule.Id = 694
        Me.mnuDPRecoveryModule.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuDPRecoveryModule.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuDPRecoveryModule.Name = "mnuDPRecoveryModule"
        '
        'mnuBrokreductionMain
        '
        Me.mnuBrokreductionMain.Caption = "Brokerage Reduction"
        Me.mnuBrokreductionMain.Id = 709
        Me.mnuBrokreductionMain.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuBrokreductionMain.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuBrokreductionMain.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuBrokerageRedem), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuBrokerageRedemconf), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuBrokFileGen), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRptBrokReduction, True)})
        Me.mnuBrokreductionMain.Name = "mnuBrokreductionMain"
        '
        'mnuBrokerageRedem
        '
        Me.mnuBrokerageRedem.Caption = "Brokerage Reduction"
        Me.mnuBrokerageRedem.Id = 705
        Me.mnuBrokerageRedem.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuBrokerageRedem.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuBrokerageRedem.Name = "mnuBrokerageRedem"
        '
        'mnuBrokerageRedemconf
        '
        Me.mnuBrokerageRedemconf.Caption = "Brokerage Reduction Verify"
        Me.mnuBrokerageRedemconf.Id = 706
        Me.mnuBrokerageRedemconf.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuBrokerageRedemconf.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuBrokerageRedemconf.Name = "mnuBrokerageRedemconf"
        '
        'mnuBrokFileGen
        '
        Me.mnuBrokFileGen.Caption = "Brokerage File Generation"
        Me.mnuBrokFileGen.Id = 707
        Me.mnuBrokFileGen.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuBrokFileGen.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuBrokFileGen.Name = "mnuBrokFileGen"
        '
        'mnuRptBrokReduction
        '
        Me.mnuRptBrokReduction.Caption = "Brokerage Reduction Report"
        Me.mnuRptBrokReduction.Id = 710
        Me.mnuRptBrokReduction.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuRptBrokReduction.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuRptBrokReduction.Name = "mnuRptBrokReduction"
        '
        'mnuCKYCDataReconcile
        '
        Me.mnuCKYCDataReconcile.Caption = "CKYC Data Reconcile"
        Me.mnuCKYCDataReconcile.Id = 722
        Me.mnuCKYCDataReconcile.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuCKYCDataReconcile.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCKYCDataReconcile.Name = "mnuCKYCDataReconcile"
        '
        'mnuCKYCConsentsetting
        '
        Me.mnuCKYCConsentsetting.Caption = "CKYC Consent Setting"
        Me.mnuCKYCConsentsetting.Id = 723
        Me.mnuCKYCConsentsetting.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuCKYCConsentsetting.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCKYCConsentsetting.Name = "mnuCKYCConsentsetting"
        '
        'mnuCommDetailsMod
        '
        Me.mnuCommDetailsMod.Caption = "Commodity Details Modification"
        Me.mnuCommDetailsMod.Id = 736
        Me.mnuCommDetailsMod.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuCommDetailsMod.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCommDetailsMod.Name = "mnuCommDetailsMod"
        '
        'mnuISICmaster
        '
        Me.mnuISICmaster.Caption = "ISIC Master"
        Me.mnuISICmaster.Id = 607
        Me.mnuISICmaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuISICmaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuISICmaster.Name = "mnuISICmaster"
        '
        'mnuPCRGroupMaster
        '
        Me.mnuPCRGroupMaster.Caption = "PCR Group Master"
        Me.mnuPCRGroupMaster.Id = 615
        Me.mnuPCRGroupMaster.Name = "mnuPCRGroupMaster"
        '
        'mnuclientmasternew
        '
        Me.mnuclientmasternew.Caption = "Client Master New (test)"
        Me.mnuclientmasternew.Id = 618
        Me.mnuclientmasternew.Name = "mnuclientmasternew"
        '
        'mnuclmastmodification
        '
        Me.mnuclmastmodification.Caption = "Client Master Modification"
        Me.mnuclmastmodification.Id = 664
        Me.mnuclmastmodification.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuclmastmodification.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuclmastmodification.Name = "mnuclmastmodification"
        '
        'mnuDomainname
        '
        Me.mnuDomainname.Caption = "Email Domain Master"
        Me.mnuDomainname.Id = 717
        Me.mnuDomainname.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuDomainname.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuDomainname.Name = "mnuDomainname"
        '
        'mnuldmasters
        '
        Me.mnuldmasters.Caption = "L&D Masters"
        Me.mnuldmasters.Id = 251
        Me.mnuldmasters.ImageOptions.ImageIndex = 2
        Me.mnuldmasters.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldmasters.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldmasters.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnulddefaultfamilysetting), New DevExpress.XtraBars.LinkPersistInfo(Me.mnucytevo, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuExtraChargeMast, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldgeneralmasters), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldothermaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuSetupAccounts, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldclbrokchange), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldBulkBrokUpdate, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnubooktypesetup, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuexchangecreation), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuAccountGroup), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldcompanymast, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldHOBranch), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuLdTerminal), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuProductschememaster, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuBrokSchemeMaster)})
        Me.mnuldmasters.Name = "mnuldmasters"
        '
        'mnulddefaultfamilysetting
        '
        Me.mnulddefaultfamilysetting.Caption = "Default &Family Setting"
        Me.mnulddefaultfamilysetting.Id = 252
        Me.mnulddefaultfamilysetting.ImageOptions.Image = CType(resources.GetObject("mnulddefaultfamilysetting.ImageOptions.Image"), System.Drawing.Image)
        Me.mnulddefaultfamilysetting.ImageOptions.LargeImage = CType(resources.GetObject("mnulddefaultfamilysetting.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnulddefaultfamilysetting.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnulddefaultfamilysetting.ItemAppearance.Normal.Options.UseFont = True
        Me.mnulddefaultfamilysetting.Name = "mnulddefaultfamilysetting"
        '
        'mnucytevo
        '
        Me.mnucytevo.Caption = "&Brokerage Masters"
        Me.mnucytevo.Id = 254
        Me.mnucytevo.ImageOptions.Image = CType(resources.GetObject("mnucytevo.ImageOptions.Image"), System.Drawing.Image)
        Me.mnucytevo.ImageOptions.LargeImage = CType(resources.GetObject("mnucytevo.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnucytevo.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnucytevo.ItemAppearance.Normal.Options.UseFont = True
        Me.mnucytevo.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuJobBrok), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuclscripbrok), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuConScripBrok), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDelBrok, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnucarryBrok), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTurnoverBrok), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuOptWriterBrok, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTerminalBrok), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNormalDeviceBrok), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDeliveryDeviceBrok)})
        Me.mnucytevo.Name = "mnucytevo"
        '
        'mnuJobBrok
        '
        Me.mnuJobBrok.Caption = "&Normal Brokerage"
        Me.mnuJobBrok.Id = 255
        Me.mnuJobBrok.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuJobBrok.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuJobBrok.Name = "mnuJobBrok"
        '
        'mnuclscripbrok
        '
        Me.mnuclscripbrok.Caption = "&Client Scrip Brokerage"
        Me.mnuclscripbrok.Id = 256
        Me.mnuclscripbrok.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuclscripbrok.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuclscripbrok.Name = "mnuclscripbrok"
        '
        'mnuConScripBrok
        '
        Me.mnuConScripBrok.Caption = "Consolidated &Scrip Brokerage"
        Me.mnuConScripBrok.Id = 261
        Me.mnuConScripBrok.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuConScripBrok.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuConScripBrok.Name = "mnuConScripBrok"
        '
        'mnuDelBrok
        '
        Me.mnuDelBrok.Caption = "&Delivery Brokerage"
        Me.mnuDelBrok.Id = 257
        Me.mnuDelBrok.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuDelBrok.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuDelBrok.Name = "mnuDelBrok"
        '
        'mnucarryBrok
        '
        Me.mnucarryBrok.Caption = "Carry &Forward Brokerage"
        Me.mnucarryBrok.Id = 258
        Me.mnucarryBrok.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnucarryBrok.ItemAppearance.Normal.Options.UseFont = True
        Me.mnucarryBrok.Name = "mnucarryBrok"
        '
        'mnuTurnoverBrok
        '
        Me.mnuTurnoverBrok.Caption = "&Turn Over Brokerage"
        Me.mnuTurnoverBrok.Id = 259
        Me.mnuTurnoverBrok.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuTurnoverBrok.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuTurnoverBrok.Name = "mnuTurnoverBrok"
        '
        'mnuOptWriterBrok
        '
        Me.mnuOptWriterBrok.Caption = "&Option Writer Brokerage"
        Me.mnuOptWriterBrok.Id = 285
        Me.mnuOptWriterBrok.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuOptWriterBrok.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuOptWriterBrok.Name = "mnuOptWriterBrok"
        '
        'mnuTerminalBrok
        '
        Me.mnuTerminalBrok.Caption = "Ter&minal Brokerage"
        Me.mnuTerminalBrok.Id = 303
        Me.mnuTerminalBrok.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuTerminalBrok.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuTerminalBrok.Name = "mnuTerminalBrok"
        '
        'mnuNormalDeviceBrok
        '
        Me.mnuNormalDeviceBrok.Caption = "Normal Device Brokerage"
        Me.mnuNormalDeviceBrok.Id = 595
        Me.mnuNormalDeviceBrok.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuNormalDeviceBrok.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuNormalDeviceBrok.Name = "mnuNormalDeviceBrok"
        '
        'mnuDeliveryDeviceBrok
        '
        Me.mnuDeliveryDeviceBrok.Caption = "Delivery Device Brokerage"
        Me.mnuDeliveryDeviceBrok.Id = 596
        Me.mnuDeliveryDeviceBrok.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuDeliveryDeviceBrok.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuDeliveryDeviceBrok.Name = "mnuDeliveryDeviceBrok"
        '
        'mnuExtraChargeMast
        '
        Me.mnuExtraChargeMast.Caption = "&Extra Charges Master"
        Me.mnuExtraChargeMast.Id = 302
        Me.mnuExtraChargeMast.ImageOptions.Image = CType(resources.GetObject("mnuExtraChargeMast.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuExtraChargeMast.ImageOptions.LargeImage = CType(resources.GetObject("mnuExtraChargeMast.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuExtraChargeMast.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuExtraChargeMast.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuExtraChargeMast.Name = "mnuExtraChargeMast"
        '
        'mnuldgeneralmasters
        '
        Me.mnuldgeneralmasters.Caption = "&General Masters"
        Me.mnuldgeneralmasters.Id = 270
        Me.mnuldgeneralmasters.ImageOptions.Image = CType(resources.GetObject("mnuldgeneralmasters.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuldgeneralmasters.ImageOptions.LargeImage = CType(resources.GetObject("mnuldgeneralmasters.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuldgeneralmasters.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuldgeneralmasters.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldgeneralmasters.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldrefmast), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldzonal), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldregion), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldteamleader, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnulddealer), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldfamily), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldbankmaster, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldproduct), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldsubgrpmaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuLDCourier, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuLDIntroducer), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuLDAutomateEmail), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuLDNarrationMaster, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldrelation), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuLdAnalystMast), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldDepositoryMast, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldDebarredEntityMast), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldBenefiaryMaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCTCLTermMast, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuLDHolidayMaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDerivativesMVMMargin), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDirectClient, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuInstrumentMaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTradingMemberDetails), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldNbfcPoaslipmast, True)})
        Me.mnuldgeneralmasters.Name = "mnuldgeneralmasters"
        '
        'mnuldrefmast
        '
        Me.mnuldrefmast.Caption = "&Reference Master"
        Me.mnuldrefmast.Id = 271
        Me.mnuldrefmast.ImageOptions.Image = CType(resources.GetObject("mnuldrefmast.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuldrefmast.ImageOptions.LargeImage = CType(resources.GetObject("mnuldrefmast.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuldrefmast.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuldrefmast.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldrefmast.Name = "mnuldrefmast"
        '
        'mnuldzonal
        '
        Me.mnuldzonal.Caption = "&Zonal Master"
        Me.mnuldzonal.Id = 274
        Me.mnuldzonal.ImageOptions.Image = CType(resources.GetObject("mnuldzonal.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuldzonal.ImageOptions.LargeImage = CType(resources.GetObject("mnuldzonal.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuldzonal.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldzonal.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldzonal.Name = "mnuldzonal"
        '
        'mnuldregion
        '
        Me.mnuldregion.Caption = "R&egion Master"
        Me.mnuldregion.Id = 278
        Me.mnuldregion.ImageOptions.Image = CType(resources.GetObject("mnuldregion.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuldregion.ImageOptions.LargeImage = CType(resources.GetObject("mnuldregion.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuldregion.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldregion.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldregion.Name = "mnuldregion"
        '
        'mnuldteamleader
        '
        Me.mnuldteamleader.Caption = "&Team Leader Master"
        Me.mnuldteamleader.Id = 279
        Me.mnuldteamleader.ImageOptions.Image = CType(resources.GetObject("mnuldteamleader.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuldteamleader.ImageOptions.LargeImage = CType(resources.GetObject("mnuldteamleader.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuldteamleader.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldteamleader.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldteamleader.Name = "mnuldteamleader"
        '
        'mnulddealer
        '
        Me.mnulddealer.Caption = "&Dealer Master"
        Me.mnulddealer.Id = 280
        Me.mnulddealer.ImageOptions.Image = CType(resources.GetObject("mnulddealer.ImageOptions.Image"), System.Drawing.Image)
        Me.mnulddealer.ImageOptions.LargeImage = CType(resources.GetObject("mnulddealer.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnulddealer.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnulddealer.ItemAppearance.Normal.Options.UseFont = True
        Me.mnulddealer.Name = "mnulddealer"
        '
        'mnuldfamily
        '
        Me.mnuldfamily.Caption = "&Family Master"
        Me.mnuldfamily.Id = 286
        Me.mnuldfamily.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldfamily.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldfamily.Name = "mnuldfamily"
        '
        'mnuldbankmaster
        '
        Me.mnuldbankmaster.Caption = "Ba&nk Master"
        Me.mnuldbankmaster.Id = 282
        Me.mnuldbankmaster.ImageOptions.Image = CType(resources.GetObject("mnuldbankmaster.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuldbankmaster.ImageOptions.LargeImage = CType(resources.GetObject("mnuldbankmaster.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuldbankmaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldbankmaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldbankmaster.Name = "mnuldbankmaster"
        '
        'mnuldproduct
        '
        Me.mnuldproduct.Caption = "&Product Master"
        Me.mnuldproduct.Id = 305
        Me.mnuldproduct.ImageOptions.Image = CType(resources.GetObject("mnuldproduct.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuldproduct.ImageOptions.LargeImage = CType(resources.GetObject("mnuldproduct.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuldproduct.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldproduct.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldproduct.Name = "mnuldproduct"
        '
        'mnuldsubgrpmaster
        '
        Me.mnuldsubgrpmaster.Caption = "Sub-&Group Master"
        Me.mnuldsubgrpmaster.Id = 347
        Me.mnuldsubgrpmaster.ImageOptions.Image = CType(resources.GetObject("mnuldsubgrpmaster.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuldsubgrpmaster.ImageOptions.LargeImage = CType(resources.GetObject("mnuldsubgrpmaster.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuldsubgrpmaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldsubgrpmaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldsubgrpmaster.Name = "mnuldsubgrpmaster"
        '
        'mnuLDCourier
        '
        Me.mnuLDCourier.Caption = "Co&urier Master"
        Me.mnuLDCourier.Id = 351
        Me.mnuLDCourier.ImageOptions.Image = CType(resources.GetObject("mnuLDCourier.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuLDCourier.ImageOptions.LargeImage = CType(resources.GetObject("mnuLDCourier.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuLDCourier.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuLDCourier.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuLDCourier.Name = "mnuLDCourier"
        '
        'mnuLDIntroducer
        '
        Me.mnuLDIntroducer.Caption = "&Introducer master"
        Me.mnuLDIntroducer.Id = 352
        Me.mnuLDIntroducer.ImageOptions.Image = CType(resources.GetObject("mnuLDIntroducer.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuLDIntroducer.ImageOptions.LargeImage = CType(resources.GetObject("mnuLDIntroducer.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuLDIntroducer.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuLDIntroducer.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuLDIntroducer.Name = "mnuLDIntroducer"
        '
        'mnuLDAutomateEmail
        '
        Me.mnuLDAutomateEmail.Caption = "Au&to Email"
        Me.mnuLDAutomateEmail.Id = 353
        Me.mnuLDAutomateEmail.ImageOptions.Image = CType(resources.GetObject("mnuLDAutomateEmail.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuLDAutomateEmail.ImageOptions.LargeImage = CType(resources.GetObject("mnuLDAutomateEmail.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuLDAutomateEmail.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuLDAutomateEmail.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuLDAutomateEmail.Name = "mnuLDAutomateEmail"
        '
        'mnuLDNarrationMaster
        '
        Me.mnuLDNarrationMaster.Caption = "N&arration Master"
        Me.mnuLDNarrationMaster.Id = 354
        Me.mnuLDNarrationMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuLDNarrationMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuLDNarrationMaster.Name = "mnuLDNarrationMaster"
        '
        'mnuldrelation
        '
        Me.mnuldrelation.Caption = "Re&lationship Master"
        Me.mnuldrelation.Id = 355
        Me.mnuldrelation.ImageOptions.Image = CType(resources.GetObject("mnuldrelation.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuldrelation.ImageOptions.LargeImage = CType(resources.GetObject("mnuldrelation.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuldrelation.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldrelation.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldrelation.Name = "mnuldrelation"
        '
        'mnuLdAnalystMast
        '
        Me.mnuLdAnalystMast.Caption = "Anal&yst Master"
        Me.mnuLdAnalystMast.Id = 356
        Me.mnuLdAnalystMast.ImageOptions.Image = CType(resources.GetObject("mnuLdAnalystMast.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuLdAnalystMast.ImageOptions.LargeImage = CType(resources.GetObject("mnuLdAnalystMast.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuLdAnalystMast.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuLdAnalystMast.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuLdAnalystMast.Name = "mnuLdAnalystMast"
        '
        'mnuldDepositoryMast
        '
        Me.mnuldDepositoryMast.Caption = "Depo&sitory Master"
        Me.mnuldDepositoryMast.Id = 359
        Me.mnuldDepositoryMast.ImageOptions.Image = CType(resources.GetObject("mnuldDepositoryMast.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuldDepositoryMast.ImageOptions.LargeImage = CType(resources.GetObject("mnuldDepositoryMast.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuldDepositoryMast.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldDepositoryMast.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldDepositoryMast.Name = "mnuldDepositoryMast"
        '
        'mnuldDebarredEntityMast
        '
        Me.mnuldDebarredEntityMast.Caption = "De&barred Entity Master"
        Me.mnuldDebarredEntityMast.Id = 360
        Me.mnuldDebarredEntityMast.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldDebarredEntityMast.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldDebarredEntityMast.Name = "mnuldDebarredEntityMast"
        '
        'mnuldBenefiaryMaster
        '
        Me.mnuldBenefiaryMaster.Caption = "Bene&ficiary Master"
        Me.mnuldBenefiaryMaster.Id = 361
        Me.mnuldBenefiaryMaster.ImageOptions.Image = CType(resources.GetObject("mnuldBenefiaryMaster.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuldBenefiaryMaster.ImageOptions.LargeImage = CType(resources.GetObject("mnuldBenefiaryMaster.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuldBenefiaryMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldBenefiaryMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldBenefiaryMaster.Name = "mnuldBenefiaryMaster"
        '
        'mnuCTCLTermMast
        '
        Me.mnuCTCLTermMast.Caption = "&CTCL Terminal Master"
        Me.mnuCTCLTermMast.Id = 385
        Me.mnuCTCLTermMast.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuCTCLTermMast.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCTCLTermMast.Name = "mnuCTCLTermMast"
        '
        'mnuLDHolidayMaster
        '
        Me.mnuLDHolidayMaster.Caption = "&Holiday Master"
        Me.mnuLDHolidayMaster.Id = 393
        Me.mnuLDHolidayMaster.ImageOptions.Image = CType(resources.GetObject("mnuLDHolidayMaster.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuLDHolidayMaster.ImageOptions.LargeImage = CType(resources.GetObject("mnuLDHolidayMaster.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuLDHolidayMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuLDHolidayMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuLDHolidayMaster.Name = "mnuLDHolidayMaster"
        '
        'mnuDerivativesMVMMargin
        '
        Me.mnuDerivativesMVMMargin.Caption = "Derivatives &MVM Margin"
        Me.mnuDerivativesMVMMargin.Id = 410
        Me.mnuDerivativesMVMMargin.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuDerivativesMVMMargin.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuDerivativesMVMMargin.Name = "mnuDerivativesMVMMargin"
        '
        'mnuDirectClient
        '
        Me.mnuDirectClient.Caption = "Direct Cl&ient Master"
        Me.mnuDirectClient.Id = 411
        Me.mnuDirectClient.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuDirectClient.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuDirectClient.Name = "mnuDirectClient"
        '
        'mnuInstrumentMaster
        '
        Me.mnuInstrumentMaster.Caption = "Ins&trument Master"
        Me.mnuInstrumentMaster.Id = 412
        Me.mnuInstrumentMaster.ImageOptions.Image = CType(resources.GetObject("mnuInstrumentMaster.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuInstrumentMaster.ImageOptions.LargeImage = CType(resources.GetObject("mnuInstrumentMaster.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuInstrumentMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuInstrumentMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuInstrumentMaster.Name = "mnuInstrumentMaster"
        '
        'mnuTradingMemberDetails
        '
        Me.mnuTradingMemberDetails.Caption = "&Trading Member Details"
        Me.mnuTradingMemberDetails.Id = 424
        Me.mnuTradingMemberDetails.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuTradingMemberDetails.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuTradingMemberDetails.Name = "mnuTradingMemberDetails"
        '
        'mnuldNbfcPoaslipmast
        '
        Me.mnuldNbfcPoaslipmast.Caption = "NB&FC POA Slip Book"
        Me.mnuldNbfcPoaslipmast.Id = 427
        Me.mnuldNbfcPoaslipmast.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldNbfcPoaslipmast.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldNbfcPoaslipmast.Name = "mnuldNbfcPoaslipmast"
        '
        'mnuldothermaster
        '
        Me.mnuldothermaster.Caption = "&Other General Masters"
        Me.mnuldothermaster.Id = 429
        Me.mnuldothermaster.ImageOptions.Image = CType(resources.GetObject("mnuldothermaster.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuldothermaster.ImageOptions.LargeImage = CType(resources.GetObject("mnuldothermaster.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuldothermaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldothermaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldothermaster.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuLDRiskProfileMaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldPrefixNumbermast), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuAMLMasterProfile), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuLDISINMaster, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuLdCategoryMaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuLdPoaCategoryMaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuLdEmployerMaster, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNeatTerminalRegistration), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuLDcustodianmast), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuLdInvestorGroup, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuLDPledgeeMast), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuLdFiiIcXlsFieldMaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuLdChequeBookMaster, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuSlipBookDetails), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuProspectiveClientMast), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuOpeningBalance, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCommoditymaster)})
        Me.mnuldothermaster.Name = "mnuldothermaster"
        '
        'mnuLDRiskProfileMaster
        '
        Me.mnuLDRiskProfileMaster.Caption = "&Risk Profile Master"
        Me.mnuLDRiskProfileMaster.Id = 430
        Me.mnuLDRiskProfileMaster.ImageOptions.Image = CType(resources.GetObject("mnuLDRiskProfileMaster.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuLDRiskProfileMaster.ImageOptions.LargeImage = CType(resources.GetObject("mnuLDRiskProfileMaster.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuLDRiskProfileMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuLDRiskProfileMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuLDRiskProfileMaster.Name = "mnuLDRiskProfileMaster"
        '
        'mnuldPrefixNumbermast
        '
        Me.mnuldPrefixNumbermast.Caption = "&Prefix Number Master"
        Me.mnuldPrefixNumbermast.Id = 431
        Me.mnuldPrefixNumbermast.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuldPrefixNumbermast.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuldPrefixNumbermast.Name = "mnuldPrefixNumbermast"
        '
        'mnuAMLMasterProfile
        '
        Me.mnuAMLMasterProfile.Caption = "&AML Profile Master"
        Me.mnuAMLMasterProfile.Id = 432
        Me.mnuAMLMasterProfile.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuAMLMasterProfile.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuAMLMasterProfile.Name = "mnuAMLMasterProfile"
        '
        'mnuLDISINMaster
        '
        Me.mnuLDISINMaster.Caption = "&ISIN Master"
        Me.mnuLDISINMaster.Id = 433
        Me.mnuLDISINMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuLDISINMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuLDISINMaster.Name = "mnuLDISINMaster"
        '
        'mnuLdCategoryMaster
        '
        Me.mnuLdCategoryMaster.Caption = "&Category Master"
        Me.mnuLdCategoryMaster.Id = 435
        Me.mnuLdCategoryMaster.ImageOptions.Image = CType(resources.GetObject("mnuLdCategoryMaster.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuLdCategoryMaster.ImageOptions.LargeImage = CType(resources.GetObject("mnuLdCategoryMaster.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuLdCategoryMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuLdCategoryMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuLdCategoryMaster.Name = "mnuLdCategoryMaster"
        '
        'mnuLdPoaCategoryMaster
        '
        Me.mnuLdPoaCategoryMaster.Caption = "P&OA Categories"
        Me.mnuLdPoaCategoryMaster.Id = 436
        Me.mnuLdPoaCategoryMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuLdPoaCategoryMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuLdPoaCategoryMaster.Name = "mnuLdPoaCategoryMaster"
        '
        'mnuLdEmployerMaster
        '
        Me.mnuLdEmployerMaster.Caption = "&Employer Master"
        Me.mnuLdEmployerMaster.Id = 437
        Me.mnuLdEmployerMaster.ImageOptions.Image = CType(resources.GetObject("mnuLdEmployerMaster.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuLdEmployerMaster.ImageOptions.LargeImage = CType(resources.GetObject("mnuLdEmployerMaster.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuLdEmployerMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuLdEmployerMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuLdEmployerMaster.Name = "mnuLdEmployerMaster"
        '
        'mnuNeatTerminalRegistration
        '
        Me.mnuNeatTerminalRegistration.Caption = "&NEAT Terminal Master"
        Me.mnuNeatTerminalRegistration.Id = 438
        Me.mnuNeatTerminalRegistration.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuNeatTerminalRegistration.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuNeatTerminalRegistration.Name = "mnuNeatTerminalRegistration"
        '
        'mnuLDcustodianmast
        '
        Me.mnuLDcustodianmast.Caption = "C&ustodian master"
        Me.mnuLDcustodianmast.Id = 434
        Me.mnuLDcustodianmast.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuLDcustodianmast.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuLDcustodianmast.Name = "mnuLDcustodianmast"
        '
        'mnuLdInvestorGroup
        '
        Me.mnuLdInvestorGroup.Caption = "In&vestor Group Master"
        Me.mnuLdInvestorGroup.Id = 439
        Me.mnuLdInvestorGroup.ImageOptions.Image = CType(resources.GetObject("mnuLdInvestorGroup.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuLdInvestorGroup.ImageOptions.LargeImage = CType(resources.GetObject("mnuLdInvestorGroup.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuLdInvestorGroup.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuLdInvestorGroup.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuLdInvestorGroup.Name = "mnuLdInvestorGroup"
        '
        'mnuLDPledgeeMast
        '
        Me.mnuLDPledgeeMast.Caption = "P&ledgee Master"
        Me.mnuLDPledgeeMast.Id = 440
        Me.mnuLDPledgeeMast.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class

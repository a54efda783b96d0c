Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        Dim LinkPersistInfo139 As DevExpress.XtraBars.LinkPersistInfo()
        Me.mnuNachImp.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuNachImp.Name = "mnuNachImp"
        '
        'mnuLdClientImport
        '
        Me.mnuLdClientImport.Caption = "LD Client Import"
        Me.mnuLdClientImport.Id = 734
        Me.mnuLdClientImport.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuLdClientImport.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuLdClientImport.Name = "mnuLdClientImport"
        '
        'Master
        '
        Me.Master.Caption = "&Master"
        Me.Master.Id = 125
        Me.Master.ImageOptions.ImageIndex = 1
        Me.Master.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Master.ItemAppearance.Normal.Options.UseFont = True
        Me.Master.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.M)
        LinkPersistInfo139 = New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.settings), New DevExpress.XtraBars.LinkPersistInfo(Me.poasetup), New DevExpress.XtraBars.LinkPersistInfo(Me.clientsetting), New DevExpress.XtraBars.LinkPersistInfo(Me.scanning, True), New DevExpress.XtraBars.LinkPersistInfo(Me.OtherMaster), New DevExpress.XtraBars.LinkPersistInfo(Me.Franking, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuformtracker), New DevExpress.XtraBars.LinkPersistInfo(Me.menuMasterSpecific, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDalvezoPCR), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDalvezoSeriesBlock), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuPcrScanUpdate, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuPCRRequestMaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDalvezoBulkSearch), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuldmodification, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuISICmaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuPCRGroupMaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuclientmasternew), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuclmastmodification, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDomainname)}
        Me.Master.LinksPersistInfo.AddRange(LinkPersistInfo139)
        Me.Master.MenuAppearance.AppearanceMenu.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Master.MenuAppearance.AppearanceMenu.Normal.Options.UseFont = True
        Me.Master.MenuAppearance.MenuBar.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Master.MenuAppearance.MenuBar.Options.UseFont = True
        Me.Master.MenuAppearance.MenuCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Master.MenuAppearance.MenuCaption.Options.UseFont = True
        Me.Master.MenuAppearance.SideStrip.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Master.MenuAppearance.SideStrip.Options.UseFont = True
        Me.Master.MenuAppearance.SideStripNonRecent.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Master.MenuAppearance.SideStripNonRecent.Options.UseFont = True
        Me.Master.Name = "Master"
        '
        'settings
        '
        Me.settings.Caption = "&Settings"
        Me.settings.Id = 126
        Me.settings.ImageOptions.Image = CType(resources.GetObject("settings.ImageOptions.Image"), System.Drawing.Image)
        Me.settings.ImageOptions.LargeImage = CType(resources.GetObject("settings.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.settings.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.settings.ItemAppearance.Normal.Options.UseFont = True
        LinkPersistInfo139 = New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ProfileInfo), New DevExpress.XtraBars.LinkPersistInfo(Me.DisplayInfo)}
        Me.settings.LinksPersistInfo.AddRange(LinkPersistInfo139)
        Me.settings.Name = "settings"
        '
        'ProfileInfo
        '
        Me.ProfileInfo.Caption = "&Profile Settings"
        Me.ProfileInfo.Id = 135
        Me.ProfileInfo.ImageOptions.Image = CType(resources.GetObject("ProfileInfo.ImageOptions.Image"), System.Drawing.Image)
        Me.ProfileInfo.ImageOptions.LargeImage = CType(resources.GetObject("ProfileInfo.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.ProfileInfo.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProfileInfo.ItemAppearance.Normal.Options.UseFont = True
        Me.ProfileInfo.Name = "ProfileInfo"
        '
        'DisplayInfo
        '
        Me.DisplayInfo.Caption = "&Display Settings"
        Me.DisplayInfo.Id = 136
        Me.DisplayInfo.ImageOptions.Image = CType(resources.GetObject("DisplayInfo.ImageOptions.Image"), System.Drawing.Image)
        Me.DisplayInfo.ImageOptions.LargeImage = CType(resources.GetObject("DisplayInfo.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.DisplayInfo.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisplayInfo.ItemAppearance.Normal.Options.UseFont = True
        Me.DisplayInfo.Name = "DisplayInfo"
        '
        'poasetup
        '
        Me.poasetup.Caption = "&POA Setup"
        Me.poasetup.Id = 127
        Me.poasetup.ImageOptions.Image = CType(resources.GetObject("poasetup.ImageOptions.Image"), System.Drawing.Image)
        Me.poasetup.ImageOptions.LargeImage = CType(resources.GetObject("poasetup.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.poasetup.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.poasetup.ItemAppearance.Normal.Options.UseFont = True
        LinkPersistInfo139 = New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cdslpoa), New DevExpress.XtraBars.LinkPersistInfo(Me.nsdlpoa)}
        Me.poasetup.LinksPersistInfo.AddRange(LinkPersistInfo139)
        Me.poasetup.Name = "poasetup"
        '
        'cdslpoa
        '
        Me.cdslpoa.Caption = "&CDSL POA"
        Me.cdslpoa.Id = 137
        Me.cdslpoa.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.cdslpoa.ItemAppearance.Normal.Options.UseFont = True
        Me.cdslpoa.Name = "cdslpoa"
        '
        'nsdlpoa
        '
        Me.nsdlpoa.Caption = "&NSDL POA"
        Me.nsdlpoa.Id = 138
        Me.nsdlpoa.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.nsdlpoa.ItemAppearance.Normal.Options.UseFont = True
        Me.nsdlpoa.Name = "nsdlpoa"
        '
        'clientsetting
        '
        Me.clientsetting.Caption = "&Client Setting"
        Me.clientsetting.Id = 128
        Me.clientsetting.ImageOptions.Image = CType(resources.GetObject("clientsetting.ImageOptions.Image"), System.Drawing.Image)
        Me.clientsetting.ImageOptions.LargeImage = CType(resources.GetObject("clientsetting.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.clientsetting.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clientsetting.ItemAppearance.Normal.Options.UseFont = True
        LinkPersistInfo139 = New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuforminventory), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuInOutMaster), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.MastInfo, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.Clientinfoforretransmit), New DevExpress.XtraBars.LinkPersistInfo(Me.ClientInfoforacchange), New DevExpress.XtraBars.LinkPersistInfo(Me.VerifyInfi, True), New DevExpress.XtraBars.LinkPersistInfo(Me.clverifyforretransm), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.mnuClientUnverify, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuClientUnverifyRetransmit), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuclverifyforbrokmodification), New DevExpress.XtraBars.LinkPersistInfo(Me.Transmit, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuClientRetransmit), New DevExpress.XtraBars.LinkPersistInfo(Me.mnucltransmitbrokmodification), New DevExpress.XtraBars.LinkPersistInfo(Me.menuclquery, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuAuditDetails, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuBrokslabverify), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuBrokslabtransmit), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuVerifyTransmit, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuReVerifyReTransmit), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuViewNSDLMultiDPRec), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuinstclmastnew, True)}
        Me.clientsetting.LinksPersistInfo.AddRange(LinkPersistInfo139)
        Me.clientsetting.Name = "clientsetting"
        '
        'mnuforminventory
        '
        Me.mnuforminventory.Caption = "&Application Forms Inventory"
        Me.mnuforminventory.Id = 297
        Me.mnuforminventory.ImageOptions.Image = CType(resources.GetObject("mnuforminventory.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuforminventory.ImageOptions.LargeImage = CType(resources.GetObject("mnuforminventory.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuforminventory.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuforminventory.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuforminventory.Name = "mnuforminventory"
        '
        'mnuInOutMaster
        '
        Me.mnuInOutMaster.Caption = "&Inward/Outward"
        Me.mnuInOutMaster.Id = 243
        Me.mnuInOutMaster.ImageOptions.Image = CType(resources.GetObject("mnuInOutMaster.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuInOutMaster.ImageOptions.LargeImage = CType(resources.GetObject("mnuInOutMaster.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuInOutMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuInOutMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuInOutMaster.Name = "mnuInOutMaster"
        '
        'MastInfo
        '
        Me.MastInfo.Caption = "&Client Master Setup"
        Me.MastInfo.Id = 140
        Me.MastInfo.ImageOptions.Image = CType(resources.GetObject("MastInfo.ImageOptions.Image"), System.Drawing.Image)
        Me.MastInfo.ImageOptions.LargeImage = CType(resources.GetObject("MastInfo.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.MastInfo.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.MastInfo.ItemAppearance.Normal.Options.UseFont = True
        Me.MastInfo.ItemAppearance.Normal.Options.UseImage = True
        Me.MastInfo.Name = "MastInfo"
        '
        'Clientinfoforretransmit
        '
        Me.Clientinfoforretransmit.Caption = "Client Master Setup for &Retransmission"
        Me.Clientinfoforretransmit.Id = 219
        Me.Clientinfoforretransmit.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Clientinfoforretransmit.ItemAppearance.Normal.Options.UseFont = True
        Me.Clientinfoforretransmit.Name = "Clientinfoforretransmit"
        '
        'ClientInfoforacchange
        '
        Me.ClientInfoforacchange.Caption = "Client Master Setup for &A/c Type Change"
        Me.ClientInfoforacchange.Id = 362
        Me.ClientInfoforacchange.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientInfoforacchange.ItemAppearance.Normal.Options.UseFont = True
        Me.ClientInfoforacchange.Name = "ClientInfoforacchange"
        '
        'VerifyInfi
        '
        Me.VerifyInfi.Caption = "Client &Verify"
        Me.VerifyInfi.Id = 141
        Me.VerifyInfi.ImageOptions.Image = CType(resources.GetObject("VerifyInfi.ImageOptions.Image"), System.Drawing.Image)
        Me.VerifyInfi.ImageOptions.LargeImage = CType(resources.GetObject("VerifyInfi.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.VerifyInfi.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerifyInfi.ItemAppearance.Normal.Options.UseFont = True
        Me.VerifyInfi.Name = "VerifyInfi"
        '
        'clverifyforretransm
        '
        Me.clverifyforretransm.Caption = "Client Verify &for Retransmit"
        Me.clverifyforretransm.Id = 327
        Me.clverifyforretransm.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clverifyforretransm.ItemAppearance.Normal.Options.UseFont = True
        Me.clverifyforretransm.Name = "clverifyforretransm"
        '
        'mnuClientUnverify
        '
        Me.mnuClientUnverify.Caption = "Client &Unverify"
        Me.mnuClientUnverify.Id = 197
        Me.mnuClientUnverify.ImageOptions.Image = CType(resources.GetObject("mnuClientUnverify.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuClientUnverify.ImageOptions.LargeImage = CType(resources.GetObject("mnuClientUnverify.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuClientUnverify.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuClientUnverify.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuClientUnverify.Name = "mnuClientUnverify"
        '
        'mnuClientUnverifyRetransmit
        '
        Me.mnuClientUnverifyRetransmit.Caption = "Client Unverify for Retransmission"
        Me.mnuClientUnverifyRetransmit.Id = 357
        Me.mnuClientUnverifyRetransmit.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuClientUnverifyRetransmit.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuClientUnverifyRetransmit.Name = "mnuClientUnverifyRetransmit"
        '
        'mnuclverifyforbrokmodification
        '
        Me.mnuclverifyforbrokmodification.Caption = "Client Verify for Brokerage Modification"
        Me.mnuclverifyforbrokmodification.Id = 339
        Me.mnuclverifyforbrokmodification.ItemAppearance.Disabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuclverifyforbrokmodification.ItemAppearance.Disabled.Options.UseFont = True
        Me.mnuclverifyforbrokmodification.ItemAppearance.Hovered.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuclverifyforbrokmodification.ItemAppearance.Hovered.Options.UseFont = True
        Me.mnuclverifyforbrokmodification.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuclverifyforbrokmodification.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuclverifyforbrokmodification.ItemAppearance.Pressed.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuclverifyforbrokmodification.ItemAppearance.Pressed.Options.UseFont = True
        Me.mnuclverifyforbrokmodification.Name = "mnuclverifyforbrokmodification"
        '
        'Transmit
        '
        Me.Transmit.Caption = "Client &Transmit"
        Me.Transmit.Id = 143
        Me.Transmit.ImageOptions.Image = CType(resources.GetObject("Transmit.ImageOptions.Image"), System.Drawing.Image)
        Me.Transmit.ImageOptions.LargeImage = CType(resources.GetObject("Transmit.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Transmit.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.Transmit.ItemAppearance.Normal.Options.UseFont = True
        Me.Transmit.Name = "Transmit"
        '
        'mnuClientRetransmit
        '
        Me.mnuClientRetransmit.Caption = "Client R&e-Transmit"
        Me.mnuClientRetransmit.Id = 198
        Me.mnuClientRetransmit.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuClientRetransmit.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuClientRetransmit.Name = "mnuClientRetransmit"
        '
        'mnucltransmitbrokmodification
        '
        Me.mnucltransmitbrokmodification.Caption = "Client Transmit for Brokerage Modification"
        Me.mnucltransmitbrokmodification.Id = 338
        Me.mnucltransmitbrokmodification.ItemAppearance.Disabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnucltransmitbrokmodification.ItemAppearance.Disabled.Options.UseFont = True
        Me.mnucltransmitbrokmodification.ItemAppearance.Hovered.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnucltransmitbrokmodification.ItemAppearance.Hovered.Options.UseFont = True
        Me.mnucltransmitbrokmodification.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnucltransmitbrokmodification.ItemAppearance.Normal.Options.UseFont = True
        Me.mnucltransmitbrokmodification.ItemAppearance.Pressed.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnucltransmitbrokmodification.ItemAppearance.Pressed.Options.UseFont = True
        Me.mnucltransmitbrokmodification.Name = "mnucltransmitbrokmodification"
        '
        'menuclquery
        '
        Me.menuclquery.Caption = "Client &Query"
        Me.menuclquery.Id = 218
        Me.menuclquery.ImageOptions.Image = CType(resources.GetObject("menuclquery.ImageOptions.Image"), System.Drawing.Image)
        Me.menuclquery.ImageOptions.LargeImage = CType(resources.GetObject("menuclquery.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.menuclquery.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuclquery.ItemAppearance.Normal.Options.UseFont = True
        Me.menuclquery.Name = "menuclquery"
        '
        'mnuAuditDetails
        '
        Me.mnuAuditDetails.Caption = "Client Au&dit Details"
        Me.mnuAuditDetails.Id = 328
        Me.mnuAuditDetails.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuAuditDetails.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuAuditDetails.Name = "mnuAuditDetails"
        Me.mnuAuditDetails.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
        '
        'mnuBrokslabverify
        '
        Me.mnuBrokslabverify.Caption = "&Brokerage Slab Verify"
        Me.mnuBrokslabverify.Id = 330
        Me.mnuBrokslabverify.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuBrokslabverify.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuBrokslabverify.Name = "mnuBrokslabverify"
        '
        'mnuBrokslabtransmit
        '
        Me.mnuBrokslabtransmit.Caption = "Brokerage &Slab Transmit"
        Me.mnuBrokslabtransmit.Id = 331
        Me.mnuBrokslabtransmit.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuBrokslabtransmit.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuBrokslabtransmit.Name = "mnuBrokslabtransmit"
        '
        'mnuVerifyTransmit
        '
        Me.mnuVerifyTransmit.Caption = "Client Verify Transmit"
        Me.mnuVerifyTransmit.Id = 601
        Me.mnuVerifyTransmit.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuVerifyTransmit.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuVerifyTransmit.Name = "mnuVerifyTransmit"
        '
        'mnuReVerifyReTransmit
        '
        Me.mnuReVerifyReTransmit.Caption = "Client ReVerify ReTransmit"
        Me.mnuReVerifyReTransmit.Id = 602
        Me.mnuReVerifyReTransmit.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuReVerifyReTransmit.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuReVerifyReTransmit.Name = "mnuReVerifyReTransmit"
        '
        'mnuViewNSDLMultiDPRec
        '
        Me.mnuViewNSDLMultiDPRec.Caption = "View Nsdl MultiDP Record"
        Me.mnuViewNSDLMultiDPRec.Id = 623
        Me.mnuViewNSDLMultiDPRec.ItemAppearance.Disabled.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuViewNSDLMultiDPRec.ItemAppearance.Disabled.Options.UseFont = True
        Me.mnuViewNSDLMultiDPRec.ItemAppearance.Hovered.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuViewNSDLMultiDPRec.ItemAppearance.Hovered.Options.UseFont = True
        Me.mnuViewNSDLMultiDPRec.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuViewNSDLMultiDPRec.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuViewNSDLMultiDPRec.ItemAppearance.Pressed.Font = New System.Drawing.Font("Bookman Old Style", 7.5!)
        Me.mnuViewNSDLMultiDPRec.ItemAppearance.Pressed.Options.UseFont = True
        Me.mnuViewNSDLMultiDPRec.Name = "mnuViewNSDLMultiDPRec"
        Me.mnuViewNSDLMultiDPRec.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
        '
        'mnuinstclmastnew
        '
        Me.mnuinstclmastnew.Caption = "Institutional Client Master"
        Me.mnuinstclmastnew.Id = 720
        Me.mnuinstclmastnew.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuinstclmastnew.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuinstclmastnew.Name = "mnuinstclmastnew"
        '
        'scanning
        '
        Me.scanning.Caption = "Sca&nning"
        Me.scanning.Id = 129
        Me.scanning.ImageOptions.Image = CType(resources.GetObject("scanning.ImageOptions.Image"), System.Drawing.Image)
        Me.scanning.ImageOptions.LargeImage = CType(resources.GetObject("scanning.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.scanning.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.scanning.ItemAppearance.Normal.Options.UseFont = True
        LinkPersistInfo139 = New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuScan), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuScandoc), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUploadDocuments), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuScanImportSign, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuModifyUploadDocuments)}
        Me.scanning.LinksPersistInfo.AddRange(LinkPersistInfo139)
        Me.scanning.Name = "scanning"
        '
        'mnuScan
        '
        Me.mnuScan.Caption = "&Signature Scanning"
        Me.mnuScan.Id = 144
        Me.mnuScan.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuScan.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuScan.Name = "mnuScan"
        Me.mnuScan.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
        '
        'mnuScandoc
        '
        Me.mnuScandoc.Caption = "Scanned &Documents"
        Me.mnuScandoc.Id = 145
        Me.mnuScandoc.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuScandoc.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuScandoc.Name = "mnuScandoc"
        '
        'mnuUploadDocuments
        '
        Me.mnuUploadDocuments.Caption = "Upload And View Documents"
        Me.mnuUploadDocuments.Id = 600
        Me.mnuUploadDocuments.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuUploadDocuments.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuUploadDocuments.Name = "mnuUploadDocuments"
        '
        'mnuScanImportSign
        '
        Me.mnuScanImportSign.Caption = "Scan And Import Signature"
        Me.mnuScanImportSign.Id = 605
        Me.mnuScanImportSign.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuScanImportSign.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuScanImportSign.Name = "mnuScanImportSign"
        '
        'mnuModifyUploadDocuments
        '
        Me.mnuModifyUploadDocuments.Caption = "Modify Upload and View Document"
        Me.mnuModifyUploadDocuments.Id = 606
        Me.mnuModifyUploadDocuments.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuModifyUploadDocuments.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuModifyUploadDocuments.Name = "mnuModifyUploadDocuments"
        '
        'OtherMaster
        '
        Me.OtherMaster.Caption = "&Other Master"
        Me.OtherMaster.Id = 132
        Me.OtherMaster.ImageOptions.Image = CType(resources.GetObject("OtherMaster.ImageOptions.Image"), System.Drawing.Image)
        Me.OtherMaster.ImageOptions.LargeImage = CType(resources.GetObject("OtherMaster.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.OtherMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.OtherMaster.ItemAppearance.Normal.Options.UseFont = True
        LinkPersistInfo139 = New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.mIntroducer, False), New DevExpress.XtraBars.LinkPersistInfo(Me.mnureason), New DevExpress.XtraBars.LinkPersistInfo(Me.verifyMaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnecommbrmaster, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCouriermast)}
        Me.OtherMaster.LinksPersistInfo.AddRange(LinkPersistInfo139)
        Me.OtherMaster.Name = "OtherMaster"
        '
        'mIntroducer
        '
        Me.mIntroducer.Caption = "&Introducer Master"
        Me.mIntroducer.Id = 151
        Me.mIntroducer.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mIntroducer.ItemAppearance.Normal.Options.UseFont = True
        Me.mIntroducer.Name = "mIntroducer"
        Me.mIntroducer.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInRuntime
        '
        'mnureason
        '
        Me.mnureason.Caption = "&Reason Master"
        Me.mnureason.Id = 152
        Me.mnureason.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnureason.ItemAppearance.Normal.Options.UseFont = True
        Me.mnureason.Name = "mnureason"
        '
        'verifyMaster
        '
        Me.verifyMaster.Caption = "&Verifyer Master"
        Me.verifyMaster.Id = 153
        Me.verifyMaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.verifyMaster.ItemAppearance.Normal.Options.UseFont = True
        Me.verifyMaster.Name = "verifyMaster"
        '
        'mnecommbrmaster
        '
        Me.mnecommbrmaster.Caption = "Common &Branch Master"
        Me.mnecommbrmaster.Id = 178
        Me.mnecommbrmaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnecommbrmaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnecommbrmaster.Name = "mnecommbrmaster"
        '
        'mnuCouriermast
        '
        Me.mnuCouriermast.Caption = "&Courier Master"
        Me.mnuCouriermast.Id = 228
        Me.mnuCouriermast.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCouriermast.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuCouriermast.Name = "mnuCouriermast"
        '
        'Franking
        '
        Me.Franking.Caption = "&Franking"
        Me.Franking.Id = 133
        Me.Franking.ImageOptions.Image = CType(resources.GetObject("Franking.ImageOptions.Image"), System.Drawing.Image)
        Me.Franking.ImageOptions.LargeImage = CType(resources.GetObject("Franking.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.Franking.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.Franking.ItemAppearance.Normal.Options.UseFont = True
        LinkPersistInfo139 = New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuSendFranking), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuReceiveFranking), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUnFranking)}
        Me.Franking.LinksPersistInfo.AddRange(LinkPersistInfo139)
        Me.Franking.Name = "Franking"
        '
        'mnuSendFranking
        '
        Me.mnuSendFranking.Caption = "&Send for Franking"
        Me.mnuSendFranking.Id = 154
        Me.mnuSendFranking.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuSendFranking.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuSendFranking.Name = "mnuSendFranking"
        '
        'mnuReceiveFranking
        '
        Me.mnuReceiveFranking.Caption = "&Received from Franking"
        Me.mnuReceiveFranking.Id = 155
        Me.mnuReceiveFranking.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuReceiveFranking.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuReceiveFranking.Name = "mnuReceiveFranking"
        '
        'mnuUnFranking
        '
        Me.mnuUnFranking.Caption = "Re&voke Franking"
        Me.mnuUnFranking.Id = 156
        Me.mnuUnFranking.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuUnFranking.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuUnFranking.Name = "mnuUnFranking"
        Me.mnuUnFranking.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
        '
        'mnuformtracker
        '
        Me.mnuformtracker.Caption = "Form &Tracker"
        Me.mnuformtracker.Id = 232
        Me.mnuformtracker.ImageOptions.Image = CType(resources.GetObject("mnuformtracker.ImageOptions.Image"), System.Drawing.Image)
        Me.mnuformtracker.ImageOptions.LargeImage = CType(resources.GetObject("mnuformtracker.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.mnuformtracker.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuformtracker.ItemAppearance.Normal.Options.UseFont = True
        LinkPersistInfo139 = New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuFormtrackerfordispatch), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuFormtrackerforreceipt)}
        Me.mnuformtracker.LinksPersistInfo.AddRange(LinkPersistInfo139)
        Me.mnuformtracker.Name = "mnuformtracker"
        '
        'mnuFormtrackerfordispatch
        '
        Me.mnuFormtrackerfordispatch.Caption = "Form Tracker for H.O. &Dispatched"
        Me.mnuFormtrackerfordispatch.Id = 233
        Me.mnuFormtrackerfordispatch.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuFormtrackerfordispatch.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuFormtrackerfordispatch.Name = "mnuFormtrackerfordispatch"
        '
        'mnuFormtrackerforreceipt
        '
        Me.mnuFormtrackerforreceipt.Caption = "Form Tracker for HO &Received"
        Me.mnuFormtrackerforreceipt.Id = 234
        Me.mnuFormtrackerforreceipt.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuFormtrackerforreceipt.ItemAppearance.Normal.Options.UseFont = True
        Me.mnuFormtrackerforreceipt.Name = "mnuFormtrackerforreceipt"
        '
        'menuMasterSpecific
        '
        Me.menuMasterSpecific.Caption = "Co&mpany Specific Details"
        Me.menuMasterSpecific.Id = 134
        Me.menuMasterSpecific.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.menuMasterSpecific.ItemAppearance.Normal.Options.UseFont = True
        LinkPersistInfo139 = New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUtiDoc), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuProduct), New DevExpress.XtraBars.LinkPersistInfo(Me.mnulocation), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuSource), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuagent, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuEmployee), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNorbenoProfile, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNorbenoDSA), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNorbenoDST), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNorbenoAgent), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNorbenoDealer, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNorbenoTeamleaderdst), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNorbenoFranchisee, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuutioccupation), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNorbenoICMSDst), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuNorbenoTeamLeaderAgent, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuidbiagentcategory), New DevExpress.XtraBars.LinkPersistInfo(Me.mnujrgschmmaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuProfileMaster, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuRiskReasonMaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuAccCategoryMaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCDDDocMaster, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUTISuspensionMaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuBillCategoryMaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuPortfolioMaster, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUTIRMMaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCIPScoreBranchMaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCALTENEXSpecificMast, True)}
        Me.menuMasterSpecific.LinksPersistInfo.AddRange(LinkPersistInfo139)
        Me.menuMasterSpecific.MenuAppearance.AppearanceMenu.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuMasterSpecific.MenuAppearance.AppearanceMenu.Normal.Options.UseFont = True
        Me.menuMasterSpecific.MenuAppearance.MenuBar.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuMasterSpecific.MenuAppearance.MenuBar.Options.UseFont = True
        Me.menuMasterSpecific.MenuAppearance.MenuCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuMasterSpecific.MenuAppearance.MenuCaption.Options.UseFont = True
        Me.menuMasterSpecific.MenuAppearance.SideStrip.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuMasterSpecific.MenuAppearance.SideStrip.Options.UseFont = True
        Me.menuMasterSpecific.MenuAppearance.SideStripNonRecent.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuMasterSpecific.MenuAppearance.SideStripNonRecent.Options.UseFont = True
        Me.menuMasterSpecific.Name = "menuMasterSpecific"
        '
        'mnuUtiDoc
        '
        Me.mnuUtiDoc.Caption = "&Documents"
        Me.mnuUtiDoc.Id = 157
        Me.mnuUtiDoc.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnuUtiDoc.ItemAppearance.Normal.Options.UseFont = True
        LinkPersistInfo139 = New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnudocmaster), New DevExpress.XtraBars.LinkPersistInfo(Me.mnudocproofmaster)}
        Me.mnuUtiDoc.LinksPersistInfo.AddRange(LinkPersistInfo139)
        Me.mnuUtiDoc.Name = "mnuUtiDoc"
        '
        'mnudocmaster
        '
        Me.mnudocmaster.Caption = "Document &Master"
        Me.mnudocmaster.Id = 180
        Me.mnudocmaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnudocmaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnudocmaster.Name = "mnudocmaster"
        '
        'mnudocproofmaster
        '
        Me.mnudocproofmaster.Caption = "Document &Proof Master"
        Me.mnudocproofmaster.Id = 184
        Me.mnudocproofmaster.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.mnudocproofmaster.ItemAppearance.Normal.Options.UseFont = True
        Me.mnudocproofmaster.Name = "mnudocproofmaster"
        '
        'mnuProduct
        '
        Me.mnuProduct.Caption = "&Product"
        Me.mnuProduct.Id = 158
    End Sub

End Class

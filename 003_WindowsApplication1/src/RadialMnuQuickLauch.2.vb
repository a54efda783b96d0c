' A DevExpress radial menu that works as a quick launcher over a parent MDI form: each item, once
' a per-user permission lookup allows it, runs the matching command on the frmMenu parent through
' PerformClick. Assigning ParentForm hooks that form's Activated, Deactivate and MdiChildActivate
' events. When a BarManager is attached, OnManagerChanged builds the images and items once,
' registers them with the manager and lays out the menu. The popup is centred on the parent's
' first recorded bounds while no MDI child is tracked, hidden while any tracked child exists, and
' shown again when the last tracked child closes after a confirmation prompt.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Ribbon

Public Class RadialMnuQuickLauch
    Inherits DevExpress.XtraBars.Ribbon.RadialMenu
    Implements IDisposable

    ''' <summary>
    ''' Owns the ImageCollection created in InitializeComponent, so disposing it in Dispose also
    ''' releases the menu images.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Typed view of ParentForm, set only when the assigned form is a frmMenu. Every item click
    ''' handler calls members on it, so it must be set before any item is clicked.
    ''' </summary>
    Private MenuForm As frmMenu

    ''' <summary>
    ''' Set by the centre glyph click handler on RadialMnuWnd.
    ''' </summary>
    Private CenterClick As Boolean
    ''' <summary>
    ''' Lets ShowRadialMenu open the popup even while the parent still lists MDI children. It is set
    ''' True when the last tracked child closes and False whenever a tracked child exists.
    ''' </summary>
    Private showRadial As Boolean

    ''' <summary>
    ''' Shared by every instance of this class. It holds each MDI child seen activating, compared by
    ''' reference, until that child's close is confirmed.
    ''' </summary>
    Friend Shared ActiveFormList As New List(Of Form)

    ''' <summary>
    ''' The setter writes the WithEvents field _ParentForm, so the Handles clauses below move from
    ''' the old form to the new one. A value that is not a frmMenu leaves MenuForm holding whatever
    ''' it held before.
    ''' </summary>
    Public Property ParentForm As Form
        Get
            Return _ParentForm
        End Get
        Set(value As Form)
            If TypeOf value Is frmMenu Then MenuForm = TryCast(value, frmMenu)
            _ParentForm = value
        End Set
    End Property

    ''' <summary>
    ''' The list is filled on the first read that finds it empty and is returned as-is after that.
    ''' </summary>
    Public ReadOnly Property MenuItems As List(Of BarItem)
        Get
            AssignAllMenuItems()
            Return MnuItems
        End Get
    End Property

    Friend Sub ShowRadialMenu()
        ' Shows only when the popup is hidden and either showRadial is True or the parent has no
        ' MDI children. Example: hidden, showRadial False, two children open gives an early
        ' return; with zero children it shows.
        If Visible OrElse Not (showRadial Or Me.ParentForm.MdiChildren.Count = 0) Then Return
        Dim myRect As New Point(Me.moPntFrmMenu.X, Me.moPntFrmMenu.Y)
        ' Centres horizontally and slightly below centre on the recorded parent bounds. Example:
        ' bounds (100, 50, 800, 600) give (100 + 400, 50 + 325) = (500, 375).
        myRect.Offset(CInt(Me.moPntFrmMenu.Width / 2), CInt((Me.moPntFrmMenu.Height + 50) / 2))
        Me.ShowPopup(myRect, True)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RadialMnuQuickLauch))
        Me.ImgCollectionRadial = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.ImgCollectionRadial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'ImgCollectionRadial
        '
        Me.ImgCollectionRadial.ImageSize = New System.Drawing.Size(28, 28)
        Me.ImgCollectionRadial.ImageStream = CType(resources.GetObject("ImgCollectionRadial.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgCollectionRadial.InsertGalleryImage("Verify", "images/actions/addfile_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/addfile_32x32.png"), 0)
        Me.ImgCollectionRadial.Images.SetKeyName(0, "Verify")
        Me.ImgCollectionRadial.InsertGalleryImage("Exit", "images/actions/cancel_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/cancel_32x32.png"), 1)
        Me.ImgCollectionRadial.Images.SetKeyName(1, "Exit")
        Me.ImgCollectionRadial.InsertGalleryImage("Unverify", "images/actions/deletelist_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/deletelist_32x32.png"), 2)
        Me.ImgCollectionRadial.Images.SetKeyName(2, "Unverify")
        Me.ImgCollectionRadial.InsertGalleryImage("Retransmit", "images/actions/refresh_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh_32x32.png"), 3)
        Me.ImgCollectionRadial.Images.SetKeyName(3, "Retransmit")
        Me.ImgCollectionRadial.InsertGalleryImage("Transmit", "images/actions/refresh2_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh2_32x32.png"), 4)
        Me.ImgCollectionRadial.Images.SetKeyName(4, "Transmit")
        Me.ImgCollectionRadial.InsertGalleryImage("Display", "images/actions/show_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/show_32x32.png"), 5)
        Me.ImgCollectionRadial.Images.SetKeyName(5, "Display")
        Me.ImgCollectionRadial.InsertGalleryImage("Scanning", "images/chart/previewchart_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/chart/previewchart_32x32.png"), 6)
        Me.ImgCollectionRadial.Images.SetKeyName(6, "Scanning")
        Me.ImgCollectionRadial.InsertGalleryImage("MenuLevel", "images/navigation/documentmap_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/navigation/documentmap_32x32.png"), 7)
        Me.ImgCollectionRadial.Images.SetKeyName(7, "MenuLevel")
        Me.ImgCollectionRadial.InsertGalleryImage("NewUser", "images/people/assignto_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/people/assignto_32x32.png"), 8)
        Me.ImgCollectionRadial.Images.SetKeyName(8, "NewUser")
        Me.ImgCollectionRadial.InsertGalleryImage("ClientMaster", "images/people/customer_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/people/customer_32x32.png"), 9)
        Me.ImgCollectionRadial.Images.SetKeyName(9, "ClientMaster")
        Me.ImgCollectionRadial.InsertGalleryImage("UserSetting", "images/people/publicfix_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/people/publicfix_32x32.png"), 10)
        Me.ImgCollectionRadial.Images.SetKeyName(10, "UserSetting")
        Me.ImgCollectionRadial.InsertGalleryImage("CommonBranch", "images/people/team_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/people/team_32x32.png"), 11)
        Me.ImgCollectionRadial.Images.SetKeyName(11, "CommonBranch")
        Me.ImgCollectionRadial.InsertGalleryImage("Setting", "images/programming/technology_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/programming/technology_32x32.png"), 12)
        Me.ImgCollectionRadial.Images.SetKeyName(12, "Setting")
        Me.ImgCollectionRadial.InsertGalleryImage("Report", "images/reports/report_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/reports/report_32x32.png"), 13)
        Me.ImgCollectionRadial.Images.SetKeyName(13, "Report")
        Me.ImgCollectionRadial.InsertGalleryImage("ChangePwd", "images/setup/properties_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/setup/properties_32x32.png"), 14)
        Me.ImgCollectionRadial.Images.SetKeyName(14, "ChangePwd")
        Me.ImgCollectionRadial.InsertGalleryImage("Master", "images/support/template_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/support/template_32x32.png"), 15)
        Me.ImgCollectionRadial.Images.SetKeyName(15, "Master")
        Me.ImgCollectionRadial.InsertGalleryImage("Document", "images/actions/new_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/new_32x32.png"), 16)
        Me.ImgCollectionRadial.Images.SetKeyName(16, "Document")
        Me.ImgCollectionRadial.InsertGalleryImage("Signature", "images/edit/edit_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/edit/edit_32x32.png"), 17)
        Me.ImgCollectionRadial.Images.SetKeyName(17, "Signature")
        CType(Me.ImgCollectionRadial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.rdlMnuClMast = New DevExpress.XtraBars.BarButtonItem()
        Me.rdlMnuVerify = New DevExpress.XtraBars.BarButtonItem()
        Me.rdlMnuUnVerify = New DevExpress.XtraBars.BarButtonItem()
        Me.rdlMnuTransmit = New DevExpress.XtraBars.BarButtonItem()
        Me.rdlMnuReTransmit = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
        Me.rdlMnuSetting_Display = New DevExpress.XtraBars.BarButtonItem()
        Me.rdlMnuSetting_Profile = New DevExpress.XtraBars.BarButtonItem()
        Me.rdlMnuSetting_ComBranch = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem3 = New DevExpress.XtraBars.BarSubItem()
        Me.rdlMnuUserSetting_NewUser = New DevExpress.XtraBars.BarButtonItem()
        Me.rdlMnuUserSetting_MnuLevel = New DevExpress.XtraBars.BarButtonItem()
        Me.rdlMnuUserSetting_ChangePwd = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem4 = New DevExpress.XtraBars.BarSubItem()
        Me.rdlMnuReport_Master = New DevExpress.XtraBars.BarButtonItem()
        Me.rdlMnuReport_Verify = New DevExpress.XtraBars.BarButtonItem()
        Me.rdlMnuReport_UnVerify = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem5 = New DevExpress.XtraBars.BarSubItem()
        Me.rdlMnuScanning_Sign = New DevExpress.XtraBars.BarButtonItem()
        Me.rdlMnuScanning_Doc = New DevExpress.XtraBars.BarButtonItem()
    End Sub

    ''' <summary>
    ''' Must run after InitializeComponent, because every glyph is looked up by the key names given
    ''' to ImgCollectionRadial there. Each Tag matches the name of the frmMenu member that the
    ''' item's click handler performs.
    ''' </summary>
    Private Sub CreateMenu()
        '
        'rdlMnuClMast
        '
        Me.rdlMnuClMast.Caption = "&Client Master"
        ' Images(key) works only with a name registered through SetKeyName in InitializeComponent.
        Me.rdlMnuClMast.Glyph = Me.ImgCollectionRadial.Images("ClientMaster")
        Me.rdlMnuClMast.Id = 483
        Me.rdlMnuClMast.Name = "rdlMnuClMast"
        Me.rdlMnuClMast.Tag = "MastInfo"
        '
        'rdlMnuVerify
        '
        Me.rdlMnuVerify.Caption = "Verify"
        Me.rdlMnuVerify.Glyph = Me.ImgCollectionRadial.Images("Verify")
        Me.rdlMnuVerify.Id = 484
        Me.rdlMnuVerify.Name = "rdlMnuVerify"
        Me.rdlMnuVerify.Tag = "VerifyInfi"
        '
        'rdlMnuUnVerify
        '
        Me.rdlMnuUnVerify.Caption = "Un-Verify"
        Me.rdlMnuUnVerify.Glyph = CType(Me.ImgCollectionRadial.Images("Unverify"), System.Drawing.Image)
        Me.rdlMnuUnVerify.Id = 485
        Me.rdlMnuUnVerify.Name = "rdlMnuUnVerify"
        Me.rdlMnuUnVerify.Tag = "mnuClientUnverify"
        '
        'rdlMnuTransmit
        '
        Me.rdlMnuTransmit.Caption = "Transmit"
        Me.rdlMnuTransmit.Glyph = CType(Me.ImgCollectionRadial.Images("Transmit"), System.Drawing.Image)
        Me.rdlMnuTransmit.Id = 486
        Me.rdlMnuTransmit.Name = "rdlMnuTransmit"
        Me.rdlMnuTransmit.Tag = "Transmit"
        '
        'rdlMnuReTransmit
        '
        Me.rdlMnuReTransmit.Caption = "ReTransmit"
        Me.rdlMnuReTransmit.Glyph = CType(Me.ImgCollectionRadial.Images("Retransmit"), System.Drawing.Image)
        Me.rdlMnuReTransmit.Id = 487
        Me.rdlMnuReTransmit.Name = "rdlMnuReTransmit"
        Me.rdlMnuReTransmit.Tag = "mnuClientRetransmit"
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "Settings"
        Me.BarSubItem1.Glyph = CType(Me.ImgCollectionRadial.Images("Setting"), System.Drawing.Image)
        Me.BarSubItem1.Id = 492
        Me.BarSubItem1.LargeGlyph = CType(Me.ImgCollectionRadial.Images("Setting"), System.Drawing.Image)
        ' The children listed here form the ring shown when the Settings submenu is opened.
        Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.rdlMnuSetting_Display), New DevExpress.XtraBars.LinkPersistInfo(Me.rdlMnuSetting_Profile), New DevExpress.XtraBars.LinkPersistInfo(Me.rdlMnuSetting_ComBranch)})
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'rdlMnuSetting_Display
        '
        Me.rdlMnuSetting_Display.Caption = "Display"
        Me.rdlMnuSetting_Display.Glyph = CType(Me.ImgCollectionRadial.Images("Display"), System.Drawing.Image)
        Me.rdlMnuSetting_Display.Id = 496
        Me.rdlMnuSetting_Display.Name = "rdlMnuSetting_Display"
        Me.rdlMnuSetting_Display.Tag = "DisplayInfo"
        '
        'rdlMnuSetting_Profile
        '
        Me.rdlMnuSetting_Profile.Caption = "Profile"
        ' Profile reuses the "Document" image, the same one used by the Scanning Document item.
        Me.rdlMnuSetting_Profile.Glyph = CType(Me.ImgCollectionRadial.Images("Document"), System.Drawing.Image)
        Me.rdlMnuSetting_Profile.Id = 497
        Me.rdlMnuSetting_Profile.Name = "rdlMnuSetting_Profile"
        Me.rdlMnuSetting_Profile.Tag = "ProfileInfo"
        '
        'rdlMnuSetting_ComBranch
        '
        Me.rdlMnuSetting_ComBranch.Caption = "Common Branch"
        Me.rdlMnuSetting_ComBranch.Glyph = CType(Me.ImgCollectionRadial.Images("CommonBranch"), System.Drawing.Image)
        Me.rdlMnuSetting_ComBranch.Id = 498
        Me.rdlMnuSetting_ComBranch.Name = "rdlMnuSetting_ComBranch"
        Me.rdlMnuSetting_ComBranch.Tag = "mnecommbrmaster"
        '
        'BarSubItem3
        '
        Me.BarSubItem3.Caption = "User Settings"
        Me.BarSubItem3.Glyph = CType(Me.ImgCollectionRadial.Images("UserSetting"), System.Drawing.Image)
        Me.BarSubItem3.Id = 493
        Me.BarSubItem3.LargeGlyph = CType(Me.ImgCollectionRadial.Images("UserSetting"), System.Drawing.Image)
        Me.BarSubItem3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.rdlMnuUserSetting_NewUser), New DevExpress.XtraBars.LinkPersistInfo(Me.rdlMnuUserSetting_MnuLevel), New DevExpress.XtraBars.LinkPersistInfo(Me.rdlMnuUserSetting_ChangePwd)})
        Me.BarSubItem3.Name = "BarSubItem3"
        '
        'rdlMnuUserSetting_NewUser
        '
        Me.rdlMnuUserSetting_NewUser.Caption = "New User"
        Me.rdlMnuUserSetting_NewUser.Glyph = CType(Me.ImgCollectionRadial.Images("NewUser"), System.Drawing.Image)
        Me.rdlMnuUserSetting_NewUser.Id = 499
        Me.rdlMnuUserSetting_NewUser.Name = "rdlMnuUserSetting_NewUser"
        Me.rdlMnuUserSetting_NewUser.Tag = "mnUser"
        '
        'rdlMnuUserSetting_MnuLevel
        '
        Me.rdlMnuUserSetting_MnuLevel.Caption = "Menu Level"
        Me.rdlMnuUserSetting_MnuLevel.Glyph = CType(Me.ImgCollectionRadial.Images("MenuLevel"), System.Drawing.Image)
        Me.rdlMnuUserSetting_MnuLevel.Id = 500
        Me.rdlMnuUserSetting_MnuLevel.LargeGlyph = CType(Me.ImgCollectionRadial.Images("MenuLevel"), System.Drawing.Image)
        Me.rdlMnuUserSetting_MnuLevel.Name = "rdlMnuUserSetting_MnuLevel"
        Me.rdlMnuUserSetting_MnuLevel.Tag = "mnusetmenulevel"
        '
        'rdlMnuUserSetting_ChangePwd
        '
        Me.rdlMnuUserSetting_ChangePwd.Caption = "Change Password"
        Me.rdlMnuUserSetting_ChangePwd.Glyph = CType(Me.ImgCollectionRadial.Images("ChangePwd"), System.Drawing.Image)
        Me.rdlMnuUserSetting_ChangePwd.Id = 501
        Me.rdlMnuUserSetting_ChangePwd.LargeGlyph = CType(Me.ImgCollectionRadial.Images("ChangePwd"), System.Drawing.Image)
        Me.rdlMnuUserSetting_ChangePwd.Name = "rdlMnuUserSetting_ChangePwd"
        Me.rdlMnuUserSetting_ChangePwd.Tag = "mnuChgPassword"
        '
        'BarSubItem4
        '
        Me.BarSubItem4.Caption = "Reports"
        Me.BarSubItem4.Glyph = CType(Me.ImgCollectionRadial.Images("Master"), System.Drawing.Image)
        Me.BarSubItem4.Id = 494
        Me.BarSubItem4.LargeGlyph = CType(Me.ImgCollectionRadial.Images("Master"), System.Drawing.Image)
        Me.BarSubItem4.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.rdlMnuReport_Master), New DevExpress.XtraBars.LinkPersistInfo(Me.rdlMnuReport_Verify), New DevExpress.XtraBars.LinkPersistInfo(Me.rdlMnuReport_UnVerify)})
        Me.BarSubItem4.Name = "BarSubItem4"
        '
        'rdlMnuReport_Master
        '
        Me.rdlMnuReport_Master.Caption = "Master"
        Me.rdlMnuReport_Master.Glyph = CType(Me.ImgCollectionRadial.Images("Master"), System.Drawing.Image)
        Me.rdlMnuReport_Master.Id = 502
        Me.rdlMnuReport_Master.Name = "rdlMnuReport_Master"
        Me.rdlMnuReport_Master.Tag = "mnurptClmast"
        '
        'rdlMnuReport_Verify
        '
        Me.rdlMnuReport_Verify.Caption = "Verify"
        Me.rdlMnuReport_Verify.Glyph = CType(Me.ImgCollectionRadial.Images("Verify"), System.Drawing.Image)
        Me.rdlMnuReport_Verify.Id = 503
        Me.rdlMnuReport_Verify.Name = "rdlMnuReport_Verify"
        Me.rdlMnuReport_Verify.Tag = "mnurptverify"
        '
        'rdlMnuReport_UnVerify
        '
        Me.rdlMnuReport_UnVerify.Caption = "Un-Verify"
        Me.rdlMnuReport_UnVerify.Glyph = CType(Me.ImgCollectionRadial.Images("Unverify"), System.Drawing.Image)
        Me.rdlMnuReport_UnVerify.Id = 504
        Me.rdlMnuReport_UnVerify.Name = "rdlMnuReport_UnVerify"
        Me.rdlMnuReport_UnVerify.Tag = "mnurptnverify"
        '
        'BarSubItem5
        '
        Me.BarSubItem5.Caption = "Scanning"
        Me.BarSubItem5.Glyph = CType(Me.ImgCollectionRadial.Images("Scanning"), System.Drawing.Image)
        Me.BarSubItem5.Id = 495
        Me.BarSubItem5.LargeGlyph = CType(Me.ImgCollectionRadial.Images("Scanning"), System.Drawing.Image)
        Me.BarSubItem5.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.rdlMnuScanning_Sign), New DevExpress.XtraBars.LinkPersistInfo(Me.rdlMnuScanning_Doc)})
        Me.BarSubItem5.Name = "BarSubItem5"
        '
        'rdlMnuScanning_Sign
        '
        Me.rdlMnuScanning_Sign.Caption = "Signature"
        Me.rdlMnuScanning_Sign.Glyph = CType(Me.ImgCollectionRadial.Images("Signature"), System.Drawing.Image)
        Me.rdlMnuScanning_Sign.Id = 505
        Me.rdlMnuScanning_Sign.LargeGlyph = CType(Me.ImgCollectionRadial.Images("Signature"), System.Drawing.Image)
        Me.rdlMnuScanning_Sign.Name = "rdlMnuScanning_Sign"
        Me.rdlMnuScanning_Sign.Tag = "mnuScan"
        '
        'rdlMnuScanning_Doc
        '
        Me.rdlMnuScanning_Doc.Caption = "Document"
        Me.rdlMnuScanning_Doc.Glyph = CType(Me.ImgCollectionRadial.Images("Document"), System.Drawing.Image)
        Me.rdlMnuScanning_Doc.Id = 506
        Me.rdlMnuScanning_Doc.LargeGlyph = CType(Me.ImgCollectionRadial.Images("Document"), System.Drawing.Image)
        Me.rdlMnuScanning_Doc.Name = "rdlMnuScanning_Doc"
        Me.rdlMnuScanning_Doc.Tag = "mnuScandoc"
        '
        'RadialMnuQuickLauch
        '
        Me.CloseOnOuterMouseClick = False
        Me.CollapseOnOuterMouseClick = False
        Me.Glyph = CType(Me.ImgCollectionRadial.Images("Exit"), System.Drawing.Image)
        ' InnerRadius sets the size of the centre area that holds the Exit glyph. MenuRadius sets
        ' the outer ring.
        Me.InnerRadius = 20
        Me.MenuRadius = 240
        ' The top-level ring holds five buttons followed by four submenus, in this order. Submenu
        ' children are reached only through their submenu.
        Me.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.rdlMnuClMast), New DevExpress.XtraBars.LinkPersistInfo(Me.rdlMnuVerify), New DevExpress.XtraBars.LinkPersistInfo(Me.rdlMnuUnVerify), New DevExpress.XtraBars.LinkPersistInfo(Me.rdlMnuTransmit), New DevExpress.XtraBars.LinkPersistInfo(Me.rdlMnuReTransmit), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem3), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem4), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem5)})

    End Sub

    ''' <summary>
    ''' Fills MnuItems from the top-level links, which are the ones CreateMenu registers. Because
    ''' the early exit needs a non-empty list, an empty result is retried on the next call, for
    ''' example when the call comes before a manager is attached.
    ''' </summary>
    Private Sub AssignAllMenuItems()
        If MnuItems.Count > 0 Then Exit Sub
        ' Only the items behind the menu's own ItemLinks are taken here, so submenu children are
        ' not part of this collection step.
        Dim items = Me.ItemLinks.Select(Function(itemMnu) itemMnu.Item).Cast(Of BarItem)()
        MnuItems.AddRange(items)

        Dim barSuBbutton = (From item In MnuItems
                            Where TypeOf (item) Is BarSubItem
                            Select item).ToArray()
        For Each barSub As BarSubItem In barSuBbutton
            GetBarButtonItem(barSub)
        Next
    End Sub
    Private Sub GetBarButtonItem(ByVal poBarSubItem As BarSubItem)

    End Sub
    ''' <summary>
    ''' Builds the menu the first time a non-null manager is assigned. The order matters:
    ''' InitializeComponent creates the objects, the manager takes ownership of all twenty items,
    ''' and only then does CreateMenu set captions, glyphs and links.
    ''' </summary>
    Protected Overrides Sub OnManagerChanged(prev As BarManager)
        MyBase.OnManagerChanged(prev)
        ' A non-null rdlMnuClMast marks that setup already ran, so later manager changes neither
        ' recreate nor re-register the items.
        If Me.Manager Is Nothing OrElse Me.rdlMnuClMast IsNot Nothing Then Exit Sub
        InitializeComponent()
        Me.Manager.Items.AddRange(New BarItem() {rdlMnuClMast, rdlMnuVerify, rdlMnuUnVerify, rdlMnuTransmit, rdlMnuReTransmit, BarSubItem1, rdlMnuSetting_Display, rdlMnuSetting_Profile, rdlMnuSetting_ComBranch, BarSubItem3, rdlMnuUserSetting_NewUser, rdlMnuUserSetting_MnuLevel, rdlMnuUserSetting_ChangePwd, BarSubItem4, rdlMnuReport_Master, rdlMnuReport_Verify, rdlMnuReport_UnVerify, BarSubItem5, rdlMnuScanning_Sign, rdlMnuScanning_Doc})
        CreateMenu()
        ' Storing the manager in a WithEvents field lets this class handle its events.
        Me.RadialBarManager = MyBase.Manager

    End Sub
    ''' <summary>
    ''' Hands the base class this class's own CCMRadialMenuWindow instead of a default window, which
    ''' is how its CenterGlyphClick event reaches the handler below.
    ''' </summary>
    Protected Overrides Function CreateLayeredWindow() As RadialMenuWindow
        Return Me.RadialMnuWnd

    End Function
    Private Sub radialmnuwnd_CenterGlyphClick() Handles RadialMnuWnd.CenterGlyphClick
        Me.CenterClick = True
    End Sub
    Private _PntFrmMenu As Rectangle
    Private MnuItems As List(Of BarItem)
    ''' <summary>
    ''' The first write wins. The setter ignores new values once a rectangle with non-zero width is
    ''' stored, so the popup keeps using the bounds from the parent's first activation even after
    ''' the form moves or resizes.
    ''' </summary>
    Private Property moPntFrmMenu As Rectangle
        Get
            Return Me._PntFrmMenu
        End Get
        Set(value As Rectangle)
            ' A Rectangle starts with Width 0, and that value is what marks "not yet recorded".
            If Not Me._PntFrmMenu.Width = 0 Then Return
            Me._PntFrmMenu = value
        End Set
    End Property
    ''' <summary>
    ''' Records the parent bounds on the first activation, then tries to show the popup.
    ''' ShowRadialMenu's own guard decides whether it actually appears.
    ''' </summary>
    Private Sub ParentForm_Activated(sender As Object, e As EventArgs) Handles _ParentForm.Activated
        Me.moPntFrmMenu = New Rectangle(Me.ParentForm.Location.X, Me.ParentForm.Location.Y, Me.ParentForm.Width, Me.ParentForm.Height)
        Me.ShowRadialMenu()
    End Sub
    Private Sub ParentForm_Deactivate(sender As Object, e As EventArgs) Handles _ParentForm.Deactivate
        ' Hides only when the parent has been minimized. Deactivating to another window leaves the
        ' popup as it was.
        If Not Me.ParentForm.WindowState.Equals(FormWindowState.Minimized) Then Exit Sub
        Me.HidePopup()
    End Sub

    ''' <summary>
    ''' Tracks MDI children and hides the launcher while any are tracked. This event also fires with
    ''' ActiveMdiChild Nothing, in which case only the hide check below runs.
    ''' </summary>
    Private Sub ParentForm_MdiChildActivate(sender As Object, e As EventArgs) Handles _ParentForm.MdiChildActivate
        Dim activeMdiChild = Me.ParentForm.ActiveMdiChild
        If Not (activeMdiChild Is Nothing) Then
            ' Matches by reference with Is, so the same form instance is never added twice.
            Dim CheckAddList = From frm In ActiveFormList
                               Where frm Is activeMdiChild
                               Select frm
            If CheckAddList.Count = 0 Then
                ActiveFormList.Add(activeMdiChild)
            End If
            ' Removing before adding leaves exactly one FormClosing subscription per child,
            ' however often it is activated. Removing a handler that was never attached does
            ' nothing.
            RemoveHandler activeMdiChild.FormClosing, AddressOf MdiChild_FormClosing
            AddHandler activeMdiChild.FormClosing, AddressOf MdiChild_FormClosing
        End If

        ' The check reads the shared list, so any child still tracked keeps the popup hidden, even
        ' when no child is active at this moment.
        If ActiveFormList.Count > 0 Then
            Me.HidePopup()
            showRadial = False
        End If
    End Sub

    ''' <summary>
    ''' Each tracked child's close goes through this confirmation. Answering No cancels the close
    ''' and leaves the child's handler and list entry untouched.
    ''' </summary>
    Private Sub MdiChild_FormClosing(sender As Object, e As FormClosingEventArgs)
        Dim sure = MessageBox.Show("Are you sure?", "Alert", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' vbNo has the same value as DialogResult.No, which is why the two can be compared.
        If sure = vbNo Then
            e.Cancel = True
            Exit Sub
        End If

        ' Detached only after the close is confirmed, so a cancelled close still prompts the next
        ' time.
        RemoveHandler TryCast(sender, Form).FormClosing, AddressOf MdiChild_FormClosing
        Dim CheckAddList = From frm In ActiveFormList
                           Where frm Is sender
                           Select frm
        If CheckAddList.Count > 0 Then ActiveFormList.Remove(CheckAddList.First)

        ' When the last tracked child is gone, showRadial lets the popup reappear even if the
        ' parent's MdiChildren still counts the closing form.
        If ActiveFormList.Count.ToString = 0 Then
            showRadial = True
            Me.ShowRadialMenu()
        Else
            showRadial = False
        End If


    End Sub

    ''' <summary>
    ''' This window is what CreateLayeredWindow returns to the base menu. Its CenterGlyphClick event
    ''' is handled above.
    ''' </summary>
    Friend WithEvents RadialMnuWnd As CCMRadialMenuWindow
    Private WithEvents RadialBarManager As BarManager
    Friend WithEvents ImgCollectionRadial As ImageCollection
    Friend WithEvents rdlMnuClMast As BarButtonItem
    Friend WithEvents rdlMnuVerify As BarButtonItem
    Friend WithEvents rdlMnuUnVerify As BarButtonItem
    Friend WithEvents rdlMnuTransmit As BarButtonItem
    Friend WithEvents rdlMnuReTransmit As BarButtonItem
    Friend WithEvents BarSubItem1 As BarSubItem
    Friend WithEvents rdlMnuSetting_Display As BarButtonItem
    Friend WithEvents rdlMnuSetting_Profile As BarButtonItem
    Friend WithEvents rdlMnuSetting_ComBranch As BarButtonItem
    Friend WithEvents BarSubItem3 As BarSubItem
    Friend WithEvents rdlMnuUserSetting_NewUser As BarButtonItem
    Friend WithEvents rdlMnuUserSetting_MnuLevel As BarButtonItem
    Friend WithEvents rdlMnuUserSetting_ChangePwd As BarButtonItem
    Friend WithEvents BarSubItem4 As BarSubItem
    Friend WithEvents rdlMnuReport_Master As BarButtonItem
    Friend WithEvents rdlMnuReport_Verify As BarButtonItem
    Friend WithEvents rdlMnuReport_UnVerify As BarButtonItem
    Friend WithEvents BarSubItem5 As BarSubItem
    Friend WithEvents rdlMnuScanning_Sign As BarButtonItem
    Friend WithEvents rdlMnuScanning_Doc As BarButtonItem
    ''' <summary>
    ''' WithEvents backing field for ParentForm. The Activated, Deactivate and MdiChildActivate
    ''' handlers are bound through it.
    ''' </summary>
    Private WithEvents _ParentForm As Form

    Private Sub rdlMnuClMast_ItemClick(sender As Object, e As ItemClickEventArgs) Handles rdlMnuClMast.ItemClick
        ' Each item handler follows one pattern: the permission key must pass Checkmenulevel, then
        ' the matching frmMenu item is clicked programmatically.
        If Not Me.Checkmenulevel("BtnClMast") Then Exit Sub
        MenuForm.MastInfo.PerformClick()
    End Sub
    Private Sub rdlMnuVerify_ItemClick(sender As Object, e As ItemClickEventArgs) Handles rdlMnuVerify.ItemClick
        If Not Me.Checkmenulevel("BtnVerify") Then Exit Sub
        MenuForm.VerifyInfi.PerformClick()

    End Sub
    Private Sub rdlMnuUnVerify_ItemClick(sender As Object, e As ItemClickEventArgs) Handles rdlMnuUnVerify.ItemClick
        If Not Me.Checkmenulevel("BtnUnverify") Then Exit Sub
        MenuForm.mnuClientUnverify.PerformClick()
    End Sub
    Private Sub rdlMnuTransmit_ItemClick(sender As Object, e As ItemClickEventArgs) Handles rdlMnuTransmit.ItemClick
        If Not Me.Checkmenulevel("BtnTransmit") Then Exit Sub
        Dim checkcon As String = ""
        ' Transmit also needs checkconnection to return "Y". Because of Option Compare Text, "y"
        ' passes too, and any other value silently does nothing.
        checkcon = MenuForm.checkconnection()
        If checkcon = "Y" Then
            MenuForm.Transmit.PerformClick()
        End If
    End Sub
    Private Sub rdlMnuReTransmit_ItemClick(sender As Object, e As ItemClickEventArgs) Handles rdlMnuReTransmit.ItemClick
        If Not Me.Checkmenulevel("BtnRetransm") Then Exit Sub

        ' Retransmit adds a second gate: Checkrole returning False stops the action before the
        ' menu command runs.
        If Checkrole("CLIENTMODIFICATION", "Client Modification") = False Then
            Exit Sub
        End If
        MenuForm.mnuClientRetransmit.PerformClick()
    End Sub

    ''' <summary>
    ''' Display is the only item clicked without a Checkmenulevel check.
    ''' </summary>
    Private Sub rdlMnuSetting_Display_ItemClick(sender As Object, e As ItemClickEventArgs) Handles rdlMnuSetting_Display.ItemClick
        MenuForm.DisplayInfo.PerformClick()
    End Sub
    Private Sub rdlMnuSetting_Profile_ItemClick(sender As Object, e As ItemClickEventArgs) Handles rdlMnuSetting_Profile.ItemClick
        If Not Me.Checkmenulevel("BtnProfile") Then Exit Sub
        MenuForm.ProfileInfo.PerformClick()
    End Sub
    Private Sub rdlMnuSetting_ComBranch_ItemClick(sender As Object, e As ItemClickEventArgs) Handles rdlMnuSetting_ComBranch.ItemClick
        If Not Me.Checkmenulevel("BtnCommonbranch") Then Exit Sub
        MenuForm.mnecommbrmaster.PerformClick()

    End Sub

    Private Sub rdlMnuUserSetting_NewUser_ItemClick(sender As Object, e As ItemClickEventArgs) Handles rdlMnuUserSetting_NewUser.ItemClick
        If Not Me.Checkmenulevel("BtnUser") Then Exit Sub
        MenuForm.mnUser.PerformClick()

    End Sub
    Private Sub rdlMnuUserSetting_MnuLevel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles rdlMnuUserSetting_MnuLevel.ItemClick
        If Not Me.Checkmenulevel("BtnMenuLevel") Then Exit Sub
        MenuForm.mnusetmenulevel.PerformClick()
    End Sub
    Private Sub rdlMnuUserSetting_ChangePwd_ItemClick(sender As Object, e As ItemClickEventArgs) Handles rdlMnuUserSetting_ChangePwd.ItemClick
        If Not Me.Checkmenulevel("BtnChgPsw") Then Exit Sub
        MenuForm.mnuChgPassword.PerformClick()
    End Sub

    Private Sub rdlMnuReport_Master_ItemClick(sender As Object, e As ItemClickEventArgs) Handles rdlMnuReport_Master.ItemClick
        If Not Me.Checkmenulevel("Btnrptmaster") Then Exit Sub
        MenuForm.mnurptClmast.PerformClick()
    End Sub
    Private Sub rdlMnuReport_Verify_ItemClick(sender As Object, e As ItemClickEventArgs) Handles rdlMnuReport_Verify.ItemClick
        If Not Me.Checkmenulevel("Btnrptverify") Then Exit Sub
        MenuForm.mnurptverify.PerformClick()
    End Sub
    Private Sub rdlMnuReport_UnVerify_ItemClick(sender As Object, e As ItemClickEventArgs) Handles rdlMnuReport_UnVerify.ItemClick
        If Not Me.Checkmenulevel("Btnrptunverif") Then Exit Sub
        MenuForm.mnurptnverify.PerformClick()
    End Sub

    Private Sub rdlMnuScanning_Sign_ItemClick(sender As Object, e As ItemClickEventArgs) Handles rdlMnuScanning_Sign.ItemClick
        ' Both scanning items combine the permission check with the same "Y" connection check used
        ' by Transmit.
        If Not Me.Checkmenulevel("btnscansign") Then Exit Sub
        Dim checkcon As String = ""
        checkcon = MenuForm.checkconnection()
        If checkcon = "Y" Then
            MenuForm.mnuScan.PerformClick()
        End If

    End Sub
    Private Sub rdlMnuScanning_Doc_ItemClick(sender As Object, e As ItemClickEventArgs) Handles rdlMnuScanning_Doc.ItemClick
        If Not Me.Checkmenulevel("Btnscandoc") Then Exit Sub

        Dim checkcon As String = ""
        checkcon = MenuForm.checkconnection()
        If checkcon = "Y" Then
            MenuForm.mnuScandoc.PerformClick()
        End If

    End Sub
    ''' <summary>
    ''' Returns False only when the current user's TBLMENU row for the option's caption has
    ''' CRESTRICT "Y", and shows a message naming the user in that case. Every other outcome returns
    ''' True: no rows, Nothing from the query, or any other flag value.
    ''' </summary>
    Public Function Checkmenulevel(ByVal lcOption As String) As Boolean
        Dim lcCondition As String = ""
        Dim lcErrMsg As String = ""
        Dim llResult As Boolean = True
        ' Doubles single quotes so the user id stays inside its SQL string literal. Example: ab'c
        ' becomes ab''c.
        Dim lcUserId As String = Replace(gcUserId, "'", "''")
        ' Option Compare Text makes these Case matches case-insensitive, so keys such as
        ' "btnscansign" and "Btnscandoc" match whatever their casing.
        Select Case lcOption

            Case "BtnClMast"
                lcCondition = lcCondition & "SELECT CRESTRICT FROM TBLMENU WHERE  UPPER(TBLMENU.CCAPTIONPROMPT)='CLIENT INFORMATION' AND TBLMENU.COPERATOR='" & lcUserId & "'  "
            Case "BtnUnverify"
                lcCondition = lcCondition & "SELECT CRESTRICT FROM TBLMENU WHERE  UPPER(TBLMENU.CCAPTIONPROMPT)='CLIENT UNVERIFY' AND TBLMENU.COPERATOR='" & lcUserId & "'  "
            Case "BtnVerify"
                lcCondition = lcCondition & "SELECT CRESTRICT FROM TBLMENU WHERE  UPPER(TBLMENU.CCAPTIONPROMPT)='CLIENT VERIFY' AND TBLMENU.COPERATOR='" & lcUserId & "'  "
            Case "BtnTransmit"
                lcCondition = lcCondition & "SELECT CRESTRICT FROM TBLMENU WHERE  UPPER(TBLMENU.CCAPTIONPROMPT)='TRANSMIT DETAILS' AND TBLMENU.COPERATOR='" & lcUserId & "'  "
            Case "BtnRetransm"
                lcCondition = lcCondition & "SELECT CRESTRICT FROM TBLMENU WHERE  UPPER(TBLMENU.CCAPTIONPROMPT)='CLIENT RETRANSMIT' AND TBLMENU.COPERATOR='" & lcUserId & "'  "
            Case "BtnProfile"
                lcCondition = lcCondition & "SELECT CRESTRICT FROM TBLMENU WHERE  UPPER(TBLMENU.CCAPTIONPROMPT)='PROFILE SETTING' AND TBLMENU.COPERATOR='" & lcUserId & "'  "
            Case "BtnCommonbranch"
                lcCondition = lcCondition & "SELECT CRESTRICT FROM TBLMENU WHERE  UPPER(TBLMENU.CCAPTIONPROMPT)='COMMON BRANCH MASTER' AND TBLMENU.COPERATOR='" & lcUserId & "'  "
            Case "BtnUser"
                lcCondition = lcCondition & "SELECT CRESTRICT FROM TBLMENU WHERE  UPPER(TBLMENU.CCAPTIONPROMPT)='CREATE USER' AND TBLMENU.COPERATOR='" & lcUserId & "'  "
            Case "BtnMenuLevel"
                lcCondition = lcCondition & "SELECT CRESTRICT FROM TBLMENU WHERE  UPPER(TBLMENU.CCAPTIONPROMPT)='SET MENU OPTION' AND TBLMENU.COPERATOR='" & lcUserId & "'  "
            Case "BtnChgPsw"
                lcCondition = lcCondition & "SELECT CRESTRICT FROM TBLMENU WHERE  UPPER(TBLMENU.CCAPTIONPROMPT)='CHANGE PASSWORD' AND TBLMENU.COPERATOR='" & lcUserId & "'  "
            Case "Btnrptmaster"
                lcCondition = lcCondition & "SELECT CRESTRICT FROM TBLMENU WHERE  UPPER(TBLMENU.CCAPTIONPROMPT)='CLIENT MASTER REPORT' AND TBLMENU.COPERATOR='" & lcUserId & "'  "
            ' The report keys reuse the CLIENT VERIFY and CLIENT UNVERIFY captions. Restricting
            ' the client verify option therefore also blocks the matching report.
            Case "Btnrptverify"
                lcCondition = lcCondition & "SELECT CRESTRICT FROM TBLMENU WHERE  UPPER(TBLMENU.CCAPTIONPROMPT)='CLIENT VERIFY' AND TBLMENU.COPERATOR='" & lcUserId & "'  "
            Case "Btnrptunverif"
                lcCondition = lcCondition & "SELECT CRESTRICT FROM TBLMENU WHERE  UPPER(TBLMENU.CCAPTIONPROMPT)='CLIENT UNVERIFY' AND TBLMENU.COPERATOR='" & lcUserId & "'  "
            Case "btnscansign"
                lcCondition = lcCondition & "SELECT CRESTRICT FROM TBLMENU WHERE  UPPER(TBLMENU.CCAPTIONPROMPT)='SIGNATURE SCANING' AND TBLMENU.COPERATOR='" & lcUserId & "'  "
            Case "Btnscandoc"
                lcCondition = lcCondition & "SELECT CRESTRICT FROM TBLMENU WHERE  UPPER(TBLMENU.CCAPTIONPROMPT)='SCANNED DOCUMENTS' AND TBLMENU.COPERATOR='" & lcUserId & "'  "

        End Select

        ' The query runs with the global user credentials and the first entry of gcDataString as
        ' the data source. Any error text comes back in lcErrMsg, which this method does not
        ' inspect.
        Dim rs = LD_DataTable(lcCondition, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)
        If Not rs Is Nothing Then
            If rs.Rows.Count > 0 Then
                ' Only the first row is read. The comparison is case-insensitive, so "y" restricts
                ' as well.
                If rs.Rows(0)("CRESTRICT") = "Y" Then
                    ' The message title combines a fixed prefix with the parent form's caption, so
                    ' ParentForm must be set when a restricted option is chosen.
                    ZensatroShowMessage(gcUserId & " user does not have right for this option     ", "ZENSATRO - " & ParentForm.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                    llResult = False
                Else

                    llResult = True
                End If

            End If
        End If
        Return llResult
    End Function

    ''' <summary>
    ''' Guards against repeating cleanup when Dispose is called more than once.
    ''' </summary>
    Private disposedValue As Boolean

#Region " IDisposable Support "

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The first call releases the components, drops the form references and disposes the base
        ' menu. Later calls skip all of this.
        If Not Me.disposedValue Then
            If disposing Then
                If components IsNot Nothing Then components.Dispose()
                ' Clearing the WithEvents field also detaches the parent form handlers, so the
                ' parent no longer calls into this menu.
                _ParentForm = Nothing
                MenuForm = Nothing
            End If
            MyBase.Dispose(disposing)
        End If
        ' Set after cleanup, including on a finalizer path, so even a failed first attempt is
        ' never repeated.
        Me.disposedValue = True
    End Sub

    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        ' Cleanup has already run, so the finalizer call is suppressed.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

' Shows a radial pop-up menu whose items mirror commands of the main menu form. Each click first
' runs a permission query and, if allowed, simulates a click on the matching frmMenu item. The
' menu pops up centred on the parent form when that form is activated and no MDI child is open. A
' shared list of open MDI children hides the menu while any child exists and shows it again when
' the last tracked child closes. Items and images are built once, when a BarManager is first
' assigned, and the custom window is supplied through CreateLayeredWindow. Option Compare Text
' makes the string tests here case-insensitive, such as the option Select Case and the "O" checks.
Option Compare Text

Imports Microsoft.VisualBasic.FileIO
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports CCMService.Authentication
Imports TORVEDOR.Bll.Utils
Imports WindowsApplication1.frmMenu
Imports System.ComponentModel


''' <summary>
''' Every item click handler calls members of ParentFrm, which is set only when ParentForm is
''' assigned a frmMenu, so the menu commands need such a parent. The activation logic works with any
''' Form assigned to ParentForm.
''' </summary>
Public Class RadialMnuQuickLauch
    Inherits DevExpress.XtraBars.Ribbon.RadialMenu
    Implements IDisposable

    ''' <summary>
    ''' Owns the image collection built in InitializeRadialMenuItemImg and is disposed with it in
    ''' Dispose(Boolean); it stays Nothing until a BarManager is first assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Guards Dispose(Boolean) so the base dispose and the release of components run only on the
    ''' first call.
    ''' </summary>
    Private isDisposed As Boolean
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses on the Activated, Deactivate and MdiChildActivate
    ''' handlers follow whatever form is assigned; assigning Nothing, as Dispose does, detaches
    ''' them.
    ''' </summary>
    Private WithEvents _ParentForm As Form = Nothing
    ''' <summary>
    ''' Starts True so the first activation of the parent can show the menu before any MDI child has
    ''' been opened; the MDI child handlers flip it.
    ''' </summary>
    Private isFormEmpty As Boolean = True
    ''' <summary>
    ''' A zero width marks the location as not yet captured; see the ParentFormLocation setter.
    ''' </summary>
    Private _parentFormLocation As Rectangle = New Rectangle(0, 0, 0, 0)

    ''' <summary>
    ''' Cache of the top-level menu items, filled lazily by InitializeMenuItem through the MenuItems
    ''' property.
    ''' </summary>
    Private ListMenuItem As New List(Of BarItem)

    ''' <summary>
    ''' Same form as _ParentForm but typed as frmMenu, so click handlers can reach its menu items
    ''' and GetTrasmitStat.
    ''' </summary>
    Private ParentFrm As frmMenu = Nothing
    ''' <summary>
    ''' Created with this menu as argument when the instance is constructed, and handed to the base
    ''' class from CreateLayeredWindow, so the base draws through this one window object.
    ''' </summary>
    Friend WithEvents RadialMnuWnd As New CCMRadialMenuWindow(Me)
    ''' <summary>
    ''' Set at the end of OnManagerChanged to the manager that received the items.
    ''' </summary>
    Private WithEvents RadialBarManager As BarManager = Nothing

    ''' <summary>
    ''' Shared, so every instance of this menu in the process sees the same set of open MDI child
    ''' forms. A child is added on activation and removed when it closes, and the menu shows again
    ''' only when the set is empty.
    ''' </summary>
    Friend Shared FormMnuIDSet As New List(Of Form)

    ''' <summary>
    ''' Remembers the parent form's bounds from its first activation only. Example: a first
    ''' activation at X=100, Y=50, 800 by 600 stores that rectangle. A later activation after the
    ''' form moved to X=300 still centres the menu on the first position, because the stored width
    ''' is no longer 0.
    ''' </summary>
    Private Property ParentFormLocation As Rectangle
        Get
            Return _parentFormLocation
        End Get
        Set(ByVal value As Rectangle)
            ' A stored rectangle of zero width leaves the slot open, so the next value is taken
            ' instead.
            If _parentFormLocation.Width = 0 Then
                _parentFormLocation = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Pops the menu up when it is not visible and no MDI child is open, centred on the stored
    ''' bounds with the vertical centre 25 pixels lower. Example: bounds X=100, Y=50, 800 by 600
    ''' give offsets 400 and 325, so the popup point is (500, 375). Callers are the parent's
    ''' Activated handler and _FormClosing when the last tracked child closes.
    ''' </summary>
    Friend Sub ShowMenu()
        ' Or evaluates both operands, so ParentForm.MdiChildren is read even when isFormEmpty is
        ' True; ParentForm must be set before this runs.
        If Not (Me.Visible) AndAlso ((isFormEmpty) Or (ParentForm.MdiChildren.Count() = 0)) Then
            Dim pnt As New Point(ParentFormLocation.X, ParentFormLocation.Y)
            ' The divisions produce Doubles that are converted to Integer for Offset, rounding
            ' halves to the nearest even number. A height of 601 gives (651 / 2) = 325.5, which
            ' becomes 326.
            pnt.Offset((ParentFormLocation.Width / 2), ((ParentFormLocation.Height + 50) / 2))
            Me.ShowPopup(pnt, True)
        End If
    End Sub

    Private _alreadyUp As Boolean = False
    Private Sub RadialMnuWnd_RadialFocusNeeded() Handles RadialMnuWnd.RadialFocusNeeded
        _alreadyUp = True
    End Sub

    ''' <summary>
    ''' Runs on each activation of the parent form: the bounds are stored on the first call only,
    ''' then ShowMenu decides from the MDI state whether the popup appears.
    ''' </summary>
    Private Sub _ToMaxed(sender As Object, e As EventArgs) Handles _ParentForm.Activated
        Me.ParentFormLocation = New Rectangle(ParentForm.Location.X, ParentForm.Location.Y, ParentForm.Width, ParentForm.Height)
        ShowMenu()
    End Sub

    ''' <summary>
    ''' Hides the popup only when the parent has been minimized; losing focus to another window
    ''' leaves the popup as it is.
    ''' </summary>
    Private Sub _ParentFrom_Deactive(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ParentForm.Deactivate
        If ParentForm.WindowState.Equals(FormWindowState.Minimized) Then
            Me.HidePopup()
        End If
    End Sub

    ''' <summary>
    ''' Assigning a form rewires the WithEvents handlers to it. ParentFrm is updated only when the
    ''' new value is a frmMenu; otherwise it keeps its previous value.
    ''' </summary>
    Public Property ParentForm() As Form
        Get
            Return _ParentForm
        End Get
        Set(ByVal value As Form)
            If TypeOf value Is frmMenu Then
                ParentFrm = TryCast(value, frmMenu)
            End If
            _ParentForm = value
        End Set
    End Property

    ''' <summary>
    ''' Reading this builds the cache on first use and returns the cached list itself, so changes a
    ''' caller makes to it persist in the menu's copy.
    ''' </summary>
    Public ReadOnly Property MenuItems As List(Of BarItem)
        Get
            InitializeMenuItem()
            Return ListMenuItem
        End Get
    End Property

    ''' <summary>
    ''' Registers the newly active MDI child in the shared set, hooks its FormClosing once, and
    ''' hides the popup while any form is tracked. When the event fires with no active child,
    ''' nothing is added, but the popup is still hidden if the set holds forms.
    ''' </summary>
    Private Sub _mdiChildActive(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ParentForm.MdiChildActivate

        Dim vcMdichild As Form = ParentForm.ActiveMdiChild
        If Not vcMdichild Is Nothing Then

            ' Compared by reference with Is, so each form instance appears at most once, whatever
            ' its title or type.
            Dim ArrForm = From frm As Form In FormMnuIDSet Where frm Is vcMdichild Select frm
            If ArrForm.Count() = 0 Then
                FormMnuIDSet.Add(vcMdichild)
            End If
            ' Removing before adding keeps exactly one FormClosing subscription per child even
            ' when the same child is activated many times; removing a handler that is not attached
            ' does nothing.
            RemoveHandler vcMdichild.FormClosing, AddressOf _FormClosing
            AddHandler vcMdichild.FormClosing, AddressOf _FormClosing

        End If

        ' Because the set is shared, forms tracked through another instance of this menu also keep
        ' this popup hidden.
        If FormMnuIDSet.Count > 0 Then
            Me.HidePopup()
            isFormEmpty = False
        End If

    End Sub

    ''' <summary>
    ''' Only sees a cancellation made by FormClosing handlers that ran before this one. If a handler
    ''' that runs afterwards cancels the close, the form has already been removed from the set.
    ''' </summary>
    Private Sub _FormClosing(ByVal sender As Object, e As FormClosingEventArgs)
        If e.Cancel Then
            Exit Sub
        End If

        Dim vcform As Object = sender
        ' Detaches from the closing form so the subscription added in _mdiChildActive does not
        ' outlive it.
        RemoveHandler TryCast(vcform, Form).FormClosing, AddressOf _FormClosing

        ' Finds the entry by reference; a form never registered in the set yields no match, and
        ' the removal is skipped.
        Dim arrToBeRemove = From frm As Form In FormMnuIDSet Where frm Is vcform Select frm
        If arrToBeRemove.Count() > 0 Then
            Dim delres As Boolean = FormMnuIDSet.Remove(arrToBeRemove.First)
        End If
        ' When no tracked form remains, the menu is marked empty and shown again around the stored
        ' bounds; otherwise it stays hidden.
        If FormMnuIDSet.Count.ToString = 0 Then
            isFormEmpty = True
            ShowMenu()
        Else
            isFormEmpty = False
        End If

    End Sub

    ''' <summary>
    ''' These item fields stay Nothing until InitializeRadialMenuItemImg creates them.
    ''' OnManagerChanged treats a non-Nothing rdlMnuClMast as the sign that the items are already
    ''' built.
    ''' </summary>
    Friend WithEvents rdlMnuClMast As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rdlMnuVerify As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rdlMnuUnVerify As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rdlMnuTransmit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rdlMnuReTransmit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents rdlMnuSetting_Display As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rdlMnuSetting_Profile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rdlMnuSetting_ComBranch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem3 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents rdlMnuUserSetting_NewUser As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rdlMnuUserSetting_MnuLevel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rdlMnuUserSetting_ChangePwd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem4 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents rdlMnuReport_Master As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rdlMnuReport_Verify As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rdlMnuReport_UnVerify As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem5 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents rdlMnuScanning_Sign As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rdlMnuScanning_Doc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ImgCollectionRadial As DevExpress.Utils.ImageCollection


    ''' <summary>
    ''' Builds the image collection from the class resources plus gallery images, then creates the
    ''' empty item instances. It must run before InitializeRadialMenuItem, which looks up glyphs in
    ''' ImgCollectionRadial by key and sets properties on these items.
    ''' </summary>
    Private Sub InitializeRadialMenuItemImg()

        components = New System.ComponentModel.Container()

        ' Reads the resources embedded for this class, from which the collection's ImageStream is
        ' loaded.
        Dim resources As ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RadialMnuQuickLauch))

        ImgCollectionRadial = New DevExpress.Utils.ImageCollection(components)
        ' BeginInit on the collection and on this menu defers their updates until the matching
        ' EndInit calls below.
        DirectCast(ImgCollectionRadial, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me, System.ComponentModel.ISupportInitialize).BeginInit()

        Me.ImgCollectionRadial.ImageSize = New System.Drawing.Size(28, 28)
        Me.ImgCollectionRadial.ImageStream = CType(resources.GetObject("ImgCollectionRadial.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)

        ' Each gallery image is inserted at an explicit index and then given a key with
        ' SetKeyName. InitializeRadialMenuItem looks images up by these keys, which for some
        ' entries differ from the gallery path, as with actions_people_16x16.png for
        ' xaf/actions/people_16x16.png.
        Me.ImgCollectionRadial.InsertGalleryImage("compresssignature_16x16.png", "zoom/compresssignature_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("zoom/compresssignature_16x16.png"), 0)
        Me.ImgCollectionRadial.Images.SetKeyName(0, "compresssignature_16x16.png")
        Me.ImgCollectionRadial.InsertGalleryImage("bo_grid_16x16.png", "eac/bo_grid_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("eac/bo_grid_16x16.png"), 1)
        Me.ImgCollectionRadial.Images.SetKeyName(1, "bo_grid_16x16.png")
        Me.ImgCollectionRadial.InsertGalleryImage("bo_sql_procedure_16x16.png", "eac/bo_sql_procedure_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("eac/bo_sql_procedure_16x16.png"), 2)
        Me.ImgCollectionRadial.Images.SetKeyName(2, "bo_sql_procedure_16x16.png")
        Me.ImgCollectionRadial.InsertGalleryImage("export_16x16.png", "xaf/actions/export_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("xaf/actions/export_16x16.png"), 3)
        Me.ImgCollectionRadial.Images.SetKeyName(3, "export_16x16.png")
        Me.ImgCollectionRadial.InsertGalleryImage("actions_people_16x16.png", "xaf/actions/people_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("xaf/actions/people_16x16.png"), 4)
        Me.ImgCollectionRadial.Images.SetKeyName(4, "actions_people_16x16.png")
        Me.ImgCollectionRadial.InsertGalleryImage("bullets_32x32.png", "xaf/ListEditors/bullets_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("xaf/ListEditors/bullets_32x32.png"), 5)
        Me.ImgCollectionRadial.Images.SetKeyName(5, "bullets_32x32.png")

        Me.ImgCollectionRadial.InsertGalleryImage("business_16x16.png", "xaf/BO/business_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("xaf/BO/business_16x16.png"), 6)
        Me.ImgCollectionRadial.Images.SetKeyName(6, "business_16x16.png")
        Me.ImgCollectionRadial.InsertGalleryImage("actions_stop_16x16.png", "xaf/actions/stop_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("xaf/actions/stop_16x16.png"), 7)
        Me.ImgCollectionRadial.Images.SetKeyName(7, "actions_stop_16x16.png")
        Me.ImgCollectionRadial.InsertGalleryImage("actions_switchtoobjectview_16x16.png", "xaf/actions/switchtoobjectview_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("xaf/actions/switchtoobjectview_16x16.png"), 8)
        Me.ImgCollectionRadial.Images.SetKeyName(8, "actions_switchtoobjectview_16x16.png")
        Me.ImgCollectionRadial.InsertGalleryImage("export_32x32.png", "xaf/actions/export_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("xaf/actions/export_32x32.png"), 9)
        Me.ImgCollectionRadial.Images.SetKeyName(9, "export_32x32.png")
        Me.ImgCollectionRadial.InsertGalleryImage("rSaveWorkspace_16x16.png", "compat/rSaveWorkspace_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("compat/rSaveWorkspace_16x16.png"), 10)
        Me.ImgCollectionRadial.Images.SetKeyName(10, "rSaveWorkspace_16x16.png")
        Me.ImgCollectionRadial.InsertGalleryImage("edit_16x16.png", "xaf/actions/edit_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("xaf/actions/edit_16x16.png"), 11)
        Me.ImgCollectionRadial.Images.SetKeyName(11, "edit_16x16.png")
        Me.ImgCollectionRadial.InsertGalleryImage("bo_category_16x16.png", "eac/bo_category_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("eac/bo_category_16x16.png"), 12)
        Me.ImgCollectionRadial.Images.SetKeyName(12, "bo_category_16x16.png")
        Me.ImgCollectionRadial.InsertGalleryImage("actions_basket_16x16.png", "xaf/actions/basket_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("xaf/actions/basket_16x16.png"), 13)
        Me.ImgCollectionRadial.Images.SetKeyName(13, "actions_basket_16x16.png")
        Me.ImgCollectionRadial.InsertGalleryImage("filter_and_16x16.png", "data/filter_and_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("data/filter_and_16x16.png"), 14)
        Me.ImgCollectionRadial.Images.SetKeyName(14, "filter_and_16x16.png")
        Me.ImgCollectionRadial.InsertGalleryImage("actions_print_16x16.png", "xaf/actions/print_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("xaf/actions/print_16x16.png"), 15)
        Me.ImgCollectionRadial.Images.SetKeyName(15, "actions_print_16x16.png")
        Me.ImgCollectionRadial.InsertGalleryImage("business_32x32.png", "xaf/BO/business_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("xaf/BO/business_32x32.png"), 16)
        Me.ImgCollectionRadial.Images.SetKeyName(16, "business_32x32.png")
        Me.ImgCollectionRadial.InsertGalleryImage("scheduler_showhide_16x16.png", "scheduler/scheduler_showhide_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("scheduler/scheduler_showhide_16x16.png"), 17)
        Me.ImgCollectionRadial.Images.SetKeyName(17, "scheduler_showhide_16x16.png")

        ' Ends the batched initialization started by the two BeginInit calls above.
        DirectCast(Me.ImgCollectionRadial, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me, System.ComponentModel.ISupportInitialize).EndInit()

        ' The items are created only after the images exist. Their properties and links are set
        ' later in InitializeRadialMenuItem, after the items have been added to the manager.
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
    ''' Sets caption, glyph, Id, name and Tag on every item, links the children under the four
    ''' sub-items, and adds the nine top-level links. Each Tag matches the option string that the
    ''' item's click handler passes to Checkmenulevel; the Display item's handler runs no check, and
    ''' the sub-items carry no Tag.
    ''' </summary>
    Private Sub InitializeRadialMenuItem()

        ' RadialMenu_Item

        ' Master
        Me.rdlMnuClMast.Caption = "Master"
        Me.rdlMnuClMast.Glyph = ImgCollectionRadial.Images("export_32x32.png")
        ' Ids are fixed numbers: 483 to 487 for the top buttons, 492 to 495 for the sub-items and
        ' 496 to 506 for their children. They must stay unique among the manager's items.
        Me.rdlMnuClMast.Id = 483
        Me.rdlMnuClMast.Name = "rdlMnuClMast"
        Me.rdlMnuClMast.Tag = "mnuClMast"

        ' Verifikasi Data
        Me.rdlMnuVerify.Caption = "Verifikasi Data"
        Me.rdlMnuVerify.Glyph = ImgCollectionRadial.Images("compresssignature_16x16.png")
        Me.rdlMnuVerify.Id = 484
        Me.rdlMnuVerify.Name = "rdlMnuVerify"
        Me.rdlMnuVerify.Tag = "mnuVerify"

        ' DeVerifikasi Data
        Me.rdlMnuUnVerify.Caption = "DeVerifikasi Data"
        Me.rdlMnuUnVerify.Glyph = ImgCollectionRadial.Images("bo_sql_procedure_16x16.png")
        Me.rdlMnuUnVerify.Id = 485
        Me.rdlMnuUnVerify.Name = "rdlMnuUnVerify"
        Me.rdlMnuUnVerify.Tag = "mnuUnVerify"

        ' Pengiriman Data
        Me.rdlMnuTransmit.Caption = "Data Transmit"
        Me.rdlMnuTransmit.Glyph = ImgCollectionRadial.Images("actions_people_16x16.png")
        Me.rdlMnuTransmit.Id = 486
        Me.rdlMnuTransmit.Name = "rdlMnuTransmit"
        Me.rdlMnuTransmit.Tag = "Transmit"

        ' retransmit Data Transmit
        Me.rdlMnuReTransmit.Caption = "Re-Transmit"
        Me.rdlMnuReTransmit.Glyph = ImgCollectionRadial.Images("export_16x16.png")
        Me.rdlMnuReTransmit.Id = 487
        Me.rdlMnuReTransmit.Name = "rdlMnuReTransmit"
        Me.rdlMnuReTransmit.Tag = "rdlMnuReTransmit"

        ' Application Setting
        Me.BarSubItem1.Caption = "Application Setting"
        Me.BarSubItem1.Glyph = ImgCollectionRadial.Images("bo_category_16x16.png")
        Me.BarSubItem1.Id = 492
        Me.BarSubItem1.LargeGlyph = ImgCollectionRadial.Images("bo_category_16x16.png")
        ' Puts Display, Profile and ComBranch, in that order, under the Application Setting
        ' sub-menu.
        Me.BarSubItem1.LinksPersistInfo.AddRange(New LinkPersistInfo() {New LinkPersistInfo(Me.rdlMnuSetting_Display), New LinkPersistInfo(Me.rdlMnuSetting_Profile), New LinkPersistInfo(Me.rdlMnuSetting_ComBranch)})
        Me.BarSubItem1.Name = "BarSubItem1"


        Me.rdlMnuSetting_Display.Caption = "Display"
        Me.rdlMnuSetting_Display.Glyph = ImgCollectionRadial.Images("bullets_32x32.png")
        Me.rdlMnuSetting_Display.Id = 496
        Me.rdlMnuSetting_Display.Name = "rdlMnuSetting_Display"
        Me.rdlMnuSetting_Display.Tag = "Display"

        Me.rdlMnuSetting_Profile.Caption = "Profile"
        Me.rdlMnuSetting_Profile.Glyph = ImgCollectionRadial.Images("business_32x32.png")
        Me.rdlMnuSetting_Profile.Id = 497
        Me.rdlMnuSetting_Profile.Name = "rdlMnuSetting_Profile"
        Me.rdlMnuSetting_Profile.Tag = "Profile"

        Me.rdlMnuSetting_ComBranch.Caption = "ComBranch"
        Me.rdlMnuSetting_ComBranch.Glyph = ImgCollectionRadial.Images("edit_16x16.png")
        Me.rdlMnuSetting_ComBranch.Id = 498
        Me.rdlMnuSetting_ComBranch.Name = "rdlMnuSetting_ComBranch"
        Me.rdlMnuSetting_ComBranch.Tag = "COMBRMASTER"

        ' User Setting
        Me.BarSubItem3.Caption = "User Setting"
        Me.BarSubItem3.Glyph = ImgCollectionRadial.Images("rSaveWorkspace_16x16.png")
        Me.BarSubItem3.Id = 493
        Me.BarSubItem3.LargeGlyph = ImgCollectionRadial.Images("rSaveWorkspace_16x16.png")
        Me.BarSubItem3.LinksPersistInfo.AddRange(New LinkPersistInfo() {New LinkPersistInfo(Me.rdlMnuUserSetting_NewUser), New LinkPersistInfo(Me.rdlMnuUserSetting_MnuLevel), New LinkPersistInfo(Me.rdlMnuUserSetting_ChangePwd)})
        Me.BarSubItem3.Name = "BarSubItem3"

        Me.rdlMnuUserSetting_NewUser.Caption = "New User"
        Me.rdlMnuUserSetting_NewUser.Glyph = ImgCollectionRadial.Images("actions_switchtoobjectview_16x16.png")
        Me.rdlMnuUserSetting_NewUser.Id = 499
        Me.rdlMnuUserSetting_NewUser.Name = "rdlMnuUserSetting_NewUser"
        Me.rdlMnuUserSetting_NewUser.Tag = "AddNewUser"

        Me.rdlMnuUserSetting_MnuLevel.Caption = "Menu Level"
        Me.rdlMnuUserSetting_MnuLevel.Glyph = ImgCollectionRadial.Images("actions_stop_16x16.png")
        Me.rdlMnuUserSetting_MnuLevel.Id = 500
        Me.rdlMnuUserSetting_MnuLevel.LargeGlyph = ImgCollectionRadial.Images("actions_stop_16x16.png")
        Me.rdlMnuUserSetting_MnuLevel.Name = "rdlMnuUserSetting_MnuLevel"
        Me.rdlMnuUserSetting_MnuLevel.Tag = "SetMenuLevel"

        Me.rdlMnuUserSetting_ChangePwd.Caption = "Change Password"
        Me.rdlMnuUserSetting_ChangePwd.Glyph = ImgCollectionRadial.Images("filter_and_16x16.png")
        Me.rdlMnuUserSetting_ChangePwd.Id = 501
        Me.rdlMnuUserSetting_ChangePwd.LargeGlyph = ImgCollectionRadial.Images("filter_and_16x16.png")
        Me.rdlMnuUserSetting_ChangePwd.Name = "rdlMnuUserSetting_ChangePwd"
        Me.rdlMnuUserSetting_ChangePwd.Tag = "ChangePwd"

        ' Reporting 
        Me.BarSubItem4.Caption = "Reporting"
        Me.BarSubItem4.Glyph = ImgCollectionRadial.Images("actions_print_16x16.png")
        Me.BarSubItem4.Id = 494
        Me.BarSubItem4.LargeGlyph = ImgCollectionRadial.Images("actions_print_16x16.png")
        Me.BarSubItem4.LinksPersistInfo.AddRange(New LinkPersistInfo() {New LinkPersistInfo(Me.rdlMnuReport_Master), New LinkPersistInfo(Me.rdlMnuReport_Verify), New LinkPersistInfo(Me.rdlMnuReport_UnVerify)})
        Me.BarSubItem4.Name = "BarSubItem4"

        Me.rdlMnuReport_Master.Caption = "Master"
        Me.rdlMnuReport_Master.Glyph = ImgCollectionRadial.Images("actions_print_16x16.png")
        Me.rdlMnuReport_Master.Id = 502
        Me.rdlMnuReport_Master.Name = "rdlMnuReport_Master"
        Me.rdlMnuReport_Master.Tag = "rptClmast"

        Me.rdlMnuReport_Verify.Caption = "Verifikasi Data"
        Me.rdlMnuReport_Verify.Glyph = ImgCollectionRadial.Images("compresssignature_16x16.png")
        Me.rdlMnuReport_Verify.Id = 503
        Me.rdlMnuReport_Verify.Name = "rdlMnuReport_Verify"
        Me.rdlMnuReport_Verify.Tag = "rptVerify"

        Me.rdlMnuReport_UnVerify.Caption = "DeVerifikasi Data"
        Me.rdlMnuReport_UnVerify.Glyph = ImgCollectionRadial.Images("bo_sql_procedure_16x16.png")
        Me.rdlMnuReport_UnVerify.Id = 504
        Me.rdlMnuReport_UnVerify.Name = "rdlMnuReport_UnVerify"
        Me.rdlMnuReport_UnVerify.Tag = "rptUnVerify"

        ' Scanning Document 
        Me.BarSubItem5.Caption = "Scanning Document"
        Me.BarSubItem5.Glyph = ImgCollectionRadial.Images("business_16x16.png")
        Me.BarSubItem5.Id = 495
        Me.BarSubItem5.LargeGlyph = ImgCollectionRadial.Images("business_16x16.png")
        Me.BarSubItem5.LinksPersistInfo.AddRange(New LinkPersistInfo() {New LinkPersistInfo(Me.rdlMnuScanning_Sign), New LinkPersistInfo(Me.rdlMnuScanning_Doc)})
        Me.BarSubItem5.Name = "BarSubItem5"
        ' 
        ' rdlMnuScanning_Sign
        ' 
        Me.rdlMnuScanning_Sign.Caption = "Signature"
        Me.rdlMnuScanning_Sign.Glyph = ImgCollectionRadial.Images("scheduler_showhide_16x16.png")
        Me.rdlMnuScanning_Sign.Id = 505
        Me.rdlMnuScanning_Sign.LargeGlyph = ImgCollectionRadial.Images("scheduler_showhide_16x16.png")
        Me.rdlMnuScanning_Sign.Name = "rdlMnuScanning_Sign"
        Me.rdlMnuScanning_Sign.Tag = "mnuScan"
        ' 
        ' rdlMnuScanning_Doc
        ' 
        Me.rdlMnuScanning_Doc.Caption = "Verification Document"
        Me.rdlMnuScanning_Doc.Glyph = ImgCollectionRadial.Images("business_32x32.png")
        Me.rdlMnuScanning_Doc.Id = 506
        Me.rdlMnuScanning_Doc.LargeGlyph = ImgCollectionRadial.Images("business_32x32.png")
        Me.rdlMnuScanning_Doc.Name = "rdlMnuScanning_Doc"
        Me.rdlMnuScanning_Doc.Tag = "mnuScandoc"

        ' With both set to False, a click outside the menu neither closes nor collapses it. In
        ' this class it is hidden through HidePopup, on MDI child activation or when the parent is
        ' minimized.
        Me.CloseOnOuterMouseClick = False
        Me.CollapseOnOuterMouseClick = False
        Me.Glyph = ImgCollectionRadial.Images("bo_grid_16x16.png")
        ' Radii are in pixels: the inner circle around the centre glyph is 20, and the menu
        ' reaches 240 from the centre.
        Me.InnerRadius = 20
        Me.MenuRadius = 240
        ' Nine top-level links: the five commands followed by the four sub-menus; the child items
        ' appear only inside their sub-menus.
        Me.LinksPersistInfo.AddRange(New LinkPersistInfo() {
                    New LinkPersistInfo(Me.rdlMnuClMast),
                    New LinkPersistInfo(Me.rdlMnuVerify),
                    New LinkPersistInfo(Me.rdlMnuUnVerify),
                    New LinkPersistInfo(Me.rdlMnuTransmit),
                    New LinkPersistInfo(Me.rdlMnuReTransmit),
                    New LinkPersistInfo(Me.BarSubItem1),
                    New LinkPersistInfo(Me.BarSubItem3),
                    New LinkPersistInfo(Me.BarSubItem4),
                    New LinkPersistInfo(Me.BarSubItem5)})


    End Sub

    ''' <summary>
    ''' Builds the item cache once from the menu's top-level links. When the cache already has
    ''' entries, nothing happens; if ItemLinks was empty on the first read, the cache stays empty
    ''' and the build is retried on the next read.
    ''' </summary>
    Private Sub InitializeMenuItem()

        If ListMenuItem.Count > 0 Then

        Else
            ' ItemLinks holds the top-level links, so the cache gets the nine top-level items, not
            ' the children of the sub-menus.
            Dim ar = From itm As BarItemLink In Me.ItemLinks Select itm.Item
            ListMenuItem.AddRange(ar)
            ' ToArray takes a snapshot of the sub-items, so the loop does not enumerate the live
            ' query over ListMenuItem.
            Dim arr2 = (From nn3 As BarItem In ListMenuItem Where TypeOf nn3 Is BarSubItem Select nn3).ToArray()
            For Each subitemnew As BarSubItem In arr2
                ClearLinkChild(subitemnew)
            Next
        End If

    End Sub

    Private Sub ClearLinkChild(ByVal barsubmn As BarSubItem)

    End Sub

#Region "Radial Menu Overrides"
    ''' <summary>
    ''' The base handler runs first, and the items are built only for the first non-Nothing manager,
    ''' since rdlMnuClMast is non-Nothing afterwards. Order matters: items are created, registered
    ''' in the manager's Items, then configured and linked, and finally the manager is recorded. A
    ''' later change of manager does not move the items.
    ''' </summary>
    Protected Overrides Sub OnManagerChanged(ByVal prev As BarManager)
        MyBase.OnManagerChanged(prev)
        If Me.Manager Is Nothing OrElse Me.rdlMnuClMast IsNot Nothing Then
            Exit Sub
        End If
        Me.InitializeRadialMenuItemImg()
        ' add your items here
        Me.Manager.Items.AddRange(New BarItem() {
                    rdlMnuClMast,
                    rdlMnuVerify,
                    rdlMnuUnVerify,
                    rdlMnuTransmit,
                    rdlMnuReTransmit,
                    BarSubItem1,
                    rdlMnuSetting_Display,
                    rdlMnuSetting_Profile,
                    rdlMnuSetting_ComBranch,
                    BarSubItem3,
                    rdlMnuUserSetting_NewUser,
                    rdlMnuUserSetting_MnuLevel,
                    rdlMnuUserSetting_ChangePwd,
                    BarSubItem4,
                    rdlMnuReport_Master,
                    rdlMnuReport_Verify,
                    rdlMnuReport_UnVerify,
                    BarSubItem5,
                    rdlMnuScanning_Sign,
                    rdlMnuScanning_Doc})
        Me.InitializeRadialMenuItem()
        RadialBarManager = Me.Manager
    End Sub


    ''' <summary>
    ''' Returns the same window object on every call, the one created with this menu as its owner.
    ''' </summary>
    Protected Overrides Function CreateLayeredWindow() As RadialMenuWindow
        Return Me.RadialMnuWnd
    End Function
#End Region

    ''' <summary>
    ''' Each click handler follows the same pattern: check permission with the item's option string,
    ''' then trigger the matching frmMenu item with PerformClick so its own handler does the work.
    ''' ParentFrm must be set, which happens only when ParentForm is a frmMenu.
    ''' </summary>
    Private Sub rdlMnuClMast_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles rdlMnuClMast.ItemClick

        If Not Checkmenulevel("mnuClMast") Then
            Exit Sub
        End If
        Call ParentFrm.MastInfo.PerformClick()
    End Sub
    Private Sub rdlMnuVeryify_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles rdlMnuVerify.ItemClick

        If Not Checkmenulevel("mnuVerify") Then
            Exit Sub
        End If

        Call ParentFrm.VerifyInfi.PerformClick()

    End Sub
    Private Sub rdlMnuUnVeryify_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles rdlMnuUnVerify.ItemClick

        If Not Checkmenulevel("mnuUnVerify") Then
            Exit Sub
        End If
        Call ParentFrm.mnuClientUnverify.PerformClick()

    End Sub
    ''' <summary>
    ''' After the permission check, the transmit command fires only when GetTrasmitStat returns O.
    ''' Under Option Compare Text a lowercase o also passes, and any other status returns silently
    ''' with no message.
    ''' </summary>
    Private Sub rdlMnuTransmit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles rdlMnuTransmit.ItemClick


        If Not Checkmenulevel("Transmit") Then
            Exit Sub
        End If

        Dim lcStatus As String = ""
        lcStatus = ParentFrm.GetTrasmitStat()

        If lcStatus = "O" Then
            Call ParentFrm.Transmit.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Asks for confirmation after the permission check; declining stops before the parent's
    ''' retransmit item is clicked.
    ''' </summary>
    Private Sub rdlMnuReTransmit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles rdlMnuReTransmit.ItemClick

        If Not Checkmenulevel("rdlMnuReTransmit") Then
            Exit Sub
        End If

        Dim lcTitle As String = "Peringatan"
        Dim lcMsg As String = "Anda yakin akan mengirim ulang ?"

        If Not CmdParam.MsgConfirm(lcTitle, lcMsg) Then
            Exit Sub
        End If
        Call ParentFrm.mnuClientRetransmit.PerformClick()

    End Sub

    ''' <summary>
    ''' Display has no permission check, so any user reaches the parent's display item.
    ''' </summary>
    Private Sub rdlMnuSetting_Display_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles rdlMnuSetting_Display.ItemClick
        Call ParentFrm.DisplayInfo.PerformClick()
    End Sub
    Private Sub rdlMnuSetting_Profile_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles rdlMnuSetting_Profile.ItemClick
        If Not Checkmenulevel("Profile") Then
            Exit Sub
        End If
        Call ParentFrm.ProfileInfo.PerformClick()
    End Sub
    Private Sub rdlMnuSetting_ComBranch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles rdlMnuSetting_ComBranch.ItemClick
        If Not Checkmenulevel("COMBRMASTER") Then
            Exit Sub
        End If
        Call ParentFrm.mnecommbrmaster.PerformClick()
    End Sub
    Private Sub rdlMnuUserSetting_NewUser_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles rdlMnuUserSetting_NewUser.ItemClick
        If Not Checkmenulevel("AddNewUser") Then
            Exit Sub
        End If

        Call ParentFrm.mnUser.PerformClick()
    End Sub
    Private Sub rdlMnuUserSetting_MnuLevel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles rdlMnuUserSetting_MnuLevel.ItemClick
        If Not Checkmenulevel("SetMenuLevel") Then
            Exit Sub
        End If
        Call ParentFrm.mnusetmenulevel.PerformClick()
    End Sub
    Private Sub rdlMnuUserSetting_ChangePwd_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles rdlMnuUserSetting_ChangePwd.ItemClick

        If Not Checkmenulevel("ChangePwd") Then
            Exit Sub
        End If
        Call ParentFrm.mnuChgPassword.PerformClick()
    End Sub
    Private Sub rdlMnuReport_Master_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles rdlMnuReport_Master.ItemClick

        If Not Checkmenulevel("rptClmast") Then
            Exit Sub
        End If
        Call ParentFrm.mnurptClmast.PerformClick()
    End Sub
    Private Sub rdlMnuReport_Verify_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles rdlMnuReport_Verify.ItemClick

        If Not Checkmenulevel("rptVerify") Then
            Exit Sub
        End If
        Call ParentFrm.mnurptverify.PerformClick()
    End Sub
    Private Sub rdlMnuReport_UnVerify_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles rdlMnuReport_UnVerify.ItemClick

        If Not Checkmenulevel("rptUnVerify") Then
            Exit Sub
        End If
        Call ParentFrm.mnurptnverify.PerformClick()
    End Sub
    ''' <summary>
    ''' As with Transmit, scanning proceeds only when the transmit status is O.
    ''' </summary>
    Private Sub rdlMnuScanning_Sign_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles rdlMnuScanning_Sign.ItemClick

        If Not Checkmenulevel("mnuScan") Then
            Exit Sub
        End If

        Dim lcStatus As String = ""
        lcStatus = ParentFrm.GetTrasmitStat()

        If lcStatus = "O" Then
            Call ParentFrm.mnuScan.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Document scanning uses the same permission-then-status sequence as signature scanning, with
    ''' its own option string.
    ''' </summary>
    Private Sub rdlMnuScanning_Doc_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles rdlMnuScanning_Doc.ItemClick

        If Not Checkmenulevel("mnuScandoc") Then
            Exit Sub
        End If

        Dim lcStatus As String = ""
        lcStatus = ParentFrm.GetTrasmitStat()

        If lcStatus = "O" Then
            Call ParentFrm.mnuScandoc.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Returns whether the current user may open the given menu option. It builds an exec of the
    ''' CheckMenuLevel stored procedure with the option code and module name, runs it against the
    ''' first CCM connection string, and treats a first row whose LMCRUD is O as a denial. A Nothing
    ''' result, an empty table or any other LMCRUD value all return True.
    ''' </summary>
    Public Function Checkmenulevel(ByVal lcOption As String) As Boolean

        Dim lcSql As String = ""
        Dim lcMsg As String = ""
        Dim llOk As Boolean = True
        ' Single quotes in the module name are doubled so they stay inside the SQL string literal;
        ' a module named A'B is sent as 'A''B'.
        Dim lcModule As String = Replace(CmdParam.CMN_MODULE, "'", "''")

        ' The report options rptVerify and rptUnVerify are sent as mnuVerify and mnuUnVerify, so
        ' those reports share the permission of the verify and unverify screens. An option not
        ' listed leaves lcSql empty.
        Select Case lcOption
            Case "mnuClMast"
                lcSql = lcSql & " exec CheckMenuLevel 'mnuClMast','" & lcModule & "'  "
            Case "mnuUnVerify"
                lcSql = lcSql & " exec CheckMenuLevel 'mnuUnVerify','" & lcModule & "'  "
            Case "mnuVerify"
                lcSql = lcSql & " exec CheckMenuLevel 'mnuVerify','" & lcModule & "'  "
            Case "Transmit"
                lcSql = lcSql & " exec CheckMenuLevel 'Transmit','" & lcModule & "'  "
            Case "rdlMnuReTransmit"
                lcSql = lcSql & " exec CheckMenuLevel 'rdlMnuReTransmit','" & lcModule & "'  "
            Case "Profile"
                lcSql = lcSql & " exec CheckMenuLevel 'Profile','" & lcModule & "'  "
            Case "COMBRMASTER"
                lcSql = lcSql & " exec CheckMenuLevel 'COMBRMASTER','" & lcModule & "'  "
            Case "AddNewUser"
                lcSql = lcSql & " exec CheckMenuLevel 'AddNewUser','" & lcModule & "'  "
            Case "SetMenuLevel"
                lcSql = lcSql & " exec CheckMenuLevel 'SetMenuLevel','" & lcModule & "'  "
            Case "ChangePwd"
                lcSql = lcSql & " exec CheckMenuLevel 'ChangePwd','" & lcModule & "'  "
            Case "rptClmast"
                lcSql = lcSql & " exec CheckMenuLevel 'rptClmast','" & lcModule & "'  "
            Case "rptVerify"
                lcSql = lcSql & " exec CheckMenuLevel 'mnuVerify','" & lcModule & "'  "
            Case "rptUnVerify"
                lcSql = lcSql & " exec CheckMenuLevel 'mnuUnVerify','" & lcModule & "'  "
            Case "mnuScan"
                lcSql = lcSql & " exec CheckMenuLevel 'mnuScan','" & lcModule & "'  "
            Case "mnuScandoc"
                lcSql = lcSql & " exec CheckMenuLevel 'mnuScandoc','" & lcModule & "'  "
        End Select

        Dim RsCheck As DataTable = SQLExecuteQuery(lcSql, CmdParam.CMN_MODULE, CmdParam.CMN_Appname, CmdParam.CMN_CONNSTR_CCM(0), lcMsg, Nothing)

        If RsCheck Is Nothing = False Then
            If RsCheck.Rows.Count > 0 Then

                ' Only the first row is read, and the comparison is case-insensitive under Option
                ' Compare Text. The message title uses ParentForm.Text, so ParentForm must be set
                ' when access is denied.
                If RsCheck.Rows(0).Item("LMCRUD") = "O" Then
                    ' The denial message is shown here, so callers simply exit on False without a
                    ' message of their own.
                    CmdParam.ShowMsg(CmdParam.CMN_MODULE & " : Anda tidak memiliki hak akses ke menu ini", "Informasi - " & ParentForm.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                    llOk = False
                End If
            Else

            End If

        Else

        End If


        Return llOk

    End Function

#Region " IDisposable Support "
    ''' <summary>
    ''' On an explicit dispose, releases the image container and drops both parent references;
    ''' clearing the WithEvents field detaches the parent form handlers. The base class is disposed
    ''' once, guarded by isDisposed.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.isDisposed Then
            If disposing Then
                ' Free managed resources.
                If components IsNot Nothing Then
                    components.Dispose()
                End If
                Me._ParentForm = Nothing
                Me.ParentFrm = Nothing
            End If
            MyBase.Dispose(disposing)
        End If
        Me.isDisposed = True
    End Sub

    ''' <summary>
    ''' Runs the managed cleanup path, then tells the garbage collector that finalization is not
    ''' needed.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

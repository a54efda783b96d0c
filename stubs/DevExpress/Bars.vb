' Stand-in for DevExpress.XtraBars: a BarManager puts its bars on its form as WinForms menu, tool and status strips
' (in the bar dock controls when the form has them); bar items become strip items and raise ItemClick when clicked.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars
    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionInMenu
        CaptionGlyph
        CaptionInControl
    End Enum

    Public Enum BarItemLinkAlignment
        [Default]
        Left
        Right
    End Enum

    Public Enum BarLinkUserDefines
        None = 0
        Caption = 1
        Glyph = 2
        PaintStyle = 4
        Width = 8
        KeyTip = 16
    End Enum

    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    Public Enum BarCanDockStyle
        Floating = 1
        Left = 2
        Top = 4
        Right = 8
        Bottom = 16
        Standalone = 32
        All = 63
    End Enum

    Public Enum BarMdiChildrenListShowCheckMode
        [Default]
        Never
        Always
    End Enum

    Public Enum BarButtonStyle
        [Default]
        Check
        DropDown
        CheckDropDown
    End Enum

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As BarItem, link As BarItemLink)
            Me.Item = item : Me.Link = link
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
    End Class

    ''' <summary>The shortcut keys of an item.</summary>
    Public Class BarShortcut
        Public Sub New()
        End Sub
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
        Public Sub New(key1 As Keys, key2 As Keys)
            Key = key1 Or key2
        End Sub
        Public Property Key As Keys
        Public Shared ReadOnly Property Empty As New BarShortcut
    End Class

    Public Class BarItemAppearances
        Public ReadOnly Property Normal As New AppearanceObject
        Public ReadOnly Property Hovered As New AppearanceObject
        Public ReadOnly Property Pressed As New AppearanceObject
        Public ReadOnly Property Disabled As New AppearanceObject
    End Class

    Public Class BarItemImageOptions
        Friend Owner As BarItem
        Private _image As Image
        Public Property LargeImage As Image
        Public Property ImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public Property DisabledImageIndex As Integer = -1
        Public Property DisabledLargeImageIndex As Integer = -1
        Public Property AllowGlyphSkinning As DevExpress.Utils.DefaultBoolean
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                Owner?.Refresh()
            End Set
        End Property
    End Class

    ''' <summary>A command of a bar or menu; shown as strip items, which raise ItemClick.</summary>
    Public Class BarItem
        Inherits Component
        Private _caption As String = ""
        Private _enabled As Boolean = True
        Private _visibility As BarItemVisibility
        Private _manager As BarManager
        Friend ReadOnly Shown As New List(Of ToolStripItem)
        Public ReadOnly Property ImageOptions As New BarItemImageOptions With {.Owner = Me}
        Public ReadOnly Property ItemAppearance As New BarItemAppearances
        Public ReadOnly Property ItemInMenuAppearance As New BarItemAppearances
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property Links As New BarItemLinkList
        Public Property Id As Integer
        Public Property Name As String
        Public Property Tag As Object
        Public Property Hint As String
        Public Property Description As String
        Public Property SuperTip As SuperToolTip
        Public Property PaintStyle As BarItemPaintStyle
        Public Property Alignment As BarItemLinkAlignment
        Public Property ItemShortcut As BarShortcut
        Public Property Border As Integer
        Public Property AllowHtmlText As DefaultBoolean
        Public Property Width As Integer
        Public Property Size As Size
        Public Event ItemClick As ItemClickEventHandler
        Public Event ItemPress As ItemClickEventHandler
        Public Event ItemDoubleClick As ItemClickEventHandler

        Public Sub New()
        End Sub

        Public Sub New(manager As BarManager, caption As String)
            Me.Manager = manager : Me.Caption = caption
        End Sub

        Public Property Manager As BarManager
            Get
                Return _manager
            End Get
            Set(value As BarManager)
                If _manager Is value Then Return
                _manager?.Items.Remove(Me)
                _manager = value
                If value IsNot Nothing AndAlso Not value.Items.Contains(Me) Then value.Items.Add(Me)
            End Set
        End Property

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                Refresh()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                Refresh()
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(value As BarItemVisibility)
                _visibility = value
                Refresh()
            End Set
        End Property

        ''' <summary>Shown or not (Visibility Always / Never).</summary>
        Public Property Visible As Boolean
            Get
                Return IsShown
            End Get
            Set(value As Boolean)
                Visibility = If(value, BarItemVisibility.Always, BarItemVisibility.Never)
            End Set
        End Property

        Public Property Text As String
            Get
                Return Caption
            End Get
            Set(value As String)
                Caption = value
            End Set
        End Property

        Public ReadOnly Property DisplayString As String
            Get
                Return Caption
            End Get
        End Property

        Public ReadOnly Property IsShown As Boolean
            Get
                Return _visibility = BarItemVisibility.Always OrElse _visibility = BarItemVisibility.OnlyInRuntime
            End Get
        End Property

        Public Property Glyph As Image
            Get
                Return ImageOptions.Image
            End Get
            Set(value As Image)
                ImageOptions.Image = value
            End Set
        End Property

        Public Property LargeGlyph As Image
            Get
                Return ImageOptions.LargeImage
            End Get
            Set(value As Image)
                ImageOptions.LargeImage = value
            End Set
        End Property

        Public Property ImageIndex As Integer
            Get
                Return ImageOptions.ImageIndex
            End Get
            Set(value As Integer)
                ImageOptions.ImageIndex = value
                Refresh()
            End Set
        End Property

        Public Property LargeImageIndex As Integer
            Get
                Return ImageOptions.LargeImageIndex
            End Get
            Set(value As Integer)
                ImageOptions.LargeImageIndex = value
            End Set
        End Property

        ''' <summary>Raises ItemClick on the item and on its manager, as a click on it does.</summary>
        Public Sub PerformClick()
            PerformClick(If(Links.Count > 0, Links(0), New BarItemLink(Me)))
        End Sub

        Friend Sub PerformClick(link As BarItemLink)
            If Not _enabled Then Return
            Dim e As New ItemClickEventArgs(Me, link)
            OnClick(e)
            RaiseEvent ItemPress(Me, e)
            RaiseEvent ItemClick(Me, e)
            _manager?.RaiseItemClick(Me, e)
        End Sub

        Protected Overridable Sub OnClick(e As ItemClickEventArgs)
        End Sub

        ''' <summary>Makes the strip item that shows this item in a menu or on a bar.</summary>
        Protected Friend Overridable Function CreateStripItem(inMenu As Boolean, link As BarItemLink) As ToolStripItem
            Dim t As ToolStripItem = If(inMenu, New BarMenuItem(), CType(New ToolStripButton(), ToolStripItem))
            AddHandler t.Click, Sub() PerformClick(link)
            Return t
        End Function

        Friend Function Show(inMenu As Boolean, link As BarItemLink) As ToolStripItem
            Dim t = CreateStripItem(inMenu, link)
            t.Tag = link
            Shown.Add(t)
            Apply(t)
            Return t
        End Function

        ''' <summary>Shows the current caption, state and picture on every strip item of this item.</summary>
        Public Sub Refresh()
            For Each t In Shown
                Apply(t)
            Next
        End Sub

        Protected Overridable Sub Apply(t As ToolStripItem)
            Dim link = TryCast(t.Tag, BarItemLink)
            t.Text = If(link IsNot Nothing AndAlso link.UserCaption IsNot Nothing, link.UserCaption, _caption)
            t.Name = Name
            t.Enabled = _enabled
            t.Available = IsShown AndAlso (link Is Nothing OrElse link.Visible)
            t.ToolTipText = If(SuperTip?.ToString(), Hint)
            t.Alignment = If(Alignment = BarItemLinkAlignment.Right, ToolStripItemAlignment.Right, ToolStripItemAlignment.Left)
            Dim img = ImageOptions.Image
            If img Is Nothing AndAlso ImageOptions.ImageIndex >= 0 Then img = _manager?.ImageAt(ImageOptions.ImageIndex)
            t.Image = img
            If ItemAppearance.Normal.Options.UseFont Then t.Font = ItemAppearance.Normal.Font
            Dim mi = TryCast(t, ToolStripMenuItem)
            If mi IsNot Nothing AndAlso ItemShortcut IsNot Nothing AndAlso ItemShortcut.Key <> Keys.None Then
                Try
                    mi.ShortcutKeys = ItemShortcut.Key
                Catch ex As Exception When TypeOf ex Is ComponentModel.InvalidEnumArgumentException
                End Try
            End If
        End Sub
    End Class

    ''' <summary>A bar item in a menu. Its shortcut is taken only while the focus is inside the form that holds its bar, as
    ''' a bar manager's are (Mono offers a key to every menu item of the program, and all screens share the main window);
    ''' a sub-menu's shortcut opens it.</summary>
    Friend Class BarMenuItem
        Inherits ToolStripMenuItem
        Protected Overrides Function ProcessCmdKey(ByRef m As Message, keyData As Keys) As Boolean
            Dim top As ToolStripItem = Me
            Do While top.OwnerItem IsNot Nothing
                top = top.OwnerItem
            Loop
            Dim form = top.Owner?.FindForm()
            Dim focused = Control.FromHandle(m.HWnd)
            If form IsNot Nothing AndAlso focused IsNot Nothing AndAlso focused IsNot form AndAlso Not form.Contains(focused) Then Return False
            ' A sub-menu's shortcut opens it, as its mnemonic does (Mono takes it as a click, which opens nothing).
            If HasDropDownItems AndAlso Enabled AndAlso Available AndAlso Parent IsNot Nothing AndAlso keyData = ShortcutKeys Then Return ProcessMnemonic(ChrW(0))
            Return MyBase.ProcessCmdKey(m, keyData)
        End Function
    End Class

    Public Class BarButtonItem
        Inherits BarItem
        Public Sub New()
        End Sub
        Public Sub New(manager As BarManager, caption As String)
            MyBase.New(manager, caption)
        End Sub
        Public Sub New(manager As BarManager, caption As String, imageIndex As Integer)
            MyBase.New(manager, caption)
            Me.ImageIndex = imageIndex
        End Sub
        Public Property ButtonStyle As BarButtonStyle
        Public Property DropDownControl As Object
        Public Property ActAsDropDown As Boolean
        Public Property GroupIndex As Integer
        Public Property Down As Boolean
        Public Property CausesValidation As Boolean
        Public Property ImageIndexDisabled As Integer
            Get
                Return ImageOptions.DisabledImageIndex
            End Get
            Set(value As Integer)
                ImageOptions.DisabledImageIndex = value
            End Set
        End Property
    End Class

    Public Class BarLargeButtonItem
        Inherits BarButtonItem
    End Class

    ''' <summary>A menu item with a check mark.</summary>
    Public Class BarCheckItem
        Inherits BarItem
        Private _checked As Boolean
        Public Property GroupIndex As Integer
        Public Property CheckBoxVisibility As CheckBoxVisibility
        Public Event CheckedChanged As ItemClickEventHandler

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                If _checked = value Then Return
                _checked = value
                Refresh()
                RaiseEvent CheckedChanged(Me, New ItemClickEventArgs(Me, Nothing))
            End Set
        End Property

        Protected Overrides Sub OnClick(e As ItemClickEventArgs)
            Checked = Not Checked
        End Sub

        Protected Overrides Sub Apply(t As ToolStripItem)
            MyBase.Apply(t)
            Dim mi = TryCast(t, ToolStripMenuItem)
            If mi IsNot Nothing Then mi.Checked = _checked
            Dim b = TryCast(t, ToolStripButton)
            If b IsNot Nothing Then b.Checked = _checked
        End Sub
    End Class

    ''' <summary>Text on a bar (a status line field).</summary>
    Public Class BarStaticItem
        Inherits BarItem
        Public Property TextAlignment As StringAlignment
        Public Property AutoSize As BarStaticItemSize
        Public Property LeftIndent As Integer
        Public Property RightIndent As Integer
        Protected Friend Overrides Function CreateStripItem(inMenu As Boolean, link As BarItemLink) As ToolStripItem
            Dim t As New ToolStripStatusLabel()
            AddHandler t.Click, Sub() PerformClick(link)
            Return t
        End Function
    End Class

    ''' <summary>An editor on a bar.</summary>
    Public Class BarEditItem
        Inherits BarItem
        Private _value As Object
        Public Property Edit As RepositoryItem
        Public Property EditWidth As Integer = 100
        Public Property EditHeight As Integer
        Public Event EditValueChanged As EventHandler
        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                _value = value
                Refresh()
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Protected Friend Overrides Function CreateStripItem(inMenu As Boolean, link As BarItemLink) As ToolStripItem
            Return New ToolStripLabel()
        End Function
        Protected Overrides Sub Apply(t As ToolStripItem)
            MyBase.Apply(t)
            t.Text = Caption & " " & If(Edit IsNot Nothing, Edit.GetDisplayText(_value), Convert.ToString(_value))
        End Sub
    End Class

    ''' <summary>An item that holds links to other items.</summary>
    Public Class BarCustomContainerItem
        Inherits BarItem
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        Public ReadOnly Property MenuAppearance As New MenuAppearance
        Public Property ShowMenuCaption As Boolean
        Public Property MenuCaption As String
        Public Event Popup As EventHandler
        Public Event CloseUp As EventHandler

        Public Sub New()
            LinksPersistInfo = New LinksInfo(ItemLinks)
        End Sub

        Public Function AddItem(item As BarItem) As BarItemLink
            Return ItemLinks.Add(item)
        End Function

        Friend Sub RaisePopup()
            RaiseEvent Popup(Me, EventArgs.Empty)
        End Sub

        Friend Sub RaiseCloseUp()
            RaiseEvent CloseUp(Me, EventArgs.Empty)
        End Sub

        Protected Friend Overrides Function CreateStripItem(inMenu As Boolean, link As BarItemLink) As ToolStripItem
            Dim t As ToolStripDropDownItem = If(inMenu, New BarMenuItem(), CType(New ToolStripDropDownButton(), ToolStripDropDownItem))
            BarManager.FillDropDown(t.DropDownItems, ItemLinks)
            AddHandler t.DropDownOpening, Sub()
                                              RaisePopup()
                                              OnPopup(t)
                                          End Sub
            AddHandler t.DropDownClosed, Sub() RaiseCloseUp()
            Return t
        End Function

        ''' <summary>Fills the drop-down again before it opens (lists that change, such as open windows).</summary>
        Protected Overridable Sub OnPopup(t As ToolStripDropDownItem)
        End Sub
    End Class

    ''' <summary>Items shown side by side as one group of a ribbon page.</summary>
    Public Class BarButtonGroup
        Inherits BarCustomContainerItem
    End Class

    ''' <summary>The bar item that lists the manager's toolbars.</summary>
    Public Class BarToolbarsListItem
        Inherits BarItem
    End Class

    Public Class BarSubItem
        Inherits BarCustomContainerItem
        Public Sub New()
        End Sub
        Public Sub New(manager As BarManager, caption As String)
            Me.Manager = manager : Me.Caption = caption
        End Sub
    End Class

    ''' <summary>A group of links shown in place within the menu that holds it.</summary>
    Public Class BarLinkContainerItem
        Inherits BarCustomContainerItem
    End Class

    ''' <summary>Lists the form's open MDI windows; clicking one activates it.</summary>
    Public Class BarMdiChildrenListItem
        Inherits BarCustomContainerItem
        Public Property ShowCheckMode As BarMdiChildrenListShowCheckMode
        Public Property ShowNumbers As Boolean = True
        Protected Overrides Sub OnPopup(t As ToolStripDropDownItem)
            t.DropDownItems.Clear()
            Dim f = TryCast(Manager?.Form, Form)
            If f Is Nothing Then Return
            Dim n = 0
            For Each child In f.MdiChildren
                n += 1
                Dim c = child
                Dim mi As New ToolStripMenuItem(If(ShowNumbers, n & " ", "") & c.Text)
                mi.Checked = ShowCheckMode <> BarMdiChildrenListShowCheckMode.Never AndAlso c Is f.ActiveMdiChild
                AddHandler mi.Click, Sub() c.Activate()
                t.DropDownItems.Add(mi)
            Next
        End Sub
    End Class

    Public Class BarDockingMenuItem
        Inherits BarCustomContainerItem
    End Class

    Public Class MenuAppearance
        Public ReadOnly Property AppearanceMenu As New BarItemAppearances
        Public ReadOnly Property HeaderItemAppearance As New AppearanceObject
        Public ReadOnly Property MenuBar As New AppearanceObject
        Public ReadOnly Property MenuCaption As New AppearanceObject
        Public ReadOnly Property SideStrip As New AppearanceObject
        Public ReadOnly Property SideStripNonRecent As New AppearanceObject
    End Class

    ''' <summary>One appearance of an item in a bar or menu.</summary>
    Public Class BarItemLink
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Property Visible As Boolean = True
        Public Property UserCaption As String
        Public Property UserDefine As BarLinkUserDefines
        Public Property UserPaintStyle As BarItemPaintStyle
        Public Property KeyTip As String
        Public Property Caption As String
            Get
                Return If(UserCaption, Item.Caption)
            End Get
            Set(value As String)
                UserCaption = value
                Item.Refresh()
            End Set
        End Property
        Public ReadOnly Property ImageIndex As Integer
            Get
                Return Item.ImageIndex
            End Get
        End Property
        ''' <summary>Where the link's strip item is, in the coordinates of its strip.</summary>
        Public ReadOnly Property Bounds As Rectangle
            Get
                Dim t = Item.Shown.FirstOrDefault(Function(s) s.Tag Is Me)
                Return If(t Is Nothing, Rectangle.Empty, t.Bounds)
            End Get
        End Property
        Public Function LinkPointToScreen(p As Point) As Point
            Dim t = Item.Shown.FirstOrDefault(Function(s) s.Tag Is Me)
            If t?.Owner Is Nothing Then Return p
            Return t.Owner.PointToScreen(New Point(t.Bounds.X + p.X, t.Bounds.Y + p.Y))
        End Function
        Public Sub Focus()
        End Sub
    End Class

    ''' <summary>The links that show an item.</summary>
    Public Class BarItemLinkList
        Inherits List(Of BarItemLink)
        Public Function GetRecentLink(index As Integer) As BarItemLink
            Return If(index >= 0 AndAlso index < Count, Item(index), Nothing)
        End Function
    End Class

    Public Class BarItemLinkCollection
        Inherits System.Collections.ObjectModel.Collection(Of BarItemLink)
        Public Event CollectionChanged As EventHandler
        Public Overloads Function Add(item As BarItem) As BarItemLink
            Return Add(item, False)
        End Function
        Public Overloads Function Add(item As BarItem, beginGroup As Boolean) As BarItemLink
            Dim l As New BarItemLink(item) With {.BeginGroup = beginGroup}
            Add(l)
            Return l
        End Function
        Public Overloads Function Add(item As BarItem, keyTip As String) As BarItemLink
            Dim l = Add(item, False)
            l.KeyTip = keyTip
            Return l
        End Function
        Protected Overrides Sub InsertItem(index As Integer, link As BarItemLink)
            MyBase.InsertItem(index, link)
            link.Item.Links.Add(link)
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Items(index).Item.Links.Remove(Items(index))
            MyBase.RemoveItem(index)
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub ClearItems()
            For Each l In Items
                l.Item.Links.Remove(l)
            Next
            MyBase.ClearItems()
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A link as the designer writes it.</summary>
    Public Class LinkPersistInfo
        Public Sub New()
        End Sub
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item : Me.BeginGroup = beginGroup
        End Sub
        Public Sub New(userDefine As BarLinkUserDefines, visible As Boolean, item As BarItem, beginGroup As Boolean)
            Me.UserDefine = userDefine : Me.Visible = visible : Me.Item = item : Me.BeginGroup = beginGroup
        End Sub
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, paintStyle As BarItemPaintStyle)
            Me.UserDefine = userDefine : Me.Item = item : Me.PaintStyle = paintStyle
        End Sub
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, caption As String, beginGroup As Boolean, mostRecentlyUsed As Boolean, visible As Boolean, width As Integer, glyph As Image, paintStyle As BarItemPaintStyle)
            Me.UserDefine = userDefine : Me.Item = item : Me.BeginGroup = beginGroup : Me.Visible = visible : Me.PaintStyle = paintStyle
            If (userDefine And BarLinkUserDefines.Caption) <> 0 Then Me.Caption = caption
        End Sub
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, caption As String, beginGroup As Boolean, mostRecentlyUsed As Boolean, visible As Boolean, width As Integer, glyph As Image, paintStyle As BarItemPaintStyle, keyTip As String, dropDownKeyTip As String)
            Me.New(userDefine, item, caption, beginGroup, mostRecentlyUsed, visible, width, glyph, paintStyle)
            Me.KeyTip = keyTip
        End Sub
        Public Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Property Visible As Boolean = True
        Public Property UserDefine As BarLinkUserDefines
        Public Property PaintStyle As BarItemPaintStyle
        Public Property Caption As String
        Public Property KeyTip As String
    End Class

    ''' <summary>The designer's links of a bar or sub-menu; AddRange makes them the item links.</summary>
    Public Class LinksInfo
        Inherits Global.DevExpress.Utils.ItemList(Of LinkPersistInfo)
        Private ReadOnly _links As BarItemLinkCollection
        Public Sub New(links As BarItemLinkCollection)
            _links = links
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, info As LinkPersistInfo)
            MyBase.InsertItem(index, info)
            If info.Item Is Nothing Then Return
            _links.Add(New BarItemLink(info.Item) With {.BeginGroup = info.BeginGroup, .Visible = info.Visible, .UserCaption = info.Caption,
                       .UserDefine = info.UserDefine, .UserPaintStyle = info.PaintStyle, .KeyTip = info.KeyTip})
        End Sub
    End Class

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DrawDragBorder As Boolean = True
        Public Property UseWholeRow As Boolean
        Public Property MultiLine As Boolean
        Public Property DisableClose As Boolean
        Public Property DisableCustomization As Boolean
        Public Property DrawBorder As Boolean = True
        Public Property RotateWhenVertical As Boolean = True
    End Class

    ''' <summary>A tool bar, main menu or status bar: a strip holding its item links.</summary>
    Public Class Bar
        Inherits Component
        Private _visible As Boolean = True
        Friend Strip As ToolStrip
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        Public ReadOnly Property OptionsBar As New BarOptions
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property BarAppearance As New BarItemAppearances
        Public Property HideWhenMerging As DefaultBoolean
        Public Property BarName As String = ""
        Public Property Text As String = ""
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property CanDockStyle As BarCanDockStyle = BarCanDockStyle.All
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property FloatLocation As Point
        Public Property FloatSize As Size
        Public Property Offset As Integer
        Public Property StandaloneBarDockControl As Control
        Public Property Manager As BarManager

        Public Sub New()
            LinksPersistInfo = New LinksInfo(ItemLinks)
        End Sub

        Public Sub New(manager As BarManager)
            Me.New()
            Me.Manager = manager
            manager?.Bars.Add(Me)
        End Sub

        Public Sub New(manager As BarManager, name As String)
            Me.New(manager)
            BarName = name : Text = name
        End Sub

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Strip IsNot Nothing Then Strip.Visible = value
            End Set
        End Property

        ''' <summary>Links the item on the bar; the item joins its manager's items (which raise ItemClick) and, once
        ''' the bar is on its form, its strip.</summary>
        Public Function AddItem(item As BarItem) As BarItemLink
            If Manager IsNot Nothing AndAlso Not Manager.Items.Contains(item) Then Manager.Items.Add(item)
            Dim link = ItemLinks.Add(item)
            If Strip IsNot Nothing Then BarManager.AddLink(Strip.Items, link, TypeOf Strip Is MenuStrip)
            Return link
        End Function

        ''' <summary>Takes a link off the bar (and its strip item off the strip).</summary>
        Public Sub RemoveLink(link As BarItemLink)
            If link Is Nothing Then Return
            ItemLinks.Remove(link)
            For Each t In link.Item.Shown.Where(Function(x) x.Tag Is link).ToList()
                t.Owner?.Items.Remove(t)
                link.Item.Shown.Remove(t)
            Next
        End Sub
    End Class

    Public Class BarsCollection
        Inherits Global.DevExpress.Utils.ItemList(Of Bar)
        Friend Owner As BarManager
        Protected Overrides Sub InsertItem(index As Integer, bar As Bar)
            MyBase.InsertItem(index, bar)
            bar.Manager = Owner
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As Bar
            Get
                Return Me.FirstOrDefault(Function(b) b.BarName = name)
            End Get
        End Property
    End Class

    Public Class BarItems
        Inherits System.Collections.ObjectModel.Collection(Of BarItem)
        Public Sub AddRange(items As BarItem())
            For Each i In items
                If Not Contains(i) Then Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BarItem)
            MyBase.InsertItem(index, item)
            item.Manager = Owner
        End Sub
        Friend Owner As BarManager
        Default Public Overloads ReadOnly Property Item(name As String) As BarItem
            Get
                Return Me.FirstOrDefault(Function(i) i.Name = name)
            End Get
        End Property
        Public Function FindById(id As Integer) As BarItem
            Return Me.FirstOrDefault(Function(i) i.Id = id)
        End Function
    End Class

    ''' <summary>The place at a form's edge where bars dock.</summary>
    Public Enum BarStaticItemSize
        None
        Content
        Spring
    End Enum

    Public Enum CheckBoxVisibility
        None
        BeforeText
        AfterText
    End Enum

    Public Class BarDockControl
        Inherits Panel
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Sub New()
            AutoSize = True
            AutoSizeMode = AutoSizeMode.GrowAndShrink
        End Sub
        Public Property Manager As BarManager
    End Class

    Public Class BarDockControls
        Inherits System.Collections.ObjectModel.Collection(Of BarDockControl)
    End Class

    ''' <summary>Owns the bars and items of a form, puts the bars on it as strips and raises ItemClick for every item.</summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize
        Private _form As Control
        Private _built As Boolean
        Public ReadOnly Property Bars As New BarsCollection
        Public ReadOnly Property Items As New BarItems
        Public ReadOnly Property DockControls As New BarDockControls
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public Property ShowCloseButton As Boolean
        Public Property DockWindowTabFont As Font
        Public Property Images As Object
        Public Property LargeImages As Object
        Public Property MaxItemId As Integer
        Public Property AllowCustomization As Boolean = True
        Public Property AllowQuickCustomization As Boolean = True
        Public Property AllowShowToolbarsPopup As Boolean = True
        Public Property HideBarsWhenMerging As Boolean = True
        Public Property DockManager As Object
        Public Property Controller As Object
        Public Property MainMenu As Bar
        Public Property StatusBar As Bar
        Public Property TransparentEditors As Boolean
        Public Property ToolTipController As ToolTipController
        Public Event ItemClick As ItemClickEventHandler

        Public Sub New()
            Items.Owner = Me
            Bars.Owner = Me
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub

        ''' <summary>The form the bars are shown on; they go on it when it is first shown.</summary>
        Public Property Form As Control
            Get
                Return _form
            End Get
            Set(value As Control)
                _form = value
                If value IsNot Nothing Then
                    AddHandler value.HandleCreated, Sub() Build()
                    If value.IsHandleCreated Then Build()
                End If
            End Set
        End Property

        Friend Sub RaiseItemClick(item As BarItem, e As ItemClickEventArgs)
            RaiseEvent ItemClick(Me, e)
        End Sub

        Friend Function ImageAt(index As Integer) As Image
            Dim col = TryCast(Images, ImageCollection)
            If col IsNot Nothing AndAlso index < col.Images.Count Then Return col.Images(index)
            Dim list = TryCast(Images, ImageList)
            If list IsNot Nothing AndAlso index < list.Images.Count Then Return list.Images(index)
            Return Nothing
        End Function

        ''' <summary>Puts each bar on the form as a strip in the dock control of its side.</summary>
        Public Sub Build()
            If _built OrElse _form Is Nothing Then Return
            _built = True
            For Each bar In Bars.Reverse()
                Dim strip As ToolStrip
                If bar Is StatusBar OrElse bar.DockStyle = BarDockStyle.Bottom Then
                    strip = New StatusStrip()
                ElseIf bar Is MainMenu OrElse bar.OptionsBar.UseWholeRow OrElse MainMenu Is Nothing Then
                    strip = New MenuStrip()
                Else
                    strip = New ToolStrip()
                End If
                strip.Name = bar.BarName
                strip.Text = bar.Text
                strip.Visible = bar.Visible
                ' The library draws a bar's items in its appearance's font, else in the default one (8.25 pt), not in
                ' the larger menu font that Mono gives a strip.
                strip.Font = If(bar.Appearance.Options.UseFont, bar.Appearance.Font, Control.DefaultFont)
                Dim inMenu = TypeOf strip Is MenuStrip
                For Each link In bar.ItemLinks
                    AddLink(strip.Items, link, inMenu)
                Next
                bar.Strip = strip
                Dim dockStyle = If(bar.DockStyle = BarDockStyle.Bottom, System.Windows.Forms.DockStyle.Bottom, If(bar.DockStyle = BarDockStyle.Left, System.Windows.Forms.DockStyle.Left, If(bar.DockStyle = BarDockStyle.Right, System.Windows.Forms.DockStyle.Right, System.Windows.Forms.DockStyle.Top)))
                strip.Dock = dockStyle
                Dim place As Control = If(bar.StandaloneBarDockControl, DockControls.FirstOrDefault(Function(d) d.Dock = dockStyle))
                If place Is Nothing Then place = _form
                place.Controls.Add(strip)
                Dim f = TryCast(_form, Form)
                If f IsNot Nothing AndAlso TypeOf strip Is MenuStrip AndAlso f.MainMenuStrip Is Nothing Then f.MainMenuStrip = DirectCast(strip, MenuStrip)
            Next
            Dim shownOn = If(TryCast(_form, Form), _form.FindForm())
            If shownOn IsNot Nothing Then AddHandler shownOn.Shown, Sub() Restack()
        End Sub

        ''' <summary>Mono's X11 layer leaves the controls made before a form's bar docks under them, whatever the z-order
        ''' says: once the form shows, each control beside the docks takes its place again (from the back, so that the
        ''' order stays), and those that the form puts over its bars show above them. A top bar whose items would run
        ''' under such a control ends where the control begins and wraps its other items into a row below, growing its
        ''' dock (and the user control that holds it); one whose items run past the form's edge goes on in a row below, with room made for it.</summary>
        Private Sub Restack()
            For Each parent In DockControls.Select(Function(d) d.Parent).Where(Function(p) p IsNot Nothing).Distinct().ToList()
                For Each c In parent.Controls.Cast(Of Control)().Reverse().ToList()
                    c.BringToFront()
                Next
            Next
            For Each dock In DockControls.Where(Function(d) d.Dock = DockStyle.Top AndAlso d.Parent IsNot Nothing)
                Dim strips = dock.Controls.OfType(Of ToolStrip)().ToList()
                Dim ends = strips.SelectMany(Function(t) t.Items.Cast(Of ToolStripItem)().Where(Function(i) i.Available).Select(Function(i) dock.Left + t.Left + i.Bounds.Right)).ToList()
                If ends.Count = 0 Then Continue For
                ' A control that begins before the bar's first item ends (the address change's client group, placed
                ' just below the bar's designed height) lies under the bar's row, which Mono's taller strip reaches.
                Dim firstEnd = ends.Min()
                Dim over = dock.Parent.Controls.Cast(Of Control)().Where(Function(c) c.Dock = DockStyle.None AndAlso c.Visible AndAlso c.Left >= firstEnd AndAlso c.Bounds.IntersectsWith(dock.Bounds)).ToList()
                If over.Count = 0 Then
                    Dim height = dock.Height
                    For Each strip In strips.Where(Function(t) t.Visible)
                        WrapPastEdge(strip, dock.Parent.ClientSize.Width - dock.Left)
                    Next
                    dock.PerformLayout()
                    If dock.Height > height Then MakeRoom(dock)
                    Continue For
                End If
                Dim limit = over.Min(Function(c) c.Left)
                If ends.All(Function(r) r <= limit) Then Continue For
                Dim before = dock.Height
                dock.Padding = New Padding(0, 0, Math.Max(0, dock.Right - limit), 0)
                For Each strip In strips
                    strip.LayoutStyle = ToolStripLayoutStyle.Flow
                Next
                dock.PerformLayout()
                Dim host = dock.Parent
                If Not TypeOf host Is Form AndAlso host.Dock = DockStyle.Top AndAlso dock.Height > before Then host.Height += dock.Height - before
            Next
        End Sub

        ''' <summary>Where the rows that a bar wrapped into cover what its form placed just below the bar (the NORBENO DST
        ''' master's first group, which hid its Exit), the form grows, and its controls move down, by as much.</summary>
        Private Shared Sub MakeRoom(dock As BarDockControl)
            Dim form = TryCast(dock.Parent, Form)
            Dim placed = dock.Parent.Controls.Cast(Of Control)().Where(Function(c) c.Dock = DockStyle.None).ToList()
            Dim covered = placed.Where(Function(c) c.Visible AndAlso c.Bounds.IntersectsWith(dock.Bounds)).ToList()
            If form Is Nothing OrElse form.WindowState <> FormWindowState.Normal OrElse covered.Count = 0 Then Return
            Dim shift = dock.Bottom - covered.Min(Function(c) c.Top)
            form.Height += shift
            ' The form's growth has moved the controls anchored to its bottom (and stretched those anchored to both edges).
            For Each c In placed
                If (c.Anchor And AnchorStyles.Bottom) = 0 Then
                    c.Top += shift
                ElseIf (c.Anchor And AnchorStyles.Top) <> 0 Then
                    c.SetBounds(c.Left, c.Top + shift, c.Width, c.Height - shift)
                End If
            Next
        End Sub

        ''' <summary>A bar whose items run past the form's edge goes on in a strip of its own below it, with the items that
        ''' do not fit (Mono's strips neither wrap nor show an overflow of a menu strip).</summary>
        Private Shared Sub WrapPastEdge(strip As ToolStrip, width As Integer)
            Dim x = strip.Padding.Left
            Dim items = strip.Items.Cast(Of ToolStripItem)().ToList()
            For n = 0 To items.Count - 1
                If Not items(n).Available Then Continue For
                x += items(n).Margin.Horizontal + items(n).GetPreferredSize(Size.Empty).Width
                If x <= width OrElse n = 0 Then Continue For
                Dim rest = DirectCast(Activator.CreateInstance(strip.GetType()), ToolStrip)
                rest.Font = strip.Font
                rest.Dock = strip.Dock
                For Each i In items.Skip(n)
                    strip.Items.Remove(i)
                    rest.Items.Add(i)
                Next
                Dim parent = strip.Parent
                parent.Controls.Add(rest)
                parent.Controls.SetChildIndex(rest, parent.Controls.GetChildIndex(strip))
                WrapPastEdge(rest, width)
                Return
            Next
        End Sub

        Friend Shared Sub AddLink(target As ToolStripItemCollection, link As BarItemLink, inMenu As Boolean)
            If TypeOf link.Item Is BarLinkContainerItem AndAlso inMenu Then
                FillDropDown(target, DirectCast(link.Item, BarLinkContainerItem).ItemLinks)
                Return
            End If
            If link.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator())
            target.Add(link.Item.Show(inMenu, link))
        End Sub

        Friend Shared Sub FillDropDown(target As ToolStripItemCollection, links As BarItemLinkCollection)
            For Each l In links
                AddLink(target, l, True)
            Next
        End Sub

        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
        End Sub

        Public Sub ForceInitialize()
            Build()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Function GetPopupContextMenu(c As Control) As PopupMenu
            Return Nothing
        End Function
        ''' <summary>Raised when an item's link is pressed, with the link pressed before.</summary>
        Public Event PressedLinkChanged As HighlightedLinkChangedEventHandler
        Private _pressedLink As BarItemLink
        Private Sub OnItemPressed(sender As Object, e As ItemClickEventArgs) Handles Me.ItemClick
            Dim prev = _pressedLink
            _pressedLink = e.Link
            RaiseEvent PressedLinkChanged(Me, New HighlightedLinkChangedEventArgs(e.Link, prev))
        End Sub
    End Class

    ''' <summary>A context menu of item links.</summary>
    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize
        Private Sub InitBegin() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub InitEnd() Implements ISupportInitialize.EndInit
        End Sub
        Private _menu As ContextMenuStrip
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        Public ReadOnly Property MenuAppearance As New MenuAppearance
        Public Property Manager As BarManager
        Public Property Name As String
        Public Property ShowCaption As Boolean
        Public Property MenuCaption As String
        Public Event Popup As EventHandler
        Public Event CloseUp As EventHandler

        Public Sub New()
            LinksPersistInfo = New LinksInfo(ItemLinks)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub

        Public Sub New(manager As BarManager)
            Me.New()
            Me.Manager = manager
        End Sub

        Public Function AddItem(item As BarItem) As BarItemLink
            Return ItemLinks.Add(item)
        End Function

        ''' <summary>Shows the menu at a screen point.</summary>
        Public Sub ShowPopup(p As Point)
            HidePopup()
            _menu = New ContextMenuStrip()
            If ShowCaption AndAlso Not String.IsNullOrEmpty(MenuCaption) Then _menu.Items.Add(New ToolStripLabel(MenuCaption))
            BarManager.FillDropDown(_menu.Items, ItemLinks)
            AddHandler _menu.Closed, Sub() RaiseEvent CloseUp(Me, EventArgs.Empty)
            RaiseEvent Popup(Me, EventArgs.Empty)
            _menu.Show(p)
        End Sub

        Public Sub ShowPopup(manager As BarManager, p As Point)
            Me.Manager = manager
            ShowPopup(p)
        End Sub

        Public Sub HidePopup()
            If _menu IsNot Nothing Then _menu.Close() : _menu.Dispose() : _menu = Nothing
        End Sub

        Public ReadOnly Property Visible As Boolean
            Get
                Return _menu IsNot Nothing AndAlso _menu.Visible
            End Get
        End Property
    End Class

    Public Delegate Sub HighlightedLinkChangedEventHandler(sender As Object, e As HighlightedLinkChangedEventArgs)

    ''' <summary>The link now pressed or highlighted and the one before it.</summary>
    Public Class HighlightedLinkChangedEventArgs
        Inherits EventArgs
        Public Sub New(link As BarItemLink, prevLink As BarItemLink)
            Me.Link = link : Me.PrevLink = prevLink
        End Sub
        Public ReadOnly Property Link As BarItemLink
        Public ReadOnly Property PrevLink As BarItemLink
    End Class

    ''' <summary>A panel that a bar item drops down: ShowPopup shows it at a screen point over its form, HidePopup hides it.</summary>
    Public Class PopupControlContainer
        Inherits DevExpress.XtraEditors.PanelControl
        Public Sub New(container As System.ComponentModel.IContainer)
        End Sub
        Public Property Manager As BarManager
        Public Property ShowSizeGrip As Boolean
        Public Sub ShowPopup(p As Point)
            If Parent IsNot Nothing Then Location = Parent.PointToClient(p)
            Visible = True
            BringToFront()
        End Sub
        Public Sub HidePopup()
            Visible = False
        End Sub
    End Class
End Namespace

' Stand-in for DevExpress.XtraTreeList, DevExpress.XtraBars.Docking, .Alerter, .Ribbon/.Helpers (skin gallery),
' the tile control, toggle switch, skin registration and the image cache: a tree list on a TreeView (built from a
' key/parent table or appended nodes), dock panels on panels, alerts in a small window, tiles as buttons. Gallery
' images that are missing are blank placeholders.
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.LookAndFeel

Namespace DevExpress.Images
    ''' <summary>The built-in picture library; its pictures are missing, so each is a blank placeholder.</summary>
    Public Class ImageResourceCache
        Public Shared ReadOnly Property [Default] As New ImageResourceCache
        Public Function GetImage(path As String) As Image
            Dim size = If(path IsNot Nothing AndAlso path.Contains("32x32"), 32, 16)
            Return ImageCollection.BlankImage(New Size(size, size))
        End Function
    End Class
End Namespace

Namespace DevExpress.UserSkins
    Public NotInheritable Class BonusSkins
        Private Sub New()
        End Sub
        ''' <summary>Adds the bonus skin names to the skin list.</summary>
        Public Shared Sub Register()
            For Each n In {"Coffee", "Liquid Sky", "London Liquid Sky", "Glass Oceans", "Stardust", "Xmas 2008 Blue", "Valentine", "McSkin", "Summer 2008", "Pumpkin", "Dark Side", "Springtime", "Foggy", "High Contrast", "Seven", "Sharp"}
                Skins.SkinManager.Default.Add(n)
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.UserSkins
    Public NotInheritable Class OfficeSkins
        Private Sub New()
        End Sub
        ''' <summary>Adds the Office skin names to the skin list.</summary>
        Public Shared Sub Register()
            For Each n In {"Office 2007 Blue", "Office 2007 Black", "Office 2007 Silver", "Office 2007 Green", "Office 2007 Pink", "Office 2010 Blue", "Office 2010 Black", "Office 2010 Silver"}
                Skins.SkinManager.Default.Add(n)
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.Skins
    Public Class SkinContainer
        Public Sub New(name As String)
            SkinName = name
        End Sub
        Public ReadOnly Property SkinName As String
    End Class
End Namespace

Namespace DevExpress.XtraBars.Ribbon
    Public Class RibbonControl
        Inherits Control
        Implements ISupportInitialize
        Public ReadOnly Property Items As New Global.DevExpress.Utils.ItemList(Of BarItem)
        Public ReadOnly Property Pages As New Global.DevExpress.Utils.ItemList(Of RibbonPage)
        Public ReadOnly Property ExpandCollapseItem As New BarButtonItem
        Public ReadOnly Property RepositoryItems As New Global.DevExpress.Utils.ItemList(Of Global.DevExpress.XtraEditors.Repository.RepositoryItem)
        Public Property MaxItemId As Integer
        Public Property SelectedPage As RibbonPage
        Private Sub InitBegin() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub InitEnd() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A page of a ribbon: its groups of item links.</summary>
    Public Class RibbonPage
        Inherits Component
        Public Property Name As String
        Public Property Text As String
        Public ReadOnly Property Groups As New Global.DevExpress.Utils.ItemList(Of RibbonPageGroup)
        Public ReadOnly Property ReduceOperations As New List(Of ReduceOperation)
    End Class

    Public Class RibbonPageGroup
        Inherits Component
        Public Property Name As String
        Public Property Text As String
        Public Property CaptionButtonVisible As Global.DevExpress.Utils.DefaultBoolean
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Public ReadOnly Property ImageOptions As New BarItemImageOptions
    End Class

    Public Class GalleryItemGroup
        Public Property Caption As String
        Public ReadOnly Property Items As New List(Of GalleryItem)
    End Class

    Public Class RibbonGallery
        Public Property ColumnCount As Integer
        Public Property ImageSize As Size
        Public ReadOnly Property Groups As New Global.DevExpress.Utils.ItemList(Of GalleryItemGroup)
    End Class

    Public Enum ReduceOperationBehavior
        [Single]
        UntilAvailable
    End Enum

    Public Enum ReduceOperationType
        LargeButtons
        SmallButtonsWithText
        ButtonGroups
        Gallery
        CollapseGroup
    End Enum

    Public Class ReduceOperation
        Public Property Behavior As ReduceOperationBehavior
        Public Property GroupName As String
        Public Property ItemLinkIndex As Integer
        Public Property ItemLinksCount As Integer
        Public Property Operation As ReduceOperationType
    End Class

    Public Class GalleryItem
        Public Property Caption As String
        Public Property Tag As Object
        Public Property Checked As Boolean
    End Class

    Public Class GalleryItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As GalleryItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As GalleryItem
    End Class

    Public Delegate Sub GalleryItemClickEventHandler(sender As Object, e As GalleryItemClickEventArgs)

    ''' <summary>The items of a gallery; clicking one raises ItemClick.</summary>
    Public Class InDropDownGallery
        Public ReadOnly Property Items As New List(Of GalleryItem)
        Public Event ItemClick As GalleryItemClickEventHandler
        Friend Sub RaiseItemClick(item As GalleryItem)
            RaiseEvent ItemClick(Me, New GalleryItemClickEventArgs(item))
        End Sub
    End Class

    ''' <summary>A drop-down list of gallery items (the skins).</summary>
    Public Class GalleryDropDown
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Property Manager As Object
        Public Property Name As String
        Private Sub InitBegin() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub InitEnd() Implements ISupportInitialize.EndInit
        End Sub
        Public Property Ribbon As RibbonControl
        Public ReadOnly Property Gallery As New InDropDownGallery
        Public Sub ShowPopup(p As Point)
            Dim m As New ContextMenuStrip()
            For Each i In Gallery.Items
                Dim it = i
                Dim t As New ToolStripMenuItem(i.Caption) With {.Checked = i.Checked}
                AddHandler t.Click, Sub() Gallery.RaiseItemClick(it)
                m.Items.Add(t)
            Next
            m.Show(p)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Helpers
    Public NotInheritable Class SkinHelper
        Private Sub New()
        End Sub
        ''' <summary>Fills the gallery with the skin names; choosing one makes it the program's skin.</summary>
        Public Shared Sub InitSkinGalleryDropDown(gallery As Ribbon.GalleryDropDown, useDefaultCustomSkin As Boolean)
            gallery.Gallery.Items.Clear()
            For Each s In Skins.SkinManager.Default.Skins
                gallery.Gallery.Items.Add(New Ribbon.GalleryItem With {.Caption = s.SkinName, .Tag = s.SkinName, .Checked = s.SkinName = UserLookAndFeel.Default.SkinName})
            Next
            AddHandler gallery.Gallery.ItemClick, Sub(s, e) UserLookAndFeel.Default.SetSkinStyle(CStr(e.Item.Tag))
        End Sub

        ''' <summary>Fills the menu with one item per skin; choosing one makes it the program's skin.</summary>
        Public Shared Sub InitSkinPopupMenu(menu As BarCustomContainerItem)
            menu.ItemLinks.Clear()
            For Each s In Skins.SkinManager.Default.Skins
                Dim item As New BarCheckItem With {.Caption = s.SkinName, .Name = s.SkinName, .Checked = s.SkinName = UserLookAndFeel.Default.SkinName}
                item.Manager = menu.Manager
                AddHandler item.ItemClick, Sub(sender, e) UserLookAndFeel.Default.SetSkinStyle(e.Item.Caption)
                menu.ItemLinks.Add(item)
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Alerter
    Public Enum AlertFormDisplaySpeed
        Slow
        Moderate
        Fast
    End Enum

    Public Enum AlertFormShowingEffect
        FadeIn
        SlideHorizontal
        SlideVertical
        MoveHorizontal
        MoveVertical
    End Enum

    Public Class AlertInfo
        Public Sub New(caption As String, text As String)
            Me.Caption = caption : Me.Text = text
        End Sub
        Public Sub New(caption As String, text As String, image As Image)
            Me.New(caption, text)
            Me.Image = image
        End Sub
        Public Property Caption As String
        Public Property Text As String
        Public Property Image As Image
        Public Property Tag As Object
    End Class

    ''' <summary>Shows short notices in a small window at the corner of the screen that closes itself.</summary>
    Public Class AlertControl
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public ReadOnly Property AppearanceCaption As New AppearanceObject
        Public ReadOnly Property AppearanceText As New AppearanceObject
        Public ReadOnly Property AppearanceHotTrackedText As New AppearanceObject
        Public Property AllowHtmlText As Boolean
        Public Property AutoHeight As Boolean
        Public Property FormDisplaySpeed As AlertFormDisplaySpeed
        Public Property FormShowingEffect As AlertFormShowingEffect
        Public Property FormMaxCount As Integer
        Public Property AutoFormDelay As Integer = 7000

        Public Sub Show(owner As Form, info As AlertInfo)
            Show(owner, info.Caption, info.Text)
        End Sub

        Public Property ShowPinButton As Boolean = True
        Public Event BeforeFormShow As AlertFormEventHandler
        Public Event FormClosing As AlertFormClosingEventHandler

        Public Sub Show(owner As Form)
            Show(owner, "", "")
        End Sub

        ''' <summary>Shows the alert window at the lower right; BeforeFormShow may fill it and move it.</summary>
        Public Sub Show(owner As Form, caption As String, text As String)
            Dim f As New AlertFormCore With {.FormBorderStyle = FormBorderStyle.FixedToolWindow, .ShowInTaskbar = False, .TopMost = True,
                .StartPosition = FormStartPosition.Manual, .Size = New Size(300, 110), .Text = caption}
            If text <> "" Then
                Dim l As New Label With {.Dock = DockStyle.Fill, .Text = text, .Padding = New Padding(6)}
                If AppearanceText.Options.UseFont Then l.Font = AppearanceText.Font
                f.Controls.Add(l)
            End If
            Dim area = Screen.PrimaryScreen.WorkingArea
            Dim e As New AlertFormEventArgs(f) With {.Location = New Point(area.Right - f.Width - 8, area.Bottom - f.Height - 8)}
            RaiseEvent BeforeFormShow(Me, e)
            f.Location = e.Location
            AddHandler f.FormClosing, Sub() RaiseEvent FormClosing(Me, New AlertFormClosingEventArgs(f))
            Dim t As New Timer With {.Interval = AutoFormDelay}
            AddHandler t.Tick, Sub()
                                   t.Stop()
                                   f.Close()
                               End Sub
            f.Show(owner)
            t.Start()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Alerter
    ''' <summary>The window an AlertControl shows.</summary>
    Public Class AlertFormCore
        Inherits Form
    End Class

    Public Class AlertFormEventArgs
        Inherits EventArgs
        Public Sub New(form As AlertFormCore)
            AlertForm = form
        End Sub
        Public ReadOnly Property AlertForm As AlertFormCore
        Public Property Location As Point
    End Class

    Public Class AlertFormClosingEventArgs
        Inherits AlertFormEventArgs
        Public Sub New(form As AlertFormCore)
            MyBase.New(form)
        End Sub
    End Class

    Public Delegate Sub AlertFormEventHandler(sender As Object, e As AlertFormEventArgs)
    Public Delegate Sub AlertFormClosingEventHandler(sender As Object, e As AlertFormClosingEventArgs)
End Namespace

Namespace DevExpress.XtraBars.Docking2010
    ''' <summary>A panel of buttons.</summary>
    Public Class WindowsUIButtonPanel
        Inherits FlowLayoutPanel
    End Class
End Namespace

Namespace DevExpress.XtraBars.Docking
    Public Enum DockVisibility
        Visible
        Hidden
        AutoHide
    End Enum

    Public Enum DockingStyle
        Float
        Top
        Bottom
        Left
        Right
        Fill
    End Enum

    Public Class DockPanelOptions
        Public Property ShowCloseButton As Boolean = True
        Public Property AllowDockFill As Boolean = True
        Public Property AllowDockRight As Boolean = True
        Public Property AllowDockTop As Boolean = True
        Public Property AllowFloating As Boolean = True
    End Class

    ''' <summary>The strip at a side of the form where auto-hidden panels wait.</summary>
    Public Class AutoHideContainer
        Inherits Panel
    End Class

    ''' <summary>The client area of a dock panel.</summary>
    Public Class ControlContainer
        Inherits Panel
    End Class

    Public Class DockPanelCancelEventArgs
        Inherits CancelEventArgs
        Public Sub New(panel As DockPanel)
            Me.Panel = panel
        End Sub
        Public ReadOnly Property Panel As DockPanel
    End Class

    Public Delegate Sub DockPanelCancelEventHandler(sender As Object, e As DockPanelCancelEventArgs)

    Public Class DockPanelEventArgs
        Inherits EventArgs
        Public Sub New(panel As DockPanel)
            Me.Panel = panel
        End Sub
        Public ReadOnly Property Panel As DockPanel
    End Class

    Public Delegate Sub DockPanelEventHandler(sender As Object, e As DockPanelEventArgs)

    ''' <summary>A panel docked at a side of its form; Visibility shows, hides or slides it away.</summary>
    Public Class DockPanel
        Inherits Panel
        Private _dock As DockingStyle
        Private _visibility As DockVisibility
        Public ReadOnly Property Options As New DockPanelOptions
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property ID As Guid
        Public Property OriginalSize As Size
        Public Property DockVertical As DefaultBoolean
        Public Property FloatLocation As Point
        Public Property FloatSize As Size
        Public Property SavedDock As DockingStyle
        Public Property SavedIndex As Integer
        Public Event ClosingPanel As DockPanelCancelEventHandler
        Public Event ClosedPanel As EventHandler
        ''' <summary>An auto-hidden panel has slid out.</summary>
        Public Event Expanded As DockPanelEventHandler

        Public Sub New()
            Appearance.Bind(Me)
        End Sub

        Public Shadows Property Dock As DockingStyle
            Get
                Return _dock
            End Get
            Set(value As DockingStyle)
                _dock = value
                MyBase.Dock = If(value = DockingStyle.Top, DockStyle.Top, If(value = DockingStyle.Bottom, DockStyle.Bottom, If(value = DockingStyle.Left, DockStyle.Left, If(value = DockingStyle.Right, DockStyle.Right, If(value = DockingStyle.Fill, DockStyle.Fill, DockStyle.None)))))
            End Set
        End Property

        Public Property Visibility As DockVisibility
            Get
                Return _visibility
            End Get
            Set(value As DockVisibility)
                _visibility = value
                Visible = (value = DockVisibility.Visible)
            End Set
        End Property

        Public Sub HideSliding()
            Visibility = DockVisibility.AutoHide
        End Sub

        ''' <summary>Slides the auto-hidden panel away at once.</summary>
        Public Sub HideImmediately()
            HideSliding()
        End Sub

        Public Sub ShowSliding()
            Visible = True
            RaiseEvent Expanded(Me, New DockPanelEventArgs(Me))
        End Sub

        Public Shadows Sub Close()
            Dim e As New DockPanelCancelEventArgs(Me)
            RaiseEvent ClosingPanel(Me, e)
            If e.Cancel Then Return
            Visibility = DockVisibility.Hidden
            RaiseEvent ClosedPanel(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Puts its root panels on its form.</summary>
    Public Class DockManager
        Inherits Component
        Implements ISupportInitialize
        Private _form As ContainerControl
        Public ReadOnly Property RootPanels As New DockPanelCollection
        Public ReadOnly Property AutoHideContainers As New List(Of AutoHideContainer)
        Public ReadOnly Property TopZIndexControls As New List(Of String)
        Public Property MenuManager As Object
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Property Form As ContainerControl
            Get
                Return _form
            End Get
            Set(value As ContainerControl)
                _form = value
            End Set
        End Property
        Public Sub BeginUpdate()
            _form?.SuspendLayout()
        End Sub
        Public Sub EndUpdate()
            _form?.ResumeLayout()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _form Is Nothing Then Return
            For Each p In RootPanels
                If p.Parent Is Nothing Then _form.Controls.Add(p)
            Next
        End Sub
    End Class

    Public Class DockPanelCollection
        Inherits Global.DevExpress.Utils.ItemList(Of DockPanel)
    End Class
End Namespace

Namespace DevExpress.XtraTreeList.Nodes
    ''' <summary>A row of a tree list: its values by column, its check state and its child rows.</summary>
    Public Class TreeListNode
        Friend ReadOnly View As TreeNode
        Friend ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Friend Owner As TreeList
        Public ReadOnly Property Nodes As TreeListNodes
        Public Property Tag As Object

        Friend Sub New(owner As TreeList)
            Me.Owner = owner
            View = New TreeNode With {.Tag = Me}
            Nodes = New TreeListNodes(owner, View.Nodes, Me)
        End Sub

        Public ReadOnly Property ParentNode As TreeListNode
            Get
                Return TryCast(View.Parent?.Tag, TreeListNode)
            End Get
        End Property

        Public ReadOnly Property Id As Integer
            Get
                Return View.Index
            End Get
        End Property

        Public ReadOnly Property HasChildren As Boolean
            Get
                Return View.Nodes.Count > 0
            End Get
        End Property

        Public Function GetValue(column As Object) As Object
            Dim name = Owner.FieldOf(column)
            Dim v As Object = Nothing
            Values.TryGetValue(name, v)
            Return v
        End Function

        Public Function GetDisplayText(column As Object) As String
            Return Convert.ToString(GetValue(column))
        End Function

        Public Sub SetValue(column As Object, value As Object)
            Values(Owner.FieldOf(column)) = value
            ' a node made from a bound row writes the value back into that row
            Dim bound = TryCast(Row, DataRowView)
            If bound IsNot Nothing AndAlso bound.Row.Table.Columns.Contains(Owner.FieldOf(column)) Then bound(Owner.FieldOf(column)) = value
            Owner.ShowText(Me)
        End Sub

        Default Public Property Item(column As Object) As Object
            Get
                Return GetValue(column)
            End Get
            Set(value As Object)
                SetValue(column, value)
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return View.Checked
            End Get
            Set(value As Boolean)
                View.Checked = value
            End Set
        End Property

        Public Property CheckState As CheckState
            Get
                Return If(View.Checked, CheckState.Checked, CheckState.Unchecked)
            End Get
            Set(value As CheckState)
                View.Checked = (value = CheckState.Checked)
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return View.IsExpanded
            End Get
            Set(value As Boolean)
                If value Then View.Expand() Else View.Collapse()
            End Set
        End Property

        Public Sub ExpandAll()
            View.ExpandAll()
        End Sub

        ' the data source's row the node shows (DataSource), Nothing for an appended node
        Friend Row As Object
    End Class

    Public Class TreeListNodes
        Implements IEnumerable(Of TreeListNode)
        Private ReadOnly _owner As TreeList
        Private ReadOnly _views As TreeNodeCollection
        Public ReadOnly Property ParentNode As TreeListNode

        Friend Sub New(owner As TreeList, views As TreeNodeCollection, parent As TreeListNode)
            _owner = owner : _views = views : ParentNode = parent
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _views.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As TreeListNode
            Get
                Return DirectCast(_views(index).Tag, TreeListNode)
            End Get
        End Property

        Friend Sub Add(n As TreeListNode)
            _views.Add(n.View)
        End Sub

        Public Sub Clear()
            _views.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of TreeListNode) Implements IEnumerable(Of TreeListNode).GetEnumerator
            Return _views.Cast(Of TreeNode).Select(Function(v) DirectCast(v.Tag, TreeListNode)).GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraTreeList.Columns
    Public Class TreeListColumn
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Name As String = ""
        Public Property Visible As Boolean = True
        Public Property VisibleIndex As Integer
        Public Property Width As Integer = 100
        Public Property AbsoluteIndex As Integer
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public ReadOnly Property OptionsColumn As New TreeListOptionsColumn
    End Class

    Public Class TreeListOptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class TreeListColumnCollection
        Inherits Global.DevExpress.Utils.ItemList(Of TreeListColumn)
        Default Public Overloads ReadOnly Property Item(fieldName As String) As TreeListColumn
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(c.Name, fieldName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
        Public Function ColumnByFieldName(fieldName As String) As TreeListColumn
            Return Item(fieldName)
        End Function
        Protected Overrides Sub InsertItem(index As Integer, c As TreeListColumn)
            MyBase.InsertItem(index, c)
            c.AbsoluteIndex = index
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTreeList
    Public Class NodeEventArgs
        Inherits EventArgs
        Public Sub New(node As Nodes.TreeListNode)
            Me.Node = node
        End Sub
        Public ReadOnly Property Node As Nodes.TreeListNode
    End Class

    Public Delegate Sub NodeEventHandler(sender As Object, e As NodeEventArgs)

    Public Class FocusedNodeChangedEventArgs
        Inherits NodeEventArgs
        Public Sub New(oldNode As Nodes.TreeListNode, node As Nodes.TreeListNode)
            MyBase.New(node)
            Me.OldNode = oldNode
        End Sub
        Public ReadOnly Property OldNode As Nodes.TreeListNode
    End Class

    Public Delegate Sub FocusedNodeChangedEventHandler(sender As Object, e As FocusedNodeChangedEventArgs)

    Public Enum DefaultNodeCheckBoxStyle
        [Default]
        Check
        Radio
    End Enum

    Public Class TreeListOptionsView
        Friend Owner As TreeList
        Private _checks As Boolean
        Public Property ShowIndicator As Boolean = True
        Public Property ShowCheckBoxes As Boolean
            Get
                Return _checks
            End Get
            Set(value As Boolean)
                _checks = value
                If Owner IsNot Nothing Then Owner.CheckBoxes = value
            End Set
        End Property
        Public Property CheckBoxStyle As DefaultNodeCheckBoxStyle
    End Class

    Public Class TreeListOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowIncrementalSearch As Boolean
        Public Property EnableFiltering As Boolean
        Public Property AllowRecursiveNodeChecking As Boolean
    End Class

    ''' <summary>A tree of rows on a TreeView: appended nodes, or a table arranged by KeyFieldName/ParentFieldName.</summary>
    Public Class TreeList
        Inherits TreeView
        Implements ISupportInitialize
        Private _dataSource As Object
        Private _syncing As Boolean
        Public ReadOnly Property Columns As New Columns.TreeListColumnCollection
        Public Shadows ReadOnly Property Nodes As Nodes.TreeListNodes
        Public ReadOnly Property OptionsView As New TreeListOptionsView With {.Owner = Me}
        Public ReadOnly Property OptionsBehavior As New TreeListOptionsBehavior
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property KeyFieldName As String = "ID"
        Public Property ParentFieldName As String = "ParentID"
        Public Property RootValue As Object = 0
        Public Property DataMember As String = ""
        Public Event AfterCheckNode As NodeEventHandler
        Public Event BeforeCheckNode As CheckNodeEventHandler
        Public Event FocusedNodeChanged As FocusedNodeChangedEventHandler

        Public Sub New()
            Nodes = New Nodes.TreeListNodes(Me, MyBase.Nodes, Nothing)
            AddHandler AfterCheck, Sub(s, e) If Not _syncing AndAlso e.Action <> TreeViewAction.Unknown Then RaiseEvent AfterCheckNode(Me, New NodeEventArgs(TryCast(e.Node.Tag, Nodes.TreeListNode)))
            AddHandler BeforeCheck, Sub(s, e)
                                        If _syncing OrElse e.Action = TreeViewAction.Unknown Then Return
                                        Dim c As New CheckNodeEventArgs(TryCast(e.Node.Tag, Nodes.TreeListNode), If(e.Node.Checked, CheckState.Checked, CheckState.Unchecked), If(e.Node.Checked, CheckState.Unchecked, CheckState.Checked))
                                        RaiseEvent BeforeCheckNode(Me, c)
                                        e.Cancel = Not c.CanCheck
                                    End Sub
            AddHandler AfterSelect, Sub(s, e) RaiseEvent FocusedNodeChanged(Me, New FocusedNodeChangedEventArgs(Nothing, TryCast(e.Node.Tag, Nodes.TreeListNode)))
        End Sub

        Friend Function FieldOf(column As Object) As String
            Dim c = TryCast(column, Columns.TreeListColumn)
            If c IsNot Nothing Then Return c.FieldName
            If TypeOf column Is Integer Then Return If(CInt(column) < Columns.Count, Columns(CInt(column)).FieldName, CStr(column))
            Return Convert.ToString(column)
        End Function

        Friend Sub ShowText(n As Nodes.TreeListNode)
            Dim first = Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).FirstOrDefault()
            n.View.Text = Convert.ToString(If(first Is Nothing, n.Values.Values.FirstOrDefault(), n.GetValue(first)))
        End Sub

        ''' <summary>Adds a node with the column values in order under <paramref name="parent"/> (Nothing for the top).</summary>
        Public Function AppendNode(values As Object, parent As Object) As Nodes.TreeListNode
            Dim n As New Nodes.TreeListNode(Me)
            Dim arr = TryCast(values, Object())
            Dim row = TryCast(values, DataRow)
            If arr IsNot Nothing Then
                For i = 0 To Math.Min(arr.Length, Columns.Count) - 1
                    n.Values(Columns(i).FieldName) = arr(i)
                Next
            ElseIf row IsNot Nothing Then
                For Each c As DataColumn In row.Table.Columns
                    n.Values(c.ColumnName) = row(c)
                Next
            End If
            Dim p = TryCast(parent, Nodes.TreeListNode)
            If p Is Nothing AndAlso TypeOf parent Is Integer AndAlso CInt(parent) >= 0 Then p = FindNodeByID(CInt(parent))
            If p Is Nothing Then Nodes.Add(n) Else p.Nodes.Add(n)
            ShowText(n)
            Return n
        End Function

        Public Function FindNodeByID(id As Integer) As Nodes.TreeListNode
            Dim all = AllNodes()
            Return If(id >= 0 AndAlso id < all.Count, all(id), Nothing)
        End Function

        Private Function AllNodes() As List(Of Nodes.TreeListNode)
            Dim list As New List(Of Nodes.TreeListNode)
            Dim walk As Action(Of Nodes.TreeListNodes) = Nothing
            walk = Sub(ns)
                       For Each n In ns
                           list.Add(n)
                           walk(n.Nodes)
                       Next
                   End Sub
            walk(Nodes)
            Return list
        End Function

        Public Function FindNodeByFieldValue(fieldName As String, value As Object) As Nodes.TreeListNode
            Return AllNodes().FirstOrDefault(Function(n) ListSource.SameValue(n.GetValue(fieldName), value))
        End Function

        ''' <summary>Setting a table arranges its rows as a tree by KeyFieldName and ParentFieldName.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                BeginUpdate()
                Nodes.Clear()
                Dim rows = ListSource.GetList(value, DataMember)
                Dim typed = TryCast(rows, ITypedList)
                If typed IsNot Nothing AndAlso Columns.Count = 0 Then
                    For Each p As PropertyDescriptor In typed.GetItemProperties(Nothing)
                        ' the key and parent fields arrange the tree: they get no column of their own
                        If String.Equals(p.Name, KeyFieldName, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(p.Name, ParentFieldName, StringComparison.OrdinalIgnoreCase) Then Continue For
                        Columns.Add(New Columns.TreeListColumn With {.FieldName = p.Name, .Caption = p.Name, .Name = p.Name})
                    Next
                End If
                If rows IsNot Nothing Then
                    Dim byKey As New Dictionary(Of String, Nodes.TreeListNode)
                    Dim made As New List(Of Tuple(Of Nodes.TreeListNode, Object))
                    For Each r In rows
                        Dim n As New Nodes.TreeListNode(Me) With {.Row = r}
                        If typed IsNot Nothing Then
                            For Each p As PropertyDescriptor In typed.GetItemProperties(Nothing)
                                n.Values(p.Name) = p.GetValue(r)
                            Next
                        End If
                        byKey(Convert.ToString(ListSource.GetValue(r, KeyFieldName))) = n
                        made.Add(Tuple.Create(n, ListSource.GetValue(r, ParentFieldName)))
                    Next
                    For Each m In made
                        Dim parent As Nodes.TreeListNode = Nothing
                        If Not ListSource.SameValue(m.Item2, RootValue) AndAlso byKey.TryGetValue(Convert.ToString(m.Item2), parent) AndAlso parent IsNot m.Item1 Then
                            parent.Nodes.Add(m.Item1)
                        Else
                            Nodes.Add(m.Item1)
                        End If
                        ShowText(m.Item1)
                    Next
                End If
                EndUpdate()
            End Set
        End Property

        Public Sub BeginUnboundLoad()
            BeginUpdate()
        End Sub

        Public Sub EndUnboundLoad()
            EndUpdate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property FocusedNode As Nodes.TreeListNode
            Get
                Return TryCast(SelectedNode?.Tag, Nodes.TreeListNode)
            End Get
            Set(value As Nodes.TreeListNode)
                SelectedNode = value?.View
            End Set
        End Property

        Public Sub SetNodeCheckState(node As Nodes.TreeListNode, state As CheckState, recursive As Boolean)
            _syncing = True
            node.CheckState = state
            If recursive Then
                For Each c In node.Nodes
                    SetNodeCheckState(c, state, True)
                Next
            End If
            _syncing = False
        End Sub

        Public Function GetAllCheckedNodes() As List(Of Nodes.TreeListNode)
            Return AllNodes().Where(Function(n) n.Checked).ToList()
        End Function
        Public Property FocusedColumn As Columns.TreeListColumn
        Public Property TreeLevelWidth As Integer
        Public Property MinWidth As Integer
        ' the nodes keep their order: sorting ends with nothing to redo
        Public Sub EndSort()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    ''' <summary>A switch: a check box that reads On/Off.</summary>
    Public Class ToggleSwitch
        Inherits CheckEdit
        Public Property IsOn As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property
        Public Event Toggled As EventHandler
        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent Toggled(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Enum SplitCollapsePanel
        None
        Panel1
        Panel2
    End Enum

    Public Class TileItemAppearances
        Public ReadOnly Property Normal As New AppearanceObject
        Public ReadOnly Property Hovered As New AppearanceObject
        Public ReadOnly Property Selected As New AppearanceObject
        Public ReadOnly Property Pressed As New AppearanceObject
    End Class

    Public Class TileItemElement
        Public Property Text As String
        Public Property Image As Image
        Public Property TextAlignment As Integer
        Public Property ImageAlignment As Integer
        Public ReadOnly Property Appearance As New TileItemAppearances
    End Class

    Public Class TileItemEventArgs
        Inherits EventArgs
        Public Sub New(item As TileItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As TileItem
    End Class

    Public Delegate Sub TileItemClickEventHandler(sender As Object, e As TileItemEventArgs)

    Public Enum TileItemContentAlignment
        [Default]
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
        Manual
    End Enum

    Public Enum TileItemSize
        [Default]
        Small
        Medium
        Wide
        Large
    End Enum

    ''' <summary>The button that shows a tile: it also reports double clicks.</summary>
    Friend Class TileButton
        Inherits Button
        Public Sub New()
            SetStyle(ControlStyles.StandardClick Or ControlStyles.StandardDoubleClick, True)
        End Sub
    End Class

    ''' <summary>A tile: a button showing its elements' text.</summary>
    Public Class TileItem
        Inherits Component
        Public ReadOnly Property Elements As New List(Of TileItemElement)
        Public ReadOnly Property AppearanceItem As New TileItemAppearances
        Public Property Name As String = ""
        Public Property Id As Integer
        Public Property Tag As Object
        Public Property Text As String
        Public Property ItemSize As Integer
        Public Property Visible As Boolean = True
        Public Property Checked As Boolean
        Public Property Image As Image
        Public Property ImageAlignment As TileItemContentAlignment
        Public Property TextAlignment As TileItemContentAlignment
        Public Event ItemClick As TileItemClickEventHandler
        Public Event ItemDoubleClick As TileItemClickEventHandler
        Public Event RightItemClick As TileItemClickEventHandler
        Friend Sub PerformClick()
            RaiseEvent ItemClick(Me, New TileItemEventArgs(Me))
        End Sub
        Friend Sub PerformDoubleClick()
            RaiseEvent ItemDoubleClick(Me, New TileItemEventArgs(Me))
        End Sub
        Friend Sub PerformRightClick()
            RaiseEvent RightItemClick(Me, New TileItemEventArgs(Me))
        End Sub
        Friend Function Caption() As String
            Dim t = String.Join(" ", Elements.Select(Function(e) e.Text).Where(Function(s) Not String.IsNullOrEmpty(s)))
            Return If(t <> "", t, Text)
        End Function
    End Class

    Public Class TileGroup
        Inherits Component
        Public ReadOnly Property Items As New List(Of TileItem)
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
    End Class

    ''' <summary>Groups of tiles laid out as buttons; clicking a tile raises ItemClick.</summary>
    Public Class TileControl
        Inherits FlowLayoutPanel
        Public ReadOnly Property Groups As New List(Of TileGroup)
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public ReadOnly Property AppearanceItem As New TileItemAppearances
        Public Property ItemSize As Integer = 120
        Public Property Orientation As Orientation
        Public Event ItemClick As TileItemClickEventHandler

        Public Sub New()
            AutoScroll = True
        End Sub

        ''' <summary>Shows every visible tile of every group as a button.</summary>
        Public Sub RefreshTiles()
            Controls.Clear()
            For Each g In Groups.Where(Function(x) x.Visible)
                For Each t In g.Items.Where(Function(x) x.Visible)
                    Dim tile = t
                    Dim b As New TileButton With {.Text = t.Caption(), .Size = New Size(ItemSize, 60), .Tag = t, .Image = t.Image, .TextImageRelation = TextImageRelation.ImageAboveText}
                    AddHandler b.DoubleClick, Sub() tile.PerformDoubleClick()
                    AddHandler b.MouseUp, Sub(s, m) If m.Button = MouseButtons.Right Then tile.PerformRightClick()
                    AddHandler b.Click, Sub()
                                            tile.PerformClick()
                                            RaiseEvent ItemClick(Me, New TileItemEventArgs(tile))
                                        End Sub
                    Controls.Add(b)
                Next
            Next
        End Sub

        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Visible Then RefreshTiles()
        End Sub

        ''' <summary>Saves each tile's group and text.</summary>
        Public Sub SaveLayoutToXml(path As String)
            Dim t As New DataTable("Tiles")
            t.Columns.Add("Group") : t.Columns.Add("Name") : t.Columns.Add("Text")
            For Each g In Groups
                For Each i In g.Items
                    t.Rows.Add(g.Name, i.Name, i.Caption())
                Next
            Next
            t.WriteXml(path, XmlWriteMode.WriteSchema)
        End Sub

        ''' <summary>Puts the saved tiles back in their groups.</summary>
        Public Sub RestoreLayoutFromXml(path As String)
            If Not IO.File.Exists(path) Then Return
            Dim t As New DataTable
            t.ReadXml(path)
            For Each r As DataRow In t.Rows
                Dim g = Groups.FirstOrDefault(Function(x) x.Name = CStr(r("Group")))
                If g Is Nothing Then
                    g = New TileGroup With {.Name = CStr(r("Group"))}
                    Groups.Add(g)
                End If
                If Not g.Items.Any(Function(i) i.Name = CStr(r("Name"))) Then
                    Dim item As New TileItem With {.Name = CStr(r("Name"))}
                    item.Elements.Add(New TileItemElement With {.Text = Convert.ToString(r("Text"))})
                    g.Items.Add(item)
                End If
            Next
            RefreshTiles()
        End Sub
    End Class
End Namespace

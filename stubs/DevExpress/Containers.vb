' Stand-in for DevExpress.XtraTab, DevExpress.XtraLayout, DevExpress.XtraRichEdit and the remaining
' DevExpress.XtraEditors containers: tab pages on a TabControl, layout items that place their controls with a
' caption label, a record navigator, list boxes, popup containers and the error/validation providers.
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.Utils
    Public Class KeyShortcut
        Public Sub New()
        End Sub
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
        Public Property Key As Keys
        Public Shared ReadOnly Property Empty As New KeyShortcut
    End Class
End Namespace

Namespace DevExpress.Utils.Win
    ''' <summary>An editor with a popup window.</summary>
    Public Interface IPopupControl
        ReadOnly Property PopupWindow As Form
    End Interface
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum PopupCloseMode
        Normal
        Cancel
        Immediate
        ButtonClick
        CloseUpKey
    End Enum

    Public Class ClosedEventArgs
        Inherits EventArgs
        Public Sub New(mode As PopupCloseMode)
            CloseMode = mode
        End Sub
        Public ReadOnly Property CloseMode As PopupCloseMode
    End Class

    Public Delegate Sub ClosedEventHandler(sender As Object, e As ClosedEventArgs)
End Namespace

Namespace DevExpress.XtraEditors.Popup
    ''' <summary>The window a popup container editor shows its control in.</summary>
    Public Class PopupContainerForm
        Inherits Form
        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            ShowInTaskbar = False
            StartPosition = FormStartPosition.Manual
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    Public Class RepositoryItemPopupContainerEdit
        Inherits RepositoryItemPopupBase
        Public Property PopupControl As PopupContainerControl
        Public Property ShowPopupCloseButton As Boolean = True
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Enum NavigatorButtonsTextLocation
        None
        Begin
        [End]
        Center
    End Enum

    ''' <summary>The control a PopupContainerEdit shows in its popup.</summary>
    Public Class PopupContainerControl
        Inherits PanelControl
        Implements ISupportInitialize
        Public Property OwnerEdit As PopupContainerEdit
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Visible = False
        End Sub
    End Class


    ''' <summary>An editor whose popup shows Properties.PopupControl in a borderless window under it.</summary>
    Public Class PopupContainerEdit
        Inherits PopupBaseEdit
        Implements Utils.Win.IPopupControl
        Private _window As Popup.PopupContainerForm

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemPopupContainerEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemPopupContainerEdit
            Get
                Return DirectCast(Item, RepositoryItemPopupContainerEdit)
            End Get
        End Property

        Protected Overrides ReadOnly Property TakesTextWhileTyping As Boolean
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property PopupWindow As Form Implements Utils.Win.IPopupControl.PopupWindow
            Get
                Return _window
            End Get
        End Property

        ''' <summary>Shows Properties.PopupControl; without one the editor's own popup list.</summary>
        Public Overrides Sub ShowPopup()
            Dim content = Properties.PopupControl
            If content Is Nothing Then
                MyBase.ShowPopup()
                Return
            End If
            If Properties.ReadOnly Then Return
            If _window Is Nothing Then
                _window = New Popup.PopupContainerForm
                AddHandler _window.Deactivate, Sub() CloseWindow(PopupCloseMode.Normal)
            End If
            ' The window takes the control's designed size before the control fills the window.
            Dim size As New Size(Math.Max(Width, content.Width), content.Height)
            content.Parent = _window
            content.Dock = DockStyle.Fill
            content.Visible = True
            _window.ClientSize = size
            _window.Location = PointToScreen(New Point(0, Height))
            RaisePopupEvents()
            _window.Show(FindForm())
        End Sub

        Private Sub CloseWindow(mode As PopupCloseMode)
            If _window Is Nothing OrElse Not _window.Visible Then Return
            _window.Hide()
            RaiseClosed(mode)
        End Sub

        Public Shadows Sub ClosePopup()
            CloseWindow(PopupCloseMode.Normal)
        End Sub
    End Class

    ''' <summary>Moves through the rows of its DataSource; PositionChanged reports each move.</summary>
    Public Class DataNavigator
        Inherits Control
        Private _dataSource As Object
        Private _position As Integer = -1
        Private ReadOnly _label As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
        Public ReadOnly Property Buttons As New NavigatorButtons With {.Owner = Me}
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property TextLocation As NavigatorButtonsTextLocation
        Public Property TextStringFormat As String = "Record {0} of {1}"
        Public Property ShowToolTips As Boolean
        Public Property StyleController As IStyleController
        Public Property ToolTipController As ToolTipController
        Public Property DataMember As String = ""
        Public Event PositionChanged As EventHandler
        Public Event ButtonClick As NavigatorButtonClickEventHandler

        Public Sub New()
            Dim strip As New FlowLayoutPanel With {.Dock = DockStyle.Left, .AutoSize = True, .WrapContents = False}
            For Each b In {Tuple.Create("|<", 0), Tuple.Create("<", 1), Tuple.Create(">", 2), Tuple.Create(">|", 3)}
                Dim kind = b.Item2
                Dim btn As New Button With {.Text = b.Item1, .Width = 26, .Margin = Padding.Empty, .FlatStyle = FlatStyle.Flat}
                AddHandler btn.Click, Sub() ClickButton(Buttons.ByType(CType(kind, NavigatorButtonType)))
                strip.Controls.Add(btn)
            Next
            Controls.Add(_label)
            Controls.Add(strip)
            Appearance.Bind(Me)
        End Sub

        ''' <summary>Raises ButtonClick for a button and, unless a handler handles it, moves as the button says.</summary>
        Friend Sub ClickButton(button As NavigatorButton)
            Dim e As New NavigatorButtonClickEventArgs(button)
            RaiseEvent ButtonClick(Me, e)
            If Not e.Handled Then MoveTo(button.ButtonType)
        End Sub

        Private Sub MoveTo(kind As NavigatorButtonType)
            Dim n = Count
            If n = 0 Then Return
            Select Case kind
                Case NavigatorButtonType.First : Position = 0
                Case NavigatorButtonType.Prev : Position = Math.Max(0, _position - 1)
                Case NavigatorButtonType.Next : Position = Math.Min(n - 1, _position + 1)
                Case NavigatorButtonType.Last : Position = n - 1
            End Select
        End Sub

        Private ReadOnly Property Count As Integer
            Get
                Return If(ListSource.GetList(_dataSource, DataMember)?.Count, 0)
            End Get
        End Property

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                _position = -1
                Dim cm = Buttons.CurrencyManager
                If cm IsNot Nothing Then AddHandler cm.PositionChanged, Sub() Position = cm.Position
                Position = If(Count > 0, 0, -1)
                ShowText()
            End Set
        End Property

        Public Property Position As Integer
            Get
                Return _position
            End Get
            Set(value As Integer)
                If value = _position OrElse value >= Count Then Return
                _position = value
                Dim cm = Buttons.CurrencyManager
                If cm IsNot Nothing AndAlso value >= 0 AndAlso cm.Position <> value Then cm.Position = value
                ShowText()
                RaiseEvent PositionChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub ShowText()
            _label.Text = If(TextLocation = NavigatorButtonsTextLocation.None, "", String.Format(TextStringFormat, _position + 1, Count))
        End Sub
    End Class

    Public Enum NavigatorButtonType
        First
        Prev
        [Next]
        Last
        PrevPage
        NextPage
        Append
        Remove
        Edit
        EndEdit
        CancelEdit
        Custom
    End Enum

    Public Class NavigatorButton
        Public Sub New(type As NavigatorButtonType)
            ButtonType = type
        End Sub
        Public ReadOnly Property ButtonType As NavigatorButtonType
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property Hint As String
    End Class

    Public Class NavigatorButtons
        Friend Owner As DataNavigator
        ''' <summary>The position keeper of the navigator's data source (Nothing without one).</summary>
        Public ReadOnly Property CurrencyManager As CurrencyManager
            Get
                If Owner?.DataSource Is Nothing Then Return Nothing
                If Owner.BindingContext Is Nothing Then Owner.BindingContext = New BindingContext()
                Return TryCast(Owner.BindingContext(Owner.DataSource, Owner.DataMember), CurrencyManager)
            End Get
        End Property
        Public ReadOnly Property First As New NavigatorButton(NavigatorButtonType.First)
        Public ReadOnly Property Prev As New NavigatorButton(NavigatorButtonType.Prev)
        Public ReadOnly Property [Next] As New NavigatorButton(NavigatorButtonType.Next)
        Public ReadOnly Property Last As New NavigatorButton(NavigatorButtonType.Last)
        Public ReadOnly Property PrevPage As New NavigatorButton(NavigatorButtonType.PrevPage)
        Public ReadOnly Property NextPage As New NavigatorButton(NavigatorButtonType.NextPage)
        Public ReadOnly Property Append As New NavigatorButton(NavigatorButtonType.Append)
        Public ReadOnly Property Remove As New NavigatorButton(NavigatorButtonType.Remove)
        Public ReadOnly Property Edit As New NavigatorButton(NavigatorButtonType.Edit)
        Public ReadOnly Property EndEdit As New NavigatorButton(NavigatorButtonType.EndEdit)
        Public ReadOnly Property CancelEdit As New NavigatorButton(NavigatorButtonType.CancelEdit)

        Friend Function ByType(type As NavigatorButtonType) As NavigatorButton
            Return {First, Prev, [Next], Last}.First(Function(b) b.ButtonType = type)
        End Function

        ''' <summary>Acts as a click on the button.</summary>
        Public Sub DoClick(button As NavigatorButton)
            Owner?.ClickButton(button)
        End Sub
    End Class

    Public Class NavigatorButtonClickEventArgs
        Inherits EventArgs
        Public Sub New(button As NavigatorButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As NavigatorButton
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub NavigatorButtonClickEventHandler(sender As Object, e As NavigatorButtonClickEventArgs)

    ''' <summary>A navigator for a grid or other list control; it moves as DataNavigator does.</summary>
    Public Class ControlNavigator
        Inherits DataNavigator
    End Class

    ''' <summary>A list box over a list or a data source.</summary>
    Public Class ListBoxControl
        Inherits ListBox
        ''' <summary>How the item under the mouse is drawn; the stand-in draws it as ListBox does.</summary>
        Public Property HighlightedItemStyle As HighlightStyle
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property SortOrder As SortOrder
        Public Sub New()
            IntegralHeight = False
            Appearance.Bind(Me)
        End Sub
        Public Overloads Function GetItemText(index As Integer) As String
            Return If(index >= 0 AndAlso index < Items.Count, GetItemText(Items(index)), "")
        End Function
        Public Function GetItemValue(index As Integer) As Object
            If index < 0 OrElse index >= Items.Count Then Return Nothing
            Return If(String.IsNullOrEmpty(ValueMember), Items(index), FilterItemOnProperty(Items(index), ValueMember))
        End Function
    End Class

    ''' <summary>A list of check boxes.</summary>
    Public Class CheckedListBoxControl
        Inherits CheckedListBox
        Implements ISupportInitialize
        Private Sub InitBegin() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub InitEnd() Implements ISupportInitialize.EndInit
        End Sub
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Sub New()
            CheckOnClick = True
            IntegralHeight = False
            Appearance.Bind(Me)
        End Sub
        Public Sub CheckAll()
            For i = 0 To Items.Count - 1
                SetItemChecked(i, True)
            Next
        End Sub
        Public Sub UnCheckAll()
            For i = 0 To Items.Count - 1
                SetItemChecked(i, False)
            Next
        End Sub

        ''' <summary>Items whose own check state (CheckedListBoxItem) is kept when they are added.</summary>
        Public Class ItemCollection
            Inherits CheckedListBox.ObjectCollection
            Public Sub New(owner As CheckedListBox)
                MyBase.New(owner)
            End Sub
            Public Shadows Function Add(item As Object) As Integer
                Dim c = TryCast(item, CheckedListBoxItem)
                If c IsNot Nothing Then Return MyBase.Add(item, c.CheckState)
                Return MyBase.Add(item)
            End Function
        End Class
        Protected Overrides Function CreateItemCollection() As ListBox.ObjectCollection
            Return New ItemCollection(Me)
        End Function
        Public Shadows ReadOnly Property Items As ItemCollection
            Get
                Return DirectCast(MyBase.Items, ItemCollection)
            End Get
        End Property

        ''' <summary>Raised when the user checks or unchecks an item, with its index and new state.</summary>
        Public Shadows Event ItemCheck As DevExpress.XtraEditors.Controls.ItemCheckEventHandler
        Protected Overrides Sub OnItemCheck(ice As System.Windows.Forms.ItemCheckEventArgs)
            MyBase.OnItemCheck(ice)
            RaiseEvent ItemCheck(Me, New DevExpress.XtraEditors.Controls.ItemCheckEventArgs(ice.Index, ice.NewValue))
        End Sub

        ''' <summary>The value of the item at index (a CheckedListBoxItem's Value).</summary>
        Public Function GetDisplayItemValue(index As Integer) As Object
            If index < 0 OrElse index >= MyBase.Items.Count Then Return Nothing
            Dim item = MyBase.Items(index)
            Return If(TypeOf item Is CheckedListBoxItem, DirectCast(item, CheckedListBoxItem).Value, item)
        End Function
    End Class

    ''' <summary>Two panels with a splitter.</summary>
    Public Class SplitContainerControl
        Inherits SplitContainer
        Implements ISupportInitialize
        Private Sub InitBegin() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub InitEnd() Implements ISupportInitialize.EndInit
        End Sub
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        ''' <summary>Collapses the first panel, as the control's collapse button does.</summary>
        Public Property Collapsed As Boolean
            Get
                Return Panel1Collapsed
            End Get
            Set(value As Boolean)
                Panel1Collapsed = value
            End Set
        End Property
        Public Property Horizontal As Boolean
            Get
                Return Orientation = Orientation.Vertical
            End Get
            Set(value As Boolean)
                Orientation = If(value, Orientation.Vertical, Orientation.Horizontal)
            End Set
        End Property
        Public Property SplitterPosition As Integer
            Get
                Return SplitterDistance
            End Get
            Set(value As Integer)
                If value > 0 Then SplitterDistance = value
            End Set
        End Property
        Public Property CollapsePanel As SplitCollapsePanel
        Private _panel1 As SplitGroupPanel
        ''' <summary>The first panel's content (its MinSize is the container's Panel1MinSize).</summary>
        Public Shadows ReadOnly Property Panel1 As SplitGroupPanel
            Get
                If _panel1 Is Nothing Then
                    _panel1 = New SplitGroupPanel With {.Dock = DockStyle.Fill, .Owner = Me, .First = True}
                    MyBase.Panel1.Controls.Add(_panel1)
                End If
                Return _panel1
            End Get
        End Property
        Private _panel2 As SplitGroupPanel
        ''' <summary>The second panel's content (its MinSize is the container's Panel2MinSize).</summary>
        Public Shadows ReadOnly Property Panel2 As SplitGroupPanel
            Get
                If _panel2 Is Nothing Then
                    _panel2 = New SplitGroupPanel With {.Dock = DockStyle.Fill, .Owner = Me}
                    MyBase.Panel2.Controls.Add(_panel2)
                End If
                Return _panel2
            End Get
        End Property
    End Class

    ''' <summary>A panel of a split container.</summary>
    Public Class SplitGroupPanel
        Inherits Panel
        Implements ISupportInitialize
        Friend Owner As SplitContainerControl
        Friend First As Boolean
        Public Property MinSize As Integer
            Get
                Return If(First, Owner.Panel1MinSize, Owner.Panel2MinSize)
            End Get
            Set(value As Integer)
                If First Then Owner.Panel1MinSize = value Else Owner.Panel2MinSize = value
            End Set
        End Property
        Private Sub InitBegin() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub InitEnd() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A panel that scrolls its content.</summary>
    Public Class XtraScrollableControl
        Inherits ScrollableControl
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Sub New()
            AutoScroll = True
            Appearance.Bind(Me)
        End Sub
    End Class

    Public Class SeparatorControl
        Inherits Label
        Public Sub New()
            BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            AutoSize = False
            Height = 2
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.DXErrorProvider
    Public Enum ErrorType
        None
        [Default]
        Information
        Warning
        Critical
        User1
    End Enum

    Public Enum ConditionOperator
        None
        Equals
        NotEquals
        Between
        NotBetween
        Less
        Greater
        GreaterOrEqual
        LessOrEqual
        BeginsWith
        EndsWith
        Contains
        NotContains
        [Like]
        NotLike
        IsBlank
        IsNotBlank
        AnyOf
        NotAnyOf
    End Enum

    ''' <summary>Marks controls with error texts (a WinForms ErrorProvider).</summary>
    Public Enum ValidationMode
        [Default]
        Auto
        Manual
    End Enum

    Public Class DXErrorProvider
        Inherits Component
        Implements ISupportInitialize
        Public Property ValidationMode As ValidationMode
        Public Sub SetIconAlignment(c As Control, alignment As ErrorIconAlignment)
            _marks.SetIconAlignment(c, alignment)
        End Sub
        Private Sub InitBegin() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub InitEnd() Implements ISupportInitialize.EndInit
        End Sub
        Private ReadOnly _marks As New ErrorProvider With {.BlinkStyle = ErrorBlinkStyle.NeverBlink}
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Property ContainerControl As ContainerControl
            Get
                Return _marks.ContainerControl
            End Get
            Set(value As ContainerControl)
                _marks.ContainerControl = value
            End Set
        End Property
        Public Property DataSource As Object
        Public Sub SetError(c As Control, text As String)
            _marks.SetError(c, If(text, ""))
        End Sub
        Public Sub SetError(c As Control, text As String, type As ErrorType)
            SetError(c, text)
        End Sub
        Public Function GetError(c As Control) As String
            Return _marks.GetError(c)
        End Function
        Public Sub ClearErrors()
            _marks.Clear()
        End Sub
        Public ReadOnly Property HasErrors As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    ''' <summary>A rule a control's value must keep.</summary>
    Public Class ValidationRule
        Public Property ErrorText As String = "Invalid value"
        Public Property ErrorType As ErrorType = ErrorType.Default
        Public Overridable Function Validate(c As Control, value As Object) As Boolean
            Return True
        End Function
    End Class

    ''' <summary>A rule that compares the value with Value1/Value2 by ConditionOperator.</summary>
    Public Class ConditionValidationRule
        Inherits ValidationRule
        Public Sub New()
        End Sub
        Public Sub New(name As String, op As ConditionOperator)
            ConditionOperator = op
        End Sub
        Public Sub New(name As String, op As ConditionOperator, value1 As Object)
            ConditionOperator = op : Me.Value1 = value1
        End Sub
        Public Property ConditionOperator As ConditionOperator
        Public Property Value1 As Object
        Public Property Value2 As Object
        Public Property CaseSensitive As Boolean

        Public Overrides Function Validate(c As Control, value As Object) As Boolean
            Dim text = If(value Is Nothing OrElse TypeOf value Is DBNull, "", Convert.ToString(value))
            Dim cmp = If(CaseSensitive, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
            Dim v1 = Convert.ToString(Value1)
            Select Case ConditionOperator
                Case ConditionOperator.IsBlank : Return text.Trim() = ""
                Case ConditionOperator.IsNotBlank : Return text.Trim() <> ""
                Case ConditionOperator.Equals : Return ListSource.SameValue(value, Value1)
                Case ConditionOperator.NotEquals : Return Not ListSource.SameValue(value, Value1)
                Case ConditionOperator.BeginsWith : Return text.StartsWith(v1, cmp)
                Case ConditionOperator.EndsWith : Return text.EndsWith(v1, cmp)
                Case ConditionOperator.Contains : Return text.IndexOf(v1, cmp) >= 0
                Case ConditionOperator.NotContains : Return text.IndexOf(v1, cmp) < 0
                Case ConditionOperator.Greater, ConditionOperator.Less, ConditionOperator.GreaterOrEqual, ConditionOperator.LessOrEqual, ConditionOperator.Between, ConditionOperator.NotBetween
                    Dim d, a, b As Decimal
                    If Not Decimal.TryParse(text, d) OrElse Not Decimal.TryParse(v1, a) Then Return False
                    Decimal.TryParse(Convert.ToString(Value2), b)
                    Select Case ConditionOperator
                        Case ConditionOperator.Greater : Return d > a
                        Case ConditionOperator.Less : Return d < a
                        Case ConditionOperator.GreaterOrEqual : Return d >= a
                        Case ConditionOperator.LessOrEqual : Return d <= a
                        Case ConditionOperator.Between : Return d >= a AndAlso d <= b
                        Case Else : Return d < a OrElse d > b
                    End Select
                Case Else : Return True
            End Select
        End Function
    End Class

    ''' <summary>Compares a value by an operator, as ConditionValidationRule does.</summary>
    Public NotInheritable Class ValidationHelper
        Private Sub New()
        End Sub
        Public Shared Function Validate(value As Object, op As ConditionOperator, value1 As Object, value2 As Object, values As ICollection, caseSensitive As Boolean) As Boolean
            Dim rule As New ConditionValidationRule With {.ConditionOperator = op, .Value1 = value1, .Value2 = value2, .CaseSensitive = caseSensitive}
            Return rule.Validate(Nothing, value)
        End Function
    End Class

    ''' <summary>Checks the rules set on controls and marks the controls that break them.</summary>
    Public Class DXValidationProvider
        Inherits Component
        Implements ISupportInitialize
        Private Sub InitBegin() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub InitEnd() Implements ISupportInitialize.EndInit
        End Sub
        Private ReadOnly _rules As New Dictionary(Of Control, ValidationRule)
        Private ReadOnly _marks As New ErrorProvider With {.BlinkStyle = ErrorBlinkStyle.NeverBlink}
        Public Property ValidationMode As ValidationMode
        Public Sub SetIconAlignment(c As Control, alignment As ErrorIconAlignment)
            _marks.SetIconAlignment(c, alignment)
        End Sub
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Sub SetValidationRule(c As Control, rule As ValidationRule)
            If rule IsNot Nothing AndAlso Not _rules.ContainsKey(c) Then AddHandler c.Validating, AddressOf Validating
            If rule Is Nothing Then _rules.Remove(c) Else _rules(c) = rule
        End Sub
        ''' <summary>In Auto mode a control's rule is checked when the control loses focus.</summary>
        Protected Overridable Sub Validating(sender As Object, e As CancelEventArgs)
            Dim c = TryCast(sender, Control)
            If ValidationMode = ValidationMode.Auto AndAlso c IsNot Nothing AndAlso _rules.ContainsKey(c) Then Validate(c)
        End Sub
        Public Function GetValidationRule(c As Control) As ValidationRule
            Dim r As ValidationRule = Nothing
            _rules.TryGetValue(c, r)
            Return r
        End Function
        Private Shared Function ValueOf(c As Control) As Object
            Dim e = TryCast(c, BaseEdit)
            Return If(e IsNot Nothing, e.EditValue, c.Text)
        End Function
        Public Function Validate(c As Control) As Boolean
            Dim r = GetValidationRule(c)
            Dim ok = r Is Nothing OrElse r.Validate(c, ValueOf(c))
            _marks.SetError(c, If(ok, "", r.ErrorText))
            Return ok
        End Function
        Public Function Validate() As Boolean
            Dim ok = True
            For Each c In _rules.Keys.ToList()
                ok = Validate(c) And ok
            Next
            Return ok
        End Function
        Public Function GetInvalidControls() As IList(Of Control)
            Return _rules.Keys.Where(Function(c) Not _rules(c).Validate(c, ValueOf(c))).ToList()
        End Function
        Public Sub RemoveControlError(c As Control)
            _marks.SetError(c, "")
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTab
    Public Enum ClosePageButtonShowMode
        [Default]
        InActiveTabPageHeader
        InAllTabPageHeaders
        InActiveTabPageAndTabControlHeader
        InAllTabPagesAndTabControlHeader
        InTabControlHeader
    End Enum

    Public Class PageAppearance
        Public ReadOnly Property Header As New AppearanceObject
        Public ReadOnly Property HeaderActive As New AppearanceObject
        Public ReadOnly Property HeaderDisabled As New AppearanceObject
        Public ReadOnly Property HeaderHotTracked As New AppearanceObject
        Public ReadOnly Property PageClient As New AppearanceObject
    End Class

    ''' <summary>A page of an XtraTabControl.</summary>
    Public Enum TabHeaderLocation
        Top
        Bottom
        Left
        Right
    End Enum

    Public Enum TabOrientation
        [Default]
        Horizontal
        Vertical
    End Enum

    Public Class XtraTabPage
        Inherits TabPage
        Public ReadOnly Property Appearance As New PageAppearance
        ''' <summary>A hidden page leaves the tab strip and comes back at its place among the visible pages.</summary>
        Public Property PageVisible As Boolean
            Get
                Return _pageVisible
            End Get
            Set(value As Boolean)
                _pageVisible = value
                OwnerControl?.ShowPage(Me)
            End Set
        End Property
        Private _pageVisible As Boolean = True
        Friend OwnerControl As XtraTabControl
        Public Property PageEnabled As Boolean = True
        Public Property Tooltip As String
        Public Property Image As Image
        Public Sub New()
            AddHandler Appearance.PageClient.Changed, Sub() Appearance.PageClient.ApplyTo(Me)
        End Sub
        Public Sub New(text As String)
            Me.New()
            Me.Text = text
        End Sub
    End Class

    Public Class XtraTabPageCollection
        Inherits Global.DevExpress.Utils.ItemList(Of XtraTabPage)
        Friend Owner As XtraTabControl
        Public Overloads Function Add(text As String) As XtraTabPage
            Dim p As New XtraTabPage(text)
            Add(p)
            Return p
        End Function
        Protected Overrides Sub InsertItem(index As Integer, p As XtraTabPage)
            MyBase.InsertItem(index, p)
            p.OwnerControl = Owner
            Owner?.ShowPage(p)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Owner?.Pages.TabPages.Remove(Items(index))
            MyBase.RemoveItem(index)
        End Sub
        Protected Overrides Sub ClearItems()
            Owner?.Pages.TabPages.Clear()
            MyBase.ClearItems()
        End Sub
        Public Overloads Function Add() As XtraTabPage
            Return Add("")
        End Function
    End Class

    Public Class TabPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevPage As XtraTabPage, page As XtraTabPage)
            Me.PrevPage = prevPage : Me.Page = page
        End Sub
        Public ReadOnly Property PrevPage As XtraTabPage
        Public ReadOnly Property Page As XtraTabPage
    End Class

    Public Delegate Sub TabPageChangedEventHandler(sender As Object, e As TabPageChangedEventArgs)

    Public Class TabPageChangingEventArgs
        Inherits TabPageChangedEventArgs
        Public Sub New(prevPage As XtraTabPage, page As XtraTabPage)
            MyBase.New(prevPage, page)
        End Sub
        Public Property Cancel As Boolean
    End Class

    Public Delegate Sub TabPageChangingEventHandler(sender As Object, e As TabPageChangingEventArgs)

    ''' <summary>Tab pages on a WinForms TabControl; ShowTabHeader False hides the tab strip.</summary>
    Public Class XtraTabControl
        Inherits Panel
        Implements ISupportInitialize
        Friend ReadOnly Pages As New TabControl With {.Dock = DockStyle.Fill}
        Private _showHeader As DefaultBoolean = DefaultBoolean.Default
        Private _last As XtraTabPage
        Public ReadOnly Property TabPages As New XtraTabPageCollection With {.Owner = Me}
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearancePage As New PageAppearance
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property HeaderLocation As Integer
        Public Property FirstVisiblePageIndex As Integer
        Public Property MultiLine As DefaultBoolean
        Public Property HeaderOrientation As Integer
        Public Property ClosePageButtonShowMode As Integer
        Public Property Images As Object
        Public Event SelectedPageChanged As TabPageChangedEventHandler
        Public Event SelectedPageChanging As TabPageChangingEventHandler

        Public Sub New()
            Controls.Add(Pages)
            Appearance.Bind(Me)
            AddHandler Pages.Selecting, Sub(s, e)
                                            ' The tab strip has taken the focus (Mono's does so before this event): a box of the
                                            ' page left whose check refused to be left keeps it, and its page stays shown.
                                            If Not XtraEditors.BaseEdit.InLeaveCheck AndAlso Pages.TabPages.Cast(Of TabPage)().Any(Function(p) p IsNot e.TabPage AndAlso p.ContainsFocus) Then
                                                e.Cancel = True
                                                Return
                                            End If
                                            Dim c As New TabPageChangingEventArgs(_last, TryCast(e.TabPage, XtraTabPage))
                                            RaiseEvent SelectedPageChanging(Me, c)
                                            e.Cancel = c.Cancel
                                        End Sub
            AddHandler Pages.SelectedIndexChanged, Sub()
                                                       Dim prev = _last
                                                       _last = SelectedTabPage
                                                       RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(prev, _last))
                                                   End Sub
        End Sub

        Public Shadows Property BorderStyle As BorderStyles

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(Pages.SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                If value IsNot Nothing AndAlso Pages.TabPages.Contains(value) Then Pages.SelectedTab = value
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                Return Pages.SelectedIndex
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < Pages.TabPages.Count Then Pages.SelectedIndex = value
            End Set
        End Property

        ''' <summary>False hides the tab strip: the selected page fills the control.</summary>
        Public Property ShowTabHeader As DefaultBoolean
            Get
                Return _showHeader
            End Get
            Set(value As DefaultBoolean)
                _showHeader = value
                If value = DefaultBoolean.False Then
                    Pages.Appearance = TabAppearance.FlatButtons
                    Pages.ItemSize = New Size(0, 1)
                    Pages.SizeMode = TabSizeMode.Fixed
                Else
                    Pages.Appearance = TabAppearance.Normal
                    Pages.SizeMode = TabSizeMode.Normal
                End If
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>The pages take the control's size at once, as its designer gives it, not when its suspended
        ''' layout resumes: what the designer docks and anchors on a page is placed against the page's real size.</summary>
        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            Pages.Size = ClientSize
            MyBase.OnSizeChanged(e)
        End Sub
        ''' <summary>When a middle click on a tab header fires; the stand-in's tabs take no middle clicks, so it is only held.</summary>
        Public Property TabMiddleClickFiringMode As TabMiddleClickFiringMode
        ''' <summary>Whether the tab headers stretch over the control's width; the stand-in's headers keep their size, so it is only held.</summary>
        Public Property HeaderAutoFill As DefaultBoolean
        Public Property ShowHeaderFocus As DefaultBoolean
        Public Property TabPageWidth As Integer
        Public Property ToolTipController As ToolTipController
        ''' <summary>Puts a page on the tab strip at its place among the visible pages, or takes it off when hidden.</summary>
        Friend Sub ShowPage(p As XtraTabPage)
            If Not p.PageVisible Then
                Pages.TabPages.Remove(p)
            ElseIf Not Pages.TabPages.Contains(p) Then
                Pages.TabPages.Insert(TabPages.TakeWhile(Function(x) x IsNot p).Count(Function(x) x.PageVisible), p)
            End If
        End Sub
    End Class

    Public Enum TabMiddleClickFiringMode
        [Default]
        MouseDown
        MouseUp
        None
    End Enum
End Namespace

Namespace DevExpress.XtraRichEdit
    Public Enum RichEditViewType
        Simple
        Draft
        PrintLayout
    End Enum

    Public Enum DocumentLayoutUnit
        Document
        Pixel
        Point
        Inch
        Millimeter
        Centimeter
    End Enum

    Public Class RichEditFieldOptions
        Public Property UseCurrentCultureDateTimeFormat As Boolean = True
    End Class

    Public Class RichEditMailMergeOptions
        Public Property DataSource As Object
        Public Property KeepLastParagraph As Boolean = True
        Public Property ViewMergedData As Boolean
    End Class

    Public Class DocumentSaveOptions
        Public Property CurrentFormat As Integer
    End Class

    Public Class RichEditViews
        Public ReadOnly Property SimpleView As New RichEditView
        Public ReadOnly Property DraftView As New RichEditView
        Public ReadOnly Property PrintLayoutView As New RichEditView
    End Class

    Public Class RichEditView
        Public Property Padding As Padding
        Public Property BackColor As Color
        Public Property AllowDisplayLineNumbers As Boolean
    End Class

    Public Class RulerOptions
        Public Property Visibility As RichEditRulerVisibility
    End Class

    Public Class DocumentCapabilitiesOptions
        Public Property Tables As DocumentCapability
        Public Property CharacterFormatting As DocumentCapability
        Public Property ParagraphFormatting As DocumentCapability
        Public Property ParagraphStyle As DocumentCapability
        Public Property InlinePictures As DocumentCapability
        Public Property Hyperlinks As DocumentCapability
        Public Property Numbering As DocumentCapability
        Public Property Bookmarks As DocumentCapability
        Public Property Sections As DocumentCapability
        Public Property Undo As DocumentCapability
    End Class

    Public Class AutoCorrectOptions
        Public Property DetectUrls As Boolean = True
        Public Property ReplaceTextAsYouType As Boolean = True
        Public Property UseSpellCheckerSuggestions As Boolean
    End Class

    Public Class RichEditControlOptions
        Public ReadOnly Property Fields As New RichEditFieldOptions
        Public ReadOnly Property MailMerge As New RichEditMailMergeOptions
        Public ReadOnly Property DocumentSaveOptions As New DocumentSaveOptions
        Public ReadOnly Property DocumentCapabilities As New DocumentCapabilitiesOptions
        Public ReadOnly Property HorizontalRuler As New RulerOptions
        Public ReadOnly Property VerticalRuler As New RulerOptions
        Public ReadOnly Property AutoCorrect As New AutoCorrectOptions
    End Class

    Public Class RichEditAppearance
        Public ReadOnly Property Text As New AppearanceObject
    End Class

    ''' <summary>A rich text editor on a RichTextBox.</summary>
    Public Class RichEditControl
        Inherits RichTextBox
        Public ReadOnly Property Appearance As New RichEditAppearance
        Public Property ActiveViewType As RichEditViewType
        Public Property LayoutUnit As DocumentLayoutUnit
        Public ReadOnly Property Options As New RichEditControlOptions
        Public ReadOnly Property Views As New RichEditViews
        Public Property MenuManager As Object
        Public Property SpellChecker As Object

        Public ReadOnly Property Document As RichEditControl
            Get
                Return Me
            End Get
        End Property

        ''' <summary>Saves the text as RTF, or as plain text for the other formats.</summary>
        Public Sub SaveDocument(path As String, format As DocumentFormat)
            If format = DocumentFormat.Rtf Then SaveFile(path) Else IO.File.WriteAllText(path, Text)
        End Sub

        Public Sub ExportToPdf(path As String)
            Dim t As New XtraPrinting.ExportTable
            For Each l In Lines
                t.Rows.Add(New List(Of String) From {l})
            Next
            t.WritePdf(path)
        End Sub
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property HtmlText As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = Text_FromHtml(value)
            End Set
        End Property
        Public Property RtfText As String
            Get
                Return Rtf
            End Get
            Set(value As String)
                Rtf = value
            End Set
        End Property
        Private Shared Function Text_FromHtml(html As String) As String
            Return System.Net.WebUtility.HtmlDecode(System.Text.RegularExpressions.Regex.Replace(If(html, ""), "<[^>]+>", ""))
        End Function
        Public Sub LoadDocument(path As String)
            If path.EndsWith(".rtf", StringComparison.OrdinalIgnoreCase) Then LoadFile(path) Else Text = IO.File.ReadAllText(path)
        End Sub
        Public Event CustomizeMergeFields As CustomizeMergeFieldsEventHandler
        ''' <summary>Writes the document to a stream: RTF for the Word formats, an HTML page, or plain text.</summary>
        Public Sub SaveDocument(stream As IO.Stream, format As DocumentFormat)
            Dim t As String = Text
            Select Case format
                Case DocumentFormat.Rtf, DocumentFormat.Doc, DocumentFormat.OpenXml : t = Rtf
                Case DocumentFormat.Html : t = "<html><body>" & System.Net.WebUtility.HtmlEncode(Text).Replace(vbLf, "<br>") & "</body></html>"
            End Select
            Dim b = System.Text.Encoding.UTF8.GetBytes(t)
            stream.Write(b, 0, b.Length)
        End Sub
        Public Sub LoadDocument(stream As IO.Stream, format As DocumentFormat)
            Dim t = New IO.StreamReader(stream, System.Text.Encoding.UTF8).ReadToEnd()
            Select Case format
                Case DocumentFormat.Rtf, DocumentFormat.Doc, DocumentFormat.OpenXml : Rtf = t
                Case DocumentFormat.Html : HtmlText = t.Replace("<br>", vbLf)
                Case Else : Text = t
            End Select
        End Sub
    End Class

    Public Class MergeFieldName
        Public Property Name As String
        Public Property DisplayName As String
    End Class

    Public Class CustomizeMergeFieldsEventArgs
        Inherits EventArgs
        Public Property MergeFieldsNames As MergeFieldName()
    End Class

    Public Delegate Sub CustomizeMergeFieldsEventHandler(sender As Object, e As CustomizeMergeFieldsEventArgs)
End Namespace

Namespace DevExpress.XtraRichEdit.UI
    ' The rich editor's ribbon: pages, groups and command items the designer places; the controller
    ' names the editor that the items act on.
    Public Class RichEditBarController
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Property Control As RichEditControl
        Public ReadOnly Property BarItems As New List(Of XtraBars.BarItem)
        Private Sub InitBegin() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub InitEnd() Implements ISupportInitialize.EndInit
        End Sub
    End Class
    Public Class HomeRibbonPage : Inherits XtraBars.Ribbon.RibbonPage : End Class
    Public Class MailingsRibbonPage : Inherits XtraBars.Ribbon.RibbonPage : End Class
    Public Class FileRibbonPage : Inherits XtraBars.Ribbon.RibbonPage : End Class
    Public Class ClipboardRibbonPageGroup : Inherits XtraBars.Ribbon.RibbonPageGroup : End Class
    Public Class FontRibbonPageGroup : Inherits XtraBars.Ribbon.RibbonPageGroup : End Class
    Public Class ParagraphRibbonPageGroup : Inherits XtraBars.Ribbon.RibbonPageGroup : End Class
    Public Class StylesRibbonPageGroup : Inherits XtraBars.Ribbon.RibbonPageGroup : End Class
    Public Class EditingRibbonPageGroup : Inherits XtraBars.Ribbon.RibbonPageGroup : End Class
    Public Class MailMergeRibbonPageGroup : Inherits XtraBars.Ribbon.RibbonPageGroup : End Class
    Public Class CommonRibbonPageGroup : Inherits XtraBars.Ribbon.RibbonPageGroup : End Class
    Public Class HeaderFooterRibbonPageGroup : Inherits XtraBars.Ribbon.RibbonPageGroup : End Class
    Public Class TextRibbonPageGroup : Inherits XtraBars.Ribbon.RibbonPageGroup : End Class
    Public Class SymbolsRibbonPageGroup : Inherits XtraBars.Ribbon.RibbonPageGroup : End Class
    Public Class PasteItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class CutItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class CopyItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class PasteSpecialItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class FontSizeIncreaseItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class FontSizeDecreaseItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class ChangeFontColorItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class ChangeFontBackColorItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class ChangeParagraphBackColorItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class MakeTextUpperCaseItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class MakeTextLowerCaseItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class ToggleTextCaseItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class ClearFormattingItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class DecreaseIndentItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class IncreaseIndentItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class SetSingleParagraphSpacingItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class SetSesquialteralParagraphSpacingItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class SetDoubleParagraphSpacingItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class ShowLineSpacingFormItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class AddSpacingBeforeParagraphItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class RemoveSpacingBeforeParagraphItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class AddSpacingAfterParagraphItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class RemoveSpacingAfterParagraphItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class FindItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class ReplaceItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class InsertMergeFieldItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class ShowAllFieldCodesItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class ShowAllFieldResultsItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class QuickPrintItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class PrintItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class PrintPreviewItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class UndoItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class RedoItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class FileNewItem : Inherits XtraBars.BarButtonItem : End Class
    Public Class ToggleFontBoldItem : Inherits XtraBars.BarCheckItem : End Class
    Public Class ToggleFontItalicItem : Inherits XtraBars.BarCheckItem : End Class
    Public Class ToggleFontUnderlineItem : Inherits XtraBars.BarCheckItem : End Class
    Public Class ToggleFontDoubleUnderlineItem : Inherits XtraBars.BarCheckItem : End Class
    Public Class ToggleFontStrikeoutItem : Inherits XtraBars.BarCheckItem : End Class
    Public Class ToggleFontDoubleStrikeoutItem : Inherits XtraBars.BarCheckItem : End Class
    Public Class ToggleFontSuperscriptItem : Inherits XtraBars.BarCheckItem : End Class
    Public Class ToggleFontSubscriptItem : Inherits XtraBars.BarCheckItem : End Class
    Public Class ToggleBulletedListItem : Inherits XtraBars.BarCheckItem : End Class
    Public Class ToggleNumberingListItem : Inherits XtraBars.BarCheckItem : End Class
    Public Class ToggleMultiLevelListItem : Inherits XtraBars.BarCheckItem : End Class
    Public Class ToggleParagraphAlignmentLeftItem : Inherits XtraBars.BarCheckItem : End Class
    Public Class ToggleParagraphAlignmentCenterItem : Inherits XtraBars.BarCheckItem : End Class
    Public Class ToggleParagraphAlignmentRightItem : Inherits XtraBars.BarCheckItem : End Class
    Public Class ToggleParagraphAlignmentJustifyItem : Inherits XtraBars.BarCheckItem : End Class
    Public Class ToggleShowWhitespaceItem : Inherits XtraBars.BarCheckItem : End Class
    Public Class ToggleViewMergedDataItem : Inherits XtraBars.BarCheckItem : End Class
    Public Class ChangeFontNameItem : Inherits XtraBars.BarEditItem : End Class
    Public Class ChangeFontSizeItem : Inherits XtraBars.BarEditItem : End Class
    Public Class ChangeTextCaseItem : Inherits XtraBars.BarSubItem : End Class
    Public Class ChangeParagraphLineSpacingItem : Inherits XtraBars.BarSubItem : End Class
    Public Class GalleryChangeStyleItem
        Inherits XtraBars.BarButtonItem
        Public ReadOnly Property Gallery As New XtraBars.Ribbon.RibbonGallery
    End Class
End Namespace

Namespace DevExpress.XtraRichEdit.Design
    Public Class RepositoryItemRichEditFontSizeEdit
        Inherits XtraEditors.Repository.RepositoryItemComboBox
        Public Property Control As RichEditControl
    End Class
End Namespace

Namespace DevExpress.XtraLayout.Utils
    Public Enum LayoutVisibility
        Always
        Never
        OnlyInCustomization
        OnlyInRuntime
    End Enum

    ''' <summary>Space around a layout item.</summary>
    Public Structure Padding
        Public Sub New(all As Integer)
            Me.New(all, all, all, all)
        End Sub
        Public Sub New(left As Integer, right As Integer, top As Integer, bottom As Integer)
            Me.Left = left : Me.Right = right : Me.Top = top : Me.Bottom = bottom
        End Sub
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
    End Structure
End Namespace

Namespace DevExpress.XtraLayout
    Public Enum TextAlignModeItem
        UseParentOptions
        AutoSize
        CustomSize
        AlignInGroups
        AlignInLayoutControl
    End Enum

    Public Enum TextAlignModeGroup
        UseParentOptions
        AlignLocal
        AlignWithChildren
        AutoSize
        CustomSize
    End Enum

    Public Enum TextLocation
        [Default]
        Top
        Left
        Bottom
        Right
    End Enum

    ''' <summary>An item of a layout: a place, a caption and whether it shows.</summary>
    Public Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize
        Private Sub InitBegin() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub InitEnd() Implements ISupportInitialize.EndInit
        End Sub
        Private _visibility As Utils.LayoutVisibility
        Friend Owner As LayoutControl
        Public ReadOnly Property AppearanceItemCaption As New AppearanceObject
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property CustomizationFormText As String
        Public Property Location As Point
        Public Property Size As Size
        Public Property TextSize As Size
        Public Property TextVisible As Boolean = True
        Public Property TextLocation As TextLocation
        Public Property TextAlignMode As TextAlignModeItem
        Public Property TextToControlDistance As Integer = 5
        Public Property AllowHotTrack As Boolean
        Public Property MinSize As Size
        Public Property MaxSize As Size
        Public Property SizeConstraintsType As SizeConstraintsType
        Public Property Padding As Utils.Padding
        Public Property Spacing As Utils.Padding
        Public Property Tag As Object
        Public Property Parent As LayoutGroup
        ''' <summary>Binds the item's properties (its Text) to a value, as a control's bindings do.</summary>
        Public ReadOnly Property DataBindings As New LayoutItemBindings(Me)

        Public Property Visibility As Utils.LayoutVisibility
            Get
                Return _visibility
            End Get
            Set(value As Utils.LayoutVisibility)
                _visibility = value
                Owner?.PlaceItems()
            End Set
        End Property

        Public ReadOnly Property Visible As Boolean
            Get
                Return _visibility = Utils.LayoutVisibility.Always OrElse _visibility = Utils.LayoutVisibility.OnlyInRuntime
            End Get
        End Property

        Public Property Width As Integer
            Get
                Return Size.Width
            End Get
            Set(value As Integer)
                Size = New Size(value, Size.Height)
            End Set
        End Property

        Public Property Height As Integer
            Get
                Return Size.Height
            End Get
            Set(value As Integer)
                Size = New Size(Size.Width, value)
            End Set
        End Property
    End Class

    ''' <summary>An item that shows a control, with its caption label before it.</summary>
    Public Class LayoutControlItem
        Inherits BaseLayoutItem
        Friend CaptionLabel As Label
        Public Property Control As Control
        Public Property ContentVisible As Boolean = True
        Public Property ControlAlignment As ContentAlignment

        Public Property Enabled As Boolean
            Get
                Return Control Is Nothing OrElse Control.Enabled
            End Get
            Set(value As Boolean)
                If Control IsNot Nothing Then Control.Enabled = value
            End Set
        End Property
        Public ReadOnly Property OptionsPrint As New LayoutItemOptionsPrint
        Public Property Image As Image
        Public Sub New()
        End Sub
        Public Sub New(parent As LayoutControlGroup, control As Control)
            Me.Control = control
            parent?.AddItem(Me)
        End Sub
        Public Property AllowHide As Boolean = True
    End Class

    Public Class EmptySpaceItem
        Inherits BaseLayoutItem
    End Class

    Public Class SimpleSeparator
        Inherits BaseLayoutItem
    End Class

    Public Class SimpleLabelItem
        Inherits BaseLayoutItem
        Public Property ImageToTextDistance As Integer
        Public Property ShowInCustomizationForm As Boolean = True
    End Class

    ''' <summary>
    ''' A layout item's bindings: Add sets the item's property from the data source, or from its
    ''' member when one is named.
    ''' </summary>
    Public Class LayoutItemBindings
        Private ReadOnly _item As BaseLayoutItem
        Public Sub New(item As BaseLayoutItem)
            _item = item
        End Sub
        Public Sub Add(propertyName As String, dataSource As Object, dataMember As String)
            Dim value As Object = dataSource
            If Not String.IsNullOrEmpty(dataMember) AndAlso dataSource IsNot Nothing Then
                value = dataSource.GetType().GetProperty(dataMember).GetValue(dataSource, Nothing)
            End If
            Dim prop = _item.GetType().GetProperty(propertyName)
            prop.SetValue(_item, Convert.ChangeType(value, prop.PropertyType), Nothing)
        End Sub
    End Class

    Public Class SplitterItem
        Inherits BaseLayoutItem
    End Class

    Public Class LayoutItemCollection
        Inherits Global.DevExpress.Utils.ItemList(Of BaseLayoutItem)
    End Class

    ''' <summary>A group of items; the root group holds the whole layout.</summary>
    Public Class LayoutGroup
        Inherits LayoutItemContainer
        Public ReadOnly Property Items As New LayoutItemCollection
        Public Property CaptionImage As Image
        Public Property CaptionImageIndex As Integer = -1
        Public Property HeaderButtonsLocation As Global.DevExpress.Utils.GroupElementLocation
        Public Property GroupBordersVisible As Boolean = True
        Public Property EnableIndentsWithoutBorders As DefaultBoolean
        Public Property Expanded As Boolean = True
        Public Property ExpandButtonLocation As Global.DevExpress.Utils.GroupElementLocation
        ''' <summary>Takes the group out of the layout, as dragging it to the customization form does.</summary>
        Public Sub HideToCustomization()
            Visibility = Utils.LayoutVisibility.Never
        End Sub
        Public ReadOnly Property CaptionImageOptions As New GroupCaptionImageOptions
        Public Property OptionsItemText As New OptionsItemText
        ''' <summary>Enables or disables the controls of every item in the group.</summary>
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                For Each i In Items
                    Dim item = TryCast(i, LayoutControlItem)
                    If item?.Control IsNot Nothing Then item.Control.Enabled = value
                    Dim g = TryCast(i, LayoutGroup)
                    If g IsNot Nothing Then g.Enabled = value
                Next
            End Set
        End Property
        Private _enabled As Boolean = True

        Public Function AddItem() As LayoutControlItem
            Dim i As New LayoutControlItem
            Items.Add(i)
            Return i
        End Function
        Public Function AddItem(item As BaseLayoutItem) As BaseLayoutItem
            Items.Add(item)
            Return item
        End Function
        Public Function AddItem(text As String, control As Control) As LayoutControlItem
            Dim i As New LayoutControlItem With {.Text = text, .Control = control}
            Items.Add(i)
            Return i
        End Function
        Public Function AddGroup() As LayoutControlGroup
            Dim g As New LayoutControlGroup
            Items.Add(g)
            Return g
        End Function
        ''' <summary>Raised when the group is shown (its tab page is selected).</summary>
        Public Event Shown As EventHandler
        Friend Sub RaiseShown()
            RaiseEvent Shown(Me, EventArgs.Empty)
        End Sub
        ''' <summary>Whether a double-click on the group's caption expands or collapses it.</summary>
        Public Property ExpandOnDoubleClick As Boolean
    End Class

    Public Class GroupCaptionImageOptions
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
    End Class

    Public Class OptionsItemText
        Public Property TextToControlDistance As Integer = 5
        Public Property TextAlignMode As Integer
    End Class

    ''' <summary>The group of a layout control, as its designer makes it.</summary>
    Public Class LayoutControlGroup
        Inherits LayoutGroup
    End Class

    Public Class TabbedControlGroup
        Inherits TabbedGroup
    End Class

    ''' <summary>The base of the tabbed groups: its tab pages and the one shown.</summary>
    Public Class TabbedGroup
        Inherits LayoutItemContainer
        Public ReadOnly Property TabPages As New LayoutItemCollection
        Public Property SelectedTabPage As LayoutGroup
            Get
                Return _selectedTabPage
            End Get
            Set(value As LayoutGroup)
                Dim changed = value IsNot _selectedTabPage
                _selectedTabPage = value
                If Not changed Then Return
                value?.RaiseShown()
                Owner?.PlaceItems()
            End Set
        End Property
        Private _selectedTabPage As LayoutGroup
        Public Property SelectedTabPageIndex As Integer
        Public Property ShowTabHeader As DefaultBoolean
        Public Property HeaderOrientation As XtraTab.TabOrientation
        Public Property MultiLine As DefaultBoolean
        ''' <summary>The row of page headers the layout shows for the group.</summary>
        Friend Headers As TabControl
    End Class

    ''' <summary>The base of the layout groups, with their appearances.</summary>
    Public Class LayoutItemContainer
        Inherits BaseLayoutItem
        Public ReadOnly Property AppearanceGroup As New AppearanceObject
        Public ReadOnly Property AppearanceTabPage As New XtraTab.PageAppearance
    End Class

    Public Enum SizeConstraintsType
        [Default]
        SupportHorzAlignment
        Custom
    End Enum

    Public Class LayoutItemOptionsPrint
        Public Property AllowPrint As Boolean = True
        Public ReadOnly Property AppearanceItemCaption As New AppearanceObject
    End Class

    Public Class OptionsCustomizationForm
        Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle?
    End Class

    ''' <summary>Places the controls of its items where the items say, each after its caption.</summary>
    ''' <summary>The appearances a layout gives its items and their controls.</summary>
    Public Class LayoutAppearanceCollection
        Public ReadOnly Property Control As New AppearanceObject
        Public ReadOnly Property ControlDisabled As New AppearanceObject
        Public ReadOnly Property ControlFocused As New AppearanceObject
        Public ReadOnly Property ControlReadOnly As New AppearanceObject
        Public ReadOnly Property DisabledLayoutItem As New AppearanceObject
        Public ReadOnly Property DisabledLayoutGroupCaption As New AppearanceObject
        Public ReadOnly Property ControlDropDown As New AppearanceObject
        Public ReadOnly Property ControlDropDownHeader As New AppearanceObject
    End Class

    Public Class LayoutControl
        Inherits ContainerControl
        Implements ISupportInitialize, XtraEditors.IStyleController
        Private _root As LayoutControlGroup
        Private _init As Integer
        Public ReadOnly Property Appearance As New LayoutAppearanceCollection
        Public Property Images As Object
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm
        Public ReadOnly Property OptionsFocus As New OptionsFocus
        Public ReadOnly Property OptionsView As New LayoutOptionsView
        Public Property StyleController As XtraEditors.StyleController
        Public Property HiddenItems As New LayoutItemCollection

        Private ReadOnly Property EditorAppearance As AppearanceObject Implements XtraEditors.IStyleController.Appearance
            Get
                Return Appearance.Control
            End Get
        End Property

        Public Function AddItem(text As String, control As Control) As LayoutControlItem
            Return Root.AddItem(text, control)
        End Function

        Public Function AddItem() As LayoutControlItem
            Return Root.AddItem()
        End Function

        Public Sub New()
            Appearance.Control.Bind(Me)
            AutoScroll = True
            Root = New LayoutControlGroup With {.Name = "Root", .GroupBordersVisible = False}
        End Sub

        Public Property Root As LayoutControlGroup
            Get
                Return _root
            End Get
            Set(value As LayoutControlGroup)
                _root = value
                PlaceItems()
            End Set
        End Property

        ''' <summary>Every item of every group.</summary>
        Public ReadOnly Property Items As List(Of BaseLayoutItem)
            Get
                Dim all As New List(Of BaseLayoutItem)
                Collect(_root, all)
                Return all
            End Get
        End Property

        Private Shared Sub Collect(g As BaseLayoutItem, all As List(Of BaseLayoutItem))
            If g Is Nothing Then Return
            all.Add(g)
            Dim tabs = TryCast(g, TabbedGroup)
            If tabs IsNot Nothing Then
                For Each p In tabs.TabPages
                    Collect(p, all)
                Next
            End If
            Dim group = TryCast(g, LayoutGroup)
            If group Is Nothing Then Return
            For Each i In group.Items
                If TypeOf i Is LayoutGroup OrElse TypeOf i Is TabbedGroup Then Collect(i, all) Else all.Add(i)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _init -= 1
            PlaceItems()
        End Sub

        Public Sub BeginUpdate()
            _init += 1
        End Sub

        Public Sub EndUpdate()
            _init -= 1
            PlaceItems()
        End Sub

        ''' <summary>Puts each item's control at the item's place (after its caption) and shows or hides it; the layout
        ''' scrolls where its items reach past its size.</summary>
        Public Sub PlaceItems()
            If _init > 0 OrElse _root Is Nothing Then Return
            PlaceGroup(_root, AutoScrollPosition, True)
        End Sub

        ''' <summary>Item places are relative to their group; a bordered group has a caption line.</summary>
        Private Sub PlaceGroup(g As LayoutGroup, origin As Point, shown As Boolean)
            g.Owner = Me
            shown = shown AndAlso g.Visible
            Dim inner = origin
            If g IsNot _root AndAlso g.GroupBordersVisible Then inner.Offset(2, 20)
            For Each i In g.Items
                i.Owner = Me
                Dim at As New Point(inner.X + i.Location.X, inner.Y + i.Location.Y)
                If TypeOf i Is LayoutGroup Then
                    PlaceGroup(DirectCast(i, LayoutGroup), at, shown)
                    Continue For
                End If
                If TypeOf i Is TabbedGroup Then
                    PlaceTabs(DirectCast(i, TabbedGroup), at, shown)
                    Continue For
                End If
                Dim item = TryCast(i, LayoutControlItem)
                If item Is Nothing OrElse item.Control Is Nothing Then Continue For
                Dim c = item.Control
                If c.Parent IsNot Me Then Controls.Add(c)
                Dim captionWidth = 0
                If item.TextVisible AndAlso Not String.IsNullOrEmpty(item.Text) Then
                    If item.CaptionLabel Is Nothing Then
                        item.CaptionLabel = New Label With {.AutoSize = False, .TextAlign = ContentAlignment.MiddleLeft}
                        Controls.Add(item.CaptionLabel)
                    End If
                    captionWidth = If(item.TextSize.Width > 0, item.TextSize.Width, TextRenderer.MeasureText(item.Text, Font).Width) + item.TextToControlDistance
                    item.CaptionLabel.Text = item.Text
                    If item.AppearanceItemCaption.Options.UseFont Then item.CaptionLabel.Font = item.AppearanceItemCaption.Font
                    item.CaptionLabel.Bounds = New Rectangle(at.X, at.Y, captionWidth, Math.Max(item.Size.Height, 20))
                    item.CaptionLabel.Visible = shown AndAlso item.Visible
                End If
                ' The control fills its item after the caption, within the item's padding (2 on each side unless set).
                Dim pad = item.Padding
                If pad.Left = 0 AndAlso pad.Right = 0 AndAlso pad.Top = 0 AndAlso pad.Bottom = 0 Then pad = New Utils.Padding(2)
                If item.Size.Width > 0 Then c.Bounds = New Rectangle(at.X + captionWidth + pad.Left, at.Y + pad.Top, Math.Max(10, item.Size.Width - captionWidth - pad.Left - pad.Right), Math.Max(10, item.Size.Height - pad.Top - pad.Bottom))
                c.Visible = shown AndAlso item.Visible AndAlso item.ContentVisible
            Next
        End Sub

        ''' <summary>A tabbed group shows a row of its pages' headers; a click on one shows that page below them.</summary>
        Private Sub PlaceTabs(tabs As TabbedGroup, origin As Point, shown As Boolean)
            tabs.Owner = Me
            shown = shown AndAlso tabs.Visible
            Dim pages = tabs.TabPages.OfType(Of LayoutGroup)().ToList()
            Dim selected = If(tabs.SelectedTabPage, If(tabs.SelectedTabPageIndex >= 0 AndAlso tabs.SelectedTabPageIndex < pages.Count, pages(tabs.SelectedTabPageIndex), pages.FirstOrDefault()))
            If tabs.Headers Is Nothing Then
                tabs.Headers = New TabControl With {.TabStop = False}
                AddHandler tabs.Headers.Selected, Sub(sender, e) tabs.SelectedTabPage = tabs.TabPages.OfType(Of LayoutGroup)().ElementAtOrDefault(e.TabPageIndex)
                Controls.Add(tabs.Headers)
            End If
            Dim headers = tabs.Headers
            If headers.TabCount <> pages.Count Then
                headers.TabPages.Clear()
                For Each p In pages
                    headers.TabPages.Add(p.Text)
                Next
            End If
            If selected IsNot Nothing AndAlso headers.SelectedIndex <> pages.IndexOf(selected) Then headers.SelectedIndex = pages.IndexOf(selected)
            headers.Bounds = New Rectangle(origin.X, origin.Y, Math.Max(10, tabs.Size.Width), 22)
            headers.Visible = shown AndAlso pages.Count > 0 AndAlso tabs.ShowTabHeader <> DefaultBoolean.False
            Dim inner = origin
            inner.Offset(2, 24)
            For Each p In pages
                PlaceGroup(p, inner, shown AndAlso p Is selected)
            Next
        End Sub

        ''' <summary>Moves the focus to a layout item's control.</summary>
        Public ReadOnly Property FocusHelper As New LayoutFocusHelper
        Public Class LayoutFocusHelper
            Public Sub FocusElement(item As BaseLayoutItem, showHidden As Boolean)
                TryCast(item, LayoutControlItem)?.Control?.Focus()
            End Sub
        End Class
        Public Function GetItemByControl(c As Control) As LayoutControlItem
            Return Items.OfType(Of LayoutControlItem)().FirstOrDefault(Function(i) i.Control Is c)
        End Function
    End Class

    Public Class OptionsFocus
        Public Property AllowFocusTabbedGroups As Boolean = True
        Public Property EnableAutoTabOrder As Boolean = True
        Public Property AllowFocusGroups As Boolean = True
    End Class

    Public Class LayoutOptionsView
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Enum HighlightStyle
        [Default]
        Standard
        Skinned
    End Enum
End Namespace

Namespace DevExpress.Export
    Public Enum ClipboardMode
        [Default]
        PlainText
        Formatted
    End Enum
End Namespace

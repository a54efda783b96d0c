' Stand-in for DevExpress.XtraEditors.Repository: the settings ("Properties") of each editor. A change is handed on
' to the editor that owns them; grids use them as column editors and to format cell text.
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.Data

Namespace DevExpress.Utils
    ''' <summary>How a value is turned into text.</summary>
    Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""
        Public Property Format As IFormatProvider

        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If FormatType = FormatType.None OrElse String.IsNullOrEmpty(FormatString) Then Return Convert.ToString(value)
            Dim f = TryCast(value, IFormattable)
            If f Is Nothing AndAlso FormatType = FormatType.Numeric Then
                Dim d As Decimal
                If Decimal.TryParse(Convert.ToString(value), d) Then f = d
            ElseIf f Is Nothing AndAlso FormatType = FormatType.DateTime Then
                Dim d As Date
                If Date.TryParse(Convert.ToString(value), d) Then f = d
            End If
            If f Is Nothing Then Return Convert.ToString(value)
            Try
                If FormatString.Contains("{") Then Return String.Format(If(Format, Globalization.CultureInfo.CurrentCulture), FormatString, f)
                Return f.ToString(FormatString, Format)
            Catch ex As FormatException
                Return Convert.ToString(value)
            End Try
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>An editor's settings; a change is handed on to the owning editor.</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Friend OwnerEdit As BaseEdit
        Private _readOnly As Boolean
        Private _borderStyle As BorderStyles
        Private _nullText As String = ""
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceFocused As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property AppearanceReadOnly As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        Public Property AllowFocused As Boolean = True
        Public Property AutoHeight As Boolean = True
        Public Property AccessibleDescription As String
        Public Property AccessibleName As String
        Public Property Name As String
        Public Property Tag As Object
        Public Property ExportMode As Integer
        Public Property UseParentBackground As Boolean
        Public Property AllowMouseWheel As Boolean = True

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Event Validating As CancelEventHandler
        Public Event CustomDisplayText As CustomDisplayTextEventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event Leave As EventHandler
        Public Event Enter As EventHandler
        Public Event Click As EventHandler

        Public Sub New()
            AddHandler Appearance.Changed, Sub() OnChanged()
        End Sub

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value : OnChanged()
            End Set
        End Property

        Public Property BorderStyle As BorderStyles
            Get
                Return _borderStyle
            End Get
            Set(value As BorderStyles)
                _borderStyle = value : OnChanged()
            End Set
        End Property

        Public Property NullText As String
            Get
                Return _nullText
            End Get
            Set(value As String)
                _nullText = value : OnChanged()
            End Set
        End Property

        Protected Friend Sub OnChanged()
            OwnerEdit?.OnPropertiesChanged()
        End Sub

        ''' <summary>The text shown for a value: formatted, or NullText when empty.</summary>
        Public Overridable Function GetDisplayText(value As Object) As String
            Dim text As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then
                text = NullText
            Else
                text = DisplayFormat.GetDisplayText(value)
            End If
            Dim e As New CustomDisplayTextEventArgs(value, text)
            RaiseEvent CustomDisplayText(Me, e)
            Return e.DisplayText
        End Function

        Friend Sub RaiseEditValueChanged(sender As Object, e As EventArgs)
            RaiseEvent EditValueChanged(sender, e)
        End Sub
        Friend Sub RaiseEditValueChanging(sender As Object, e As ChangingEventArgs)
            RaiseEvent EditValueChanging(sender, e)
        End Sub
        Friend Sub RaiseValidating(sender As Object, e As CancelEventArgs)
            RaiseEvent Validating(sender, e)
        End Sub
        Friend Sub RaiseKeyPress(sender As Object, e As KeyPressEventArgs)
            RaiseEvent KeyPress(sender, e)
        End Sub
        Friend Sub RaiseKeyDown(sender As Object, e As KeyEventArgs)
            RaiseEvent KeyDown(sender, e)
        End Sub
        Friend Sub RaiseEnter(sender As Object, e As EventArgs)
            RaiseEvent Enter(sender, e)
        End Sub
        Friend Sub RaiseLeave(sender As Object, e As EventArgs)
            RaiseEvent Leave(sender, e)
        End Sub
        Friend Sub RaiseClick(sender As Object, e As EventArgs)
            RaiseEvent Click(sender, e)
        End Sub

        ''' <summary>Makes a grid's cell editor (a new editor holding a copy of these settings).</summary>
        Public Overridable Function CreateEditor() As BaseEdit
            Return New TextEdit()
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
            OnChanged()
        End Sub

        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
            OnChanged()
        End Sub
        Public Event MouseHover As EventHandler
        Friend Sub RaiseMouseHover(sender As Object, e As EventArgs)
            RaiseEvent MouseHover(sender, e)
        End Sub
        Public Event MouseWheel As MouseEventHandler
        Friend Sub RaiseMouseWheel(sender As Object, e As MouseEventArgs)
            RaiseEvent MouseWheel(sender, e)
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Private _maxLength As Integer
        Private _casing As CharacterCasing
        Private _passwordChar As Char
        Private _useSystemPasswordChar As Boolean
        Public ReadOnly Property Mask As New MaskProperties
        Public Property ValidateOnEnterKey As Boolean
        Public Property AllowNullInput As DefaultBoolean = DefaultBoolean.Default
        Public Property HideSelection As Boolean = True
        Public Property AutoComplete As Boolean
        Public Property NullValuePrompt As String

        Public Property MaxLength As Integer
            Get
                Return _maxLength
            End Get
            Set(value As Integer)
                _maxLength = value : OnChanged()
            End Set
        End Property
        Public Property CharacterCasing As CharacterCasing
            Get
                Return _casing
            End Get
            Set(value As CharacterCasing)
                _casing = value : OnChanged()
            End Set
        End Property
        Public Property PasswordChar As Char
            Get
                Return _passwordChar
            End Get
            Set(value As Char)
                _passwordChar = value : OnChanged()
            End Set
        End Property
        Public Property UseSystemPasswordChar As Boolean
            Get
                Return _useSystemPasswordChar
            End Get
            Set(value As Boolean)
                _useSystemPasswordChar = value : OnChanged()
            End Set
        End Property

        Public Overrides Function GetDisplayText(value As Object) As String
            If Mask.UseMaskAsDisplayFormat AndAlso Mask.MaskType = MaskType.Numeric AndAlso value IsNot Nothing AndAlso Not TypeOf value Is DBNull AndAlso String.IsNullOrEmpty(DisplayFormat.FormatString) Then
                Dim d As Decimal
                ' A mask that is no .NET number format (regular-expression or "9" digit masks) shows the number as it is.
                If Decimal.TryParse(Convert.ToString(value), d) Then Return If(Mask.EditMask.IndexOfAny("9[]{}()|*?^$".ToCharArray()) >= 0, d.ToString(), d.ToString(Mask.EditMask))
            End If
            Return MyBase.GetDisplayText(value)
        End Function

        Public Overrides Function CreateEditor() As BaseEdit
            Return New TextEdit()
        End Function
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property WordWrap As Boolean = True
        Public Property AcceptsReturn As Boolean = True
        Public Property AcceptsTab As Boolean
        Public Overrides Function CreateEditor() As BaseEdit
            Return New MemoEdit()
        End Function
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Private _style As TextEditStyles
        Public ReadOnly Property Buttons As New EditorButtonCollection
        Public Property ButtonsStyle As BorderStyles
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler

        Public Sub New()
            AddHandler Buttons.CollectionChanged, Sub() OnChanged()
        End Sub

        Public Property TextEditStyle As TextEditStyles
            Get
                Return _style
            End Get
            Set(value As TextEditStyles)
                _style = value : OnChanged()
            End Set
        End Property

        Friend Sub RaiseButtonClick(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonPressed(sender, e)
            RaiseEvent ButtonClick(sender, e)
        End Sub

        Public Overrides Function CreateEditor() As BaseEdit
            Return New ButtonEdit()
        End Function
    End Class

    ''' <summary>A grid cell's image shown in a drop-down.</summary>
    Public Class RepositoryItemImageEdit
        Inherits RepositoryItemPopupBase
        Public Property PictureStoreMode As PictureStoreMode
        Public Property SizeMode As PictureSizeMode
        Public Event BeforeShowMenu As BeforeShowMenuEventHandler
    End Class

    Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property AppearanceDropDown As New AppearanceObject
        Public ReadOnly Property AppearanceDropDownHeader As New AppearanceObject
        Public Property PopupBorderStyle As PopupBorderStyles
        Public Property ShowPopupShadow As Boolean = True
        ''' <summary>Whether a read-only editor opens its list (the callers set it as a Boolean).</summary>
        Public Property AllowDropDownWhenReadOnly As Boolean = True
        Public Property CloseUpKey As Object
        Public Property PopupSizeable As Boolean = True
        Public Property ShowDropDown As ShowDropDown = ShowDropDown.SingleClick
        Public Property ImmediatePopup As Boolean
        Public Property PopupFormSize As Size
        Public Property PopupFormMinSize As Size
        Public Event QueryPopUp As CancelEventHandler
        Public Event CloseUp As CloseUpEventHandler
        Public Event Popup As EventHandler

        Private ReadOnly _dropButton As New EditorButton(ButtonPredefines.Combo)

        Public Sub New()
            Buttons.Add(_dropButton)
        End Sub

        ''' <summary>A designer adds the editor's buttons (its drop button among them) before EndInit: they take the place of the one the constructor adds.</summary>
        Public Overrides Sub EndInit()
            If Buttons.Count > 1 Then Buttons.Remove(_dropButton)
            MyBase.EndInit()
        End Sub

        Friend Function RaiseQueryPopUp(sender As Object) As Boolean
            Dim e As New CancelEventArgs
            RaiseEvent QueryPopUp(sender, e)
            Return Not e.Cancel
        End Function
        Friend Sub RaisePopup(sender As Object)
            RaiseEvent Popup(sender, EventArgs.Empty)
        End Sub
        Friend Sub RaiseCloseUp(sender As Object, e As CloseUpEventArgs)
            RaiseEvent CloseUp(sender, e)
        End Sub
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemPopupBase
        Public Property MinValue As Date = Date.MinValue
        Public Property MaxValue As Date = Date.MaxValue
        Public Property NullDate As Object
        Public Property UseMaskAsDisplayFormat As Boolean
        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemTimeEdit
        Public ReadOnly Property VistaTimeProperties As New RepositoryItemTimeEdit
        Public ReadOnly Property AppearanceCalendar As New CalendarAppearance
        Public ReadOnly Property AppearanceDropDownHeaderHighlight As New AppearanceObject
        Public ReadOnly Property AppearanceDropDownHighlight As New AppearanceObject
        Public ReadOnly Property AppearanceWeekNumber As New AppearanceObject

        Public Sub New()
            DisplayFormat.FormatType = FormatType.DateTime
            DisplayFormat.FormatString = "d"
            EditFormat.FormatType = FormatType.DateTime
            EditFormat.FormatString = "d"
        End Sub

        Public Overrides Function CreateEditor() As BaseEdit
            Return New DateEdit()
        End Function
    End Class

    ''' <summary>Settings of the time part of a date editor's calendar.</summary>
    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
        Public Property CloseUpKey As Object
        Public Property PopupBorderStyle As PopupBorderStyles
        Public Property TouchUIMaxValue As Date
        Public Property TouchUIMinValue As Date
        Public Property AllowGlyphSkinning As DefaultBoolean
        Public ReadOnly Property ContextImageOptions As New EditorButtonImageOptions
    End Class

    Public Class CalendarAppearance
        Public ReadOnly Property DayCell As New AppearanceObject
        Public ReadOnly Property DayCellHighlighted As New AppearanceObject
        Public ReadOnly Property HeaderHighlighted As New AppearanceObject
        Public ReadOnly Property WeekNumber As New AppearanceObject
        Public ReadOnly Property DayCellSelected As New AppearanceObject
        Public ReadOnly Property Header As New AppearanceObject
        Public ReadOnly Property WeekDay As New AppearanceObject
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemPopupBase
        Public ReadOnly Property Items As New ComboBoxItemCollection
        Public Property DropDownRows As Integer = 7
        Public Property Sorted As Boolean
        Public Property HighlightedItemStyle As Integer
        Public Event SelectedIndexChanged As EventHandler
        Public Event SelectedValueChanged As EventHandler

        Public Sub New()
            AddHandler Items.CollectionChanged, Sub() OnChanged()
        End Sub

        Friend Sub RaiseSelectedIndexChanged(sender As Object)
            RaiseEvent SelectedIndexChanged(sender, EventArgs.Empty)
            RaiseEvent SelectedValueChanged(sender, EventArgs.Empty)
        End Sub

        Public Overrides Function CreateEditor() As BaseEdit
            Return New ComboBoxEdit()
        End Function
        ' The look of the list's disabled items (the list draws none disabled).
        Public ReadOnly Property AppearanceItemDisabled As New AppearanceObject
    End Class

    Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemComboBox
        Public Property SmallImages As Object
        Public Property LargeImages As Object
        Public Overrides Function GetDisplayText(value As Object) As String
            For Each o In Items
                Dim it = TryCast(o, ImageComboBoxItem)
                If it IsNot Nothing AndAlso Equals(it.Value, value) Then Return it.Description
            Next
            Return MyBase.GetDisplayText(value)
        End Function
    End Class

    ''' <summary>Settings of a look-up: the list it draws from, what it shows and what it gives.</summary>
    Public Class RepositoryItemLookUpEditBase
        Inherits RepositoryItemPopupBase
        Private _dataSource As Object
        Private _displayMember As String = ""
        Private _valueMember As String = ""
        Public Property SearchMode As SearchMode
        Public Property BestFitMode As BestFitMode
        Public Property AutoSearchColumnIndex As Integer
        Public Property PopupWidth As Integer
        Public Property ShowHeader As Boolean = True
        Public Property ShowFooter As Boolean = True
        Public Property DropDownRows As Integer = 7
        Public Event ProcessNewValue As ProcessNewValueEventHandler

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value : OnChanged()
            End Set
        End Property
        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = If(value, "") : OnChanged()
            End Set
        End Property
        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = If(value, "") : OnChanged()
            End Set
        End Property

        ''' <summary>The rows of the data source as a list.</summary>
        Public Function GetRows() As IList
            Return ListSource.GetList(_dataSource)
        End Function

        Public Function GetPropertyValue(row As Object, member As String) As Object
            Return ListSource.GetValue(row, member)
        End Function

        ''' <summary>The row whose value member equals <paramref name="value"/>.</summary>
        Public Function GetRowByKeyValue(value As Object) As Object
            Dim rows = GetRows()
            If rows Is Nothing OrElse value Is Nothing OrElse TypeOf value Is DBNull Then Return Nothing
            For Each r In rows
                If ListSource.SameValue(GetPropertyValue(r, KeyMember), value) Then Return r
            Next
            Return Nothing
        End Function

        Public Function GetDisplayValueByKeyValue(value As Object) As Object
            Dim r = GetRowByKeyValue(value)
            If r Is Nothing Then Return Nothing
            Return GetPropertyValue(r, ShownMember)
        End Function

        Public Function GetKeyValueByDisplayText(text As String) As Object
            Dim rows = GetRows()
            If rows Is Nothing Then Return Nothing
            For Each r In rows
                If String.Equals(Convert.ToString(GetPropertyValue(r, ShownMember)), text, StringComparison.CurrentCultureIgnoreCase) Then Return GetPropertyValue(r, KeyMember)
            Next
            Return Nothing
        End Function

        Friend ReadOnly Property KeyMember As String
            Get
                Return If(_valueMember <> "", _valueMember, _displayMember)
            End Get
        End Property

        Friend ReadOnly Property ShownMember As String
            Get
                Return If(_displayMember <> "", _displayMember, _valueMember)
            End Get
        End Property

        ''' <summary>The visible columns of its popup list, field and caption (its shown member where none are named): the
        ''' editor's popup and a grid cell's list show the same.</summary>
        Friend Overridable Function PopupColumns() As List(Of Tuple(Of String, String))
            Return New List(Of Tuple(Of String, String)) From {Tuple.Create(ShownMember, ShownMember)}
        End Function

        Public Overrides Function GetDisplayText(value As Object) As String
            Dim shown = GetDisplayValueByKeyValue(value)
            If shown IsNot Nothing Then Return DisplayFormat.GetDisplayText(shown)
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return NullText
            Return If(GetRows() Is Nothing, Convert.ToString(value), NullText)
        End Function

        Friend Function RaiseProcessNewValue(sender As Object, text As String) As ProcessNewValueEventArgs
            Dim e As New ProcessNewValueEventArgs(text)
            RaiseEvent ProcessNewValue(sender, e)
            Return e
        End Function
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemLookUpEditBase
        Public ReadOnly Property Columns As New LookUpColumnInfoCollection

        Friend Overrides Function PopupColumns() As List(Of Tuple(Of String, String))
            Dim cols = Columns.Where(Function(c) c.Visible).Select(Function(c) Tuple.Create(c.FieldName, c.Caption)).ToList()
            Return If(cols.Count > 0, cols, MyBase.PopupColumns())
        End Function

        ''' <summary>Widens each column to its caption and values; gives the popup's width.</summary>
        Public Function BestFit() As Integer
            Dim rows = GetRows()
            For Each c In Columns
                Dim w = TextRenderer.MeasureText(If(c.Caption, ""), Control.DefaultFont).Width
                If rows IsNot Nothing Then
                    For Each r In rows
                        w = Math.Max(w, TextRenderer.MeasureText(Convert.ToString(GetPropertyValue(r, c.FieldName)), Control.DefaultFont).Width)
                    Next
                End If
                c.Width = w + 8
            Next
            PopupWidth = Columns.Where(Function(c) c.Visible).Sum(Function(c) c.Width)
            Return PopupWidth
        End Function

        Public Function GetDataSourceRowByKeyValue(keyValue As Object) As Object
            Return GetRowByKeyValue(keyValue)
        End Function
        Public Sub PopulateColumns()
            Columns.Clear()
            Dim t = TryCast(ListSource.GetList(DataSource), ITypedList)
            If t Is Nothing Then Return
            For Each p As PropertyDescriptor In t.GetItemProperties(Nothing)
                Columns.Add(New LookUpColumnInfo(p.Name, p.Name))
            Next
        End Sub
        Public Overrides Function CreateEditor() As BaseEdit
            Return New LookUpEdit()
        End Function
        ''' <summary>The extra key that opens the popup, beside the usual ones.</summary>
        Public Property AddShortcut As DevExpress.Utils.KeyShortcut = DevExpress.Utils.KeyShortcut.Empty
        ''' <summary>Whether the user may clear the chosen value (Ctrl+Delete); kept for the editors that read it.</summary>
        Public Property AllowRemoveSelected As Boolean = True
    End Class

    Public Class RepositoryItemCheckedComboBoxEdit
        Inherits RepositoryItemPopupContainerEdit
        Private _dataSource As Object
        Public ReadOnly Property Items As New CheckedListBoxItemCollection
        Public Property SeparatorChar As Char = ","c
        Public Property SelectAllItemVisible As Boolean = True
        Private _displayMember As String = ""
        Private _valueMember As String = ""
        Public Property DropDownRows As Integer = 7
        Public Property IncrementalSearch As Boolean
        Public Property ShowButtons As Boolean = True
        Public Property AllowMultiSelect As Boolean

        ''' <summary>Setting a data source fills the items from it.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                FillItems()
            End Set
        End Property

        ''' <summary>The field the items show; the items of a data source are filled again when it changes.</summary>
        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = If(value, "")
                If _dataSource IsNot Nothing Then FillItems()
            End Set
        End Property

        ''' <summary>The field the items' values come from; the items of a data source are filled again when it changes.</summary>
        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = If(value, "")
                If _dataSource IsNot Nothing Then FillItems()
            End Set
        End Property

        Private Sub FillItems()
            Items.Clear()
            Dim rows = ListSource.GetList(_dataSource)
            If rows IsNot Nothing Then
                For Each r In rows
                    Dim v = ListSource.GetValue(r, If(ValueMember <> "", ValueMember, DisplayMember))
                    Dim d = ListSource.GetValue(r, If(DisplayMember <> "", DisplayMember, ValueMember))
                    Items.Add(New CheckedListBoxItem(v, Convert.ToString(d)))
                Next
            End If
            TryCast(OwnerEdit, CheckedComboBoxEdit)?.ItemsFilled()
            OnChanged()
        End Sub

        Public Function GetCheckedItems() As Object
            Return String.Join(SeparatorChar & " ", Items.Where(Function(i) i.Checked).Select(Function(i) Convert.ToString(i.Value)))
        End Function

        Public Overrides Function CreateEditor() As BaseEdit
            Return New CheckedComboBoxEdit()
        End Function
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private _caption As String = ""
        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
        Public Property ValueGrayed As Object
        Public Property AllowGrayed As Boolean
        Public Property CheckStyle As CheckStyles
        Public Property GlyphAlignment As HorzAlignment
        Public Property NullStyle As StyleIndeterminate
        Public Property ImageIndexChecked As Integer = -1
        Public Property ImageIndexUnchecked As Integer = -1
        Public Property ImageIndexGrayed As Integer = -1
        Public Property Images As Object
        Public Property AutoWidth As Boolean
        Public Property OnText As String
        Public Property OffText As String
        Public Event CheckedChanged As EventHandler

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : OnChanged()
            End Set
        End Property

        Friend Sub RaiseCheckedChanged(sender As Object)
            RaiseEvent CheckedChanged(sender, EventArgs.Empty)
            RaiseEvent CheckStateChanged(sender, EventArgs.Empty)
        End Sub

        Public Overrides Function GetDisplayText(value As Object) As String
            Return If(ListSource.SameValue(value, ValueChecked), DisplayValueChecked, DisplayValueUnchecked)
        End Function

        Public Overrides Function CreateEditor() As BaseEdit
            Return New CheckEdit()
        End Function
        ' the editor's check state changed (raised with CheckedChanged)
        Public Event CheckStateChanged As EventHandler
        ' The value an editor made from this item starts at (the client master's load sets it).
        Public Property EditValue As Object
        ' The text a cell shows for each check state (the bank modification's firm grid sets them).
        Public Property DisplayValueChecked As String = "Checked"
        Public Property DisplayValueUnchecked As String = "Unchecked"
        Public Property DisplayValueGrayed As String
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
        Public Property PictureStoreMode As PictureStoreMode
        Public Property ShowMenu As Boolean = True
        Public Property SizeMode As PictureSizeMode
        Public Property PictureAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property AllowZoomOnMouseWheel As DefaultBoolean
        Public Property AllowScrollViaMouseDrag As Boolean
        Public Property ShowCameraMenuItem As CameraMenuItemVisibility
        Public Property ZoomPercent As Double = 100
        Public Overrides Function CreateEditor() As BaseEdit
            Return New PictureEdit()
        End Function
        Public Property ShowScrollBars As Boolean
    End Class

    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem
        Public Property Minimum As Integer
        Public Property Maximum As Integer = 100
        Public Property [Step] As Integer = 10
        Public Property ShowTitle As Boolean
        Public Property StartColor As System.Drawing.Color
        Public Property EndColor As System.Drawing.Color
        Public Property ProgressViewStyle As ProgressViewStyle
    End Class

    Public Class RepositoryItemMarqueeProgressBar
        Inherits RepositoryItem
        Public Property MarqueeAnimationSpeed As Integer = 100
        Public Property ShowTitle As Boolean
        Public Property Stopped As Boolean
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        Public Property MinValue As Decimal
        Public Property MaxValue As Decimal
        Public Property Increment As Decimal = 1D
        Public Property IsFloatValue As Boolean = True
        Public Overrides Function CreateEditor() As BaseEdit
            Return New SpinEdit()
        End Function
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
        Public ReadOnly Property Items As New RadioGroupItemCollection
        Public Property Columns As Integer
        Public Property GlyphAlignment As HorzAlignment
        Public Event SelectedIndexChanged As EventHandler
        Public Sub New()
            AddHandler Items.CollectionChanged, Sub() OnChanged()
        End Sub
        Friend Sub RaiseSelectedIndexChanged(sender As Object)
            RaiseEvent SelectedIndexChanged(sender, EventArgs.Empty)
        End Sub
        Public Overrides Function GetDisplayText(value As Object) As String
            Dim i = Items.GetItemIndexByValue(value)
            Return If(i >= 0, Items(i).Description, "")
        End Function
        Public Overrides Function CreateEditor() As BaseEdit
            Return New RadioGroup()
        End Function
    End Class

    Public Class RepositoryItemFontEdit
        Inherits RepositoryItemComboBox
        Public Sub New()
            For Each f In FontFamily.Families
                Items.Add(f.Name)
            Next
        End Sub
    End Class

    ''' <summary>The editors a grid keeps for its columns.</summary>
    Public Class RepositoryItemCollection
        Inherits Global.DevExpress.Utils.ItemList(Of RepositoryItem)
    End Class

    Public Class PersistentRepository
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public ReadOnly Property Items As New RepositoryItemCollection
    End Class
    ''' <summary>The settings of a zoom track bar on a bar.</summary>
    Public Class RepositoryItemZoomTrackBar
        Inherits RepositoryItem
        Public Property Maximum As Integer = 100
        Public Property Middle As Integer = 50
        Public Property Alignment As DevExpress.Utils.VertAlignment
        Public Property ScrollThumbStyle As ScrollThumbStyle
    End Class

End Namespace

Namespace DevExpress.Data
    ''' <summary>Reads rows and their fields from any WinForms data source (DataTable, DataView, DataSet+member, IList).</summary>
    Public NotInheritable Class ListSource
        Private Sub New()
        End Sub

        Public Shared Function GetList(source As Object, Optional member As String = "") As IList
            If source Is Nothing Then Return Nothing
            Dim ds = TryCast(source, DataSet)
            If ds IsNot Nothing Then
                If ds.Tables.Count = 0 Then Return Nothing
                Return If(String.IsNullOrEmpty(member), ds.Tables(0), ds.Tables(member)).DefaultView
            End If
            Dim t = TryCast(source, DataTable)
            If t IsNot Nothing Then Return t.DefaultView
            Dim l = TryCast(source, IListSource)
            If l IsNot Nothing Then Return l.GetList()
            Return TryCast(source, IList)
        End Function

        Public Shared Function GetValue(row As Object, member As String) As Object
            If row Is Nothing Then Return Nothing
            If String.IsNullOrEmpty(member) Then Return row
            Dim rv = TryCast(row, DataRowView)
            If rv IsNot Nothing Then
                Return If(rv.Row.Table.Columns.Contains(member), rv(member), Nothing)
            End If
            Dim dr = TryCast(row, DataRow)
            If dr IsNot Nothing Then Return If(dr.Table.Columns.Contains(member), dr(member), Nothing)
            Return TypeDescriptor.GetProperties(row).Find(member, True)?.GetValue(row)
        End Function

        Public Shared Sub SetValue(row As Object, member As String, value As Object)
            Dim rv = TryCast(row, DataRowView)
            If rv IsNot Nothing Then
                rv.Row(member) = If(value, DBNull.Value)
                Return
            End If
            Dim dr = TryCast(row, DataRow)
            If dr IsNot Nothing Then
                dr(member) = If(value, DBNull.Value)
                Return
            End If
            TypeDescriptor.GetProperties(row).Find(member, True)?.SetValue(row, value)
        End Sub

        Public Shared Function SameValue(a As Object, b As Object) As Boolean
            If a Is Nothing OrElse TypeOf a Is DBNull Then Return b Is Nothing OrElse TypeOf b Is DBNull
            If b Is Nothing OrElse TypeOf b Is DBNull Then Return False
            If a.Equals(b) Then Return True
            Return String.Equals(Convert.ToString(a).Trim(), Convert.ToString(b).Trim())
        End Function
    End Class
End Namespace

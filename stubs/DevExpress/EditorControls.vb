' Stand-in for DevExpress.XtraEditors.Controls and .Mask: border styles, editor buttons, event arguments and the
' item lists that combo, look-up and checked editors hold.
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors.Controls
    ''' <summary>Letter case an editor converts typed text to.</summary>
    Public Enum CharacterCasing
        Normal = 0
        Upper = 1
        Lower = 2
    End Enum

    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum

    Public Enum ButtonPredefines
        Glyph
        [Default]
        Close
        Right
        Left
        Up
        Down
        Ellipsis
        Combo
        OK
        Plus
        Minus
        Delete
        Undo
        Redo
        Search
        Clear
        DropDown
        SpinUp
        SpinDown
        SpinLeft
        SpinRight
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    ''' <summary>How a progress bar draws its filled part: solid, or in blocks.</summary>
    Public Enum ProgressViewStyle
        Solid
        Broken
    End Enum

    Public Enum PictureStoreMode
        [Default]
        [Object]
        Image
        ByteArray
    End Enum

    ''' <summary>The context menu an image or picture editor is about to show.</summary>
    Public Class BeforeShowMenuEventArgs
        Inherits EventArgs
        Public Sub New(menu As DevExpress.Utils.Menu.DXPopupMenu)
            Me.Menu = menu
        End Sub
        Public ReadOnly Property Menu As DevExpress.Utils.Menu.DXPopupMenu
    End Class

    Public Delegate Sub BeforeShowMenuEventHandler(sender As Object, e As BeforeShowMenuEventArgs)

    Public Enum PictureSizeMode
        Clip
        Stretch
        Zoom
        StretchHorizontal
        StretchVertical
        Squeeze
    End Enum

    Public Enum ShowDropDown
        SingleClick
        DoubleClick
        Never
    End Enum

    Public Enum SearchMode
        OnlyInPopup
        AutoComplete
        AutoFilter
        AutoSearch
    End Enum

    Public Enum BestFitMode
        None
        BestFit
        BestFitResizePopup
    End Enum

    Public Enum ExceptionMode
        DisplayError
        ThrowException
        NoAction
        Ignore
    End Enum

    ''' <summary>A button beside the text of a ButtonEdit.</summary>
    Public Class EditorButton
        Public Sub New()
            Me.New(ButtonPredefines.Ellipsis)
        End Sub
        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
        Public Sub New(kind As ButtonPredefines, caption As String)
            Me.Kind = kind : Me.Caption = caption
        End Sub
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean, imageOptions As EditorButtonImageOptions, shortcut As KeyShortcut, appearance As SerializableAppearanceObject, appearanceHovered As SerializableAppearanceObject, appearancePressed As SerializableAppearanceObject, appearanceDisabled As SerializableAppearanceObject, toolTip As String, tag As Object, superTip As SuperToolTip, toolTipAnchor As ToolTipAnchor)
            Me.Kind = kind : Me.Caption = caption : Me.Width = width : Me.Enabled = enabled : Me.Visible = visible
            Me.IsLeft = isLeft : Me.Image = imageOptions?.Image : Me.Shortcut = shortcut : Me.ToolTip = toolTip : Me.Tag = tag
            Me.Appearance.Assign(appearance)
        End Sub
        Public Property Kind As ButtonPredefines
        Public Property Caption As String = ""
        Public Property Width As Integer = -1
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property IsLeft As Boolean
        Public Property Image As Image
        Public Property Tag As Object
        Public Property ToolTip As String
        Public Property Shortcut As Object
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property Index As Integer

        ''' <summary>What the button shows: its caption, else a sign for its kind.</summary>
        Public Function DisplayText() As String
            If Not String.IsNullOrEmpty(Caption) Then Return Caption
            Select Case Kind
                Case ButtonPredefines.Ellipsis : Return "..."
                Case ButtonPredefines.Combo, ButtonPredefines.Down, ButtonPredefines.DropDown, ButtonPredefines.[Default] : Return "v"
                Case ButtonPredefines.Close, ButtonPredefines.Delete, ButtonPredefines.Clear : Return "x"
                Case ButtonPredefines.Plus, ButtonPredefines.SpinUp, ButtonPredefines.Up : Return "+"
                Case ButtonPredefines.Minus, ButtonPredefines.SpinDown : Return "-"
                Case ButtonPredefines.OK : Return "OK"
                Case ButtonPredefines.Search : Return "?"
                Case ButtonPredefines.Left, ButtonPredefines.SpinLeft : Return "<"
                Case ButtonPredefines.Right, ButtonPredefines.SpinRight : Return ">"
                Case Else : Return ""
            End Select
        End Function
    End Class

    Public Class EditorButtonCollection
        Inherits Global.DevExpress.Utils.ItemList(Of EditorButton)
        Public Event CollectionChanged As EventHandler
        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
            MyBase.InsertItem(index, item)
            Renumber()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Renumber()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Renumber()
        End Sub
        Private Sub Renumber()
            For i = 0 To Count - 1
                Items(i).Index = i
            Next
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As EditorButton
    End Class

    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    Public Class ChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New(oldValue As Object, newValue As Object)
            Me.OldValue = oldValue : Me.NewValue = newValue
        End Sub
        Public ReadOnly Property OldValue As Object
        Public Property NewValue As Object
    End Class

    Public Delegate Sub ChangingEventHandler(sender As Object, e As ChangingEventArgs)

    Public Class ConvertEditValueEventArgs
        Inherits EventArgs
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Property Value As Object
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub ConvertEditValueEventHandler(sender As Object, e As ConvertEditValueEventArgs)

    Public Class CustomDisplayTextEventArgs
        Inherits EventArgs
        Public Sub New(value As Object, text As String)
            Me.Value = value : Me.DisplayText = text
        End Sub
        Public ReadOnly Property Value As Object
        Public Property DisplayText As String
    End Class

    Public Delegate Sub CustomDisplayTextEventHandler(sender As Object, e As CustomDisplayTextEventArgs)

    Public Class CloseUpEventArgs
        Inherits EventArgs
        Public Sub New(value As Object, accept As Boolean)
            Me.Value = value : Me.AcceptValue = accept
        End Sub
        Public Property Value As Object
        Public Property AcceptValue As Boolean
    End Class

    Public Delegate Sub CloseUpEventHandler(sender As Object, e As CloseUpEventArgs)

    Public Class ProcessNewValueEventArgs
        Inherits EventArgs
        Public Sub New(value As Object)
            DisplayValue = value
        End Sub
        Public Property DisplayValue As Object
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub ProcessNewValueEventHandler(sender As Object, e As ProcessNewValueEventArgs)

    Public Class InvalidValueExceptionEventArgs
        Inherits EventArgs
        Public Sub New(message As String, value As Object)
            ErrorText = message : Me.Value = value
        End Sub
        Public Property ErrorText As String
        Public Property Value As Object
        Public Property ExceptionMode As ExceptionMode = ExceptionMode.DisplayError
    End Class

    Public Delegate Sub InvalidValueExceptionEventHandler(sender As Object, e As InvalidValueExceptionEventArgs)

    ''' <summary>One column of a look-up's drop-down list.</summary>
    Public Class LookUpColumnInfo
        Public Sub New()
        End Sub
        Public Sub New(fieldName As String)
            Me.FieldName = fieldName : Caption = fieldName
        End Sub
        Public Sub New(fieldName As String, caption As String)
            Me.FieldName = fieldName : Me.Caption = caption
        End Sub
        Public Sub New(fieldName As String, width As Integer)
            Me.FieldName = fieldName : Caption = fieldName : Me.Width = width
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer)
            Me.FieldName = fieldName : Me.Caption = caption : Me.Width = width
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As FormatType, formatString As String, visible As Boolean, alignment As HorzAlignment)
            Me.FieldName = fieldName : Me.Caption = caption : Me.Width = width
            Me.FormatType = formatType : Me.FormatString = formatString : Me.Visible = visible : Me.Alignment = alignment
        End Sub
        Public Property FieldName As String
        Public Property Caption As String
        Public Property Width As Integer = 60
        Public Property Visible As Boolean = True
        Public Property FormatType As FormatType
        Public Property FormatString As String
        Public Property Alignment As HorzAlignment
        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As FormatType, formatString As String, visible As Boolean, alignment As HorzAlignment, sortOrder As Global.DevExpress.Data.ColumnSortOrder, allowSort As DefaultBoolean)
            Me.New(fieldName, caption, width, formatType, formatString, visible, alignment)
            Me.SortOrder = sortOrder : Me.AllowSort = allowSort
        End Sub
        Public Property SortOrder As Global.DevExpress.Data.ColumnSortOrder
        Public Property AllowSort As DefaultBoolean
        Public Sub New(fieldName As String, width As Integer, caption As String)
            Me.FieldName = fieldName : Me.Caption = caption : Me.Width = width
        End Sub
    End Class

    Public Class LookUpColumnInfoCollection
        Inherits Global.DevExpress.Utils.ItemList(Of LookUpColumnInfo)
        Default Public Overloads ReadOnly Property Item(fieldName As String) As LookUpColumnInfo
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
        ''' <summary>Adds a column and gives its index.</summary>
        Public Shadows Function Add(column As LookUpColumnInfo) As Integer
            MyBase.Add(column)
            Return Count - 1
        End Function
    End Class

    ''' <summary>The items of a ComboBoxEdit.</summary>
    Public Class ComboBoxItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of Object)
        Public Event CollectionChanged As EventHandler
        ''' <summary>Adds an item and gives its index.</summary>
        Public Shadows Function Add(item As Object) As Integer
            MyBase.Add(item)
            Return Count - 1
        End Function
        Public Sub AddRange(values As Object())
            BeginUpdate()
            For Each v In values
                Add(v)
            Next
            EndUpdate()
        End Sub
        Public Sub AddRange(values As ICollection)
            BeginUpdate()
            For Each v In values
                Add(v)
            Next
            EndUpdate()
        End Sub
        Private _lock As Integer
        Public Sub BeginUpdate()
            _lock += 1
        End Sub
        Public Sub EndUpdate()
            _lock -= 1
            If _lock = 0 Then RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As Object)
            MyBase.InsertItem(index, item)
            If _lock = 0 Then RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            If _lock = 0 Then RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If _lock = 0 Then RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ImageComboBoxItem
        Inherits ComboBoxItem
        Public Sub New()
        End Sub
        Public Sub New(description As String, value As Object, imageIndex As Integer)
            Me.Description = description : Me.Value = value : Me.ImageIndex = imageIndex
        End Sub
        Public Sub New(description As String, value As Object)
            Me.New(description, value, -1)
        End Sub
        Public Property Description As String
        Public Property ImageIndex As Integer = -1
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    ''' <summary>One item of a list box: its value.</summary>
    Public Class ListBoxItem
        Public Property Value As Object
    End Class

    ''' <summary>One item of a checked list.</summary>
    Public Class CheckedListBoxItem
        Inherits ListBoxItem
        Public Sub New()
        End Sub
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Sub New(value As Object, isChecked As Boolean)
            Me.Value = value : CheckState = If(isChecked, CheckState.Checked, CheckState.Unchecked)
        End Sub
        Public Sub New(value As Object, description As String)
            Me.Value = value : Me.Description = description
        End Sub
        Public Sub New(value As Object, description As String, state As CheckState)
            Me.Value = value : Me.Description = description : CheckState = state
        End Sub
        Public Property Description As String
        Public Property CheckState As CheckState
        Public Property Enabled As Boolean = True
        Public Property Tag As Object
        Public Property Checked As Boolean
            Get
                Return CheckState = CheckState.Checked
            End Get
            Set(value As Boolean)
                CheckState = If(value, CheckState.Checked, CheckState.Unchecked)
            End Set
        End Property
        Public Overrides Function ToString() As String
            Return If(Description, Convert.ToString(Value))
        End Function
    End Class

    Public Class CheckedListBoxItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of CheckedListBoxItem)
        Public Overloads Function Add(value As Object) As Integer
            MyBase.Add(If(TryCast(value, CheckedListBoxItem), New CheckedListBoxItem(value)))
            Return Count - 1
        End Function
        Public Overloads Function Add(value As Object, isChecked As Boolean) As Integer
            MyBase.Add(New CheckedListBoxItem(value, isChecked))
            Return Count - 1
        End Function
        Public Overloads Function Add(value As Object, description As String) As Integer
            MyBase.Add(New CheckedListBoxItem(value, description))
            Return Count - 1
        End Function
        Public Overloads Function Add(value As Object, description As String, state As CheckState, enabled As Boolean) As Integer
            MyBase.Add(New CheckedListBoxItem(value, description, state) With {.Enabled = enabled})
            Return Count - 1
        End Function
        Public Sub AddRange(values As Object())
            For Each v In values
                Add(v)
            Next
        End Sub
        Public Sub AddRange(values As CheckedListBoxItem())
            For Each v In values
                MyBase.Add(v)
            Next
        End Sub
        Default Public Overloads ReadOnly Property Item(key As Object) As CheckedListBoxItem
            Get
                If TypeOf key Is Integer Then Return Items(CInt(key))
                Return Me.FirstOrDefault(Function(i) Equals(i.Value, key) OrElse String.Equals(Convert.ToString(i.Value), Convert.ToString(key)))
            End Get
        End Property
        Public Function GetCheckedValues() As List(Of Object)
            Return Me.Where(Function(i) i.Checked).Select(Function(i) i.Value).ToList()
        End Function
    End Class

    Public Class RadioGroupItem
        Public Sub New()
        End Sub
        Public Sub New(value As Object, description As String)
            Me.Value = value : Me.Description = description
        End Sub
        Public Sub New(value As Object, description As String, enabled As Boolean)
            Me.Value = value : Me.Description = description : Me.Enabled = enabled
        End Sub
        Public Property Value As Object
        Public Property Description As String
        Public Property Enabled As Boolean = True
        Public Property Tag As Object
    End Class

    Public Class RadioGroupItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of RadioGroupItem)
        Public Event CollectionChanged As EventHandler
        Public Sub AddRange(values As RadioGroupItem())
            For Each v In values
                Items.Add(v)
            Next
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As RadioGroupItem)
            MyBase.InsertItem(index, item)
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
        Public Function GetItemIndexByValue(value As Object) As Integer
            For i = 0 To Count - 1
                If Equals(Items(i).Value, value) OrElse String.Equals(Convert.ToString(Items(i).Value), Convert.ToString(value)) Then Return i
            Next
            Return -1
        End Function
    End Class

    ''' <summary>Shows one of its images at a time, filling the control; Images holds them.</summary>
    Public Class ImageSlider
        Inherits System.Windows.Forms.PictureBox
        Public ReadOnly Property Images As New System.Collections.ObjectModel.ObservableCollection(Of System.Drawing.Image)
        Public Sub New()
            SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
            AddHandler Images.CollectionChanged, Sub() Image = If(Images.Count > 0, Images(0), Nothing)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        DateTime
        DateTimeAdvancingCaret
        Numeric
        RegEx
        Regular
        Simple
        Custom
    End Enum

    Public Enum AutoCompleteType
        [Default]
        None
        Strong
        Optimistic
    End Enum

    ''' <summary>An input mask: which text an editor takes.</summary>
    Public Class MaskProperties
        Public Property MaskType As MaskType
        Public Property EditMask As String = ""
        Public Property UseMaskAsDisplayFormat As Boolean
        Public Property IgnoreMaskBlank As Boolean = True
        Public Property PlaceHolder As Char = "_"c
        Public Property BeepOnError As Boolean
        Public Property AutoComplete As AutoCompleteType
        Public Property Culture As Globalization.CultureInfo

        ''' <summary>True when <paramref name="text"/> is (or may still grow into) input the mask takes.</summary>
        Public Function Accepts(text As String, complete As Boolean) As Boolean
            If String.IsNullOrEmpty(text) Then Return True
            Select Case MaskType
                Case MaskType.Numeric
                    ' The text that the mask's own format shows ("c2": currency symbol and group separators) is taken too.
                    Dim f = Globalization.CultureInfo.CurrentCulture.NumberFormat
                    Dim allowed = "0123456789" & f.NumberDecimalSeparator & "-"
                    If Not text.Replace(f.CurrencySymbol, "").Replace(f.NumberGroupSeparator, "").All(Function(ch) allowed.Contains(ch)) Then Return False
                    If Not complete Then Return True
                    Dim d As Decimal
                    Return Decimal.TryParse(text, Globalization.NumberStyles.Currency, Nothing, d)
                Case MaskType.RegEx, MaskType.Regular
                    If String.IsNullOrEmpty(EditMask) Then Return True
                    ' The library's masks have no back-references: an escaped digit ("\8") is that digit.
                    If complete Then Return System.Text.RegularExpressions.Regex.IsMatch(text, "^(?:" & System.Text.RegularExpressions.Regex.Replace(EditMask, "(?<!\\)\\([0-9])", "$1") & ")$")
                    Return True
                Case MaskType.DateTime, MaskType.DateTimeAdvancingCaret
                    If Not complete Then Return True
                    Dim d As Date
                    Return Date.TryParseExact(text, EditMask, Nothing, Globalization.DateTimeStyles.None, d) OrElse Date.TryParse(text, d)
                Case Else
                    Return True
            End Select
        End Function
    End Class
End Namespace

' Stand-in for DevExpress.Utils, DevExpress.LookAndFeel and DevExpress.Skins: appearances (colours, fonts, text
' options that their owner control applies), image collections (missing image streams give blank pictures),
' tool tips, look-and-feel and skin settings (kept, the system look is drawn).
Imports System.Drawing.Drawing2D

Namespace DevExpress.Utils
    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum

    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum

    Public Enum HKeyPrefix
        [Default]
        None
        Show
        Hide
    End Enum

    Public Enum Trimming
        [Default]
        None
        Character
        Word
        EllipsisCharacter
        EllipsisWord
        EllipsisPath
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Enum ToolTipLocation
        [Default]
        BottomLeft
        BottomCenter
        BottomRight
        TopLeft
        TopCenter
        TopRight
        LeftTop
        LeftCenter
        LeftBottom
        RightTop
        RightCenter
        RightBottom
        Fixed
    End Enum

    Public Enum OptionsLayoutBase
        FullLayout
    End Enum

    ''' <summary>Which parts of an appearance are in force.</summary>
    Public Class AppearanceOptions
        Friend Owner As AppearanceObject
        Private _useBackColor, _useForeColor, _useFont, _useTextOptions, _useBorderColor, _useImage As Boolean
        Public Property UseBackColor As Boolean
            Get
                Return _useBackColor
            End Get
            Set(value As Boolean)
                _useBackColor = value : Owner?.OnChanged()
            End Set
        End Property
        Public Property UseForeColor As Boolean
            Get
                Return _useForeColor
            End Get
            Set(value As Boolean)
                _useForeColor = value : Owner?.OnChanged()
            End Set
        End Property
        Public Property UseFont As Boolean
            Get
                Return _useFont
            End Get
            Set(value As Boolean)
                _useFont = value : Owner?.OnChanged()
            End Set
        End Property
        Public Property UseTextOptions As Boolean
            Get
                Return _useTextOptions
            End Get
            Set(value As Boolean)
                _useTextOptions = value : Owner?.OnChanged()
            End Set
        End Property
        Public Property UseBorderColor As Boolean
            Get
                Return _useBorderColor
            End Get
            Set(value As Boolean)
                _useBorderColor = value
            End Set
        End Property
        Public Property UseImageAlign As Boolean
        Public Property UseImage As Boolean
            Get
                Return _useImage
            End Get
            Set(value As Boolean)
                _useImage = value
            End Set
        End Property
    End Class

    Public Class TextOptions
        Friend Owner As AppearanceObject
        Private _h As HorzAlignment, _v As VertAlignment, _wrap As WordWrap
        Public Property HAlignment As HorzAlignment
            Get
                Return _h
            End Get
            Set(value As HorzAlignment)
                _h = value : If Owner IsNot Nothing Then Owner.Options.UseTextOptions = True
            End Set
        End Property
        Public Property VAlignment As VertAlignment
            Get
                Return _v
            End Get
            Set(value As VertAlignment)
                _v = value : If Owner IsNot Nothing Then Owner.Options.UseTextOptions = True
            End Set
        End Property
        Public Property WordWrap As WordWrap
            Get
                Return _wrap
            End Get
            Set(value As WordWrap)
                _wrap = value : Owner?.OnChanged()
            End Set
        End Property
        Public Property HotkeyPrefix As HKeyPrefix
        Public Property Trimming As Trimming

        ''' <summary>The text alignment as WinForms content alignment; unset parts keep the fallback's.</summary>
        Public Function ToContentAlignment(fallback As ContentAlignment) As ContentAlignment
            Dim bit As Integer = CInt(Math.Log(CInt(fallback), 2))
            Dim row As Integer = bit \ 4, col As Integer = bit Mod 4
            If _h <> HorzAlignment.Default Then col = CInt(_h) - 1
            If _v <> VertAlignment.Default Then row = CInt(_v) - 1
            Return CType(1 << (row * 4 + col), ContentAlignment)
        End Function
    End Class
End Namespace

Namespace DevExpress.Utils
    ''' <summary>Colours, font and text options; the owner applies them when Changed is raised.</summary>
    Public Class AppearanceObject
        Private _backColor, _backColor2, _foreColor, _borderColor As Color
        Private _font As Font
        Public ReadOnly Property Options As New AppearanceOptions With {.Owner = Me}
        Public ReadOnly Property TextOptions As New TextOptions With {.Owner = Me}
        Public Property ImageAlign As ContentAlignment = ContentAlignment.MiddleCenter
        Public Event Changed As EventHandler

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value : Options.UseBackColor = Not value.IsEmpty
            End Set
        End Property
        Public Property BackColor2 As Color
            Get
                Return _backColor2
            End Get
            Set(value As Color)
                _backColor2 = value : OnChanged()
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value : Options.UseForeColor = Not value.IsEmpty
            End Set
        End Property
        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(value As Color)
                _borderColor = value : Options.UseBorderColor = Not value.IsEmpty
            End Set
        End Property
        Public Property Font As Font
            Get
                Return If(_font, Control.DefaultFont)
            End Get
            Set(value As Font)
                _font = value : Options.UseFont = value IsNot Nothing
            End Set
        End Property
        Public Property Image As Image
        Public Property GradientMode As LinearGradientMode
        Public Property FontStyleDelta As FontStyle
        Public Property FontSizeDelta As Integer
        Public Shared Property DefaultFont As Font = Control.DefaultFont

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Sub Reset()
            _backColor = Color.Empty : _backColor2 = Color.Empty : _foreColor = Color.Empty : _font = Nothing
            Options.UseBackColor = False : Options.UseForeColor = False : Options.UseFont = False
        End Sub

        Public Sub Assign(source As AppearanceObject)
            If source Is Nothing Then Return
            _backColor = source._backColor : _backColor2 = source._backColor2 : _foreColor = source._foreColor
            _borderColor = source._borderColor : _font = source._font
            Options.UseBackColor = source.Options.UseBackColor : Options.UseForeColor = source.Options.UseForeColor
            Options.UseFont = source.Options.UseFont
        End Sub

        ''' <summary>Puts the colours and font in force on a control.</summary>
        Public Sub ApplyTo(c As Control)
            If c Is Nothing Then Return
            If Options.UseBackColor AndAlso Not _backColor.IsEmpty Then
                Try
                    c.BackColor = _backColor
                Catch ex As ArgumentException
                    ' a control that can't be transparent keeps its colour
                End Try
            End If
            If Options.UseForeColor AndAlso Not _foreColor.IsEmpty Then c.ForeColor = _foreColor
            If Options.UseFont AndAlso _font IsNot Nothing Then c.Font = _font
        End Sub

        ''' <summary>Keeps a control in step with this appearance.</summary>
        Public Sub Bind(c As Control)
            AddHandler Changed, Sub() ApplyTo(c)
        End Sub
    End Class

    Public Class AppearanceObjectEx
        Inherits AppearanceObject
    End Class

    Public Class AppearanceDefault
        Inherits AppearanceObject
    End Class

    ''' <summary>Stands for a resource image stream; without data it gives no pictures.</summary>
    <Serializable>
    Public Class ImageCollectionStreamer
        Public ReadOnly Property Images As New List(Of Image)
    End Class

    ''' <summary>A list of pictures; images named by SetKeyName that no stream supplied are blank placeholders.</summary>
    Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize
        Private Sub InitBegin() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub InitEnd() Implements ISupportInitialize.EndInit
        End Sub
        Private _size As New Size(16, 16)
        Public ReadOnly Property Images As ImageCollectionImages
        Private ReadOnly _list As New ImageList()

        Public Sub New()
            _list.ColorDepth = ColorDepth.Depth32Bit
            _list.ImageSize = _size
            Images = New ImageCollectionImages(_list)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub

        Public Property ImageSize As Size
            Get
                Return _list.ImageSize
            End Get
            Set(value As Size)
                _list.ImageSize = value
            End Set
        End Property

        Public Property TransparentColor As Color
            Get
                Return _list.TransparentColor
            End Get
            Set(value As Color)
                _list.TransparentColor = value
            End Set
        End Property

        Public Property ImageStream As Object
            Get
                Return Nothing
            End Get
            Set(value As Object)
                Dim s = TryCast(value, ImageCollectionStreamer)
                If s IsNot Nothing Then _list.Images.AddRange(s.Images.ToArray())
                Dim st = TryCast(value, ImageListStreamer)
                If st IsNot Nothing Then _list.ImageStream = st
            End Set
        End Property

        Public Sub AddImage(img As Image)
            _list.Images.Add(If(img, BlankImage(_list.ImageSize)))
        End Sub

        Public Sub AddImage(img As Image, key As String)
            _list.Images.Add(key, If(img, BlankImage(_list.ImageSize)))
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Image
            Get
                Return _list.Images(index)
            End Get
        End Property


        Public Shared Function BlankImage(size As Size) As Image
            Return New Bitmap(Math.Max(1, size.Width), Math.Max(1, size.Height))
        End Function

        Public Function ToImageList() As ImageList
            Return _list
        End Function

        Public Shared Widening Operator CType(images As ImageCollection) As ImageList
            Return images?._list
        End Operator

        ''' <summary>Puts a picture of the built-in library at <paramref name="index"/>.</summary>
        Public Sub InsertImage(image As Image, name As String, resourceType As Type, index As Integer)
            InsertGalleryImage(name, Nothing, image, index)
        End Sub

        Public Sub InsertGalleryImage(name As String, path As String, image As Image, index As Integer)
            While _list.Images.Count < index
                _list.Images.Add(BlankImage(_list.ImageSize))
            End While
            If index < _list.Images.Count Then
                _list.Images(index) = If(image, BlankImage(_list.ImageSize))
            Else
                _list.Images.Add(If(image, BlankImage(_list.ImageSize)))
            End If
            _list.Images.SetKeyName(index, name)
        End Sub
    End Class

    ''' <summary>The pictures of an ImageCollection, by position or by key.</summary>
    Public Class ImageCollectionImages
        Implements IEnumerable
        Private ReadOnly _list As ImageList

        Friend Sub New(list As ImageList)
            _list = list
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Image
            Get
                Return _list.Images(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(key As String) As Image
            Get
                Dim i = _list.Images.IndexOfKey(key)
                Return If(i >= 0, _list.Images(i), Nothing)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Images.Count
            End Get
        End Property

        Public ReadOnly Property Keys As List(Of String)
            Get
                Return _list.Images.Keys.Cast(Of String)().ToList()
            End Get
        End Property

        Public Sub Add(image As Image)
            _list.Images.Add(If(image, ImageCollection.BlankImage(_list.ImageSize)))
        End Sub

        Public Sub Add(image As Image, key As String)
            _list.Images.Add(key, If(image, ImageCollection.BlankImage(_list.ImageSize)))
        End Sub

        Public Sub AddRange(images As Image())
            For Each i In images
                Add(i)
            Next
        End Sub

        Public Sub Clear()
            _list.Images.Clear()
        End Sub

        ''' <summary>Names picture <paramref name="index"/>; positions the stream left empty get blank pictures.</summary>
        Public Sub SetKeyName(index As Integer, name As String)
            While _list.Images.Count <= index
                _list.Images.Add(ImageCollection.BlankImage(_list.ImageSize))
            End While
            _list.Images.SetKeyName(index, name)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.Images.GetEnumerator()
        End Function
    End Class

    Public Class ToolTipItem
        Public Property Text As String
        Public Property Image As Image
        Public Property LeftIndent As Integer
        Public Property Font As Font
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property ImageOptions As New ItemImageOptions
    End Class

    ''' <summary>The pictures of an item.</summary>
    Public Class ItemImageOptions
        Public Property Image As Image
        Public Property SmallImage As Image
        Public Property LargeImage As Image
        Public Property ImageIndex As Integer = -1
    End Class

    Public Class ToolTipTitleItem
        Inherits ToolTipItem
    End Class

    Public Class ToolTipSeparatorItem
        Inherits ToolTipItem
    End Class

    Public Class ToolTipItemCollection
        Inherits List(Of ToolTipItem)
        Public Sub AddSeparator()
            Add(New ToolTipSeparatorItem)
        End Sub
    End Class

    Public Class ToolTipControllerShowEventArgs
        Inherits EventArgs
        Public Property ToolTip As String
        Public Property SuperTip As SuperToolTip
        Public Property ToolTipType As ToolTipType
        Public Property SelectedControl As Control
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    Public Delegate Sub ToolTipControllerBeforeShowEventHandler(sender As Object, e As ToolTipControllerShowEventArgs)

    Public Class SuperToolTip
        Public ReadOnly Property Items As New ToolTipItemCollection
        Public Property AllowHtmlText As DefaultBoolean
        Public Overrides Function ToString() As String
            Return String.Join(Environment.NewLine, Items.Select(Function(i) i.Text).Where(Function(t) Not String.IsNullOrEmpty(t)))
        End Function
    End Class

    ''' <summary>Shows tool tips through a WinForms ToolTip.</summary>
    Public Class ToolTipController
        Inherits Component
        Private ReadOnly _tip As New ToolTip()
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Property Rounded As Boolean
        Public Property ShowBeak As Boolean
        Public Property ToolTipLocation As ToolTipLocation
        Public Property ToolTipType As ToolTipType
        Public Property RoundRadius As Integer
        Public Property ImageList As Object
        Public Property ImageIndex As Integer = -1
        Public Property CloseOnClick As DefaultBoolean
        Public Event BeforeShow As ToolTipControllerBeforeShowEventHandler
        Private Function BeforeShowArgs(text As String, c As Control) As ToolTipControllerShowEventArgs
            Dim e As New ToolTipControllerShowEventArgs With {.ToolTip = text, .SelectedControl = c, .ToolTipType = ToolTipType}
            RaiseEvent BeforeShow(Me, e)
            Return e
        End Function
        ''' <summary>Shows the hint the arguments carry (their super tip's text when they have one) beside the control.</summary>
        Public Sub ShowHint(args As ToolTipControllerShowEventArgs, control As Object)
            ShowHint(If(args.SuperTip?.ToString(), args.ToolTip), control, ToolTipLocation)
        End Sub
        ''' <summary>Shows the hint beside the control.</summary>
        Public Sub ShowHint(text As String, control As Object, location As ToolTipLocation)
            Dim c = TryCast(control, Control)
            If c Is Nothing Then
                ShowHint(text, location)
            Else
                _tip.Show(BeforeShowArgs(text, c).ToolTip, c, 0, c.Height, _tip.AutoPopDelay)
            End If
        End Sub
        Public Property AllowHtmlText As Boolean
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceTitle As New AppearanceObject
        Public Property InitialDelay As Integer
            Get
                Return _tip.InitialDelay
            End Get
            Set(value As Integer)
                _tip.InitialDelay = value
            End Set
        End Property
        Public Property AutoPopDelay As Integer
            Get
                Return _tip.AutoPopDelay
            End Get
            Set(value As Integer)
                _tip.AutoPopDelay = value
            End Set
        End Property
        Public Sub SetToolTip(c As Control, text As String)
            _tip.SetToolTip(c, text)
        End Sub
        Public Sub SetSuperTip(c As Control, tip As SuperToolTip)
            _tip.SetToolTip(c, tip?.ToString())
        End Sub
        Public Sub ShowHint(text As String, location As ToolTipLocation)
            Dim f = Form.ActiveForm
            If f IsNot Nothing Then _tip.Show(BeforeShowArgs(text, f).ToolTip, f, f.PointToClient(Cursor.Position), _tip.AutoPopDelay)
        End Sub
        ''' <summary>Shows a tip beside the control the handler was raised for.</summary>
        Public Sub ShowToolTip(sender As Object, text As String, title As String, location As ToolTipLocation, showBeak As Boolean)
            Dim c = TryCast(sender, Control)
            If c Is Nothing Then
                ShowHint(text, location)
            Else
                _tip.ToolTipTitle = If(title, "")
                _tip.Show(text, c, 0, c.Height, _tip.AutoPopDelay)
            End If
        End Sub

        Public Sub ShowHint(text As String, screenPoint As Point)
            Dim f = Form.ActiveForm
            If f IsNot Nothing Then _tip.Show(BeforeShowArgs(text, f).ToolTip, f, f.PointToClient(screenPoint), _tip.AutoPopDelay)
        End Sub

        Public Sub ShowHint(text As String)
            ShowHint(text, ToolTipLocation.Default)
        End Sub
        Public Sub HideHint()
            Dim f = Form.ActiveForm
            If f IsNot Nothing Then _tip.Hide(f)
        End Sub
    End Class

    Public Class DXMouseEventArgs
        Inherits MouseEventArgs
        Public Sub New(button As MouseButtons, clicks As Integer, x As Integer, y As Integer, delta As Integer)
            MyBase.New(button, clicks, x, y, delta)
        End Sub
        Public Property Handled As Boolean
        Public Shared Function GetMouseArgs(e As EventArgs) As DXMouseEventArgs
            Dim m = TryCast(e, MouseEventArgs)
            If m Is Nothing Then Return New DXMouseEventArgs(MouseButtons.None, 0, 0, 0, 0)
            Return If(TryCast(m, DXMouseEventArgs), New DXMouseEventArgs(m.Button, m.Clicks, m.X, m.Y, m.Delta))
        End Function
    End Class

    ''' <summary>A small "please wait" window.</summary>
    Public Class WaitDialogForm
        Inherits Form
        Private ReadOnly _label As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
        Public Sub New()
            Me.New("Loading Data. Please Wait...", "")
        End Sub
        Public Sub New(caption As String)
            Me.New(caption, "")
        End Sub
        Public Sub New(caption As String, title As String)
            FormBorderStyle = FormBorderStyle.FixedToolWindow
            StartPosition = FormStartPosition.CenterScreen
            Size = New Size(260, 90)
            ShowInTaskbar = False
            TopMost = True
            Controls.Add(_label)
            Caption = caption
            Text = title
            Show()
            Refresh()
        End Sub
        Public Property Caption As String
            Get
                Return _label.Text
            End Get
            Set(value As String)
                _label.Text = value
                _label.Refresh()
            End Set
        End Property
        Public Sub SetCaption(newCaption As String)
            Caption = newCaption
        End Sub
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
    Public Enum LookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        Skin
    End Enum

    ''' <summary>Style and skin name of a control or of the program; the system look is drawn whatever they say.</summary>
    Public Class UserLookAndFeel
        Public Shared ReadOnly Property [Default] As New UserLookAndFeel
        Public Property SkinName As String = "DevExpress Style"
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property UseWindowsXPTheme As Boolean
        Public Shared Property ProductName As String = ""
        Public Event StyleChanged As EventHandler
        Public Sub SetSkinStyle(name As String)
            SkinName = name : Style = LookAndFeelStyle.Skin : UseDefaultLookAndFeel = False
            RaiseEvent StyleChanged(Me, EventArgs.Empty)
        End Sub
        Public Sub SetDefaultStyle()
            Style = LookAndFeelStyle.Skin : SkinName = "DevExpress Style" : UseDefaultLookAndFeel = True
            RaiseEvent StyleChanged(Me, EventArgs.Empty)
        End Sub
        Public Sub SetOffice2003Style()
            Style = LookAndFeelStyle.Office2003 : UseDefaultLookAndFeel = False
            RaiseEvent StyleChanged(Me, EventArgs.Empty)
        End Sub
        Public Sub SetFlatStyle()
            Style = LookAndFeelStyle.Flat : UseDefaultLookAndFeel = False
        End Sub
        Public Sub SetUltraFlatStyle()
            Style = LookAndFeelStyle.UltraFlat : UseDefaultLookAndFeel = False
        End Sub
        Public Sub SetStyle3D()
            Style = LookAndFeelStyle.Style3D : UseDefaultLookAndFeel = False
        End Sub
        Public Sub Assign(source As UserLookAndFeel)
            If source Is Nothing Then Return
            SkinName = source.SkinName : Style = source.Style : UseDefaultLookAndFeel = source.UseDefaultLookAndFeel
        End Sub
    End Class

    Public Class DefaultLookAndFeel
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return UserLookAndFeel.Default
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.Skins
    Public Class SkinElement
        Public Property Color As New SkinColor
    End Class

    Public Class SkinColor
        Public Property ForeColor As Color = SystemColors.ControlText
        Public Property BackColor As Color = SystemColors.Control
    End Class

    ''' <summary>A skin's colours, taken from the system colours.</summary>
    Public Class Skin
        Public ReadOnly Property Colors As New Dictionary(Of String, Color)(StringComparer.OrdinalIgnoreCase)
        Default Public ReadOnly Property Item(name As String) As SkinElement
            Get
                Return New SkinElement
            End Get
        End Property
        Public Function GetSystemColor(c As Color) As Color
            Return c
        End Function
    End Class

    Public NotInheritable Class CommonSkins
        Private Sub New()
        End Sub
        Public Const SkinForm As String = "Form"
        Public Const SkinLabel As String = "Label"
        Public Const SkinGroupPanel As String = "GroupPanel"
        Public Shared Function GetSkin(provider As Object) As Skin
            Return New Skin
        End Function
    End Class

    Public NotInheritable Class SkinManager
        Private Sub New()
        End Sub
        Public Shared ReadOnly Property [Default] As New SkinManagerInstance
        Public Shared Property FormSkinsEnabled As Boolean
        Public Shared Property MdiFormSkinsEnabled As Boolean
        Public Shared Sub EnableFormSkins()
            FormSkinsEnabled = True
        End Sub
        Public Shared Sub EnableMdiFormSkins()
            MdiFormSkinsEnabled = True
        End Sub
        Public Shared Sub DisableFormSkins()
            FormSkinsEnabled = False
        End Sub
        Public Shared Sub DisableMdiFormSkins()
            MdiFormSkinsEnabled = False
        End Sub
    End Class

    ''' <summary>The names of the skins the program may choose.</summary>
    Public Class SkinManagerInstance
        Public ReadOnly Property Skins As New List(Of SkinContainer) From {New SkinContainer("DevExpress Style"), New SkinContainer("Office 2003"), New SkinContainer("Black"), New SkinContainer("Blue"), New SkinContainer("Caramel"), New SkinContainer("Money Twins"), New SkinContainer("Lilian"), New SkinContainer("The Asphalt World"), New SkinContainer("iMaginary")}
        Friend Sub Add(name As String)
            If Not Skins.Any(Function(s) s.SkinName = name) Then Skins.Add(New SkinContainer(name))
        End Sub
        Public Sub RegisterAssembly(asm As Reflection.Assembly)
        End Sub
    End Class
End Namespace

Namespace DevExpress.Utils.Menu
    Public Class DXMenuItem
        Public Sub New()
        End Sub
        Public Sub New(caption As String)
            Me.Caption = caption
        End Sub
        Public Sub New(caption As String, click As EventHandler)
            Me.Caption = caption
            If click IsNot Nothing Then AddHandler Me.Click, click
        End Sub
        Public Sub New(caption As String, click As EventHandler, image As Image)
            Me.New(caption, click)
            Me.Image = image
        End Sub
        Public Property Caption As String
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property BeginGroup As Boolean
        Public Property Tag As Object
        Public Property Image As Image
        Public Event Click As EventHandler
        Friend Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
        ''' <summary>Clicks the item from code, as a key shortcut does.</summary>
        Public Sub GenerateClickEvent()
            PerformClick()
        End Sub
    End Class

    Public Class DXMenuCheckItem
        Inherits DXMenuItem
        Public Property Checked As Boolean
        Public Sub New()
        End Sub
        Public Sub New(caption As String, isChecked As Boolean, image As Image, click As EventHandler)
            MyBase.New(caption, click)
            Checked = isChecked : Me.Image = image
        End Sub
    End Class

    ''' <summary>A context menu shown through a WinForms ContextMenuStrip.</summary>
    Public Class DXPopupMenu
        Inherits DXMenuItem
        Public ReadOnly Property Items As New List(Of DXMenuItem)
        Public Sub Show(c As Control, p As Point)
            Dim m As New ContextMenuStrip()
            For Each i In Items.Where(Function(x) x.Visible)
                If i.BeginGroup AndAlso m.Items.Count > 0 Then m.Items.Add(New ToolStripSeparator())
                Dim it = i
                Dim t As New ToolStripMenuItem(i.Caption, i.Image) With {.Enabled = i.Enabled}
                AddHandler t.Click, Sub() it.PerformClick()
                m.Items.Add(t)
            Next
            m.Show(c, p)
        End Sub
    End Class
End Namespace

Namespace DevExpress.Utils
    ''' <summary>A list the designers fill with AddRange.</summary>
    Public Class ItemList(Of T)
        Inherits System.Collections.ObjectModel.Collection(Of T)
        Public Sub AddRange(items As T())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.Utils.Behaviors
    ''' <summary>Holds the behaviors attached to a form's controls; none is attached here.</summary>
    Public Class BehaviorManager
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As System.ComponentModel.IContainer)
            container?.Add(Me)
        End Sub
        Private Sub InitBegin() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Private Sub InitEnd() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.Data.Linq
    ''' <summary>A server-mode data source over a query; here it hands its query on as a plain list source.</summary>
    Public Class LinqServerModeSource
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize
        Public Property QueryableSource As Object
        Public Property KeyExpression As String
        Public Property ElementType As Type
        Private Sub InitBegin() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Private Sub InitEnd() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.Utils
    Public Enum GroupStyle
        [Default]
        Title
        Card
        Light
        Inherited
    End Enum
End Namespace

Namespace DevExpress.Utils.Filtering
    ''' <summary>The context a form's filtering panels share; the NACH screen makes one and binds no panel to it.</summary>
    Public Class FilteringUIContext
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Public Sub New(container As System.ComponentModel.IContainer)
            container?.Add(Me)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

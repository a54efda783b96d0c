' Stand-in for the DevExpress.XtraEditors forms and plain controls (XtraForm, labels, panels, buttons, message box)
' and DevExpress.XtraSplashScreen: WinForms forms and controls that apply their appearance settings.
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors
    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    Public Enum LineOrientation
        [Default]
        Horizontal
        Vertical
    End Enum

    Public Enum ImageLocation
        [Default]
        TopCenter
        TopLeft
        TopRight
        MiddleCenter
        MiddleLeft
        MiddleRight
        BottomCenter
        BottomLeft
        BottomRight
    End Enum

    ''' <summary>The form's icon.</summary>
    Public Class FormIconOptions
        Friend Owner As Form
        Public Property Image As Image
        Public Property Icon As Icon
            Get
                Return Owner.Icon
            End Get
            Set(value As Icon)
                Owner.Icon = value
            End Set
        End Property
    End Class

    ''' <summary>A form with appearance and look-and-feel settings.</summary>
    Public Class XtraForm
        Inherits Form
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property FormBorderEffect As Integer
        Public Property ActiveGlowColor As Color
        Public Property InactiveGlowColor As Color
        Public ReadOnly Property IconOptions As New FormIconOptions With {.Owner = Me}

        Public Sub New()
            Appearance.Bind(Me)
        End Sub

        Private _loaded As Boolean
        ''' <summary>True until the form has loaded: while its designer's InitializeComponent and its Load handlers run.</summary>
        Protected ReadOnly Property IsInitializing As Boolean
            Get
                Return Not _loaded
            End Get
        End Property

        Protected Overrides Sub OnLoad(e As EventArgs)
            NameUnnamedControls(Controls)
            MyBase.OnLoad(e)
            _loaded = True
        End Sub

        ''' <summary>Mono measures its stand-in fonts smaller than the designer's in one direction or both (a form
        ''' designed at 8x18 measures 7x12): the form grows where Mono's text needs more room than the design gives, but
        ''' is not squeezed below its designed size, where its fields would lie under one another.</summary>
        Public Shadows Property AutoScaleMode As AutoScaleMode
            Get
                Return MyBase.AutoScaleMode
            End Get
            Set(value As AutoScaleMode)
                MyBase.AutoScaleMode = value
                Dim designed = AutoScaleDimensions
                Dim current = CurrentAutoScaleDimensions
                If value = AutoScaleMode.Font AndAlso designed.Width > 0 AndAlso designed.Height > 0 Then AutoScaleDimensions = New SizeF(Math.Min(designed.Width, current.Width), Math.Min(designed.Height, current.Height))
            End Set
        End Property

        ''' <summary>Nor when it takes a smaller font once made (a screen opened as an MDI child takes the MDI window's, which
        ''' squeezed the CTCL terminal master's pages over their last boxes): the mode set again keeps the smaller measure.</summary>
        Protected Overrides Sub OnFontChanged(e As EventArgs)
            If AutoScaleMode = AutoScaleMode.Font Then AutoScaleMode = AutoScaleMode.Font
            MyBase.OnFontChanged(e)
        End Sub

        ''' <summary>A window that opens maximized takes the screen's working area even where no window manager
        ''' maximizes it (Mono under a bare X server keeps its designed size).</summary>
        Protected Overrides Sub OnShown(e As EventArgs)
            If WindowState = FormWindowState.Maximized AndAlso TopLevel Then Bounds = Screen.FromControl(Me).WorkingArea
            MyBase.OnShown(e)
        End Sub

        ''' <summary>The designer's closing PerformLayout: a screen's constructor reads its own and its controls' names before Load.</summary>
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            If Not _loaded Then
                If Name Is Nothing Then Name = ""
                NameUnnamedControls(Controls)
            End If
            MyBase.OnLayout(e)
        End Sub

        ''' <summary>A dialog closed while it loads (a browse whose query failed) closes once its load is over, as in
        ''' WinForms: closed within the load, Mono's dialog never ends its modal loop, and the windows that it disabled
        ''' stay disabled.</summary>
        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            If Not _loaded AndAlso Modal Then
                e.Cancel = True
                BeginInvoke(New MethodInvoker(AddressOf Close))
                Return
            End If
            MyBase.OnFormClosing(e)
        End Sub

        ''' <summary>
        ''' Mono's Form validates every child as it closes; WinForms validates the active control only, so a screen
        ''' whose other editors hold a saved code or nothing still closes from its Exit.
        ''' </summary>
        Public Overrides Function ValidateChildren() As Boolean
            Return Validate()
        End Function

        ''' <summary>
        ''' WinForms gives a control's Name back as "" where a designer set Nothing (a name from the hidden string
        ''' table); Mono gives back the Nothing, and its Controls.Find fails on it. Such controls get the "" here.
        ''' </summary>
        Private Shared Sub NameUnnamedControls(poControls As Control.ControlCollection)
            For Each loControl As Control In poControls
                If loControl.Name Is Nothing Then loControl.Name = ""
                NameUnnamedControls(loControl.Controls)
            Next
        End Sub

        ''' <summary>Whether a maximized MDI child shows its menu in the parent's bar; the menu here has no MDI bar to merge into.</summary>
        Public Property AllowMdiBar As Boolean
    End Class

    Public Class XtraUserControl
        Inherits UserControl
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Sub New()
            Appearance.Bind(Me)
        End Sub
    End Class

    Public Enum LineLocation
        [Default]
        Top
        Bottom
        Center
        Left
        Right
    End Enum

    Public Enum ImageAlignToText
        None
        LeftTop
        LeftCenter
        LeftBottom
        RightTop
        RightCenter
        RightBottom
        TopLeft
        TopCenter
        TopRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

    ''' <summary>A label; its Appearance sets colours, font and alignment.</summary>
    Public Class LabelControl
        Inherits Label
        Private _mode As LabelAutoSizeMode
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property AllowHtmlString As Boolean
        Public Property LineVisible As Boolean
        Public Property LineOrientation As LineOrientation
        Public Property ImageAlignToText As Integer
        Public Property LineLocation As LineLocation
        Public Shadows Property BorderStyle As BorderStyles
        Public Property StyleController As IStyleController
        Public Property ToolTipController As ToolTipController

        Public Sub New()
            AutoSize = True
            AddHandler Appearance.Changed, Sub()
                                               Appearance.ApplyTo(Me)
                                               TextAlign = Appearance.TextOptions.ToContentAlignment(ContentAlignment.TopLeft)
                                           End Sub
        End Sub

        Public Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return _mode
            End Get
            Set(value As LabelAutoSizeMode)
                _mode = value
                AutoSize = (value = LabelAutoSizeMode.Default OrElse value = LabelAutoSizeMode.Horizontal)
            End Set
        End Property

        Public Shadows Property Image As Image
            Get
                Return MyBase.Image
            End Get
            Set(value As Image)
                MyBase.Image = value
            End Set
        End Property
        Public Property LineStyle As Drawing2D.DashStyle
        Public Property ToolTip As String
        Public Property ToolTipTitle As String

        ''' <summary>A label that sizes itself to its text ends where a control beside it begins, once it shows: text
        ''' measured in another font than the designer's (Mono's stand-in fonts, glyphs that no font here has) does not
        ''' cover the editor that its caption names.</summary>
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If Not AutoSize OrElse Parent Is Nothing Then Return
            Dim right = Me.Right
            For Each c As Control In Parent.Controls
                If c IsNot Me AndAlso Not TypeOf c Is Label AndAlso c.Left > Left AndAlso c.Left < right AndAlso c.Top < Bottom AndAlso c.Bottom > Top Then right = c.Left
            Next
            If right = Me.Right Then Return
            AutoSize = False
            Width = right - Left
        End Sub
    End Class

    ''' <summary>A panel; BorderStyle is the editors' border kind.</summary>
    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Private Sub InitBegin() Implements ISupportInitialize.BeginInit
        End Sub
        Private Sub InitEnd() Implements ISupportInitialize.EndInit
        End Sub
        Private _border As BorderStyles
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Sub New()
            Appearance.Bind(Me)
        End Sub

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return _border
            End Get
            Set(value As BorderStyles)
                _border = value
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, If(value = BorderStyles.Style3D, System.Windows.Forms.BorderStyle.Fixed3D, System.Windows.Forms.BorderStyle.FixedSingle))
            End Set
        End Property
    End Class

    ''' <summary>A panel with a caption line.</summary>
    Public Class GroupControl
        Inherits PanelControl
        Public ReadOnly Property AppearanceCaption As New AppearanceObject
        Public Property MenuManager As Object
        Public Property ShowCaption As Boolean = True
        Public Property CaptionLocation As Integer

        Public Sub New()
            Padding = New Padding(2, 20, 2, 2)
        End Sub

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not ShowCaption Then Return
            Dim font = If(AppearanceCaption.Options.UseFont, AppearanceCaption.Font, Me.Font)
            Dim color = If(AppearanceCaption.Options.UseForeColor, AppearanceCaption.ForeColor, ForeColor)
            e.Graphics.FillRectangle(SystemBrushes.ControlLight, 0, 0, Width, 19)
            TextRenderer.DrawText(e.Graphics, Text, font, New Point(4, 3), color)
        End Sub
        ''' <summary>The frame the group is drawn with; the stand-in draws every style as its plain frame.</summary>
        Public Property GroupStyle As Global.DevExpress.Utils.GroupStyle
        ''' <summary>Whether a disabled group is drawn greyed; the stand-in draws it as Windows does.</summary>
        Public Property UseDisabledStatePainter As Boolean = True
    End Class

    ''' <summary>A push button.</summary>
    Public Class SimpleButton
        Inherits Button
        Private ReadOnly _options As New SimpleButtonImageOptions
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearancePressed As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property ButtonStyle As BorderStyles
        Public Property AllowFocus As Boolean = True
        Public Property StyleController As IStyleController
        Public Property ToolTipController As ToolTipController
        Public Property ToolTipTitle As String
        Private _imageIndex As Integer = -1
        Private _toolTip As String
        Private _tip As Global.System.Windows.Forms.ToolTip

        ''' <summary>The hint shown while the mouse rests on the button, by which a button whose picture is missing is known;
        ''' shown whether or not its form is the active one (under a bare X server none is).</summary>
        Public Property ToolTip As String
            Get
                Return _toolTip
            End Get
            Set(value As String)
                _toolTip = value
                If _tip Is Nothing Then _tip = New Global.System.Windows.Forms.ToolTip With {.ShowAlways = True}
                _tip.SetToolTip(Me, value)
            End Set
        End Property

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _tip?.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>The picture of the image list that the button shows: one that the list doesn't hold (a form whose
        ''' pictures are missing) shows none, as a button does; Mono's button would throw as it paints.</summary>
        Public Shadows Property ImageIndex As Integer
            Get
                Return _imageIndex
            End Get
            Set(value As Integer)
                _imageIndex = value
                ShowImageIndex()
            End Set
        End Property

        Public Shadows Property ImageList As ImageList
            Get
                Return MyBase.ImageList
            End Get
            Set(value As ImageList)
                MyBase.ImageList = value
                ShowImageIndex()
            End Set
        End Property

        Private Sub ShowImageIndex()
            If MyBase.ImageList IsNot Nothing AndAlso _imageIndex >= 0 AndAlso _imageIndex < MyBase.ImageList.Images.Count Then MyBase.ImageIndex = _imageIndex
        End Sub

        Public Sub New()
            AddHandler Appearance.Changed, Sub()
                                               Appearance.ApplyTo(Me)
                                               TextAlign = Appearance.TextOptions.ToContentAlignment(ContentAlignment.MiddleCenter)
                                           End Sub
        End Sub

        Public Property ImageLocation As ImageLocation
            Get
                Return _options.Location
            End Get
            Set(value As ImageLocation)
                _options.Location = value
                Select Case value
                    Case ImageLocation.MiddleLeft : ImageAlign = ContentAlignment.MiddleLeft : TextImageRelation = TextImageRelation.ImageBeforeText
                    Case ImageLocation.MiddleRight : ImageAlign = ContentAlignment.MiddleRight : TextImageRelation = TextImageRelation.TextBeforeImage
                    Case ImageLocation.TopCenter : ImageAlign = ContentAlignment.TopCenter : TextImageRelation = TextImageRelation.ImageAboveText
                    Case ImageLocation.MiddleCenter : ImageAlign = ContentAlignment.MiddleCenter
                End Select
            End Set
        End Property

        Public ReadOnly Property ImageOptions As SimpleButtonImageOptions
            Get
                _options.Owner = Me
                Return _options
            End Get
        End Property

        Public Property ShowToolTips As Boolean = True
        Public Property ToolTipIconType As ToolTipIconType
    End Class

    Public Class SimpleButtonImageOptions
        Friend Owner As SimpleButton
        Public Property Location As ImageLocation
        Public Property ImageList As Object
        Public Property ImageIndex As Integer = -1
        Public Property Image As Image
            Get
                Return Owner?.Image
            End Get
            Set(value As Image)
                If Owner IsNot Nothing Then Owner.Image = value
            End Set
        End Property
    End Class

    ''' <summary>Shared appearance for the editors that name it as their StyleController.</summary>
    Public Class StyleController
        Inherits Component
        Implements ISupportInitialize, IStyleController
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public ReadOnly Property Appearance As New AppearanceObject Implements IStyleController.Appearance
        Public ReadOnly Property AppearanceFocused As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property AppearanceDropDown As New AppearanceObject
        Public ReadOnly Property AppearanceDropDownHeader As New AppearanceObject
        Public ReadOnly Property AppearanceReadOnly As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Shadows Property BorderStyle As BorderStyles
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The message box: shows a WinForms MessageBox and returns the button pressed. As on Windows, the control that held
    ''' the focus gets it back as the box closes (Mono gave it to no control, and typing went nowhere until a click); a
    ''' message of a box's Leave or Validating check leaves the focus to that check.</summary>
    Public NotInheritable Class XtraMessageBox
        Private Sub New()
        End Sub
        Public Shared Property AllowCustomLookAndFeel As Boolean
        Public Shared Property SmartTextWrap As Boolean

        Public Shared Function Show(text As String, Optional caption As String = "", Optional buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional icon As MessageBoxIcon = MessageBoxIcon.None, Optional defaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1) As DialogResult
            Return Refocusing(Function() MessageBox.Show(text, caption, buttons, icon, defaultButton))
        End Function
        Public Shared Function Show(owner As IWin32Window, text As String, Optional caption As String = "", Optional buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional icon As MessageBoxIcon = MessageBoxIcon.None, Optional defaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1) As DialogResult
            Return Refocusing(Function() MessageBox.Show(owner, text, caption, buttons, icon, defaultButton))
        End Function
        Public Shared Function Show(lookAndFeel As UserLookAndFeel, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return Refocusing(Function() MessageBox.Show(text, caption, buttons, icon))
        End Function

        Private Shared Function Refocusing(show As Func(Of DialogResult)) As DialogResult
            Dim held = Application.OpenForms.Cast(Of Form)().Select(Function(f) FocusedIn(f)).FirstOrDefault(Function(c) c IsNot Nothing)
            Dim answer = show()
            If held IsNot Nothing AndAlso Not held.IsDisposed AndAlso held.CanFocus AndAlso Not held.Focused AndAlso Not BaseEdit.InLeaveCheck Then held.Focus()
            Return answer
        End Function

        Private Shared Function FocusedIn(c As Control) As Control
            If c.Focused Then Return c
            For Each child As Control In c.Controls
                If child.ContainsFocus Then Return FocusedIn(child)
            Next
            Return Nothing
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraSplashScreen
    ''' <summary>A splash form; commands sent to it arrive in ProcessCommand.</summary>
    Public Class SplashScreen
        Inherits XtraEditors.XtraForm
        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            StartPosition = FormStartPosition.CenterScreen
            ShowInTaskbar = False
        End Sub

        Public Overridable Sub ProcessCommand(cmd As [Enum], arg As Object)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Enum WaitAnimationOptions
        [Default]
        Panel
        Indicator
    End Enum
End Namespace

Namespace DevExpress.XtraEditors
    Public Enum FormBorderEffect
        [Default]
        None
        Shadow
        Glow
    End Enum
End Namespace

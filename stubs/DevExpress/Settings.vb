' Stand-in for the DevExpress setting types the designers write: enumerations, serialized appearances, font
' properties, margins, editor button pictures, tool tip kinds, the style-controller contract and the splash screen
' manager (which shows the program's wait form beside its owner and hands commands on to it).
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel

Namespace DevExpress.Utils
    Public Enum ToolTipType
        [Default]
        Standard
        SuperTip
        Flyout
    End Enum

    Public Enum ToolTipIconType
        None
        Application
        Asterisk
        [Error]
        Exclamation
        Hand
        Information
        Question
        Warning
        WindowsLogo
    End Enum

    Public Enum ToolTipAnchor
        [Default]
        Cursor
        [Object]
        BottomCenter
    End Enum

    Public Enum Locations
        [Default]
        Top
        Bottom
        Left
        Right
    End Enum

    Public Enum GroupElementLocation
        [Default]
        BeforeText
        AfterText
    End Enum

    ''' <summary>An appearance as the designer stores it for an editor button.</summary>
    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class
End Namespace

Namespace DevExpress.Drawing
    Public Class DXFontAdditionalProperty
        Public Sub New(name As String, value As Object)
            Me.Name = name : Me.Value = value
        End Sub
        Public ReadOnly Property Name As String
        Public ReadOnly Property Value As Object
    End Class

    Public Class DXMargins
        Public Sub New(left As Single, right As Single, top As Single, bottom As Single)
            Me.Left = left : Me.Right = right : Me.Top = top : Me.Bottom = bottom
        End Sub
        Public Property Left As Single
        Public Property Right As Single
        Public Property Top As Single
        Public Property Bottom As Single
        Public Shared Widening Operator CType(m As DXMargins) As System.Drawing.Printing.Margins
            Return New System.Drawing.Printing.Margins(CInt(m.Left), CInt(m.Right), CInt(m.Top), CInt(m.Bottom))
        End Operator
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum StyleIndeterminate
        Unchecked
        Checked
        Grayed
        Inactive
        InactiveChecked
    End Enum

    Public Enum CheckStyles
        Standard
        Radio
        UserDefined
        [Default]
        Style1
        Style2
        Style3
        Style4
        Style5
        Style6
        Style7
        Style8
        Style9
        Style10
        Style11
        Style12
        Style13
        Style14
        Style15
        Style16
        Style3D
    End Enum

    Public Enum PopupBorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        Style3D
    End Enum

    Public Enum ResizeMode
        [Default]
        FrameResize
        LiveResize
    End Enum

    Public Enum CameraMenuItemVisibility
        [Default]
        Auto
        Always
        Never
    End Enum

    Public Class EditorButtonImageOptions
        Public Property Image As Image
        Public Property Location As XtraEditors.ImageLocation
        Public Property ImageIndex As Integer = -1
        Public Property AllowGlyphSkinning As DevExpress.Utils.DefaultBoolean
    End Class

    ''' <summary>An item of a combo box with its own value.</summary>
    Public Class ComboBoxItem
        Public Sub New()
        End Sub
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Property Value As Object
        Public Overrides Function ToString() As String
            Return Convert.ToString(Value)
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    ''' <summary>Whatever gives editors their shared appearance (a StyleController or a LayoutControl).</summary>
    Public Interface IStyleController
        ReadOnly Property Appearance As AppearanceObject
    End Interface
End Namespace

Namespace DevExpress.XtraWaitForm
    ''' <summary>A small wait window with a caption and a description line.</summary>
    Public Class WaitForm
        Inherits XtraSplashScreen.SplashScreen
        Private ReadOnly _caption As New Label With {.Dock = DockStyle.Top, .Height = 24, .TextAlign = ContentAlignment.MiddleCenter}
        Private ReadOnly _description As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
        Public Sub New()
            Size = New Size(250, 70)
            Controls.Add(_description)
            Controls.Add(_caption)
        End Sub
        Public Overridable Sub SetCaption(caption As String)
            _caption.Text = caption
        End Sub
        Public Overridable Sub SetDescription(description As String)
            _description.Text = description
        End Sub
    End Class

    ''' <summary>A wait indicator: caption, description and a running bar.</summary>
    Public Class ProgressPanel
        Inherits Panel
        Private ReadOnly _text As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft}
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Sub New()
            Controls.Add(_text)
            Controls.Add(New ProgressBar With {.Style = ProgressBarStyle.Marquee, .Dock = DockStyle.Bottom, .Height = 8})
        End Sub
        Public Property Caption As String
            Get
                Return _text.Text
            End Get
            Set(value As String)
                _text.Text = value
            End Set
        End Property
        Public Property Description As String
    End Class
End Namespace

Namespace DevExpress.XtraSplashScreen
    ''' <summary>Shows one splash or wait form at a time over its owner and hands commands on to it.</summary>
    Public Class SplashScreenManager
        Public Shared ReadOnly Property [Default] As New SplashScreenManager
        Private Shared _form As Form

        Public Shared ReadOnly Property IsSplashFormVisible As Boolean
            Get
                Return _form IsNot Nothing AndAlso _form.Visible
            End Get
        End Property

        Public Shared Sub ShowForm(owner As Form, formType As Type, useFadeIn As Boolean, useFadeOut As Boolean, throwExceptionIfAlreadyOpened As Boolean)
            If IsSplashFormVisible Then
                If throwExceptionIfAlreadyOpened Then Throw New InvalidOperationException("The splash form has already been displayed.")
                Return
            End If
            _form = DirectCast(Activator.CreateInstance(formType), Form)
            _form.StartPosition = If(owner Is Nothing, FormStartPosition.CenterScreen, FormStartPosition.CenterParent)
            _form.TopMost = True
            _form.ShowInTaskbar = False
            If owner IsNot Nothing Then
                _form.StartPosition = FormStartPosition.Manual
                _form.Location = New Point(owner.Left + (owner.Width - _form.Width) \ 2, owner.Top + (owner.Height - _form.Height) \ 2)
            End If
            _form.Show()
            _form.Refresh()
        End Sub

        Public Shared Sub ShowForm(formType As Type)
            ShowForm(Nothing, formType, True, True, False)
        End Sub

        Public Shared Sub CloseForm()
            CloseForm(False)
        End Sub

        Public Shared Sub CloseForm(throwExceptionIfAlreadyClosed As Boolean)
            If _form Is Nothing Then
                If throwExceptionIfAlreadyClosed Then Throw New InvalidOperationException("Splash form has already been closed.")
                Return
            End If
            _form.Close()
            ' Mono's Close leaves a form that takes no input (this program's WaitForm) on the screen; Dispose takes it away.
            If Not _form.IsDisposed Then _form.Dispose()
            _form = Nothing
        End Sub

        ''' <summary>Hands a command to the shown form's ProcessCommand.</summary>
        Public Sub SendCommand(cmd As [Enum], arg As Object)
            _form?.GetType().GetMethod("ProcessCommand")?.Invoke(_form, {cmd, arg})
        End Sub

        Public Sub SetWaitFormDescription(description As String)
            TryCast(_form, XtraWaitForm.WaitForm)?.SetDescription(description)
        End Sub

        Public Sub SetWaitFormCaption(caption As String)
            TryCast(_form, XtraWaitForm.WaitForm)?.SetCaption(caption)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraPrinting
    Public Enum PageInfo
        None
        Number
        NumberOfTotal
        RomLowNumber
        RomHiNumber
        DateTime
        UserName
        Total
    End Enum

    Public Enum ImageSizeMode
        Normal
        StretchImage
        AutoSize
        CenterImage
        ZoomImage
        Squeeze
        Cover
    End Enum

    Public Enum PrintingSystemCommand
        None
        Print
        PrintDirect
        PageSetup
        ExportFile
        SendFile
        Zoom
        Open
        Save
        ClosePreview
        Watermark
        Customize
        FillBackground
        ExportPdf
        ExportXls
        ExportXlsx
        ExportCsv
        ExportHtm
        ExportRtf
        ExportTxt
        ExportMht
        ExportGraphic
        SendPdf
        SendXls
        SendXlsx
        SendCsv
        SendRtf
        SendTxt
        SendMht
        SendGraphic
        Find
        HandTool
        Magnifier
        ZoomIn
        ZoomOut
        ShowFirstPage
        ShowPrevPage
        ShowNextPage
        ShowLastPage
        MultiplePages
        DocumentMap
        Parameters
        Scale
        EditPageHF
        Thumbnails
        SubmitParameters
        ExportXps
        SendXps
        ExportDocx
        SendDocx
        Background
        File
        PageLayout
        PageLayoutContinuous
        PageLayoutFacing
        StopPageBuilding
        View
    End Enum
End Namespace

Namespace DevExpress.XtraPrinting.Shape
    Public Class ShapeBase
        Public Property Fillet As Integer
    End Class

    Public Class ShapeRectangle
        Inherits ShapeBase
    End Class

    Public Class ShapeLine
        Inherits ShapeBase
    End Class
End Namespace

Namespace DevExpress.XtraReports.UI
    <Flags>
    Public Enum PrintOnPages
        AllPages = 0
        NotWithReportHeader = 1
        NotWithReportFooter = 2
        NotWithReportHeaderAndFooter = 3
    End Enum

    Public Enum PageBreak
        None
        BeforeBand
        AfterBand
        BeforeBandExceptFirstEntry
        AfterBandExceptLastEntry
    End Enum

    Public Enum XRRichTextStreamType
        RtfText
        PlainText
        HtmlText
        XmlText
    End Enum
End Namespace

Namespace DevExpress.XtraRichEdit
    Public Enum DocumentCapability
        [Default]
        Disabled
        Enabled
        Hidden
    End Enum

    Public Enum DocumentFormat
        Undefined
        PlainText
        Rtf
        Html
        OpenXml
        Mht
        WordML
        OpenDocument
        ePub
        Doc
    End Enum

    Public Enum RichEditRulerVisibility
        Auto
        Visible
        Hidden
    End Enum
End Namespace

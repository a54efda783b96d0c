' Stand-in for DevExpress.XtraReports.UI: a report is bands of controls (labels, lines, pictures, sub-reports).
' CreateDocument prints the bands once (headers, footers) or once per row of the DataSource (detail), filling bound
' labels from the row and raising BeforePrint; the lines it prints are exported (PDF, Excel, CSV, HTML, ...) or previewed.
Imports DevExpress.Data
Imports DevExpress.Drawing
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraReports.UI
    Public Class StylePriority
        Public Property UseFont As Boolean = True
        Public Property UseForeColor As Boolean = True
        Public Property UseBackColor As Boolean = True
        Public Property UseTextAlignment As Boolean = True
        Public Property UseBorders As Boolean = True
        Public Property UseBorderColor As Boolean = True
        Public Property UseBorderWidth As Boolean = True
        Public Property UsePadding As Boolean = True
        Public Property UseBorderDashStyle As Boolean = True
    End Class

    ''' <summary>Binds a property of a control to a data field.</summary>
    Public Class XRBinding
        Public Sub New(propertyName As String, dataSource As Object, dataMember As String)
            Me.PropertyName = propertyName : Me.DataSource = dataSource : Me.DataMember = dataMember
        End Sub
        Public Sub New(propertyName As String, dataSource As Object, dataMember As String, formatString As String)
            Me.New(propertyName, dataSource, dataMember)
            Me.FormatString = formatString
        End Sub
        Public ReadOnly Property PropertyName As String
        Public ReadOnly Property DataSource As Object
        Public ReadOnly Property DataMember As String
        Public Property FormatString As String
    End Class

    Public Class XRBindingCollection
        Inherits System.Collections.ObjectModel.Collection(Of XRBinding)
        Public Overloads Function Add(propertyName As String, dataSource As Object, dataMember As String) As XRBinding
            Dim b As New XRBinding(propertyName, dataSource, dataMember)
            Add(b)
            Return b
        End Function
        Public Overloads Function Add(propertyName As String, dataSource As Object, dataMember As String, formatString As String) As XRBinding
            Dim b As New XRBinding(propertyName, dataSource, dataMember, formatString)
            Add(b)
            Return b
        End Function
        Default Public Overloads ReadOnly Property Item(propertyName As String) As XRBinding
            Get
                Return Me.FirstOrDefault(Function(b) String.Equals(b.PropertyName, propertyName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    ''' <summary>An expression binding; "[Field]" takes the row's field.</summary>
    Public Class ExpressionBinding
        Public Sub New(eventName As String, propertyName As String, expression As String)
            Me.EventName = eventName : Me.PropertyName = propertyName : Me.Expression = expression
        End Sub
        Public Sub New(propertyName As String, expression As String)
            Me.New("BeforePrint", propertyName, expression)
        End Sub
        Public ReadOnly Property EventName As String
        Public ReadOnly Property PropertyName As String
        Public ReadOnly Property Expression As String
    End Class

    Public Class ExpressionBindingCollection
        Inherits Global.DevExpress.Utils.ItemList(Of ExpressionBinding)
    End Class

    Public Enum SummaryFunc
        Sum
        Avg
        Count
        Min
        Max
        RecordNumber
    End Enum

    Public Enum SummaryRunning
        None
        Group
        Page
        Report
    End Enum

    ''' <summary>A running total of a bound label.</summary>
    Public Class XRSummary
        Public Property FormatString As String
        Public Property IgnoreNullValues As Boolean
        Public Property Func As SummaryFunc
        Public Property Running As SummaryRunning
        Friend ReadOnly Values As New List(Of Decimal)
        Friend Function Result() As Object
            If Values.Count = 0 Then Return If(Func = SummaryFunc.Count OrElse Func = SummaryFunc.Sum, CObj(0D), Nothing)
            Select Case Func
                Case SummaryFunc.Avg : Return Values.Average()
                Case SummaryFunc.Count, SummaryFunc.RecordNumber : Return CDec(Values.Count)
                Case SummaryFunc.Min : Return Values.Min()
                Case SummaryFunc.Max : Return Values.Max()
                Case Else : Return Values.Sum()
            End Select
        End Function
    End Class

    Public Class XRWatermark
        Inherits Global.DevExpress.XtraPrinting.Drawing.Watermark
        Public Property Id As Object
        Public Property ImageSource As Object
    End Class

    Public Class XRWatermarkCollection
        Inherits System.Collections.ObjectModel.Collection(Of XRWatermark)
    End Class

    Public Class XRControlCollection
        Inherits Global.DevExpress.Utils.ItemList(Of XRControl)
        Friend Owner As XRControl
        Protected Overrides Sub InsertItem(index As Integer, c As XRControl)
            MyBase.InsertItem(index, c)
            c.Parent = Owner
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As XRControl
            Get
                Return Me.FirstOrDefault(Function(c) c.Name = name)
            End Get
        End Property
    End Class

    ''' <summary>A printed control: text, place, font, bindings; BeforePrint may change or cancel it.</summary>
    Public Class XRControl
        Inherits Component
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Private _location As PointF
        Private _size As SizeF = New SizeF(100, 23)
        Public ReadOnly Property Controls As New XRControlCollection With {.Owner = Me}
        Public ReadOnly Property DataBindings As New XRBindingCollection
        Public ReadOnly Property ExpressionBindings As New ExpressionBindingCollection
        Public ReadOnly Property StylePriority As New StylePriority
        Public Property Name As String = ""
        Public Property StyleName As String
        Public Property EvenStyleName As String
        Public Property OddStyleName As String
        Public Property XlsxFormatString As String
        Public Property FormattingRules As New List(Of FormattingRule)
        Public Overridable Property Text As String = ""
        Public Property Font As DXFont
        Public Property ForeColor As Color
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public Property BorderWidth As Single
        Public Property BorderDashStyle As BorderDashStyle
        Public Property Borders As BorderSide
        Public Property Padding As PaddingInfo
        Public Property TextAlignment As TextAlignment = TextAlignment.TopLeft
        Public Property Multiline As Boolean
        Public Property CanGrow As Boolean = True
        Public Property CanShrink As Boolean
        Public Property WordWrap As Boolean = True
        Public Property Visible As Boolean = True
        Public Property TextFormatString As String
        Public Property Tag As Object
        Public Property KeepTogether As Boolean
        Public Property Parent As XRControl
        Public Property Summary As XRSummary
        Public Event BeforePrint As CancelEventHandler
        Public Event AfterPrint As EventHandler

        Public Property LocationF As PointF
            Get
                Return _location
            End Get
            Set(value As PointF)
                _location = value
            End Set
        End Property

        Public Property LocationFloat As Utils.PointFloat
            Get
                Return _location
            End Get
            Set(value As Utils.PointFloat)
                _location = value
            End Set
        End Property

        Public Property Location As Point
            Get
                Return Point.Round(_location)
            End Get
            Set(value As Point)
                _location = value
            End Set
        End Property

        Public Property SizeF As SizeF
            Get
                Return _size
            End Get
            Set(value As SizeF)
                _size = value
            End Set
        End Property

        Public Property Size As Size
            Get
                Return Size.Round(_size)
            End Get
            Set(value As Size)
                _size = value
            End Set
        End Property

        Public Property WidthF As Single
            Get
                Return _size.Width
            End Get
            Set(value As Single)
                _size.Width = value
            End Set
        End Property

        Public Property HeightF As Single
            Get
                Return _size.Height
            End Get
            Set(value As Single)
                _size.Height = value
            End Set
        End Property

        Public ReadOnly Property Report As XtraReportBase
            Get
                Dim p = Me
                While p IsNot Nothing AndAlso Not TypeOf p Is XtraReportBase
                    p = p.Parent
                End While
                Return TryCast(p, XtraReportBase)
            End Get
        End Property

        ''' <summary>Fills the bound text from the row and raises BeforePrint; false when a handler cancels.</summary>
        Friend Overridable Function Prepare(row As Object) As Boolean
            Dim b = DataBindings("Text")
            If b IsNot Nothing AndAlso row IsNot Nothing Then Text = FormatValue(ListSource.GetValue(row, FieldOf(b.DataMember)), If(b.FormatString, TextFormatString))
            For Each eb In ExpressionBindings.Where(Function(x) String.Equals(x.PropertyName, "Text", StringComparison.OrdinalIgnoreCase))
                Dim field = eb.Expression.Trim()
                If field.StartsWith("[") AndAlso field.EndsWith("]") AndAlso row IsNot Nothing Then Text = FormatValue(ListSource.GetValue(row, field.Trim("["c, "]"c)), TextFormatString)
            Next
            If Summary IsNot Nothing AndAlso b IsNot Nothing AndAlso row IsNot Nothing Then
                Dim d As Decimal
                If Decimal.TryParse(Convert.ToString(ListSource.GetValue(row, FieldOf(b.DataMember))), d) Then Summary.Values.Add(d)
            End If
            Dim e As New CancelEventArgs
            RaiseEvent BeforePrint(Me, e)
            Return Not e.Cancel AndAlso Visible
        End Function

        Friend Sub RaiseAfterPrint()
            RaiseEvent AfterPrint(Me, EventArgs.Empty)
        End Sub

        Private Shared Function FieldOf(member As String) As String
            If member Is Nothing Then Return ""
            Dim i = member.LastIndexOf("."c)
            Return If(i >= 0, member.Substring(i + 1), member)
        End Function

        Friend Shared Function FormatValue(v As Object, format As String) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            If String.IsNullOrEmpty(format) Then Return Convert.ToString(v)
            Try
                Return String.Format(format, v)
            Catch ex As FormatException
                Return Convert.ToString(v)
            End Try
        End Function

        ''' <summary>The printed texts of this control and its children, left to right.</summary>
        Friend Overridable Sub PrintInto(cells As List(Of Tuple(Of PointF, String)), row As Object, offset As PointF)
            Dim at As New PointF(offset.X + _location.X, offset.Y + _location.Y)
            If Not Prepare(row) Then Return
            Dim t = PrintedText()
            If t IsNot Nothing Then cells.Add(Tuple.Create(at, t))
            For Each c In Controls
                c.PrintInto(cells, row, at)
            Next
            RaiseAfterPrint()
        End Sub

        Protected Overridable Function PrintedText() As String
            Return Nothing
        End Function
    End Class

    Public Class XRLabelScripts
        Public Property OnBeforePrint As String
        Public Property OnSummaryGetResult As String
        Public Property OnSummaryRowChanged As String
        Public Property OnSummaryReset As String
    End Class

    ''' <summary>A control whose text may hold [field] placeholders.</summary>
    Public Class XRFieldEmbeddableControl
        Inherits XRControl
    End Class

    Public Class XRLabel
        Inherits XRFieldEmbeddableControl
        Public ReadOnly Property Scripts As New XRLabelScripts
        Public Property AutoWidth As Boolean
        Public Property Angle As Single
        Protected Overrides Function PrintedText() As String
            If Summary IsNot Nothing AndAlso Summary.Running <> SummaryRunning.None AndAlso DataBindings("Text") Is Nothing Then
                Dim e As New TextFormatEventArgs(Summary.FormatString, Summary.Result(), FormatValue(Summary.Result(), Summary.FormatString))
                RaiseEvent SummaryCalculated(Me, e)
                Return e.Text
            End If
            Return Text
        End Function
        Public Event SummaryCalculated As TextFormatEventHandler
    End Class

    ''' <summary>A summary's value and the text it prints as; a SummaryCalculated handler may change the text.</summary>
    Public Class TextFormatEventArgs
        Inherits EventArgs
        Public Sub New(format As String, value As Object, text As String)
            Me.Format = format : Me.Value = value : Me.Text = text
        End Sub
        Public Property Format As String
        Public ReadOnly Property Value As Object
        Public Property Text As String
    End Class

    Public Delegate Sub TextFormatEventHandler(sender As Object, e As TextFormatEventArgs)

    Public Class XRRichText
        Inherits XRLabel
        Public Property Rtf As String
        Public Property SerializableRtfString As String

        ''' <summary>Loads the text (RTF kept as it is, other kinds as plain text).</summary>
        Public Sub LoadFile(path As String, streamType As XRRichTextStreamType)
            LoadFile(New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read), streamType)
        End Sub

        Public Sub LoadFile(stream As IO.Stream, streamType As XRRichTextStreamType)
            Using r As New IO.StreamReader(stream)
                Dim content = r.ReadToEnd()
                If streamType = XRRichTextStreamType.RtfText Then Rtf = content
                Using box As New RichTextBox
                    If streamType = XRRichTextStreamType.RtfText Then box.Rtf = content Else box.Text = content
                    Text = box.Text
                End Using
            End Using
        End Sub
    End Class

    Public Class XRCheckBox
        Inherits XRLabel
        Public Property Checked As Boolean
    End Class

    Public Class XRLine
        Inherits XRControl
        Public Property LineStyle As Integer
        Public Property LineDirection As Integer
        Protected Overrides Function PrintedText() As String
            Return New String("-"c, Math.Max(1, CInt(WidthF / 8)))
        End Function
    End Class

    Public Class XRPanel
        Inherits XRControl
    End Class

    Public Class XRShape
        Inherits XRControl
        Public Property Shape As XtraPrinting.Shape.ShapeBase = New XtraPrinting.Shape.ShapeRectangle
        Public Property Angle As Integer
        Public Property FillColor As Color
    End Class

    ''' <summary>A picture; missing pictures print as nothing.</summary>
    Public Class XRPictureBox
        Inherits XRControl
        Public Property Image As Image
        Public Property ImageUrl As String
        Public Property Sizing As Integer
        Public Property ImageSource As Object
    End Class

    Public Class XRPageInfo
        Inherits XRLabel
        Public Property PageInfo As XtraPrinting.PageInfo = XtraPrinting.PageInfo.NumberOfTotal
        Public Property Format As String
        Protected Overrides Function PrintedText() As String
            If PageInfo = XtraPrinting.PageInfo.DateTime Then Return FormatValue(Date.Now, If(Format, "{0:dd/MM/yyyy}"))
            Return FormatValue(1, If(Format, "{0}"))
        End Function
    End Class

    Public Class XRTableCell
        Inherits XRLabel
        Public Property Weight As Double = 1
    End Class

    Public Class XRTableRow
        Inherits XRControl
        Public ReadOnly Property Cells As XRControlCollection
            Get
                Return Controls
            End Get
        End Property
        Public Property Weight As Double = 1
        ''' <summary>Cells sit one after another.</summary>
        Friend Overrides Sub PrintInto(cells As List(Of Tuple(Of PointF, String)), row As Object, offset As PointF)
            Dim x = 0.0F
            For Each c In Controls
                c.LocationF = New PointF(x, 0)
                x += Math.Max(c.WidthF, 1)
            Next
            MyBase.PrintInto(cells, row, offset)
        End Sub
    End Class

    Public Class XRTable
        Inherits XRControl
        Public ReadOnly Property Rows As XRControlCollection
            Get
                Return Controls
            End Get
        End Property
    End Class

    ''' <summary>A report printed inside another: its lines join the outer report's.</summary>
    Public Class XRSubreport
        Inherits XRControl
        Public Property ReportSource As XtraReport
        Friend Overrides Sub PrintInto(cells As List(Of Tuple(Of PointF, String)), row As Object, offset As PointF)
            If Not Prepare(row) OrElse ReportSource Is Nothing Then Return
            Dim at As New PointF(offset.X + LocationF.X, offset.Y + LocationF.Y)
            Dim n = 0
            For Each line In ReportSource.PrintReport()
                cells.Add(Tuple.Create(New PointF(at.X, at.Y + n * 0.01F), String.Join("  ", line)))
                n += 1
            Next
        End Sub
    End Class

    ''' <summary>A horizontal stripe of the report.</summary>
    Public Class Band
        Inherits XRControl
        Public ReadOnly Property SubBands As New List(Of SubBand)
        Public Property PageBreak As PageBreak
        Public Property PrintOn As PrintOnPages
        Public Property RepeatEveryPage As Boolean

        ''' <summary>One printed line per text row of the band.</summary>
        Friend Function PrintLines(row As Object) As List(Of List(Of String))
            Dim cells As New List(Of Tuple(Of PointF, String))
            If Not Prepare(row) Then Return New List(Of List(Of String))
            For Each c In Controls
                c.PrintInto(cells, row, PointF.Empty)
            Next
            Dim lines = cells.GroupBy(Function(c) CInt(Math.Floor(c.Item1.Y / 12))).OrderBy(Function(g) g.Key).
                Select(Function(g) g.OrderBy(Function(c) c.Item1.X).Select(Function(c) c.Item2).ToList()).ToList()
            For Each sb In SubBands
                lines.AddRange(sb.PrintLines(row))
            Next
            RaiseAfterPrint()
            Return lines
        End Function
        ''' <summary>Whether the designer shows the band opened; printing does not depend on it.</summary>
        Public Property Expanded As Boolean = True
    End Class

    Public Class SubBand
        Inherits Band
    End Class

    Public Class MultiColumn
        Public Property ColumnCount As Integer = 1
        Public Property ColumnWidth As Single
        Public Property Mode As Integer
    End Class

    Public Class DetailBand
        Inherits Band
        Public ReadOnly Property MultiColumn As New MultiColumn
        Public ReadOnly Property SortFields As New List(Of Object)
    End Class

    Public Class TopMarginBand
        Inherits Band
    End Class

    Public Class BottomMarginBand
        Inherits Band
    End Class

    Public Class ReportHeaderBand
        Inherits Band
    End Class

    Public Class ReportFooterBand
        Inherits Band
    End Class

    Public Class PageHeaderBand
        Inherits Band
    End Class

    Public Class PageFooterBand
        Inherits Band
        Public Property Expanded As Boolean = True
    End Class

    Public Class GroupField
        Public Sub New()
        End Sub
        Public Sub New(fieldName As String)
            Me.FieldName = fieldName
        End Sub
        Public Property FieldName As String
    End Class

    Public Class GroupHeaderBand
        Inherits Band
        Public ReadOnly Property GroupFields As New List(Of GroupField)
        Public Property GroupUnion As Integer
        Public Property Level As Integer
    End Class

    Public Class GroupFooterBand
        Inherits Band
        Public Property GroupUnion As Integer
        Public Property Level As Integer
    End Class

    Public Class DetailReportBand
        Inherits Band
        Public Property DataSource As Object
        Public Property DataMember As String
        Public ReadOnly Property Bands As New BandCollection
    End Class

    Public Class BandCollection
        Inherits Global.DevExpress.Utils.ItemList(Of Band)
        Friend Owner As XRControl
        Protected Overrides Sub InsertItem(index As Integer, b As Band)
            MyBase.InsertItem(index, b)
            b.Parent = Owner
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As Band
            Get
                Return Me.FirstOrDefault(Function(b) b.Name = name)
            End Get
        End Property
        Public Function GetBandByType(t As Type) As Band
            Return Me.FirstOrDefault(Function(b) t.IsInstanceOfType(b))
        End Function
    End Class

    Public Class XtraReportBase
        Inherits Band
        Public ReadOnly Property Bands As New BandCollection With {.Owner = Me}
        Public Property DataSource As Object
        Public Property DataMember As String = ""
        Public Property FilterString As String = ""
    End Class

    Public Class Parameter
        Public Property Name As String
        Public Property Value As Object
        Public Property Visible As Boolean = True
        Public Property Description As String
        Public Property Type As Type = GetType(String)
    End Class

    Public Class ParameterCollection
        Inherits Global.DevExpress.Utils.ItemList(Of Parameter)
        Default Public Overloads ReadOnly Property Item(name As String) As Parameter
            Get
                Return Me.FirstOrDefault(Function(p) p.Name = name)
            End Get
        End Property
    End Class

    ''' <summary>A report: prints its bands over its DataSource and exports what it printed.</summary>
    Public Class XtraReport
        Inherits XtraReportBase
        Private _document As List(Of List(Of String))
        Public ReadOnly Property Watermarks As New XRWatermarkCollection
        Public ReadOnly Property StyleSheet As New XRControlStyleSheet
        Public ReadOnly Property FormattingRuleSheet As New List(Of FormattingRule)
        Public ReadOnly Property Parameters As New ParameterCollection
        Public Property Version As String
        Public Property DisplayName As String
        Public Property Landscape As Boolean
        Public Property PaperKind As Object
        Public Property PageWidth As Integer = 850
        Public Property PageHeight As Integer = 1100
        Public Property Margins As System.Drawing.Printing.Margins = New System.Drawing.Printing.Margins(100, 100, 100, 100)
        Public Property ReportUnit As Integer
        Public Property ShowPreviewMarginLines As Boolean = True
        Public Property ScriptsSource As String
        Public Property Dpi As Single = 100
        Public ReadOnly Property ExportOptions As New ExportOptions
        Public Property Watermark As New XRWatermark
        Public ReadOnly Property PrintingSystem As New Global.DevExpress.XtraPrinting.PrintingSystem
        Public Event DataSourceDemanded As EventHandler

        Public Sub New()
            Bands.Owner = Me
        End Sub

        Private Function BandsOf(Of T As Band)() As IEnumerable(Of Band)
            Return Bands.Where(Function(b) TypeOf b Is T)
        End Function

        ''' <summary>Prints the report: header bands, the detail band once per data row, then footer bands.</summary>
        Friend Function PrintReport() As List(Of List(Of String))
            RaiseEvent DataSourceDemanded(Me, EventArgs.Empty)
            Dim lines As New List(Of List(Of String))
            If Not Prepare(Nothing) Then Return lines
            Dim rows = ListSource.GetList(DataSource, DataMember)
            Dim view = TryCast(rows, DataView)
            If view IsNot Nothing AndAlso FilterString <> "" Then view = New DataView(view.Table, FilterString, view.Sort, DataViewRowState.CurrentRows) : rows = view
            Dim first = If(rows IsNot Nothing AndAlso rows.Count > 0, rows(0), Nothing)
            For Each b In BandsOf(Of ReportHeaderBand)().Concat(BandsOf(Of PageHeaderBand)()).Concat(BandsOf(Of GroupHeaderBand)())
                lines.AddRange(b.PrintLines(first))
            Next
            For Each b In BandsOf(Of DetailBand)()
                If rows Is Nothing Then
                    lines.AddRange(b.PrintLines(Nothing))
                Else
                    For Each r In rows
                        lines.AddRange(b.PrintLines(r))
                    Next
                End If
            Next
            For Each b In BandsOf(Of DetailReportBand)()
                lines.AddRange(b.PrintLines(first))
            Next
            For Each b In BandsOf(Of GroupFooterBand)().Concat(BandsOf(Of ReportFooterBand)()).Concat(BandsOf(Of PageFooterBand)())
                lines.AddRange(b.PrintLines(first))
            Next
            Return lines
        End Function

        Public Sub CreateDocument()
            _document = PrintReport()
        End Sub

        Public Sub CreateDocument(buildPagesInBackground As Boolean)
            CreateDocument()
        End Sub

        Private Function Document() As ExportTable
            If _document Is Nothing Then CreateDocument()
            Dim t As New ExportTable With {.Title = If(DisplayName, Name)}
            t.Rows.AddRange(_document)
            Return t
        End Function

        Public Sub ExportToPdf(path As String)
            Document().WritePdf(path)
        End Sub
        Public Sub ExportToPdf(path As String, options As PdfExportOptions)
            Document().WritePdf(path)
        End Sub
        Public Sub ExportToPdf(stream As IO.Stream)
            Document().WritePdf(stream)
        End Sub
        Public Sub ExportToXls(path As String)
            Document().WriteXls(path)
        End Sub
        Public Sub ExportToXls(stream As IO.Stream)
            Document().WriteXls(stream)
        End Sub
        Public Sub ExportToXlsx(path As String)
            Document().WriteXlsx(path)
        End Sub
        Public Sub ExportToXlsx(stream As IO.Stream)
            Document().WriteXlsx(stream)
        End Sub
        Public Sub ExportToCsv(path As String)
            Document().WriteCsv(path)
        End Sub
        Public Sub ExportToText(path As String)
            Document().WriteText(path)
        End Sub
        Public Sub ExportToHtml(path As String)
            Document().WriteHtml(path)
        End Sub
        Public Sub ExportToMht(path As String)
            Document().WriteHtml(path)
        End Sub
        Public Sub ExportToRtf(path As String)
            Document().WriteRtf(path)
        End Sub

        Public Sub ShowPreview()
            Document().ShowPreview(If(DisplayName, Name))
        End Sub

        Public Sub ShowPreviewDialog()
            ShowPreview()
        End Sub

        Public Sub ShowRibbonPreview()
            ShowPreview()
        End Sub

        Public Sub ShowRibbonPreviewDialog()
            ShowPreview()
        End Sub

        Public Sub Print()
            ShowPreview()
        End Sub

        Public Sub Print(printerName As String)
            ShowPreview()
        End Sub

        ''' <summary>Asks for the report's data (DataSourceDemanded) before it is printed.</summary>
        Public Sub FillDataSource()
            RaiseEvent DataSourceDemanded(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The language of the report's scripts (ScriptsSource); the reports here hold none.</summary>
        Public Property ScriptLanguage As Global.DevExpress.XtraReports.ScriptLanguage
    End Class

    ''' <summary>Shows reports: ShowPreview opens the report's preview.</summary>
    Public Class ReportPrintTool
        Implements IDisposable
        Private ReadOnly _report As XtraReport
        Public Sub New(report As XtraReport)
            _report = report
        End Sub
        Public Sub ShowPreview()
            _report.ShowPreview()
        End Sub
        Public Sub ShowPreviewDialog()
            _report.ShowPreview()
        End Sub
        Public Sub ShowRibbonPreview()
            _report.ShowPreview()
        End Sub
        Public Sub ShowRibbonPreviewDialog()
            _report.ShowPreview()
        End Sub
        Public Sub Print()
            _report.ShowPreview()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraReports
    Public Enum ScriptLanguage
        CSharp
        VisualBasic
        JScript
    End Enum
End Namespace

Namespace DevExpress.XtraTabbedMdi
    ''' <summary>Shows the MDI children of its parent form; each child stays a window of the MDI parent.</summary>
    Public Class XtraTabbedMdiManager
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Property MdiParent As Form
        Public Property ClosePageButtonShowMode As Integer
        Public Property ShowToolTips As Integer
        Public ReadOnly Property Pages As New List(Of Object)
        Public ReadOnly Property AppearancePage As New Object
        Public Property SelectedPage As Object
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraLayout.Converter
    Public Class LayoutConverter
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
    End Class
End Namespace

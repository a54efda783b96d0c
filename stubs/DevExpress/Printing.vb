' Stand-in for DevExpress.XtraPrinting and DevExpress.Drawing: text alignment, borders and padding of printed
' controls, and ExportTable, which writes rows of cell texts as CSV, text, HTML, RTF, Excel (XML spreadsheet and
' xlsx) and PDF files and shows them in a print preview.
Imports System.IO
Imports System.IO.Compression
Imports System.Text

Namespace DevExpress.Drawing
    ''' <summary>A font as printed controls take it; converts to and from System.Drawing.Font.</summary>
    Public Class DXFont
        Public Sub New(name As String, size As Single)
            Me.New(name, size, FontStyle.Regular)
        End Sub
        Public Sub New(name As String, size As Single, style As DXFontStyle)
            Me.New(name, size, CType(CInt(style), FontStyle))
        End Sub
        Public Sub New(name As String, size As Single, style As FontStyle)
            Me.Name = name : Me.Size = size : Me.Style = style
        End Sub
        Public Sub New(name As String, size As Single, style As DXFontStyle, unit As DXGraphicsUnit)
            Me.New(name, size, style)
        End Sub
        Public ReadOnly Property Name As String
        Public ReadOnly Property Size As Single
        Public ReadOnly Property Style As FontStyle
        Public ReadOnly Property Bold As Boolean
            Get
                Return (Style And FontStyle.Bold) <> 0
            End Get
        End Property
        Public Shared Widening Operator CType(f As Font) As DXFont
            Return If(f Is Nothing, Nothing, New DXFont(f.Name, f.Size, f.Style))
        End Operator
        Public Shared Widening Operator CType(f As DXFont) As Font
            Return If(f Is Nothing, Nothing, New Font(f.Name, f.Size, f.Style))
        End Operator
        Public Sub New(name As String, size As Single, style As DXFontStyle, unit As DXGraphicsUnit, additionalProperties As DXFontAdditionalProperty())
            Me.New(name, size, style)
        End Sub
    End Class

    <Flags>
    Public Enum DXFontStyle
        Regular = 0
        Bold = 1
        Italic = 2
        Underline = 4
        Strikeout = 8
    End Enum

    Public Enum DXGraphicsUnit
        World
        Display
        Pixel
        Point
        Inch
        Document
        Millimeter
    End Enum
End Namespace

Namespace DevExpress.XtraPrinting
    Public Enum TextAlignment
        TopLeft = 1
        TopCenter = 2
        TopRight = 4
        MiddleLeft = 16
        MiddleCenter = 32
        MiddleRight = 64
        BottomLeft = 256
        BottomCenter = 512
        BottomRight = 1024
        TopJustify = 2048
        MiddleJustify = 4096
        BottomJustify = 8192
    End Enum

    <Flags>
    Public Enum BorderSide
        None = 0
        Left = 1
        Top = 2
        Right = 4
        Bottom = 8
        All = 15
    End Enum

    Public Enum BorderDashStyle
        Solid
        Dash
        Dot
        DashDot
        DashDotDot
        [Double]
    End Enum

    Public Structure PaddingInfo
        Public Sub New(left As Integer, right As Integer, top As Integer, bottom As Integer)
            Me.Left = left : Me.Right = right : Me.Top = top : Me.Bottom = bottom
        End Sub
        Public Sub New(left As Integer, right As Integer, top As Integer, bottom As Integer, dpi As Single)
            Me.New(left, right, top, bottom)
        End Sub
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
        Public Property All As Integer
            Get
                Return Left
            End Get
            Set(value As Integer)
                Left = value : Right = value : Top = value : Bottom = value
            End Set
        End Property
    End Structure


    ''' <summary>The printing system of a printed link: it keeps the page breaks inserted into the document.</summary>
    Public Class PrintingSystemBase
        Public ReadOnly Property PageBreaks As New List(Of Single)
        Public Sub InsertPageBreak(position As Single)
            PageBreaks.Add(position)
        End Sub
    End Class

    ''' <summary>The surface an area of a link is drawn on, with its printing system.</summary>
    Public Class BrickGraphics
        Public Sub New(printingSystem As PrintingSystemBase)
            Me.PrintingSystem = printingSystem
        End Sub
        Public ReadOnly Property PrintingSystem As PrintingSystemBase
    End Class

    Public Class CreateAreaEventArgs
        Inherits EventArgs
        Public Sub New(graph As BrickGraphics)
            Me.Graph = graph
        End Sub
        Public ReadOnly Property Graph As BrickGraphics
    End Class
    Public Class PdfExportOptions
        Public Property Compressed As Boolean = True
        Public Property ShowPrintDialogOnOpen As Boolean
    End Class

    Public Class ExportOptions
        Public ReadOnly Property Pdf As New PdfExportOptions
    End Class

    ''' <summary>Rows of cell texts (with optional column headers) and the files they are written to.</summary>
    Public Class ExportTable
        Public Property Title As String = ""
        Public ReadOnly Property Headers As New List(Of String)
        Public ReadOnly Property Rows As New List(Of List(Of String))

        Private Iterator Function AllRows() As IEnumerable(Of List(Of String))
            If Headers.Count > 0 Then Yield Headers
            For Each r In Rows
                Yield r
            Next
        End Function

        Public Sub WriteCsv(path As String)
            File.WriteAllLines(path, AllRows().Select(Function(r) String.Join(",", r.Select(AddressOf CsvField))), Encoding.UTF8)
        End Sub

        Public Sub WriteCsv(stream As Stream)
            WriteTo(stream, Sub(p) WriteCsv(p))
        End Sub

        Private Shared Function CsvField(s As String) As String
            s = If(s, "")
            If s.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then Return """" & s.Replace("""", """""") & """"
            Return s
        End Function

        Public Sub WriteText(path As String)
            File.WriteAllLines(path, AllRows().Select(Function(r) String.Join(vbTab, r)), Encoding.UTF8)
        End Sub

        Public Sub WriteText(stream As Stream)
            WriteTo(stream, Sub(p) WriteText(p))
        End Sub

        Private Shared Function Html(s As String) As String
            Return System.Net.WebUtility.HtmlEncode(If(s, ""))
        End Function

        Public Function ToHtml() As String
            Dim sb As New StringBuilder("<html><head><meta charset=""utf-8""><title>" & Html(Title) & "</title></head><body><table border=""1"" cellspacing=""0"">")
            If Headers.Count > 0 Then sb.Append("<tr>" & String.Concat(Headers.Select(Function(h) "<th>" & Html(h) & "</th>")) & "</tr>")
            For Each r In Rows
                sb.Append("<tr>" & String.Concat(r.Select(Function(c) "<td>" & Html(c) & "</td>")) & "</tr>")
            Next
            Return sb.Append("</table></body></html>").ToString()
        End Function

        Public Sub WriteHtml(path As String)
            File.WriteAllText(path, ToHtml(), Encoding.UTF8)
        End Sub

        Public Sub WriteHtml(stream As Stream)
            WriteTo(stream, Sub(p) WriteHtml(p))
        End Sub

        Public Sub WriteRtf(path As String)
            Dim sb As New StringBuilder("{\rtf1\ansi\deff0{\fonttbl{\f0 Arial;}}\f0\fs20 ")
            For Each r In AllRows()
                sb.Append(String.Join("\tab ", r.Select(Function(c) If(c, "").Replace("\", "\\").Replace("{", "\{").Replace("}", "\}"))) & "\par ")
            Next
            File.WriteAllText(path, sb.Append("}").ToString(), Encoding.ASCII)
        End Sub

        Public Sub WriteRtf(stream As Stream)
            WriteTo(stream, Sub(p) WriteRtf(p))
        End Sub

        ''' <summary>An Excel XML spreadsheet (which Excel opens as .xls).</summary>
        Public Sub WriteXls(path As String)
            Dim sb As New StringBuilder("<?xml version=""1.0""?><Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet""><Worksheet ss:Name=""Sheet1""><Table>")
            For Each r In AllRows()
                sb.Append("<Row>" & String.Concat(r.Select(Function(c) "<Cell><Data ss:Type=""String"">" & Html(c) & "</Data></Cell>")) & "</Row>")
            Next
            File.WriteAllText(path, sb.Append("</Table></Worksheet></Workbook>").ToString(), Encoding.UTF8)
        End Sub

        Public Sub WriteXls(stream As Stream)
            WriteTo(stream, Sub(p) WriteXls(p))
        End Sub

        ''' <summary>An Office Open XML workbook with one sheet of inline strings.</summary>
        Public Sub WriteXlsx(path As String)
            If File.Exists(path) Then File.Delete(path)
            Using zip = ZipFile.Open(path, ZipArchiveMode.Create)
                Dim put = Sub(name As String, text As String)
                              Using w As New StreamWriter(zip.CreateEntry(name).Open(), New UTF8Encoding(False))
                                  w.Write(text)
                              End Using
                          End Sub
                put("[Content_Types].xml", "<?xml version=""1.0"" encoding=""UTF-8""?><Types xmlns=""http://schemas.openxmlformats.org/package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/><Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/></Types>")
                put("_rels/.rels", "<?xml version=""1.0"" encoding=""UTF-8""?><Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/officeDocument"" Target=""xl/workbook.xml""/></Relationships>")
                put("xl/workbook.xml", "<?xml version=""1.0"" encoding=""UTF-8""?><workbook xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"" xmlns:r=""http://schemas.openxmlformats.org/officeDocument/2006/relationships""><sheets><sheet name=""Sheet1"" sheetId=""1"" r:id=""rId1""/></sheets></workbook>")
                put("xl/_rels/workbook.xml.rels", "<?xml version=""1.0"" encoding=""UTF-8""?><Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>")
                Dim sb As New StringBuilder("<?xml version=""1.0"" encoding=""UTF-8""?><worksheet xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main""><sheetData>")
                For Each r In AllRows()
                    sb.Append("<row>" & String.Concat(r.Select(Function(c) "<c t=""inlineStr""><is><t>" & Html(c) & "</t></is></c>")) & "</row>")
                Next
                put("xl/worksheets/sheet1.xml", sb.Append("</sheetData></worksheet>").ToString())
            End Using
        End Sub

        Public Sub WriteXlsx(stream As Stream)
            WriteTo(stream, Sub(p) WriteXlsx(p))
        End Sub

        ''' <summary>A PDF of the rows as lines of text, 60 lines a page.</summary>
        Public Sub WritePdf(path As String)
            Dim lines = New List(Of String)
            If Title <> "" Then lines.Add(Title)
            lines.AddRange(AllRows().Select(Function(r) String.Join("   ", r)))
            If lines.Count = 0 Then lines.Add("")
            Dim pages = lines.Select(Function(l, i) New With {l, i}).GroupBy(Function(x) x.i \ 60).Select(Function(g) g.Select(Function(x) x.l).ToList()).ToList()
            Dim objects As New List(Of String)
            objects.Add("<< /Type /Catalog /Pages 2 0 R >>")
            Dim kids = String.Join(" ", Enumerable.Range(0, pages.Count).Select(Function(i) (4 + i * 2) & " 0 R"))
            objects.Add("<< /Type /Pages /Kids [" & kids & "] /Count " & pages.Count & " >>")
            objects.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>")
            For Each p In pages
                Dim content As New StringBuilder("BT /F1 9 Tf 36 806 Td 12 TL")
                For Each l In p
                    content.Append(" (" & l.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ") '")
                Next
                content.Append(" ET")
                objects.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (objects.Count + 2) & " 0 R >>")
                objects.Add("<< /Length " & Encoding.GetEncoding(28591).GetByteCount(content.ToString()) & " >>" & vbLf & "stream" & vbLf & content.ToString() & vbLf & "endstream")
            Next
            Dim latin = Encoding.GetEncoding(28591)
            Using fs As New FileStream(path, FileMode.Create)
                Dim offsets As New List(Of Long)
                Dim write = Sub(s As String)
                                Dim b = latin.GetBytes(s)
                                fs.Write(b, 0, b.Length)
                            End Sub
                write("%PDF-1.4" & vbLf)
                For i = 0 To objects.Count - 1
                    offsets.Add(fs.Position)
                    write((i + 1) & " 0 obj" & vbLf & objects(i) & vbLf & "endobj" & vbLf)
                Next
                Dim xref = fs.Position
                write("xref" & vbLf & "0 " & (objects.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
                For Each o In offsets
                    write(o.ToString("0000000000") & " 00000 n " & vbLf)
                Next
                write("trailer" & vbLf & "<< /Size " & (objects.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF")
            End Using
        End Sub

        Public Sub WritePdf(stream As Stream)
            WriteTo(stream, Sub(p) WritePdf(p))
        End Sub

        Private Shared Sub WriteTo(stream As Stream, write As Action(Of String))
            Dim tmp = Path.GetTempFileName()
            Try
                write(tmp)
                Dim b = File.ReadAllBytes(tmp)
                stream.Write(b, 0, b.Length)
            Finally
                File.Delete(tmp)
            End Try
        End Sub

        ''' <summary>Shows the rows in a preview window, which its Close button, Escape and Alt+F4 close (no window
        ''' manager gives it a title bar under a bare X server).</summary>
        Public Sub ShowPreview(caption As String)
            Using f As New Form With {.Text = If(String.IsNullOrEmpty(caption), "Preview", caption), .Size = New Size(900, 600), .StartPosition = FormStartPosition.CenterScreen, .KeyPreview = True}
                Dim close As New Button With {.Text = "Close", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.Cancel}
                f.CancelButton = close
                AddHandler f.KeyDown, Sub(sender, e) If e.Alt AndAlso e.KeyCode = Keys.F4 Then f.Close()
                Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False}
                Dim n = Math.Max(Headers.Count, If(Rows.Count = 0, 0, Rows.Max(Function(r) r.Count)))
                For i = 0 To n - 1
                    grid.Columns.Add("c" & i, If(i < Headers.Count, Headers(i), ""))
                Next
                For Each r In Rows
                    grid.Rows.Add(r.Cast(Of Object).ToArray())
                Next
                f.Controls.Add(grid)
                f.Controls.Add(close)
                f.ShowDialog()
            End Using
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraPrinting.Drawing

    ' A report's watermark: its text and picture (Image); the text RestoreFromXml reads back from a file of <Watermark><Text>…</Text></Watermark>.
    Public Class Watermark
        Public Property Text As String
        Public Property Image As System.Drawing.Image

        Public Sub RestoreFromXml(path As String)
            Dim doc As New System.Xml.XmlDocument
            doc.Load(path)
            Text = doc.DocumentElement.SelectSingleNode("Text")?.InnerText
        End Sub

        Public Sub SaveToXml(path As String)
            Dim doc As New System.Xml.XmlDocument
            doc.AppendChild(doc.CreateElement("Watermark")).AppendChild(doc.CreateElement("Text")).InnerText = If(Text, "")
            doc.Save(path)
        End Sub
    End Class

End Namespace

Namespace DevExpress.Drawing.Printing
    Public Enum DXPaperKind
        A4 = 9
        Tabloid = 3
    End Enum
End Namespace

Namespace DevExpress.XtraPrinting
    Public Enum BrickAlignment
        None
        Near
        Center
        Far
    End Enum

    Public Enum XlsxExportMode
        SingleFile
        SingleFilePageByPage
        DifferentFiles
    End Enum

    Public Class XlsxExportOptions
        Public Property ExportMode As XlsxExportMode
    End Class

    ''' <summary>The spreadsheet export's options (the grid's export writes its rows as they are shown).</summary>
    Public Class XlsExportOptionsEx
    End Class

    ''' <summary>The texts of a page header or footer.</summary>
    Public Class PageArea
        Public ReadOnly Property Content As New List(Of String)
        Public Property LineAlignment As BrickAlignment
    End Class

    Public Class PageHeaderFooter
        Public ReadOnly Property Header As New PageArea
        Public ReadOnly Property Footer As New PageArea
    End Class

    ''' <summary>A report's document: its watermark, and the links it holds, whose grid it exports.</summary>
    Public Class PrintingSystem
        Inherits PrintingSystemBase
        Public Property Watermark As New Global.DevExpress.XtraPrinting.Drawing.Watermark
        Public ReadOnly Property Links As New List(Of PrintableComponentLink)
        ''' <summary>Writes the grid of the first link to the file.</summary>
        Public Sub ExportToXlsx(fileName As String, options As XlsxExportOptions)
            For Each l In Links
                Dim grid = TryCast(l.Component, Global.DevExpress.XtraGrid.GridControl)
                If grid IsNot Nothing Then
                    grid.ExportToXlsx(fileName)
                    Return
                End If
            Next
        End Sub
    End Class

    ''' <summary>Prints a component (a grid) as part of a printing system's document.</summary>
    Public Class PrintableComponentLink
        Public Sub New(printingSystem As PrintingSystem)
            Me.PrintingSystem = printingSystem
        End Sub
        Public ReadOnly Property PrintingSystem As PrintingSystem
        Public Property Component As Object
    End Class

    ''' <summary>The options of a text export: the separator between values.</summary>
    Public Class TextExportOptions
        Public Sub New(separator As String)
            Me.Separator = separator
        End Sub
        Public Property Separator As String
    End Class
End Namespace

Namespace DevExpress.XtraPrintingLinks
    ''' <summary>Joins several links into one document of its printing system.</summary>
    Public Class CompositeLink
        Public Sub New(printingSystem As Global.DevExpress.XtraPrinting.PrintingSystem)
            Me.PrintingSystem = printingSystem
        End Sub
        Public ReadOnly Property PrintingSystem As Global.DevExpress.XtraPrinting.PrintingSystem
        Public ReadOnly Property PageHeaderFooter As New Global.DevExpress.XtraPrinting.PageHeaderFooter
        Public ReadOnly Property Links As New LinkList(Me)
        ''' <summary>The document is made from the links when it is exported.</summary>
        Public Sub CreateDocument()
        End Sub

        Public Class LinkList
            Private ReadOnly _owner As CompositeLink
            Public Sub New(owner As CompositeLink)
                _owner = owner
            End Sub
            Public Function Add(link As Global.DevExpress.XtraPrinting.PrintableComponentLink) As Integer
                _owner.PrintingSystem.Links.Add(link)
                Return _owner.PrintingSystem.Links.Count - 1
            End Function
        End Class
    End Class
End Namespace


Namespace DevExpress.XtraPrinting.Control
    ''' <summary>The preview of a printing system: shows its watermark text over a blank page.</summary>
    Public Class PrintControl
        Inherits System.Windows.Forms.Panel
        Private _system As New Global.DevExpress.XtraPrinting.PrintingSystem
        Public Property IsMetric As Boolean
        Public Property TooltipFont As Font
        Friend Property Manager As Global.DevExpress.XtraPrinting.Preview.PrintBarManager

        Public Property PrintingSystem As Global.DevExpress.XtraPrinting.PrintingSystem
            Get
                Return _system
            End Get
            Set(value As Global.DevExpress.XtraPrinting.PrintingSystem)
                _system = value
                If Manager IsNot Nothing Then
                    For Each item In Manager.Items.OfType(Of Global.DevExpress.XtraPrinting.Preview.PrintPreviewBarItem)()
                        If item.Command = PrintingSystemCommand.Watermark Then item.Enabled = value IsNot Nothing
                    Next
                End If
                Invalidate()
            End Set
        End Property

        ''' <summary>Runs a bar command on the document: Watermark asks for the watermark's text.</summary>
        Friend Sub Execute(command As PrintingSystemCommand)
            If command = PrintingSystemCommand.Watermark AndAlso _system IsNot Nothing Then
                _system.Watermark.Text = Microsoft.VisualBasic.Interaction.InputBox("Watermark text", "Watermark", _system.Watermark.Text)
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _system IsNot Nothing AndAlso Not String.IsNullOrEmpty(_system.Watermark.Text) Then
                TextRenderer.DrawText(e.Graphics, _system.Watermark.Text, Font, ClientRectangle, Color.Gray, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraPrinting.Preview
    ''' <summary>The bar manager of a print preview: its bar items run their commands on its PrintControl.</summary>
    Public Class PrintBarManager
        Inherits Global.DevExpress.XtraBars.BarManager
        Private _control As Global.DevExpress.XtraPrinting.Control.PrintControl
        Public Property PreviewBar As Global.DevExpress.XtraBars.Bar
        Public Property ImageStream As Object
        Public Sub New()
        End Sub
        Public Sub New(container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub
        Public Property PrintControl As Global.DevExpress.XtraPrinting.Control.PrintControl
            Get
                Return _control
            End Get
            Set(value As Global.DevExpress.XtraPrinting.Control.PrintControl)
                _control = value
                If value IsNot Nothing Then value.Manager = Me
            End Set
        End Property
    End Class

    Public Class PreviewBar
        Inherits Global.DevExpress.XtraBars.Bar
    End Class

    Public Class PrintPreviewBarItem
        Inherits Global.DevExpress.XtraBars.BarButtonItem
        Public Property Command As PrintingSystemCommand
        Protected Overrides Sub OnClick(e As Global.DevExpress.XtraBars.ItemClickEventArgs)
            MyBase.OnClick(e)
            TryCast(Manager, PrintBarManager)?.PrintControl?.Execute(Command)
        End Sub
    End Class

    Public Class PrintPreviewBarCheckItem
        Inherits Global.DevExpress.XtraBars.BarCheckItem
        Public Property Command As PrintingSystemCommand
    End Class

    Public Class PrintPreviewSubItem
        Inherits Global.DevExpress.XtraBars.BarSubItem
        Public Property Command As PrintingSystemCommand
    End Class

    Public Class PrintPreviewStaticItem
        Inherits Global.DevExpress.XtraBars.BarStaticItem
        Public Property Type As String
    End Class

    Public Class ProgressBarEditItem
        Inherits Global.DevExpress.XtraBars.BarEditItem
    End Class

    Public Class ZoomBarEditItem
        Inherits Global.DevExpress.XtraBars.BarEditItem
    End Class

    Public Class ZoomTrackBarEditItem
        Inherits Global.DevExpress.XtraBars.BarEditItem
        Public Property Range As Integer()
    End Class

    Public Class PrintPreviewRepositoryItemComboBox
        Inherits Global.DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    End Class
End Namespace

' Stand-in for DevExpress Spreadsheet (not the real library): a workbook of sheets holding cell values and the
' formatting set on ranges, shown by SpreadsheetControl in a grid, saved through XtraPrinting's table writers
' (xls, xlsx, csv, pdf) and loaded from csv/text files.
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.Spreadsheet
    Public Enum DocumentFormat
        Undefined
        Xls
        Xlsx
        Csv
        Text
    End Enum
    Public Enum UnderlineType
        None
        [Single]
        [Double]
    End Enum
    Public Enum SpreadsheetHorizontalAlignment
        General
        Left
        Center
        Right
    End Enum
    Public Enum SpreadsheetVerticalAlignment
        Top
        Center
        Bottom
    End Enum
    Public Enum BorderLineStyle
        None
        Thin
        Medium
        Thick
    End Enum

    Public Class FillFormat
        Public Property BackgroundColor As Color = Color.Empty
    End Class
    Public Class SpreadsheetFont
        Public Property Color As Color = Color.Empty
        Public Property Name As String
        Public Property Size As Double
        Public Property Bold As Boolean
        Public Property Italic As Boolean
        Public Property UnderlineType As UnderlineType
    End Class
    Public Class AlignmentFormat
        Public Property Horizontal As SpreadsheetHorizontalAlignment
        Public Property Vertical As SpreadsheetVerticalAlignment
        Public Property WrapText As Boolean
    End Class
    Public Class BorderFormat
        Public Property LineStyle As BorderLineStyle
        Public Property Color As Color = Color.Empty
    End Class
    Public Class BordersFormat
        Public ReadOnly Property InsideVerticalBorders As New BorderFormat
        Public ReadOnly Property OutsideBorders As New BorderFormat
        Public Sub SetOutsideBorders(color As Color, style As BorderLineStyle)
            OutsideBorders.Color = color : OutsideBorders.LineStyle = style
        End Sub
    End Class
    ''' <summary>The formatting given to a range between BeginUpdateFormatting and EndUpdateFormatting.</summary>
    Public Class Formatting
        Public ReadOnly Property Fill As New FillFormat
        Public ReadOnly Property Font As New SpreadsheetFont
        Public ReadOnly Property Alignment As New AlignmentFormat
        Public ReadOnly Property Borders As New BordersFormat
    End Class

    ''' <summary>A block of cells of a sheet (0-based rows and columns).</summary>
    Public Class Range
        Protected ReadOnly Sheet As Worksheet
        Public ReadOnly Property TopRowIndex As Integer
        Public ReadOnly Property LeftColumnIndex As Integer
        Public ReadOnly Property BottomRowIndex As Integer
        Public ReadOnly Property RightColumnIndex As Integer
        Friend Sub New(sheet As Worksheet, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            Me.Sheet = sheet : TopRowIndex = r1 : LeftColumnIndex = c1 : BottomRowIndex = r2 : RightColumnIndex = c2
        End Sub
        ''' <summary>The value of the top-left cell; setting it writes that cell.</summary>
        Public Property Value As Object
            Get
                Return Sheet.GetValue(TopRowIndex, LeftColumnIndex)
            End Get
            Set(value As Object)
                Sheet.SetValue(TopRowIndex, LeftColumnIndex, value)
            End Set
        End Property
        Public Property RowHeight As Double
            Get
                Return Sheet.RowHeight(TopRowIndex)
            End Get
            Set(value As Double)
                For r = TopRowIndex To BottomRowIndex
                    Sheet.RowHeights(r) = value
                Next
            End Set
        End Property
        Public Function BeginUpdateFormatting() As Formatting
            Return New Formatting
        End Function
        Public Sub EndUpdateFormatting(f As Formatting)
            Sheet.Formats.Add(Tuple.Create(Me, f))
        End Sub
        ''' <summary>Fits the widths of the range's columns to their longest text.</summary>
        Public Sub AutoFitColumns()
            Sheet.Columns.AutoFit(LeftColumnIndex, RightColumnIndex)
        End Sub
    End Class

    Public Class Cell
        Inherits Range
        Friend Sub New(sheet As Worksheet, r As Integer, c As Integer)
            MyBase.New(sheet, r, c, r, c)
        End Sub
    End Class

    Public Class CellCollection
        Private ReadOnly _sheet As Worksheet
        Friend Sub New(sheet As Worksheet)
            _sheet = sheet
        End Sub
        Default Public ReadOnly Property Item(reference As String) As Cell
            Get
                Dim rg = _sheet.Range(reference)
                Return New Cell(_sheet, rg.TopRowIndex, rg.LeftColumnIndex)
            End Get
        End Property
    End Class

    Public Class Column
        Public Property Width As Double = -1
        Public Property NumberFormat As String = ""
    End Class

    Public Class ColumnCollection
        Private ReadOnly _sheet As Worksheet
        Private ReadOnly _columns As New List(Of Column)
        Friend Sub New(sheet As Worksheet)
            _sheet = sheet
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                While _columns.Count <= index
                    _columns.Add(New Column)
                End While
                Return _columns(index)
            End Get
        End Property
        ''' <summary>Inserts an empty column: every cell from it on moves one column right.</summary>
        Public Sub Insert(index As Integer)
            _sheet.Shift(0, index, 0, 1)
            If index <= _columns.Count Then _columns.Insert(index, New Column)
        End Sub
        Public Sub AutoFit(first As Integer, last As Integer)
            For c = first To last
                Dim longest = _sheet.ColumnTexts(c).Select(Function(t) t.Length).DefaultIfEmpty(0).Max()
                Item(c).Width = Math.Max(8, longest) * 7
            Next
        End Sub
    End Class

    Public Class RowCollection
        Private ReadOnly _sheet As Worksheet
        Friend Sub New(sheet As Worksheet)
            _sheet = sheet
        End Sub
        ''' <summary>Inserts empty rows: every cell from the row on moves down.</summary>
        Public Sub Insert(index As Integer, count As Integer)
            _sheet.Shift(index, 0, count, 0)
        End Sub
    End Class

    Public Class ShapeCollection
        Public ReadOnly Property Pictures As New List(Of Tuple(Of String, Range))
        Public Sub AddPicture(path As String, place As Range)
            Pictures.Add(Tuple.Create(path, place))
        End Sub
    End Class

    ''' <summary>A sheet: its cell values, row heights, merged ranges, frozen rows and range formatting.</summary>
    Public Class Worksheet
        Private ReadOnly _values As New Dictionary(Of Tuple(Of Integer, Integer), Object)
        Friend ReadOnly RowHeights As New Dictionary(Of Integer, Double)
        Friend ReadOnly Formats As New List(Of Tuple(Of Range, Formatting))
        Friend Owner As IWorkbook
        Public Property Name As String
        Public ReadOnly Property Cells As CellCollection
        Public ReadOnly Property Columns As ColumnCollection
        Public ReadOnly Property Rows As RowCollection
        Public ReadOnly Property Shapes As New ShapeCollection
        Public ReadOnly Property MergedRanges As New List(Of Range)
        Public Property FrozenRows As Integer

        Friend Sub New(name As String)
            Me.Name = name
            Cells = New CellCollection(Me) : Columns = New ColumnCollection(Me) : Rows = New RowCollection(Me)
        End Sub

        Default Public ReadOnly Property Item(reference As String) As Range
            Get
                Return Range(reference)
            End Get
        End Property

        ''' <summary>"B2" or "A1:C8", letters for the column and 1-based row numbers.</summary>
        Public Function Range(reference As String) As Range
            Dim parts = reference.Split(":"c)
            Dim a = ParseCell(parts(0)), b = ParseCell(parts(parts.Length - 1))
            Return New Range(Me, Math.Min(a.Item1, b.Item1), Math.Min(a.Item2, b.Item2), Math.Max(a.Item1, b.Item1), Math.Max(a.Item2, b.Item2))
        End Function

        ''' <summary>The letters of a 0-based column: 0 is A, 26 is AA.</summary>
        Friend Shared Function ColumnName(c As Integer) As String
            Dim n = ""
            c += 1
            While c > 0
                n = ChrW(65 + (c - 1) Mod 26) & n : c = (c - 1) \ 26
            End While
            Return n
        End Function

        Private Shared Function ParseCell(s As String) As Tuple(Of Integer, Integer)
            s = s.Trim().ToUpperInvariant()
            Dim col = 0, i = 0
            While i < s.Length AndAlso Char.IsLetter(s(i))
                col = col * 26 + (AscW(s(i)) - 64) : i += 1
            End While
            Return Tuple.Create(Integer.Parse(s.Substring(i)) - 1, col - 1)
        End Function

        Friend Function GetValue(r As Integer, c As Integer) As Object
            Dim v As Object = Nothing
            _values.TryGetValue(Tuple.Create(r, c), v)
            Return v
        End Function
        Friend Sub SetValue(r As Integer, c As Integer, v As Object)
            _values(Tuple.Create(r, c)) = v
            Owner?.Changed()
        End Sub
        Friend Function RowHeight(r As Integer) As Double
            Dim h As Double = 0
            Return If(RowHeights.TryGetValue(r, h), h, 0)
        End Function
        Friend Function ColumnTexts(c As Integer) As IEnumerable(Of String)
            Return _values.Where(Function(kv) kv.Key.Item2 = c).Select(Function(kv) Convert.ToString(kv.Value))
        End Function
        Friend Sub Shift(fromRow As Integer, fromCol As Integer, rows As Integer, cols As Integer)
            Dim moved = _values.Where(Function(kv) kv.Key.Item1 >= fromRow AndAlso kv.Key.Item2 >= fromCol).ToList()
            For Each kv In moved
                _values.Remove(kv.Key)
            Next
            For Each kv In moved
                _values(Tuple.Create(kv.Key.Item1 + rows, kv.Key.Item2 + cols)) = kv.Value
            Next
            Owner?.Changed()
        End Sub

        ''' <summary>The block from A1 to the last row and column holding a value.</summary>
        Public Function GetUsedRange() As Range
            If _values.Count = 0 Then Return New Range(Me, 0, 0, 0, 0)
            Return New Range(Me, 0, 0, _values.Keys.Max(Function(k) k.Item1), _values.Keys.Max(Function(k) k.Item2))
        End Function

        ''' <summary>Writes the table from the given cell: its column captions first when asked, then its rows.</summary>
        Public Sub Import(table As DataTable, addHeader As Boolean, firstRow As Integer, firstColumn As Integer)
            Dim r = firstRow
            If addHeader Then
                For c = 0 To table.Columns.Count - 1
                    _values(Tuple.Create(r, firstColumn + c)) = table.Columns(c).Caption
                Next
                r += 1
            End If
            For Each row As DataRow In table.Rows
                For c = 0 To table.Columns.Count - 1
                    _values(Tuple.Create(r, firstColumn + c)) = If(IsDBNull(row(c)), Nothing, row(c))
                Next
                r += 1
            Next
            Owner?.Changed()
        End Sub

        Public Sub MergeCells(rg As Range)
            MergedRanges.Add(rg)
        End Sub
        Public Sub FreezeRows(count As Integer)
            FrozenRows = count
        End Sub

        ''' <summary>The used block as text rows, for the writers and the grid.</summary>
        Friend Function ToTable() As XtraPrinting.ExportTable
            Dim t As New XtraPrinting.ExportTable With {.Title = Name}
            Dim used = GetUsedRange()
            For r = 0 To If(_values.Count = 0, -1, used.BottomRowIndex)
                Dim line As New List(Of String)
                For c = 0 To used.RightColumnIndex
                    Dim v = GetValue(r, c)
                    Dim f = Columns(c).NumberFormat
                    line.Add(If(TypeOf v Is Date AndAlso f <> "", CDate(v).ToString(f.Replace("mm", "MM")), Convert.ToString(v)))
                Next
                t.Rows.Add(line)
            Next
            Return t
        End Function
    End Class

    Public Class WorksheetCollection
        Inherits System.Collections.ObjectModel.Collection(Of Worksheet)
        Friend Owner As IWorkbook
        Public Overloads Function Add(name As String) As Worksheet
            Dim s As New Worksheet(name) With {.Owner = Owner}
            MyBase.Add(s)
            Return s
        End Function
    End Class

    Public Class DocumentHistory
        Public Property IsEnabled As Boolean = True
    End Class

    ''' <summary>The workbook: its sheets; BeginUpdate/EndUpdate hold back the display until the last EndUpdate.</summary>
    Public Class IWorkbook
        Private _updates As Integer
        Friend Event ContentChanged As EventHandler
        Public ReadOnly Property Worksheets As New WorksheetCollection
        Public ReadOnly Property History As New DocumentHistory
        Public Sub New()
            Worksheets.Owner = Me
            Worksheets.Add("Sheet1")
        End Sub
        Public Sub BeginUpdate()
            _updates += 1
        End Sub
        Public Sub EndUpdate()
            _updates = Math.Max(0, _updates - 1)
            Changed()
        End Sub
        Friend Sub Changed()
            If _updates = 0 Then RaiseEvent ContentChanged(Me, EventArgs.Empty)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraSpreadsheet
    Public Class SpreadsheetSaveOptions
        Public Property DefaultFileName As String = ""
    End Class
    Public Class SpreadsheetOptions
        Public ReadOnly Property Save As New SpreadsheetSaveOptions
    End Class

    ''' <summary>Shows the first sheet of its workbook in a grid; loads, saves and exports it.</summary>
    Public Class SpreadsheetControl
        Inherits Control
        Private ReadOnly _grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False}
        Public ReadOnly Property Document As New Spreadsheet.IWorkbook
        Public ReadOnly Property Options As New SpreadsheetOptions
        Public Sub New()
            Controls.Add(_grid)
            AddHandler Document.ContentChanged, Sub() ShowSheet()
        End Sub
        Public ReadOnly Property ActiveWorksheet As Spreadsheet.Worksheet
            Get
                Return Document.Worksheets(0)
            End Get
        End Property
        Private Sub ShowSheet()
            Dim t = ActiveWorksheet.ToTable()
            Dim cols = If(t.Rows.Count = 0, 0, t.Rows.Max(Function(r) r.Count))
            _grid.Rows.Clear() : _grid.Columns.Clear()
            For c = 0 To cols - 1
                _grid.Columns.Add("C" & c, Spreadsheet.Worksheet.ColumnName(c))
            Next
            For Each r In t.Rows
                _grid.Rows.Add(r.Cast(Of Object).ToArray())
            Next
        End Sub
        ''' <summary>Reads a csv or tab-separated text file into the first sheet.</summary>
        Public Sub LoadDocument(path As String)
            Dim sheet = ActiveWorksheet
            Dim sep = If(path.EndsWith(".csv", StringComparison.OrdinalIgnoreCase), ","c, ControlChars.Tab)
            Dim lines = IO.File.ReadAllLines(path)
            For r = 0 To lines.Length - 1
                Dim fields = lines(r).Split(sep)
                For c = 0 To fields.Length - 1
                    sheet.SetValue(r, c, fields(c))
                Next
            Next
        End Sub
        Public Sub SaveDocument(path As String)
            SaveDocument(path, If(path.EndsWith(".xlsx", StringComparison.OrdinalIgnoreCase), Spreadsheet.DocumentFormat.Xlsx, If(path.EndsWith(".csv", StringComparison.OrdinalIgnoreCase), Spreadsheet.DocumentFormat.Csv, Spreadsheet.DocumentFormat.Xls)))
        End Sub
        Public Sub SaveDocument(path As String, format As Spreadsheet.DocumentFormat)
            Dim t = ActiveWorksheet.ToTable()
            Select Case format
                Case Spreadsheet.DocumentFormat.Xlsx : t.WriteXlsx(path)
                Case Spreadsheet.DocumentFormat.Csv : t.WriteCsv(path)
                Case Spreadsheet.DocumentFormat.Text : t.WriteText(path)
                Case Else : t.WriteXls(path)
            End Select
        End Sub
        Public Sub ExportToPdf(path As String)
            ActiveWorksheet.ToTable().WritePdf(path)
        End Sub
    End Class
End Namespace

Namespace DevExpress.Data.Filtering
    ''' <summary>A filter condition, kept as the view's filter text.</summary>
    Public Class CriteriaOperator
        Public ReadOnly Property Text As String
        Public Sub New(text As String)
            Me.Text = text
        End Sub
        Public Shared Function Parse(text As String) As CriteriaOperator
            Return New CriteriaOperator(text)
        End Function
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class
    Public NotInheritable Class CriteriaToWhereClauseHelper
        Private Sub New()
        End Sub
        ''' <summary>The condition as a DataView row filter (the views keep their filters in that form).</summary>
        Public Shared Function GetDataSetWhere(criteria As CriteriaOperator) As String
            Return If(criteria?.Text, "")
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Design
    ''' <summary>Named appearance schemes for grids, read from an appearances xml file (its top elements' names).</summary>
    Public Class XAppearances
        Private ReadOnly _names As New List(Of String)
        Public Sub New(path As String)
            If IO.File.Exists(path) Then
                Dim doc = Xml.Linq.XDocument.Load(path)
                For Each e In doc.Root.Elements()
                    Dim n = If(e.Attribute("name")?.Value, e.Name.LocalName)
                    If Not _names.Contains(n) Then _names.Add(n)
                Next
            End If
        End Sub
        Public ReadOnly Property FormatNames As String()
            Get
                Return _names.ToArray()
            End Get
        End Property
        Public Property CurrentScheme As String
        Public Sub LoadScheme(name As String, view As Object)
            If _names.Contains(name) Then CurrentScheme = name
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraVerticalGrid.Design
    Public Class XAppearances
        Inherits DevExpress.XtraGrid.Design.XAppearances
        Public Sub New(path As String)
            MyBase.New(path)
        End Sub
    End Class
End Namespace

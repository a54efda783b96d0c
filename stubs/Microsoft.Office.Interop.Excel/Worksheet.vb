' Stand-in for Excel's Worksheet (not the real library): the sheet's cell values, row heights and column widths held in
' memory. Range takes an A1 reference ("A9", "A1:H8") or one or two Range objects; Cells is the whole sheet.
Namespace Microsoft.Office.Interop.Excel

    Public Class Worksheet

        Friend Const MaxRows As Integer = 1048576
        Friend Const MaxColumns As Integer = 16384

        Private ReadOnly _values As New Dictionary(Of (Row As Integer, Col As Integer), Object)
        Friend ReadOnly RowHeights As New Dictionary(Of Integer, Object)
        Friend ReadOnly ColumnWidths As New Dictionary(Of Integer, Object)

        Public Property AutoFilterMode As Boolean

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, MaxRows, MaxColumns)
            End Get
        End Property

        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Dim first = ToRange(Cell1)
                If Cell2 Is Nothing OrElse TypeOf Cell2 Is System.Reflection.Missing Then Return first
                Dim last = ToRange(Cell2)
                Return New Range(Me, Math.Min(first.Row1, last.Row1), Math.Min(first.Col1, last.Col1),
                                 Math.Max(first.Row2, last.Row2), Math.Max(first.Col2, last.Col2))
            End Get
        End Property

        ' The rows from the first to the last that hold a value, and likewise the columns (A1 when the sheet is empty).
        Public ReadOnly Property UsedRange As Range
            Get
                If _values.Count = 0 Then Return New Range(Me, 1, 1, 1, 1)
                Return New Range(Me, _values.Keys.Min(Function(k) k.Row), _values.Keys.Min(Function(k) k.Col),
                                 _values.Keys.Max(Function(k) k.Row), _values.Keys.Max(Function(k) k.Col))
            End Get
        End Property

        Private Function ToRange(cell As Object) As Range
            If TypeOf cell Is Range Then Return DirectCast(cell, Range)
            Dim parts = CStr(cell).Replace("$", "").Split(":"c)
            Dim first = ParseA1(parts(0))
            Dim last = ParseA1(parts(parts.Length - 1))
            Return New Range(Me, first.Row, first.Col, last.Row, last.Col)
        End Function

        Private Shared Function ParseA1(reference As String) As (Row As Integer, Col As Integer)
            Dim col = 0, i = 0
            reference = reference.Trim().ToUpperInvariant()
            While i < reference.Length AndAlso Char.IsLetter(reference(i))
                col = col * 26 + (AscW(reference(i)) - AscW("A"c) + 1)
                i += 1
            End While
            Return (CInt(reference.Substring(i)), col)
        End Function

        Friend Function GetValue(row As Integer, col As Integer) As Object
            Dim value As Object = Nothing
            _values.TryGetValue((row, col), value)
            Return value
        End Function

        Friend Sub SetValue(row As Integer, col As Integer, value As Object)
            If value Is Nothing OrElse TypeOf value Is String AndAlso CStr(value) = "" Then
                _values.Remove((row, col))
            Else
                _values((row, col)) = value
            End If
        End Sub

        ' Moves the cells of columns col1..col2 from row1 on down by the height of the inserted block.
        Friend Sub ShiftDown(row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            Dim height = row2 - row1 + 1
            Dim moved = _values.Where(Function(kv) kv.Key.Row >= row1 AndAlso kv.Key.Col >= col1 AndAlso kv.Key.Col <= col2).ToList()
            For Each kv In moved
                _values.Remove(kv.Key)
            Next
            For Each kv In moved
                _values((kv.Key.Row + height, kv.Key.Col)) = kv.Value
            Next
        End Sub

        ' The cells from A1 to the last used row and column, one line a row; fields holding the delimiter, a quote or a
        ' line break are quoted.
        Friend Function ToText(delimiter As Char) As String
            Dim text As New StringBuilder
            If _values.Count = 0 Then Return ""
            Dim lastRow = _values.Keys.Max(Function(k) k.Row)
            Dim lastCol = _values.Keys.Max(Function(k) k.Col)
            For row = 1 To lastRow
                For col = 1 To lastCol
                    If col > 1 Then text.Append(delimiter)
                    Dim field = Convert.ToString(GetValue(row, col))
                    If field.IndexOfAny({delimiter, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
                        field = """" & field.Replace("""", """""") & """"
                    End If
                    text.Append(field)
                Next
                text.AppendLine()
            Next
            Return text.ToString()
        End Function

    End Class

End Namespace

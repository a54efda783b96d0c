' Stand-in for Excel's Range (not the real library): a block of cells on an in-memory Worksheet. Cells(r, c) = value
' sets a cell, Cells(r, c) reads it back as a one-cell Range; Insert shifts the cells below down; RowHeight, ColumnWidth
' and Columns.AutoFit set the sheet's sizes. Font, Interior and borders hold the formatting they are given.
Namespace Microsoft.Office.Interop.Excel

    Public Class Range

        Friend ReadOnly Sheet As Worksheet
        Friend ReadOnly Row1, Col1, Row2, Col2 As Integer
        Private ReadOnly _countRows As Boolean
        Private _font As Font
        Private _interior As Interior
        Private ReadOnly _borders As New Dictionary(Of XlBordersIndex, Border)

        Public Property VerticalAlignment As Object
        Public Property HorizontalAlignment As Object
        Public Property WrapText As Object

        Friend Sub New(sheet As Worksheet, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer,
                       Optional countRows As Boolean = False)
            Me.Sheet = sheet
            Me.Row1 = row1
            Me.Col1 = col1
            Me.Row2 = row2
            Me.Col2 = col2
            _countRows = countRows
        End Sub

        Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
            Get
                Dim cell = CellOf(RowIndex, ColumnIndex)
                Return New Range(Sheet, cell.Row, cell.Col, cell.Row, cell.Col)
            End Get
            Set(value As Object)
                Dim cell = CellOf(RowIndex, ColumnIndex)
                Sheet.SetValue(cell.Row, cell.Col, value)
            End Set
        End Property

        Private Function CellOf(rowIndex As Object, columnIndex As Object) As (Row As Integer, Col As Integer)
            Dim col = If(columnIndex Is Nothing OrElse TypeOf columnIndex Is System.Reflection.Missing, 1, CInt(columnIndex))
            Return (Row1 + CInt(rowIndex) - 1, Col1 + col - 1)
        End Function

        Public ReadOnly Property Font As Font
            Get
                If _font Is Nothing Then _font = New Font
                Return _font
            End Get
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                If _interior Is Nothing Then _interior = New Interior
                Return _interior
            End Get
        End Property

        ' Borders without an index stands for the range's borders as a whole.
        Public ReadOnly Property Borders(Optional Index As XlBordersIndex = 0) As Border
            Get
                If Not _borders.ContainsKey(Index) Then _borders(Index) = New Border
                Return _borders(Index)
            End Get
        End Property

        Public Function BorderAround(Optional LineStyle As Object = Nothing, Optional Weight As XlBorderWeight = XlBorderWeight.xlThin,
                                     Optional ColorIndex As XlColorIndex = XlColorIndex.xlColorIndexAutomatic) As Object
            Dim around = Borders(XlBordersIndex.xlEdgeBottom)
            around.LineStyle = LineStyle
            around.Weight = Weight
            around.ColorIndex = ColorIndex
            Return True
        End Function

        Public Property RowHeight As Object
            Get
                Dim height As Object = Nothing
                Sheet.RowHeights.TryGetValue(Row1, height)
                Return height
            End Get
            Set(value As Object)
                For row = Row1 To Row2
                    Sheet.RowHeights(row) = value
                Next
            End Set
        End Property

        Public Property ColumnWidth As Object
            Get
                Dim width As Object = Nothing
                Sheet.ColumnWidths.TryGetValue(Col1, width)
                Return width
            End Get
            Set(value As Object)
                For col = Col1 To Col2
                    Sheet.ColumnWidths(col) = value
                Next
            End Set
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Sheet, Row1, Col1, Row2, Col2)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Sheet, Row1, Col1, Row2, Col2, True)
            End Get
        End Property

        Public ReadOnly Property EntireRow As Range
            Get
                Return New Range(Sheet, Row1, 1, Row2, Worksheet.MaxColumns)
            End Get
        End Property

        ' Rows.Count gives the number of rows, any other range its number of cells.
        Public ReadOnly Property Count As Integer
            Get
                Return If(_countRows, Row2 - Row1 + 1, (Row2 - Row1 + 1) * (Col2 - Col1 + 1))
            End Get
        End Property

        Public Function Insert(Optional Shift As Object = Nothing, Optional CopyOrigin As Object = Nothing) As Object
            Sheet.ShiftDown(Row1, Col1, Row2, Col2)
            Return True
        End Function

        ' Each column becomes as wide as the longest text in its cells within the range.
        Public Function AutoFit() As Object
            For col = Col1 To Col2
                Dim width = 0
                For row = Row1 To Row2
                    width = Math.Max(width, Convert.ToString(Sheet.GetValue(row, col)).Length)
                Next
                Sheet.ColumnWidths(col) = width + 1
            Next
            Return True
        End Function

        Public Function AutoFilter(Optional Field As Object = Nothing) As Object
            Sheet.AutoFilterMode = True
            Return True
        End Function

        Public Function [Select]() As Object
            Return True
        End Function

        ' Merge marks the range as merged (Across: each row on its own); its cells keep their values.
        Public Property MergeCells As Object
        Public Sub Merge(Optional Across As Object = Nothing)
            MergeCells = True
        End Sub

    End Class

    ' Stand-in for Excel's Font: holds what is set.
    Public Class Font
        Public Property Name As Object
        Public Property Size As Object
        Public Property Bold As Object
        Public Property Color As Object
        Public Property ColorIndex As Object
        Public Property FontStyle As Object
    End Class

    ' Stand-in for Excel's Interior: holds the fill colour and pattern.
    Public Class Interior
        Public Property Color As Object
        Public Property Pattern As Object
        Public Property ColorIndex As Object
    End Class

    ' Stand-in for Excel's Border: holds the line's style, weight and colour.
    Public Class Border
        Public Property LineStyle As Object
        Public Property Weight As Object
        Public Property ColorIndex As Object
    End Class

End Namespace

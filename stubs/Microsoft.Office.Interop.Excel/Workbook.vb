' Stand-in for Excel's Workbooks and Workbook (not the real library): a workbook is one sheet read from a delimited text
' file (tab-delimited when its first line holds a tab, else comma-delimited; with the double-quote qualifier, "..." fields
' may hold delimiters and "" stands for a quote). Save writes the cells back to the file in its own delimiter, SaveAs
' writes them as CSV to the new name.
Namespace Microsoft.Office.Interop.Excel

    Public Class Workbooks

        Private ReadOnly _books As New List(Of Workbook)

        Friend ReadOnly Property Active As Workbook
            Get
                Return If(_books.Count = 0, Nothing, _books(_books.Count - 1))
            End Get
        End Property

        Public Function Open(Filename As String) As Workbook
            Return Add(Filename, True)
        End Function

        Public Sub OpenText(Filename As String, Optional Origin As Object = Nothing, Optional StartRow As Object = Nothing,
                            Optional DataType As Object = Nothing,
                            Optional TextQualifier As XlTextQualifier = XlTextQualifier.xlTextQualifierDoubleQuote,
                            Optional Comma As Object = Nothing)
            Add(Filename, TextQualifier = XlTextQualifier.xlTextQualifierDoubleQuote,
                           If(StartRow Is Nothing OrElse TypeOf StartRow Is System.Reflection.Missing, 1, CInt(StartRow)))
        End Sub

        Private Function Add(filename As String, quoted As Boolean, Optional startRow As Integer = 1) As Workbook
            Dim book As New Workbook()
            book.Load(filename, quoted, startRow)
            book.Owner = Me
            _books.Add(book)
            Return book
        End Function

        Friend Sub Remove(book As Workbook)
            _books.Remove(book)
        End Sub

    End Class

    Public Class Workbook

        Friend Owner As Workbooks
        Friend ReadOnly Sheet As New Worksheet
        Private _path As String
        Private _delimiter As Char = ","c

        Friend Sub Load(filename As String, quoted As Boolean, startRow As Integer)
            _path = filename
            Dim lines = File.ReadAllLines(filename)
            If lines.Length > 0 AndAlso lines(0).Contains(vbTab) Then _delimiter = ControlChars.Tab
            Dim row = 1
            For i = startRow - 1 To lines.Length - 1
                Dim fields = SplitLine(lines(i), _delimiter, quoted)
                For col = 0 To fields.Count - 1
                    If fields(col) <> "" Then Sheet.SetValue(row, col + 1, fields(col))
                Next
                row += 1
            Next
        End Sub

        Private Shared Function SplitLine(line As String, delimiter As Char, quoted As Boolean) As List(Of String)
            Dim fields As New List(Of String)
            Dim field As New StringBuilder
            Dim inQuotes = False
            Dim i = 0
            While i < line.Length
                Dim ch = line(i)
                If quoted AndAlso ch = """"c Then
                    If inQuotes AndAlso i + 1 < line.Length AndAlso line(i + 1) = """"c Then
                        field.Append(""""c)
                        i += 1
                    Else
                        inQuotes = Not inQuotes
                    End If
                ElseIf ch = delimiter AndAlso Not inQuotes Then
                    fields.Add(field.ToString())
                    field.Clear()
                Else
                    field.Append(ch)
                End If
                i += 1
            End While
            fields.Add(field.ToString())
            Return fields
        End Function

        Public Sub Save()
            File.WriteAllText(_path, Sheet.ToText(_delimiter))
        End Sub

        Public Sub SaveAs(Filename As Object, Optional FileFormat As Object = Nothing)
            _path = CStr(Filename)
            _delimiter = ","c
            Save()
        End Sub

        Public Sub Close()
            If Owner IsNot Nothing Then Owner.Remove(Me)
        End Sub

        ' The workbook's macro project: its sheet's code module holds the lines added to it.
        Public ReadOnly Property VBProject As New VBProject

    End Class

    ' Stand-in for the workbook's VBA project: one component (the sheet's) with its code module.
    Public Class VBProject
        Public ReadOnly Property VBComponents As New VBComponents
    End Class

    ' The project's components, counted from 1 as Excel does.
    Public Class VBComponents
        Private ReadOnly _items As New List(Of VBComponent) From {New VBComponent}
        Default Public ReadOnly Property Item(Index As Object) As VBComponent
            Get
                Return _items(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class VBComponent
        Public ReadOnly Property CodeModule As New CodeModule
    End Class

    ' Holds the module's code lines: AddFromString appends a text's lines, DeleteLines removes Count lines from
    ' StartLine (both counted from 1).
    Public Class CodeModule
        Private ReadOnly _lines As New List(Of String)
        Public Sub AddFromString(Text As String)
            _lines.AddRange(Text.Split({vbCrLf, vbLf}, StringSplitOptions.None))
        End Sub
        Public Sub DeleteLines(StartLine As Integer, Optional Count As Integer = 1)
            _lines.RemoveRange(StartLine - 1, Count)
        End Sub
        Public ReadOnly Property CountOfLines As Integer
            Get
                Return _lines.Count
            End Get
        End Property
    End Class

End Namespace

' Stand-in for Microsoft.Office.Interop.Excel.Application (not the real Excel): an in-memory application whose
' Workbooks hold the opened files; Range, Cells and ActiveSheet act on the active workbook's sheet.
' CreateObject/GetObject("", "Excel.Application") find it by its ProgId.
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    Public Class Application

        Public ReadOnly Property Workbooks As Workbooks
        Public ReadOnly Property ActiveWindow As New Window
        Public Property Visible As Boolean
        Public Property DisplayFullScreen As Boolean
        Public Property DisplayAlerts As Boolean = True

        Public Sub New()
            Workbooks = New Workbooks()
        End Sub

        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return Workbooks.Active
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Object
            Get
                Return ActiveWorkbook.Sheet
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return ActiveWorkbook.Sheet.Cells
            End Get
        End Property

        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Return ActiveWorkbook.Sheet.Range(Cell1, Cell2)
            End Get
        End Property

        ' Quitting closes the workbooks still open, unsaved.
        Public Sub Quit()
            While ActiveWorkbook IsNot Nothing
                Workbooks.Remove(ActiveWorkbook)
            End While
        End Sub

    End Class

    ' Stand-in for Excel's Window: holds whether panes are frozen.
    Public Class Window
        Public Property FreezePanes As Boolean
    End Class

End Namespace

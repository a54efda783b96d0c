' Part of the stand-in for Microsoft.Office.Interop.Excel (not the real library): the enumeration members the client
' names, with Excel's own values.
Namespace Microsoft.Office.Interop.Excel

    Public Enum XlTextQualifier
        xlTextQualifierDoubleQuote = 1
    End Enum

    Public Enum XlTextParsingType
        xlDelimited = 1
    End Enum

    Public Enum XlInsertShiftDirection
        xlShiftDown = -4121
    End Enum

    Public Enum XlBorderWeight
        xlThin = 2
        xlMedium = -4138
    End Enum

    Public Enum XlColorIndex
        xlColorIndexAutomatic = -4105
    End Enum

    Public Enum XlBordersIndex
        xlEdgeBottom = 9
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Enum XlFileFormat
        xlWorkbookNormal = -4143
        xlOpenXMLWorkbookMacroEnabled = 52
    End Enum

    Public Enum XlVAlign
        xlVAlignCenter = -4108
    End Enum

    Public Enum XlHAlign
        xlHAlignCenter = -4108
    End Enum

    Public Enum Constants
        xlBoth = 1
        xlCenter = -4108
        xlNone = -4142
    End Enum

End Namespace

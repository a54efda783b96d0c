' Adds a late-bound fill helper to the report that reads a member of the passed object and calls a
' method on it with the text, table and field name.
Option Compare Text

Partial Class RptElmevexWelcome
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' CallByName resolves members at run time, so a missing member fails only when called; the
    ''' function always returns Nothing.
    ''' </summary>
    Public Function datafill(ByRef data_name As Object, ByVal data_text As String, ByVal field_name As String, ByVal moreport As Object, ByVal loData As DataTable, Optional ByVal motype As String = " ") As Object
        If motype = "" Then
            Dim loFill As Object = CallByName(data_name, "", CallType.Get)
            ' This branch passes a fourth argument, so the target method must accept four
            ' parameters.
            CallByName(loFill, "", CallType.Method, data_text, loData, field_name, "")
        ElseIf motype = "" Then
            Dim loFill As Object = CallByName(data_name, "", CallType.Get)
            CallByName(loFill, "", CallType.Method, data_text, loData, field_name)
        Else
            ' Any other motype, including the default, uses the three-argument call.
            Dim loFill As Object = CallByName(data_name, "", CallType.Get)
            CallByName(loFill, "", CallType.Method, data_text, loData, field_name)
        End If
        Return Nothing
    End Function
End Class

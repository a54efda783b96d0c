''' <summary>
''' Once the report finishes printing, shows its total page count in RptPageIndex.
''' </summary>
Public Class Rptexportdata
    Private Sub Rptexportdata_AfterPrint(sender As Object, e As EventArgs) Handles Me.AfterPrint
        RptPageIndex.Text = CStr(Pages.Count)
    End Sub
End Class

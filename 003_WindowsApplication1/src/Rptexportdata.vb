''' <summary>
''' After the report prints, writes its total page count into RptPageIndex's text.
''' </summary>
Public Class Rptexportdata

    Private Sub Rptexportdata_AfterPrint(sender As Object, e As EventArgs) Handles Me.AfterPrint
        Me.RptPageIndex.Text = Me.Pages.Count
    End Sub
End Class

''' <summary>
''' Whenever DevExpress raises XrLabel2's SummaryCalculated event, writes the calculated summary
''' value into ctxtTotal's text, prefixed with "Total Records : ".
''' </summary>
Public Class ReportUtirptIII
    Friend XrTableCell6 As Object

    Private Sub XrLabel2_SummaryCalculated(sender As Object, e As DevExpress.XtraReports.UI.TextFormatEventArgs) Handles XrLabel2.SummaryCalculated
        ctxtTotal.Text = "Total Records : " & e.Value.ToString()
    End Sub
End Class

' Blanks a report table cell before printing when its trimmed text is exactly "0".
Option Compare Text

Public Class rptstatusforbranch

    Private Sub XrTableCell1_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles XrTableCell1.BeforePrint
        ' Trimming first makes padded zeros such as " 0 " match too.
        If XrTableCell1.Text.ToString.Trim = "0" Then
            XrTableCell1.Text = " "
        End If

    End Sub
End Class

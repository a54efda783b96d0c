' Hides report table rows whose data cell is blank and, for filled rows, puts a resource-supplied
' caption in front of the cell value and sets a matching label caption, all inside DevExpress
' BeforePrint events. Most handlers serve two rows that share one cell and one label, so both rows
' show the same text.
Option Compare Text

Imports DevExpress.XtraReports.UI
Imports System.ComponentModel

Partial Public Class rptRENRIZALet

    Inherits DevExpress.XtraReports.UI.XtraReport

    Private Sub XrTableRow2_BeforePrint(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow2.BeforePrint
        ' The text is trimmed before the test, so a cell holding only spaces counts as blank;
        ' setting e.Cancel then skips the whole row instead of printing an empty line.
        If XrTableCell2.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' Trim(":") removes colons only at either end, so ": 5 days" becomes " 5 days"; the
            ' next line trims the leftover space before adding the prefix.
            XrTableCell2.Text = XrTableCell2.Text.ToString.Trim(":")
            XrTableCell2.Text = My_Resource_CommonMessage.msgLeaveStData + XrTableCell2.Text.ToString.Trim
            label2.Text = My_Resource_CommonMessage.msgLeaveSt

        End If
    End Sub

    Private Sub XrTableRow54_BeforePrint(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow54.BeforePrint, XrTableRow43.BeforePrint
        If XrTableCell1.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell1.Text = XrTableCell1.Text.ToString.Trim(":")
            XrTableCell1.Text = My_Resource_HR_Application.msgPayRange & XrTableCell1.Text.ToString.Trim
            label1.Text = My_Resource_Budget.msgPayRange

        End If
    End Sub
    ''' <summary>
    ''' Unlike the first two handlers, this one strips no colons, so a leading colon stays right
    ''' after the prefix.
    ''' </summary>
    Private Sub XrTableRow36_BeforePrint(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow36.BeforePrint, XrTableRow3.BeforePrint
        If XrTableCell3.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell3.Text = My_Resource_HR_Application.msgPayRange & XrTableCell3.Text.ToString.Trim

            label3.Text = My_Resource_Budget.msgProbationPeriod

        End If

    End Sub
    Private Sub XrTableRow37_BeforePrint(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow37.BeforePrint, XrTableRow4.BeforePrint

        If XrTableCell4.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell4.Text = My_Resource_HR_Application.msgPayRange & XrTableCell4.Text.ToString.Trim

            label4.Text = My_Resource_Budget.msgProbationPeriod

        End If

    End Sub

    Private Sub XrTableRow38_BeforePrint(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow38.BeforePrint, XrTableRow5.BeforePrint
        If XrTableCell5.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell5.Text = My_Resource_HR_Application.msgPayRange & XrTableCell5.Text.ToString.Trim

            label5.Text = My_Resource_Budget.msgProbationPeriod

        End If

    End Sub

End Class

' Hides empty detail rows of the address-change report and labels the rows that do print. Each
' BeforePrint handler serves two table rows but always inspects one fixed cell. If that cell is
' blank, the row is cancelled; otherwise the cell gets a caption prefix and a companion label gets
' its heading. One handler also sets two address flags by comparing new and old address cells.
Option Compare Text
Imports DevExpress.XtraReports.UI
Imports System.ComponentModel
Partial Public Class rptModifyAddress
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private Sub XrTableRow1_BeforePrint(sender As Object, e As CancelEventArgs) Handles XrTableRow34.BeforePrint, XrTableRow2.BeforePrint
        ' A cell holding only spaces also counts as empty, so the whole row is suppressed for
        ' whichever of the two handled rows is printing.
        If XrTableCell2.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' The StartsWith guard stops the prefix being added twice if the row prints again;
            ' StartsWith is case-sensitive, unlike the = tests that Option Compare Text governs.
            If Not XrTableCell2.Text.ToString.Trim.StartsWith("No. of Current Directors / Designated Partners: ") Then XrTableCell2.Text = "No. of Current Directors / Designated Partners: " & XrTableCell2.Text.ToString.Trim
            label2.Text = "Current Directors/Designated Partners:"
        End If
    End Sub
    Private Sub XrTableRow3_BeforePrint(sender As Object, e As CancelEventArgs) Handles XrTableRow54.BeforePrint, XrTableRow43.BeforePrint
        If XrTableCell1.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            If Not XrTableCell1.Text.ToString.Trim.StartsWith("Branch code: ") Then XrTableCell1.Text = "Branch code: " & XrTableCell1.Text.ToString.Trim
            label1.Text = "Branch code:"
        End If
        ' The flags are only ever set to True here. Under Option Compare Text, "Main St" and "MAIN
        ' ST" count as equal after trimming.
        If tblcellNewAdd1.Text.ToString.Trim = tblcellOldAdd1.Text.ToString.Trim Then bFlagAddress1 = True
        If tblcellCNewAdd1.Text.ToString.Trim = tblcellCOldAdd1.Text.ToString.Trim Then bFlagAddress2 = True
    End Sub
    Private Sub XrTableRow4_BeforePrint(sender As Object, e As CancelEventArgs) Handles XrTableRow36.BeforePrint, XrTableRow3.BeforePrint
        If XrTableCell3.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' For example, " Manager " becomes "Designation: Manager"; the three Designation
            ' handlers differ only in which cell and label they touch.
            If Not XrTableCell3.Text.ToString.Trim.StartsWith("Designation: ") Then XrTableCell3.Text = "Designation: " & XrTableCell3.Text.ToString.Trim
            label3.Text = "Designation:"
        End If
    End Sub
    Private Sub XrTableRow5_BeforePrint(sender As Object, e As CancelEventArgs) Handles XrTableRow37.BeforePrint, XrTableRow4.BeforePrint
        If XrTableCell4.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            If Not XrTableCell4.Text.ToString.Trim.StartsWith("Designation: ") Then XrTableCell4.Text = "Designation: " & XrTableCell4.Text.ToString.Trim
            label4.Text = "Designation:"
        End If
    End Sub
    Private Sub XrTableRow6_BeforePrint(sender As Object, e As CancelEventArgs) Handles XrTableRow38.BeforePrint, XrTableRow5.BeforePrint
        If XrTableCell5.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            If Not XrTableCell5.Text.ToString.Trim.StartsWith("Designation: ") Then XrTableCell5.Text = "Designation: " & XrTableCell5.Text.ToString.Trim
            label5.Text = "Designation:"
        End If
    End Sub
End Class

' Hides or fills in route-detail rows of a DevExpress report just before each row prints. Every
' row event handler except one checks one data cell: if it is blank after trimming, it cancels the
' row so it is not printed. Otherwise it rewrites that cell with a "Destination", "Source Airport"
' or "Handling Instructions" prefix and sets a paired label to "to", "from" or "No". Most handlers
' are attached to two rows, and those two rows share the same cell and label.
Option Compare Text
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Imports DevExpress.XtraRichEdit
Partial Public Class rptLDClosureLet
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Destination pattern: colons are stripped from the ends of the text, then whitespace, and the
    ''' prefix is joined with no separator.
    ''' </summary>
    Private Sub XrTableRow2_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow2.BeforePrint
        Dim colon() As Char = {":"}
        ' Trim removes only whitespace, so text made only of spaces cancels the row, but text that
        ' is just ":" passes this check and prints as the prefix alone.
        If XrTableCell2.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' For ": JFK", Trim(colon) gives " JFK", Trim gives "JFK", and the cell becomes
            ' "DestinationJFK". For " :JFK" the leading space shields the colon from Trim(colon),
            ' so the result is "Destination:JFK".
            XrTableCell2.Text = XrTableCell2.Text.ToString.Trim(colon) : XrTableCell2.Text = "Destination" & XrTableCell2.Text.ToString.Trim
            ' The label is written only on this branch, so when the row is cancelled it keeps its
            ' designed text.
            label2.Text = "to"
        End If
    End Sub

    ''' <summary>
    ''' Both rows share XrTableCell1 and label1, so the same blank test decides whether each of them
    ''' prints.
    ''' </summary>
    Private Sub XrTableRow43_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow43.BeforePrint, XrTableRow54.BeforePrint
        Dim colon() As Char = {":"}
        If XrTableCell1.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell1.Text = XrTableCell1.Text.ToString.Trim(colon) : XrTableCell1.Text = "Handling Instructions" & XrTableCell1.Text.ToString.Trim
            label1.Text = "No"
        End If
    End Sub

    ''' <summary>
    ''' Source Airport pattern: unlike the destination handlers, colons are not stripped, so any
    ''' colon in the data stays in the output.
    ''' </summary>
    Private Sub XrTableRow36_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow36.BeforePrint, XrTableRow3.BeforePrint
        If XrTableCell3.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell3.Text = "Source Airport" & XrTableCell3.Text.ToString.Trim
            label3.Text = "from"
        End If
    End Sub

    Private Sub XrTableRow37_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow37.BeforePrint, XrTableRow4.BeforePrint
        If XrTableCell4.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell4.Text = "Source Airport" & XrTableCell4.Text.ToString.Trim
            label4.Text = "from"
        End If
    End Sub

    Private Sub XrTableRow38_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow38.BeforePrint, XrTableRow5.BeforePrint
        If XrTableCell5.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell5.Text = "Source Airport" & XrTableCell5.Text.ToString.Trim()
            label5.Text = "from"
        End If
    End Sub

    ''' <summary>
    ''' The composite value is built from two cells, but only XrTableCell7 is tested for blankness.
    ''' </summary>
    Private Sub XrTableRow39_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow39.BeforePrint, XrTableRow7.BeforePrint
        If XrTableCell7.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' For "LHR" and a blank XrTableCell6, the result is "Source AirportLHR/", with the
            ' slash kept even though nothing follows it.
            XrTableCell7.Text = "Source Airport" & XrTableCell7.Text.ToString.Trim() & "/" & XrTableCell6.Text.ToString.Trim()
            label7.Text = "from"
        End If
    End Sub

    Private Sub XrTableRow40_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow40.BeforePrint, XrTableRow8.BeforePrint
        If XrTableCell8.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell8.Text = "Source Airport" & XrTableCell8.Text.ToString.Trim()
            label8.Text = "from"
        End If
    End Sub

    Private Sub XrTableRow41_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow41.BeforePrint, XrTableRow9.BeforePrint
        Dim colon() As Char = {":"}
        If XrTableCell9.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell9.Text = XrTableCell9.Text.ToString.Trim(colon)
            XrTableCell9.Text = "Destination" & XrTableCell9.Text.ToString.Trim
            label9.Text = "to"
        End If
    End Sub

    Private Sub XrTableRow42_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow42.BeforePrint, XrTableRow10.BeforePrint
        If XrTableCell10.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell10.Text = "Source Airport" & XrTableCell10.Text.ToString.Trim
            label10.Text = "from"
        End If
    End Sub

    Private Sub XrTableRow44_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow44.BeforePrint, XrTableRow12.BeforePrint
        If XrTableCell12.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell12.Text = "Source Airport" & XrTableCell12.Text.ToString.Trim
            label12.Text = "from"
        End If
    End Sub

    ''' <summary>
    ''' These two rows are suppressed unconditionally, whatever their cells contain, so no cell or
    ''' label is updated for them.
    ''' </summary>
    Private Sub XrTableRow45_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow45.BeforePrint, XrTableRow13.BeforePrint
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Same composite shape as the rows 39 and 7 handler. Only XrTableCell14 gates the row, and
    ''' XrTableCell13 is appended after "/" whether or not it is blank.
    ''' </summary>
    Private Sub XrTableRow46_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow46.BeforePrint, XrTableRow14.BeforePrint
        If XrTableCell14.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' For XrTableCell14 = " CDG " and XrTableCell13 = "T2", the cell becomes "Source
            ' AirportCDG/T2".
            XrTableCell14.Text = "Source Airport" & XrTableCell14.Text.ToString.Trim & "/" & XrTableCell13.Text.ToString.Trim
            label14.Text = "from"
        End If
    End Sub

    Private Sub XrTableRow47_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow47.BeforePrint, XrTableRow15.BeforePrint
        If XrTableCell15.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell15.Text = "Source Airport" & XrTableCell15.Text.ToString.Trim
            label15.Text = "from"
        End If
    End Sub

    ''' <summary>
    ''' Colon-trimming destination handler with the same steps as the rows 41 and 9 handler, split
    ''' over two assignments so that the colon trim finishes before the whitespace trim.
    ''' </summary>
    Private Sub XrTableRow48_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow48.BeforePrint, XrTableRow16.BeforePrint
        Dim colon() As Char = {":"}
        If XrTableCell16.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell16.Text = XrTableCell16.Text.ToString.Trim(colon)
            XrTableCell16.Text = "Destination" & XrTableCell16.Text.ToString.Trim
            label16.Text = "to"
        End If
    End Sub

    ''' <summary>
    ''' Same destination logic for XrTableCell17 and label17; an empty or whitespace-only cell hides
    ''' both rows.
    ''' </summary>
    Private Sub XrTableRow49_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow49.BeforePrint, XrTableRow17.BeforePrint
        Dim colon() As Char = {":"}
        If XrTableCell17.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell17.Text = XrTableCell17.Text.ToString.Trim(colon)
            XrTableCell17.Text = "Destination" & XrTableCell17.Text.ToString.Trim
            label17.Text = "to"
        End If
    End Sub
End Class

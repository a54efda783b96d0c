' Decides at print time which table rows and labels appear, and rewrites some cell and label text
' just before it is rendered. Each BeforePrint handler either sets e.Cancel to hide its control
' when the source text is blank or adds a fixed prefix to the text. Several handlers serve two
' rows but always read and rewrite one cell, so that cell's blankness decides both rows. The two
' rich-text controls load RTF files named from the trimmed text of xrlblfirmno, so that label must
' hold its value by the time they print. Option Compare Text makes the string equality tests here
' case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraReports.UI
Imports System.IO
Imports System.Math

Partial Public Class rptMofificationLet
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private Sub XrTableRow19_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow51.BeforePrint, XrTableRow19.BeforePrint
        ' A blank cell hides the whole row. Otherwise the trimmed text gets a fixed prefix, and
        ' the companion label is set to match.
        If XrTableCell19.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell19.Text = "Las" + XrTableCell19.Text.ToString.Trim
            label19.Text = " Las"
        End If
    End Sub
    Private Sub XrTableRow20_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow52.BeforePrint, XrTableRow20.BeforePrint
        If XrTableCell20.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' Unlike the neighbouring handlers, this one sets the companion label to different
            ' text from the cell's prefix.
            XrTableCell20.Text = "Las" + XrTableCell20.Text.ToString.Trim
            label20.Text = " " + "atenção:"

        End If
    End Sub

    Private Sub XrTableRow23_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow53.BeforePrint, XrTableRow23.BeforePrint
        If XrTableCell23.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell23.Text = "Las" + XrTableCell23.Text.ToString.Trim
            label23.Text = " Las"
        End If
    End Sub

    Private Sub XrTableRow25_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow25.BeforePrint
        ' The row is hidden only when both the old and new values are blank. If either side has
        ' text, the row prints so the change can be read side by side.
        If Me.tblcellOldAdd1.Text.ToString.Trim = "" And Me.tblcellNewAdd1.Text.ToString.Trim = "" Then
            e.Cancel = True
        End If
    End Sub

    Private Sub XrTableRow27_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow27.BeforePrint
        If Me.tblcellOldAdd2.Text.ToString.Trim = "" And Me.tblcellNewAdd2.Text.ToString.Trim = "" Then
            e.Cancel = True
        End If
    End Sub

    Private Sub XrTableRow29_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow29.BeforePrint
        If Me.tblcellOldAdd3.Text.ToString.Trim = "" And Me.tblcellNewAdd3.Text.ToString.Trim = "" Then
            e.Cancel = True
        End If
    End Sub

    Private Sub XrTableRow31_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow31.BeforePrint
        If Me.tblcellOldCity.Text.ToString.Trim = "" And Me.tblcellNewCity.Text.ToString.Trim = "" Then
            e.Cancel = True
        End If
    End Sub

    Private Sub XrTableRow35_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow35.BeforePrint
        ' This row is hidden only if every one of the four old/new pairs checked by rows 25, 27,
        ' 29 and 31 is blank. In that case all of those rows are hidden as well.
        If Me.tblcellOldAdd1.Text.ToString.Trim = "" And Me.tblcellNewAdd1.Text.ToString.Trim = "" And Me.tblcellOldAdd2.Text.ToString.Trim = "" And Me.tblcellNewAdd2.Text.ToString.Trim = "" And Me.tblcellOldAdd3.Text.ToString.Trim = "" And Me.tblcellNewAdd3.Text.ToString.Trim = "" And Me.tblcellOldCity.Text.ToString.Trim = "" And Me.tblcellNewCity.Text.ToString.Trim = "" Then
            e.Cancel = True
        End If
    End Sub

    Private Sub XrTableRow33_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow33.BeforePrint, XrTableRow56.BeforePrint
        If XrTableCell22.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' Trim(":") strips only leading and trailing colons, not spaces. Substring(0, 10) then
            ' needs at least ten characters left, or it throws. For example, "abcdefghijkl:"
            ' becomes "abcdefghijkl" and then "Lasabcdefghij".
            XrTableCell22.Text = XrTableCell22.Text.ToString.Trim(":")
            XrTableCell22.Text = "Las" + XrTableCell22.Text.ToString.Substring(0, 10)
            label22.Text = " Las"
        End If
    End Sub

    Private Sub XrTableRow22_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow22.BeforePrint, XrTableRow55.BeforePrint
        If XrTableCell21.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' Surrounding colons are stripped first and whitespace second, so a value like " x:"
            ' keeps its leading space until the second Trim.
            XrTableCell21.Text = XrTableCell21.Text.ToString.Trim(":")
            XrTableCell21.Text = "Las" + XrTableCell21.Text.ToString.Trim
            label21.Text = " Las"
        End If
    End Sub

    Private Sub XrTableRow57_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow57.BeforePrint, XrTableRow58.BeforePrint
        If XrTableCell25.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell25.Text = XrTableCell25.Text.ToString.Trim(":")
            XrTableCell25.Text = "Las" + XrTableCell25.Text.ToString.Trim
            label44.Text = " Las"
        End If
    End Sub

    Private Sub XrTableRow21_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow21.BeforePrint
        ' This row is suppressed unconditionally, whatever its contents.
        e.Cancel = True
    End Sub

    Private Sub rchtxtmatter_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles rchtxtmatter.BeforePrint
        Dim footer_name As String
        ' The firm number picks the body file. For a firm text of "12", the path is
        ' AppPath\Footer\footer_12.rtf, and a missing file falls back to footer_891.rtf.
        footer_name = xrlblfirmno.Text.ToString.Trim
        If System.IO.File.Exists(AppPath + "\Footer\footer_" + footer_name + ".rtf") Then
            rchtxtmatter.LoadFile(AppPath + "\Footer\footer_" + footer_name + ".rtf", DevExpress.XtraReports.UI.XRRichTextStreamType.RtfText)
        Else
            rchtxtmatter.LoadFile(AppPath + "\Footer\footer_891.rtf", DevExpress.XtraReports.UI.XRRichTextStreamType.RtfText)
        End If
    End Sub

    Private Sub rchtxtFooter_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles rchtxtFooter.BeforePrint
        Dim footer_name As String
        footer_name = xrlblfirmno.Text.ToString.Trim
        ' Here the suffix "1.rtf" is appended directly. Firm text "12" looks for footer_121.rtf,
        ' and the fallback file name follows a different pattern from the firm-specific one.
        If System.IO.File.Exists(AppPath + "\Footer\footer_" + footer_name + "1.rtf") Then
            rchtxtFooter.LoadFile(AppPath + "\Footer\footer_" + footer_name + "1.rtf", DevExpress.XtraReports.UI.XRRichTextStreamType.RtfText)
        Else
            rchtxtFooter.LoadFile(AppPath + "\Footer\footer_891_1.rtf", DevExpress.XtraReports.UI.XRRichTextStreamType.RtfText)
        End If

    End Sub

    Private Sub xrlblfirmno_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles xrlblfirmno.AfterPrint
        Dim footer_name As String
        footer_name = xrlblfirmno.Text.ToString.Trim
    End Sub

    Private Sub xrlblCompanyHeader_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles xrlblCompanyHeader.BeforePrint
        ' An empty header is filled from program, so the label never prints blank unless program
        ' itself is empty.
        If xrlblCompanyHeader.Text.Trim = "" Then
            xrlblCompanyHeader.Text = program
        End If
    End Sub
    Private Sub xrlblcompanyadd1_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles xrlblcompanyadd2.BeforePrint, xrlblcompanyadd1.BeforePrint, xrlblcompanyadd3.BeforePrint
        ' sender is typed Object, so .text is resolved by late binding at run time. One handler
        ' hides whichever of the three address labels raised the event when its text is empty.
        If sender.text = String.Empty Then
            e.Cancel = True
        End If
    End Sub

End Class

' Formats the optional lines of a DevExpress letter report and loads its rich-text header and
' footer. Most handlers serve a pair of table rows and test one cell. If that cell is blank after
' trimming, the row is cancelled and not printed. Otherwise the cell text is rewritten with a
' prefix such as "( ", "b. " or ": ", and a matching label is filled with spaces. The last two
' handlers load the letter body and signature RTF from GLOBAL_COMPROOT\AppImages, preferring a
' file named with the firm number from xrlblfirmno.
Option Compare Text

Partial Public Class rptRENRIZALet
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private Sub XrTableRow39_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow39.BeforePrint, XrTableRow7.BeforePrint
        ' A value made only of whitespace counts as empty, so the row is hidden. Setting e.Cancel
        ' suppresses printing of the row for this pass only.
        If XrTableCell7.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' Combines two cells into one line, e.g. cell 7 " 3 " and cell 6 " abc " become "( 3 )
            ' abc". The result replaces the cell's Text, so running again on the same text would
            ' wrap it a second time.
            XrTableCell7.Text = "( " & XrTableCell7.Text.ToString.Trim & " ) " & XrTableCell6.Text.ToString.Trim
            ' The label is blanked with spaces only when the row prints. A cancelled row leaves
            ' the label untouched.
            label7.Text = "                                                                "
        End If
    End Sub

    Private Sub XrTableRow40_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow40.BeforePrint, XrTableRow8.BeforePrint
        If XrTableCell8.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' Only an opening parenthesis is added, e.g. "x" becomes "( x". No closing one
            ' follows.
            XrTableCell8.Text = "( " & XrTableCell8.Text.ToString.Trim
            label8.Text = "                                                                "
        End If
    End Sub

    Private Sub XrTableRow41_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow41.BeforePrint, XrTableRow9.BeforePrint
        If XrTableCell9.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' Trim(":"c) strips colons from both ends but not spaces, e.g. ":: 5 :" becomes " 5 ".
            ' A space before a colon stops it, so " :x" stays as is.
            XrTableCell9.Text = XrTableCell9.Text.ToString.Trim(":"c)
            ' The whitespace trim comes after the colon trim, so " 5 " becomes ": 5", and " :x"
            ' ends as ": :x". Swapping the two steps would change which colons survive.
            XrTableCell9.Text = ": " & XrTableCell9.Text.ToString.Trim
            label9.Text = "      "
        End If
    End Sub

    Private Sub XrTableRow42_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow42.BeforePrint, XrTableRow10.BeforePrint
        If XrTableCell10.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell10.Text = "( " & XrTableCell10.Text.ToString.Trim
            label10.Text = "                                                                "
        End If
    End Sub

    Private Sub XrTableRow43_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow43.BeforePrint, XrTableRow11.BeforePrint
        If XrTableCell11.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' Prefixes a fixed "b. " marker, e.g. "text" becomes "b. text".
            XrTableCell11.Text = "b. " & XrTableCell11.Text.ToString.Trim
            label11.Text = "                                                                "
        End If
    End Sub

    Private Sub XrTableRow44_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow44.BeforePrint, XrTableRow12.BeforePrint
        If XrTableCell12.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell12.Text = "( " & XrTableCell12.Text.ToString.Trim
            label12.Text = "                                                                "
        End If
    End Sub

    Private Sub XrTableRow45_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow45.BeforePrint, XrTableRow13.BeforePrint
        ' These two rows are cancelled unconditionally, so they never print whatever their cells
        ' hold.
        e.Cancel = True
    End Sub

    Private Sub XrTableRow46_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow46.BeforePrint, XrTableRow14.BeforePrint
        If XrTableCell14.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' Same pattern as the cell 7 handler, but combining cells 14 and 13, e.g. "2" and "q"
            ' give "( 2 ) q".
            XrTableCell14.Text = "( " & XrTableCell14.Text.ToString.Trim & " ) " & XrTableCell13.Text.ToString.Trim
            label14.Text = "                                                                "
        End If
    End Sub

    Private Sub XrTableRow47_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow47.BeforePrint, XrTableRow15.BeforePrint
        If XrTableCell15.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' Adds only an opening parenthesis, as with cells 8, 10 and 12.
            XrTableCell15.Text = "( " & XrTableCell15.Text.ToString.Trim
            label15.Text = "                                                                "
        End If
    End Sub

    Private Sub XrTableRow48_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow48.BeforePrint, XrTableRow16.BeforePrint
        If XrTableCell16.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' Same colon-then-space trim as cell 9. Only the number of spaces written to label16
            ' differs.
            XrTableCell16.Text = XrTableCell16.Text.ToString.Trim(":"c)
            XrTableCell16.Text = ": " & XrTableCell16.Text.ToString.Trim
            label16.Text = "                              "
        End If
    End Sub

    Private Sub XrTableRow49_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow49.BeforePrint, XrTableRow17.BeforePrint
        If XrTableCell17.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' Same colon handling. The label gets a shorter run of spaces than in neighbouring
            ' handlers.
            XrTableCell17.Text = XrTableCell17.Text.ToString.Trim(":"c)
            XrTableCell17.Text = ": " & XrTableCell17.Text.ToString.Trim
            label17.Text = "        "
        End If
    End Sub

    Private Sub XrTableRow50_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow50.BeforePrint, XrTableRow18.BeforePrint
        If XrTableCell18.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell18.Text = XrTableCell18.Text.ToString.Trim(":"c)
            XrTableCell18.Text = ": " & XrTableCell18.Text.ToString.Trim
            label18.Text = "                              "
        End If
    End Sub

    Private Sub XrTableRow51_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow51.BeforePrint, XrTableRow19.BeforePrint
        If XrTableCell19.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell19.Text = XrTableCell19.Text.ToString.Trim(":"c)
            XrTableCell19.Text = ": " & XrTableCell19.Text.ToString.Trim
            label19.Text = "                             "
        End If
    End Sub

    Private Sub XrTableRow52_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow52.BeforePrint, XrTableRow20.BeforePrint
        If XrTableCell20.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell20.Text = XrTableCell20.Text.ToString.Trim(":"c)
            XrTableCell20.Text = ": " & XrTableCell20.Text.ToString.Trim
            label20.Text = "      "
        End If
    End Sub

    Private Sub XrTableRow53_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow53.BeforePrint, XrTableRow23.BeforePrint
        If XrTableCell23.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' Same colon handling, applied to cell 23 for rows 53 and 23.
            XrTableCell23.Text = XrTableCell23.Text.ToString.Trim(":"c)
            XrTableCell23.Text = ": " & XrTableCell23.Text.ToString.Trim
            label23.Text = "                                                      "
        End If
    End Sub

    Private Sub XrTableRow56_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow56.BeforePrint, XrTableRow33.BeforePrint
        If XrTableCell22.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell22.Text = XrTableCell22.Text.ToString.Trim(":"c)
            ' No whitespace trim here. After the colon trim the text is cut to its first 10
            ' characters, so leading spaces count toward the 10. For example, ":abcdefghijkl"
            ' gives ": abcdefghij". Math.Min keeps Substring in range for short text, so "abc"
            ' gives ": abc".
            XrTableCell22.Text = ": " & XrTableCell22.Text.ToString.Substring(0, Math.Min(10, XrTableCell22.Text.ToString.Length))
            label22.Text = "              "
        End If
    End Sub

    Private Sub XrTableRow22_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow22.BeforePrint, XrTableRow55.BeforePrint
        If XrTableCell21.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' Cell 21 drives rows 22 and 55 with the usual colon-then-space trim.
            XrTableCell21.Text = XrTableCell21.Text.ToString.Trim(":"c)
            XrTableCell21.Text = ": " & XrTableCell21.Text.ToString.Trim
            label21.Text = "             "
        End If
    End Sub

    Private Sub XrTableRow57_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow57.BeforePrint, XrTableRow58.BeforePrint
        If XrTableCell25.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell25.Text = XrTableCell25.Text.ToString.Trim(":"c)
            XrTableCell25.Text = ": " & XrTableCell25.Text.ToString.Trim
            ' The label blanked for cell 25 is label44, not a label numbered like the cell.
            label44.Text = "         "
        End If
    End Sub

    Private Sub XrTableRow21_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow21.BeforePrint
        ' Row 21 has its own handler and is always hidden.
        e.Cancel = True
    End Sub

    Private Sub rchtxtmatter_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles rchtxtmatter.BeforePrint
        ' The firm number is the trimmed text of the xrlblfirmno label, so that label must hold
        ' its value by the time this band prints. For example, "7" selects bslletheadmatter7.rtf.
        Dim firmno As String = xrlblfirmno.Text.ToString.Trim
        ' Only the firm-specific file is checked for existence. When it is absent, the shared
        ' bslletheadmatter.rtf is loaded instead. With an empty firm number both names are the
        ' same file.
        If IO.File.Exists(GLOBAL_COMPROOT & "\AppImages\bslletheadmatter" & firmno & ".rtf") Then
            ' Loaded as RTF text into the rich-text control, replacing its content each time the
            ' control prints.
            rchtxtmatter.LoadFile(GLOBAL_COMPROOT & "\AppImages\bslletheadmatter" & firmno & ".rtf", DevExpress.XtraReports.UI.XRRichTextStreamType.RtfText)
        Else
            rchtxtmatter.LoadFile(GLOBAL_COMPROOT & "\AppImages\bslletheadmatter.rtf", DevExpress.XtraReports.UI.XRRichTextStreamType.RtfText)
        End If
    End Sub

    Private Sub rchtxtFooter_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles rchtxtFooter.BeforePrint
        ' Reads the same firm-number label as the header handler, so header and signature follow
        ' the same firm.
        Dim firmno As String = xrlblfirmno.Text.ToString.Trim
        ' Looks for bsllsignature plus the firm number, e.g. bsllsignature7.rtf, before falling
        ' back to the shared signature file.
        If IO.File.Exists(GLOBAL_COMPROOT & "\AppImages\bsllsignature" & firmno & ".rtf") Then
            rchtxtFooter.LoadFile(GLOBAL_COMPROOT & "\AppImages\bsllsignature" & firmno & ".rtf", DevExpress.XtraReports.UI.XRRichTextStreamType.RtfText)
        Else
            rchtxtFooter.LoadFile(GLOBAL_COMPROOT & "\AppImages\bsllsignature.rtf", DevExpress.XtraReports.UI.XRRichTextStreamType.RtfText)
        End If
    End Sub

End Class

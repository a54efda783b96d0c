' Fills in the closure letter report at print time through BeforePrint handlers; Option Compare
' Text makes its string comparisons case-insensitive. Most detail rows are hidden when their value
' cell is blank. Otherwise the value is reduced to a single leading colon and the row's caption is
' set. The shared mncloseindex value picks which RTF matter and footer files load from the records
' folder, which rows print and which label wording applies. When it is 20, the complaint and firm
' numbers taken from the labels into msTIME and msfirm filter moDatatable into a four-column grid.
Option Compare Text

Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Parameters
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Mask.Design

Partial Public Class rptLDClosureLet
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Holds the trimmed xrlblfirmno text. The xrlblcomclno print handlers write it, and
    ''' XrTableRow6_BeforePrint reads it as the cl_achno filter value.
    ''' </summary>
    Dim msfirm As String
    ''' <summary>
    ''' Holds the trimmed xrlblcomclno text, which XrTableRow6_BeforePrint uses as the cl_compclno
    ''' filter value.
    ''' </summary>
    Dim msTIME As String

    ''' <summary>
    ''' One handler serves two rows, so a blank or whitespace-only firm code cell cancels whichever
    ''' of those rows is printing.
    ''' </summary>
    Private Sub XrTableCell18_BeforePrint(sender As Object, e As CancelEventArgs) Handles XrTableRow50.BeforePrint, XrTableRow18.BeforePrint
        If XrTableCell18.Text.ToString.Trim = String.Empty Then
            e.Cancel = True

        Else
            ' Colons are stripped from both ends before one is added back. A bound value of
            ' '::ABC' therefore prints as ':ABC' rather than gaining another colon.
            XrTableCell18.Text = XrTableCell18.Text.ToString.Trim(":")
            XrTableCell18.Text = ":" + XrTableCell18.Text.ToString.Trim
            label18.Text = "Firm Code"
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the firm code handler: a blank mobile number suppresses both attached rows,
    ''' otherwise the value gets one leading colon.
    ''' </summary>
    Private Sub XrTableCell19_BeforePrint(sender As Object, e As CancelEventArgs) Handles XrTableRow51.BeforePrint, XrTableRow19.BeforePrint
        If XrTableCell19.Text.ToString.Trim = String.Empty Then
            e.Cancel = True

        Else
            XrTableCell19.Text = XrTableCell19.Text.ToString.Trim(":")
            XrTableCell19.Text = ":" + XrTableCell19.Text.ToString.Trim
            label19.Text = "Mobile No"

        End If
    End Sub

    Private Sub XrTableCell20_BeforePrint(sender As Object, e As CancelEventArgs) Handles XrTableRow52.BeforePrint, XrTableRow20.BeforePrint
        If XrTableCell20.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell20.Text = XrTableCell20.Text.ToString.Trim(":")
            XrTableCell20.Text = ":" + XrTableCell20.Text.ToString.Trim
            label20.Text = "Email ID"

        End If
    End Sub

    ''' <summary>
    ''' A blank contact address cancels either attached row; a filled one is normalised to a single
    ''' leading colon.
    ''' </summary>
    Private Sub XrTableCell23_BeforePrint(sender As Object, e As CancelEventArgs) Handles XrTableRow53.BeforePrint, XrTableRow23.BeforePrint
        If XrTableCell23.Text.ToString.Trim = String.Empty Then
            e.Cancel = True

        Else
            XrTableCell23.Text = XrTableCell23.Text.ToString.Trim(":")
            XrTableCell23.Text = ":" + XrTableCell23.Text.ToString.Trim
            label23.Text = "Contact Address"
        End If
    End Sub

    Private Sub XrTableCell22_BeforePrint(sender As Object, e As CancelEventArgs) Handles XrTableRow33.BeforePrint, XrTableRow56.BeforePrint
        If XrTableCell22.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' Unlike the sibling handlers, no whitespace trim happens before the cut. Any spaces
            ' left after the colons count toward the 10-character limit.
            XrTableCell22.Text = XrTableCell22.Text.ToString.Trim(":")
            ' At most the first 10 characters after the colons are kept. For example, a
            ' 16-character value prints as a colon and its first 10 characters.
            XrTableCell22.Text = ":" + XrTableCell22.Text.ToString.Substring(0, Math.Min(10, XrTableCell22.Text.ToString.Length))
            label22.Text = "Form Date"

        End If
    End Sub

    Private Sub XrTableCell21_BeforePrint(sender As Object, e As CancelEventArgs) Handles XrTableRow22.BeforePrint, XrTableRow55.BeforePrint
        If XrTableCell21.Text.ToString.Trim = String.Empty Then
            e.Cancel = True

        Else
            XrTableCell21.Text = XrTableCell21.Text.ToString.Trim(":")
            XrTableCell21.Text = ":" + XrTableCell21.Text.ToString.Trim
            label21.Text = "SSO No"
        End If
    End Sub

    Private Sub XrTableCell25_BeforePrint(sender As Object, e As CancelEventArgs) Handles XrTableRow58.BeforePrint, XrTableRow57.BeforePrint
        If XrTableCell25.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell25.Text = XrTableCell25.Text.ToString.Trim(":")
            XrTableCell25.Text = ":" + XrTableCell25.Text.ToString.Trim
            label44.Text = "Firm Name"

        End If
    End Sub

    ''' <summary>
    ''' Row 21 is cancelled unconditionally, whatever XrTableCell6 holds.
    ''' </summary>
    Private Sub XrTableCell6_BeforePrint(sender As Object, e As CancelEventArgs) Handles XrTableRow21.BeforePrint
        e.Cancel = True

    End Sub

    Private Sub XrTableCell11_BeforePrint(sender As Object, e As CancelEventArgs) Handles XrTableRow43.BeforePrint, XrTableRow11.BeforePrint
        If XrTableCell11.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' The case number gets the gcSP prefix instead of a colon, because the label text
            ' carries its own colon.
            XrTableCell11.Text = gcSP + XrTableCell11.Text.ToString.Trim
            label11.Text = "Case No :"

        End If
    End Sub

    Private Sub rchtxtmatter_BeforePrint(sender As Object, e As CancelEventArgs) Handles rchtxtmatter.BeforePrint

        Dim mcfirmno As String
        ' The firm number picks a firm-specific matter file when one exists.
        mcfirmno = xrlblfirmno.Text.ToString.Trim
        Dim mcspno = ""
        ' Each of the values 18 to 21 maps to one matter template. For any other value mcspno
        ' stays empty, and the path is built from the firm number alone.
        If mncloseindex = 18 Then
            mcspno = "ld_formmatter.txt"
        ElseIf mncloseindex = 19 Then
            mcspno = "ld_formmatterATM.txt"
        ElseIf mncloseindex = 20 Then
            mcspno = "ld_formmatterNew.txt"
        ElseIf mncloseindex = 21 Then
            mcspno = "ld_formmatterOnline.txt"
        End If

        ' mcspno already ends in .txt. For index 18 and firm F001, the file tried first is
        ' ld_formmatter.txtF001.txt and the fallback is ld_formmatter.txt.txt; either is read as
        ' RTF.
        If System.IO.File.Exists(mdiDashboard.sPath + "\files\records\" + mcspno + mcfirmno + ".txt") Then
            rchtxtmatter.LoadFile(mdiDashboard.sPath + "\files\records\" + mcspno + mcfirmno + ".txt", XRRichTextStreamType.RtfText)
        Else
            rchtxtmatter.LoadFile(mdiDashboard.sPath + "\files\records\" + mcspno + ".txt", XRRichTextStreamType.RtfText)
        End If

    End Sub

    Private Sub XrTblRowclstatus_BeforePrint(sender As Object, e As CancelEventArgs) Handles XrTblRowclstatus.BeforePrint
        ' The status row prints for every index except 20.
        If mncloseindex = 20 Then
            e.Cancel = True
        Else
            XrTblRowclstatus.Text = gcSP + XrTblRowclstatus.Text.ToString.Trim
        End If
    End Sub

    Private Sub XrTblRowclclosuredt_BeforePrint(sender As Object, e As CancelEventArgs) Handles XrTblRowclclosuredt.BeforePrint
        ' Like the status row, the closure date row is suppressed only for index 20.
        If mncloseindex = 20 Then
            e.Cancel = True
        Else
            XrTblRowclclosuredt.Text = gcSP + XrTblRowclclosuredt.Text.ToString.Trim
        End If
    End Sub

    Private Sub tblrowbackoffcode_BeforePrint(sender As Object, e As CancelEventArgs) Handles tblrowbackoffcode.BeforePrint
        ' The back office and terminal rows always print, with the gcSP prefix before their
        ' trimmed text.
        tblrowbackoffcode.Text = gcSP + tblrowbackoffcode.Text.ToString.Trim
    End Sub

    Private Sub tblrowterminalid_BeforePrint(sender As Object, e As CancelEventArgs) Handles tblrowterminalid.BeforePrint
        tblrowterminalid.Text = gcSP + tblrowterminalid.Text.ToString.Trim
    End Sub

    Private Sub lblrowbackoffcode_BeforePrint(sender As Object, e As CancelEventArgs) Handles lblrowbackoffcode.BeforePrint
        ' For indexes 19 and 21 the back office caption is reworded; every other index keeps the
        ' designer caption.
        If mncloseindex = 19 Or mncloseindex = 21 Then
            lblcellbackoffcode.Text = "Associated With CustomerCafe Id"
        End If
    End Sub

    Private Sub lblrowterminalid_BeforePrint(sender As Object, e As CancelEventArgs) Handles lblrowterminalid.BeforePrint
        If mncloseindex = 19 Or mncloseindex = 21 Then
            lblcellterminalid.Text = "Byte Id"
        End If
    End Sub

    Private Sub XrTableRow6_BeforePrint(sender As Object, e As CancelEventArgs) Handles XrTableRow6.BeforePrint
        If mncloseindex = 20 Then
            ' The label handler is called directly so msTIME and msfirm hold the current label
            ' texts before filtering. This does not depend on whether xrlblcomclno has already
            ' printed.
            xrlblcomclno_BeforePrint(sender, e)
            Dim oDatasetseg As New DataTable
            Dim oDatatableseg As New DataTable
            Dim moDatatableseg As New DataTable
            Dim msInci = msTIME
            Dim msACHNo = msfirm


            ' This is a reference assignment, so the filter below runs on moDatatable itself.
            oDatatableseg = moDatatable

            Dim oDR11() As DataRow = Nothing
            Dim dtsecond As New DataTable
            Dim msProp2(11) As String
            dtsecond.Columns.Add("terminal_id", GetType(String))
            Dim msbf As DataColumn = dtsecond.Columns.Add("backoff_code", GetType(String))
            dtsecond.Columns.Add("sub_backoff_code", GetType(String))
            Dim mschk As DataColumn = dtsecond.Columns.Add("remarks", GetType(String))
            'details headings
            dtsecond.Columns("terminal_id").Caption = "Terminal ID"
            dtsecond.Columns("backoff_code").Caption = "Back Office Code"
            dtsecond.Columns("sub_backoff_code").Caption = "Sub Back Office Code"
            dtsecond.Columns("remarks").Caption = "Remarks"

            ' Single quotes are doubled so a value such as A'1 becomes A''1 and stays inside the
            ' literal. A row must match both the complaint number and the firm number.
            oDR11 = oDatatableseg.Select("cl_compclno ='" + Replace(msInci, "'", "''") + "'and cl_achno ='" + Replace(msACHNo, "'", "''") + "'")

            If oDR11.Length > 0 Then
                For idx = 0 To oDR11.Length - 1
                    ' Each copied value is trimmed and then prefixed with a tab character.
                    msProp2(0) = Chr(9) + oDR11(idx).Item("terminal_id").ToString().Trim()
                    msProp2(1) = Chr(9) + oDR11(idx).Item("backoff_code").ToString().Trim()
                    msProp2(2) = Chr(9) + oDR11(idx).Item("sub_backoff_code").ToString().Trim()
                    msProp2(3) = Chr(9) + oDR11(idx).Item("remarks").ToString().Trim()

                    ' msProp2 is refilled for every matching row; only its first four slots are
                    ' used.
                    Dim dr2 As DataRow = dtsecond.Rows.Add(msProp2(0), msProp2(1), msProp2(2), msProp2(3))

                Next
            End If

            ' With no matching rows, the grid is hidden and its header and view caption are turned
            ' off.
            If dtsecond.Rows.Count > 0 Then
                grConsegment.DataSource = dtsecond
                grConsegment.Visible = True
                grvwsegment.OptionsPrint.PrintHeader = True
                grvwsegment.OptionsView.ShowViewCaption = True
            Else
                grConsegment.Visible = False
                grvwsegment.OptionsPrint.PrintHeader = False
                grvwsegment.OptionsView.ShowViewCaption = False
            End If
        End If
    End Sub

    Private Sub xrlblcomclno_AfterPrint(sender As Object, e As EventArgs) Handles xrlblcomclno.AfterPrint
        ' The same two values are captured again after the label prints.
        msTIME = xrlblcomclno.Text.Trim()

        msfirm = xrlblfirmno.Text.Trim

    End Sub

    Private Sub xrlblcomclno_BeforePrint(sender As Object, e As CancelEventArgs) Handles xrlblcomclno.BeforePrint
        msTIME = xrlblcomclno.Text.Trim()
        msfirm = xrlblfirmno.Text.Trim
    End Sub

    Private Sub rchtxtFooter_BeforePrint(sender As Object, e As CancelEventArgs) Handles rchtxtFooter.BeforePrint
        Dim mcfirmno As String
        mcfirmno = xrlblfirmno.Text.ToString.Trim

        Dim mcspno = ""
        ' The footer template is chosen from the same index values as the matter text, with the
        ' same empty-name result for other indexes.
        If mncloseindex = 18 Then
            mcspno = "ld_formFooter.txt"
        ElseIf mncloseindex = 19 Then
            mcspno = "ld_formFooterATM.txt"
        ElseIf mncloseindex = 20 Then
            mcspno = "ld_formFooterNew.txt"
        ElseIf mncloseindex = 21 Then
            mcspno = "ld_formFooterOnline.txt"

        End If

        ' Both branches use the firm-specific file when it exists and fall back to the generic
        ' footer otherwise.
        If mncloseindex = 20 Then
            If System.IO.File.Exists(mdiDashboard.sPath + "\files\records\" + mcspno + mcfirmno + ".txt") Then
                rchtxtFooter.LoadFile(mdiDashboard.sPath + "\files\records\" + mcspno + mcfirmno + ".txt", XRRichTextStreamType.RtfText)
            Else
                rchtxtFooter.LoadFile(mdiDashboard.sPath + "\files\records\" + mcspno + ".txt", XRRichTextStreamType.RtfText)
            End If
        Else
            If System.IO.File.Exists(mdiDashboard.sPath + "\files\records\" + mcspno + mcfirmno + ".txt") Then
                rchtxtFooter.LoadFile(mdiDashboard.sPath + "\files\records\" + mcspno + mcfirmno + ".txt", XRRichTextStreamType.RtfText)
            Else
                rchtxtFooter.LoadFile(mdiDashboard.sPath + "\files\records\" + mcspno + ".txt", XRRichTextStreamType.RtfText)
            End If


        End If

    End Sub


End Class

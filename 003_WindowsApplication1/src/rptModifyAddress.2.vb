' These are BeforePrint handlers for a DevExpress report, and they decide per record which table
' rows appear and what text they show. Most handlers serve a pair of rows and share one pattern:
' if a data cell is blank after trimming, the row being printed is cancelled; otherwise a caption
' is prefixed into the cell and a neighbouring label is cleared or set. Other handlers hide rows
' according to the flags blnGSD_module and blnHideExtraRows, which are read at print time and so
' must be set before the report renders. Two rich-text controls load RTF files chosen by firm
' number, with a fallback, and the company header falls back to strCompanyNamePrint. Option
' Compare Text makes the string equality tests here case-insensitive.
Option Compare Text

Partial Public Class rptModifyAddress
    Inherits DevExpress.XtraReports.UI.XtraReport
    ''' <summary>
    ''' Serves rows 39 and 7, but whichever of them is printing, the test reads XrTableCell7. For
    ''' example, cell7 "  12 Main St " and cell6 "Springfield" give "Address 12 Main St,
    ''' Springfield". Only cell7 is tested, so a blank cell6 still prints and leaves "Address 12
    ''' Main St, " with a trailing separator.
    ''' </summary>
    Private Sub ModifyAddressSetD(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow39.BeforePrint, XrTableRow7.BeforePrint
        If CType(XrTableCell7, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim = String.Empty Then
            ' Cancelling a row's BeforePrint suppresses only the row now being printed, for the
            ' current record; the other row of the pair gets its own event.
            e.Cancel = True
        Else
            CType(XrTableCell7, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Address " + CType(XrTableCell7, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim + ", " + CType(XrTableCell6, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim
            ' The caption now sits inside the cell text, so the separate label is emptied to avoid
            ' showing it twice.
            CType(label7, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ""
        End If
    End Sub
    ''' <summary>
    ''' The same blank-or-prefix pattern as the handler above, but with a single cell: "  Block B "
    ''' becomes "Address Block B".
    ''' </summary>
    Private Sub ModifyAddressSetE(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow40.BeforePrint, XrTableRow8.BeforePrint
        If CType(XrTableCell8, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            CType(XrTableCell8, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Address " + CType(XrTableCell8, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim
            CType(label8, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Uses the caption "Purpose" instead of "Address"; the blank test and the label clearing are
    ''' the same as in the other single-cell handlers.
    ''' </summary>
    Private Sub ModifyAddressSetF(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow41.BeforePrint, XrTableRow9.BeforePrint
        If CType(XrTableCell9, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            CType(XrTableCell9, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Purpose " + CType(XrTableCell9, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim
            CType(label9, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ""
        End If

    End Sub
    Private Sub ModifyAddressSetG(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow42.BeforePrint, XrTableRow10.BeforePrint
        If CType(XrTableCell10, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            CType(XrTableCell10, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Address " + CType(XrTableCell10, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim
            CType(label10, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ""
        End If

    End Sub
    ''' <summary>
    ''' There is no handler for rows 43 and 11 here; ModifyAddressSetE1 below handles that pair with
    ''' its own caption.
    ''' </summary>
    Private Sub ModifyAddressSetI(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow44.BeforePrint, XrTableRow12.BeforePrint
        If CType(XrTableCell12, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            CType(XrTableCell12, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Address " + CType(XrTableCell12, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim
            CType(label12, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Rows 45 and 13 are cancelled on every record, with no data check. Their cell XrTableCell13
    ''' is still read by ModifyAddressSetJ as the suffix after the comma, so that value reaches the
    ''' output through row 46 or 14.
    ''' </summary>
    Private Sub ModifyAddressSetJLabelJ(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow45.BeforePrint, XrTableRow13.BeforePrint
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' Builds the text as in ModifyAddressSetD but takes the suffix from XrTableCell13: cell14
    ''' "Unit 4" with cell13 "Harbour Rd" gives "Address Unit 4, Harbour Rd".
    ''' </summary>
    Private Sub ModifyAddressSetJ(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow46.BeforePrint, XrTableRow14.BeforePrint
        If CType(XrTableCell14, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            CType(XrTableCell14, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Address " + CType(XrTableCell14, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim + ", " + CType(XrTableCell13, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim
            CType(label14, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ""
        End If

    End Sub
    Private Sub ModifyAddressSetK(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow47.BeforePrint, XrTableRow15.BeforePrint
        If CType(XrTableCell15, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            CType(XrTableCell15, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Address " + CType(XrTableCell15, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim
            CType(label15, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Another "Purpose" row, following the same pattern as ModifyAddressSetF.
    ''' </summary>
    Private Sub ModifyAddressSetL(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow48.BeforePrint, XrTableRow16.BeforePrint
        If CType(XrTableCell16, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            CType(XrTableCell16, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Purpose " + CType(XrTableCell16, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim
            CType(label16, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ""
        End If
    End Sub
    ''' <summary>
    ''' The caption "Ship Name " is prepended to the trimmed value; the label is cleared because the
    ''' cell now carries its own caption.
    ''' </summary>
    Private Sub ModifyAddressSetM(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow49.BeforePrint, XrTableRow17.BeforePrint
        If CType(XrTableCell17, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            CType(XrTableCell17, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Ship Name " + CType(XrTableCell17, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim
            CType(label17, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ""
        End If
    End Sub
    ''' <summary>
    ''' The same pattern with the caption "Ship No. ".
    ''' </summary>
    Private Sub ModifyAddressSetN(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow50.BeforePrint, XrTableRow18.BeforePrint
        If CType(XrTableCell18, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            CType(XrTableCell18, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Ship No. " + CType(XrTableCell18, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim
            CType(label18, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ""
        End If
    End Sub
    ''' <summary>
    ''' The same pattern with the caption "Date ". The cell text is prefixed as it stands and is not
    ''' parsed or reformatted.
    ''' </summary>
    Private Sub ModifyAddressSetO(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow51.BeforePrint, XrTableRow19.BeforePrint
        If CType(XrTableCell19, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            CType(XrTableCell19, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Date " + CType(XrTableCell19, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim
            CType(label19, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ""
        End If
    End Sub
    ''' <summary>
    ''' The same pattern with the caption "Due Date ".
    ''' </summary>
    Private Sub ModifyAddressSetQ(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow52.BeforePrint, XrTableRow20.BeforePrint
        If CType(XrTableCell20, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            CType(XrTableCell20, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Due Date " + CType(XrTableCell20, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim
            CType(label20, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Serves rows 53 and 23 and reads XrTableCell23, so the row numbers do not follow the cell
    ''' number here.
    ''' </summary>
    Private Sub ModifyAddressSetR(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow53.BeforePrint, XrTableRow23.BeforePrint
        If CType(XrTableCell23, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            CType(XrTableCell23, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Remarks " + CType(XrTableCell23, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim
            CType(label23, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ""
        End If
    End Sub
    ''' <summary>
    ''' The blank test trims only whitespace, so a cell holding just ":" passes it and ends up as
    ''' "ETA " with nothing after.
    ''' </summary>
    Private Sub ModifyAddressSetP(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow33.BeforePrint, XrTableRow56.BeforePrint
        If CType(XrTableCell22, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' Trim(":") removes colons from both ends only. For ":  ABCDEFGHIJKL:" it leaves "
            ' ABCDEFGHIJKL", and the next lines turn that into "ETA   ABCDEFGH".
            CType(XrTableCell22, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = CType(XrTableCell22, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim(":")
            ' Keeps at most the first 10 characters after the colons are stripped. Unlike the
            ' Place of Destination and Recipient rows, this text is not trimmed again, so leading
            ' spaces count toward the 10.
            Dim strEta As String = CType(XrTableCell22, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString
            ' Math.Min keeps Substring within range when the text is shorter than 10 characters:
            ' "AB" yields "ETA AB".
            CType(XrTableCell22, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "ETA " + strEta.Substring(0, Math.Min(10, strEta.Length))
            ' Unlike the rows above, the label is given the text "Remarks" instead of being
            ' emptied.
            CType(label22, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Remarks"
        End If
    End Sub
    ''' <summary>
    ''' The blank test trims whitespace, and then colons are stripped. A cell holding only ":"
    ''' therefore prints "Place of Destination " with an empty value.
    ''' </summary>
    Private Sub ModifyAddressSetS(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow55.BeforePrint, XrTableRow22.BeforePrint
        If CType(XrTableCell21, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            ' The two trims run in this order, colons first and then spaces: ": Port A :" becomes
            ' " Port A " and then "Port A", which gives "Place of Destination Port A".
            CType(XrTableCell21, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = CType(XrTableCell21, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim(":")
            CType(XrTableCell21, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Place of Destination " + CType(XrTableCell21, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim
            CType(label21, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Remarks"
        End If
    End Sub
    ''' <summary>
    ''' Follows ModifyAddressSetS with the caption "Recipient " and sets label44 to "Remarks".
    ''' </summary>
    Private Sub ModifyAddressSetT(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow57.BeforePrint, XrTableRow58.BeforePrint
        If CType(XrTableCell25, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            CType(XrTableCell25, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = CType(XrTableCell25, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim(":")
            ' The second Trim() removes any spaces left between the stripped colons and the value
            ' before the caption is added.
            CType(XrTableCell25, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Recipient " + CType(XrTableCell25, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim()
            CType(label44, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "Remarks"
        End If

    End Sub
    ''' <summary>
    ''' Row 21 is cancelled on every record, whatever its data.
    ''' </summary>
    Private Sub ModifyAddressSetU(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow21.BeforePrint
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' Handles the pair of rows 43 and 11 with the same blank-or-prefix pattern, using the literal
    ''' caption "E1 ".
    ''' </summary>
    Private Sub ModifyAddressSetE1(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow43.BeforePrint, XrTableRow11.BeforePrint
        If CType(XrTableCell11, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            CType(XrTableCell11, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = "E1 " + CType(XrTableCell11, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim
            CType(label11, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Hides row 24 whenever blnGSD_module is true. The flag is read each time the row is about to
    ''' print, so changing it between renders changes the result.
    ''' </summary>
    Private Sub ModifyAddressSetBt(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow24.BeforePrint
        If blnGSD_module Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' The same blnGSD_module rule applied to row 26.
    ''' </summary>
    Private Sub ModifyAddressSetBt1(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow26.BeforePrint
        If blnGSD_module Then
            e.Cancel = True
        End If
    End Sub
    Private Sub ModifyAddressSetBt2(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow28.BeforePrint
        If blnGSD_module Then
            e.Cancel = True
        End If
    End Sub
    Private Sub ModifyAddressSetBt3(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow30.BeforePrint
        If blnGSD_module Then
            e.Cancel = True
        End If
    End Sub
    Private Sub ModifyAddressSetBt4(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow32.BeforePrint
        If blnGSD_module Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' The same blnGSD_module rule applied to row 25.
    ''' </summary>
    Private Sub ModifyAddressSetBt5(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow25.BeforePrint
        If blnGSD_module Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' This group of handlers tests blnHideExtraRows instead of blnGSD_module, so the two flags
    ''' control different sets of rows independently.
    ''' </summary>
    Private Sub ModifyAddressSetBt6(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow29.BeforePrint
        If blnHideExtraRows Then
            e.Cancel = True
        End If
    End Sub
    Private Sub ModifyAddressSetBt7(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow31.BeforePrint
        If blnHideExtraRows Then
            e.Cancel = True
        End If
    End Sub
    Private Sub ModifyAddressSetBt8(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow35.BeforePrint
        If blnHideExtraRows Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' The same blnHideExtraRows rule applied to row 59.
    ''' </summary>
    Private Sub ModifyAddressSetBt9(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow59.BeforePrint
        If blnHideExtraRows Then
            e.Cancel = True
        End If
    End Sub
    Private Sub ModifyAddressSetBt10(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If blnGSD_module Then
            e.Cancel = True
        End If
    End Sub
    Private Sub ModifyAddressSetBt11(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow60.BeforePrint
        If blnHideExtraRows Then
            e.Cancel = True
        End If
    End Sub
    Private Sub ModifyAddressSetBt12(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow61.BeforePrint
        If blnHideExtraRows Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' The same blnGSD_module test applied to XrPTableRow1, a row outside the numbered XrTableRow
    ''' series.
    ''' </summary>
    Private Sub ModifyAddressSetB(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrPTableRow1.BeforePrint
        If blnGSD_module Then
            e.Cancel = True
        End If

    End Sub
    ''' <summary>
    ''' The same blnHideExtraRows test applied to XrCTableRow27.
    ''' </summary>
    Private Sub ModifyAddressSetC(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrCTableRow27.BeforePrint
        If blnHideExtraRows Then
            e.Cancel = True
        End If

    End Sub
    ''' <summary>
    ''' Chooses the body RTF by the trimmed firm number in xrlblfirmno: for firm "7" it loads
    ''' SetupFiles\Matter_7.rtf under gf.StartupPath if that file exists, and otherwise loads the
    ''' shared Matter.rtf. A blank firm number makes it look for "Matter_.rtf" before falling back.
    ''' </summary>
    Private Sub LoadMatter(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles rchtxtmatter.BeforePrint
        Dim strTemplate As String = CType(xrlblfirmno, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim
        ' File.Exists returns a plain true or false, so a missing firm-specific file leads to the
        ' fallback branch instead of an error from this check.
        If System.IO.File.Exists(gf.StartupPath + "\SetupFiles\Matter_" + strTemplate + ".rtf") Then
            rchtxtmatter.LoadFile(gf.StartupPath + "\SetupFiles\Matter_" + strTemplate + ".rtf", DevExpress.XtraReports.UI.XRRichTextStreamType.RtfText)
        Else
            rchtxtmatter.LoadFile(gf.StartupPath + "\SetupFiles\Matter.rtf", DevExpress.XtraReports.UI.XRRichTextStreamType.RtfText)
        End If
    End Sub
    ''' <summary>
    ''' Uses the same firm-number lookup and fallback as LoadMatter, but for the footer:
    ''' Footer_&lt;firm&gt;.rtf first, then Footer.rtf. Both handlers read xrlblfirmno's text at
    ''' print time.
    ''' </summary>
    Private Sub LoadFooter(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles rchtxtFooter.BeforePrint
        Dim strTemplate As String = CType(xrlblfirmno, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.ToString.Trim
        If System.IO.File.Exists(gf.StartupPath + "\SetupFiles\Footer_" + strTemplate + ".rtf") Then
            rchtxtFooter.LoadFile(gf.StartupPath + "\SetupFiles\Footer_" + strTemplate + ".rtf", DevExpress.XtraReports.UI.XRRichTextStreamType.RtfText)
        Else
            rchtxtFooter.LoadFile(gf.StartupPath + "\SetupFiles\Footer.rtf", DevExpress.XtraReports.UI.XRRichTextStreamType.RtfText)
        End If
    End Sub
    ''' <summary>
    ''' If the bound header text is empty or only spaces, the label shows strCompanyNamePrint
    ''' instead; any non-blank text is left as it is and is not trimmed.
    ''' </summary>
    Private Sub xrlblCompanyHeader_BeforePrint(sender As Object, e As ComponentModel.CancelEventArgs) Handles xrlblCompanyHeader.BeforePrint
        If CType(xrlblCompanyHeader, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text.Trim = "" Then
            CType(xrlblCompanyHeader, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = strCompanyNamePrint
        End If
    End Sub
End Class

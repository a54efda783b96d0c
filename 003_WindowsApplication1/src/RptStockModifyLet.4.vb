' Event handlers for a DevExpress report that hide empty labels and table rows, put localized
' captions in front of detail cell values, and load firm-specific RTF body and footer text from
' disk. Most BeforePrint handlers set e.Cancel to suppress a control or row when its text is
' empty. Two of them also do this when a flag in SelectedResult is zero. Several handlers copy the
' client number, firm number and request number from labels into private fields as bands print.
' Option Compare Text makes the = string comparisons case-insensitive.
Option Compare Text

Imports CCMService
Imports System.IO
Imports DevExpress.Tutorials
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.UI.XRTabControl
Imports DevExpress.XtraPrinting
Imports System.Text
Imports DevExpress.Utils

Partial Public Class RptStockModifyLet
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Items 18 and 19 are flags compared with 0, so this list must be assigned with at least
    ''' twenty items before the rows that read it print.
    ''' </summary>
    Dim SelectedResult As ArrayList
    ''' <summary>
    ''' These three fields are refreshed from the matching labels each time a margin or footer
    ''' handler runs.
    ''' </summary>
    Dim mResultCL_NO As String
    Dim mResultFIRM_NO As String
    Dim mReferenceNo As String

    Private Sub label4_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles label4.BeforePrint
        If label4.Text = "" Then
            e.Cancel = True
        End If
    End Sub

    Private Sub XrTableCell25_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Or does not short-circuit, so SelectedResult.Item(18) is read even when the cell is
        ' blank. The cell is hidden if either the text is blank or the flag is zero.
        If XrTableCell25.Text.ToString.Trim = String.Empty Or SelectedResult.Item(18) = 0 Then
            e.Cancel = True
        Else

            ' Colons are trimmed from the ends before spaces are, then the caption is prepended;
            ' ":ABC" becomes the caption followed by "ABC".
            XrTableCell25.Text = XrTableCell25.Text.ToString.Trim(":"c)
            XrTableCell25.Text = LangResourceManager.GetString(CONTROLSText.ResKey_Label) & XrTableCell25.Text.ToString.Trim
            ' The supplier caption is set only when this cell prints.
            label44.Text = LangResourceManager.GetString(CONTROLSText.SupplierName_Label)
        End If
    End Sub
    Private Sub xrlblCompanyHeader_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles xrlblCompanyHeader.BeforePrint
        If xrlblCompanyHeader.Text = String.Empty Then
            e.Cancel = True
        End If
    End Sub

    Private Sub XrTableCell49_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If XrTableCell49.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell49.Text = XrTableCell49.Text.ToString.Trim(":"c)
            XrTableCell49.Text = LangResourceManager.GetString(CONTROLSText.ResKey_Label) & XrTableCell49.Text.ToString.Trim
        End If
    End Sub
    Private Sub XrTableCell51_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If XrTableCell51.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            XrTableCell51.Text = XrTableCell51.Text.ToString.Trim(":"c)
            XrTableCell51.Text = LangResourceManager.GetString(CONTROLSText.ResKey_Label) & XrTableCell51.Text.ToString.Trim
        End If
    End Sub
''' <summary>
''' This is attached to two rows, and cancelling hides whichever row raised the event. Both rows
''' test the same cell and the flag at item 19.
''' </summary>
Private Sub XrTableCell54_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow54.BeforePrint, XrTableRow53.BeforePrint
    If XrTableCell54.Text.ToString.Trim = String.Empty Or SelectedResult.Item(19) = 0 Then
        e.Cancel = True
    Else
        XrTableCell54.Text = XrTableCell54.Text.ToString.Trim(":"c)
        ' Only the first ten characters are kept. Text shorter than ten after trimming is kept
        ' whole.
        XrTableCell54.Text = LangResourceManager.GetString(CONTROLSText.ResKey_Label) & XrTableCell54.Text.ToString.Trim.Substring(0, Math.Min(10, XrTableCell54.Text.ToString.Trim.Length))
        ' The embargo caption is set only on the printing path.
        label53.Text = LangResourceManager.GetString(CONTROLSText.EmbargoDate_Label)
    End If
End Sub

''' <summary>
''' The body RTF is chosen by mnMenuIndex: 24 uses the Top30Page folder and 25 uses Price2PostPage.
''' Any other value, or a missing file, leaves rchtxtmatter unchanged.
''' </summary>
Private Sub xrlblfirmno_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    Dim reportfirmno As String
    reportfirmno = xrlblfirmno.Text.ToString.Trim

    If mnMenuIndex = 24 Then
        If File.Exists(gImagePath & "\FirmPage\" & "Top30Page\" + reportfirmno & ".rtf") Then
            rchtxtmatter.LoadFile(gImagePath & "\FirmPage\" & "Top30Page\" + reportfirmno & ".rtf", XRRichTextStreamType.RtfText)
        End If
    ElseIf mnMenuIndex = 25 Then
        If File.Exists(gImagePath & "\FirmPage\" & "Price2PostPage\" + reportfirmno & ".rtf") Then
            rchtxtmatter.LoadFile(gImagePath & "\FirmPage\" & "Price2PostPage\" + reportfirmno & ".rtf", XRRichTextStreamType.RtfText)
        End If
    End If

End Sub

''' <summary>
''' The footer folder name has "Footer" joined with no separator. For index 24 and firm "F01", the
''' path is gImagePath\FirmPage\Top30PageFooter\F01.rtf.
''' </summary>
Private Sub rchtxtFooter_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles rchtxtFooter.BeforePrint
    Dim reportfirmno As String
    reportfirmno = xrlblfirmno.Text.ToString.Trim

    If mnMenuIndex = 24 Then
        If File.Exists(gImagePath & "\FirmPage\" & "Top30Page" & "Footer\" + reportfirmno & ".rtf") Then
            rchtxtFooter.LoadFile(gImagePath & "\FirmPage\" & "Top30Page" & "Footer\" + reportfirmno & ".rtf", XRRichTextStreamType.RtfText)

        End If
    ElseIf mnMenuIndex = 25 Then
        If File.Exists(gImagePath & "\FirmPage\" & "Price2PostPage" & "Footer\" + reportfirmno & ".rtf") Then
            rchtxtFooter.LoadFile(gImagePath & "\FirmPage\" & "Price2PostPage" & "Footer\" + reportfirmno & ".rtf", XRRichTextStreamType.RtfText)

        End If
    End If
End Sub

    Private Sub xrlblfirmno_PreviewClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles xrlblfirmno.BeforePrint
        Dim reportfirmno As String
        reportfirmno = xrlblfirmno.Text.Trim
    End Sub


    ''' <summary>
    ''' The client number and firm number are trimmed, but the request number is stored as is.
    ''' </summary>
    Private Sub TopMargin_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs)
        mResultCL_NO = xrlblcomclno.Text.Trim
        mResultFIRM_NO = xrlblfirmno.Text.Trim
        mReferenceNo = xrlblrequestno.Text
    End Sub

    Private Sub BottomMargin_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        mResultCL_NO = xrlblcomclno.Text.Trim
        mResultFIRM_NO = xrlblfirmno.Text.Trim
        mReferenceNo = xrlblrequestno.Text
    End Sub

    ''' <summary>
    ''' SelfDeleteFileAfterPrint runs here after printing and also at the start in the report
    ''' BeforePrint, so it executes twice per print cycle.
    ''' </summary>
    Private Sub AfterPrintReport(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.AfterPrint
        SelfDeleteFileAfterPrint()
    End Sub
    Private Sub RptStockModifyLet_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.BeforePrint


        ' The shared setup runs before SelfDeleteFileAfterPrint, and both run before any
        ' band-level handler fires.
        BeforePrintOfReports()
        SelfDeleteFileAfterPrint()
    End Sub

    ''' <summary>
    ''' Because this handles the row as well as the label, an empty first address line hides the
    ''' whole row, not just the text.
    ''' </summary>
    Private Sub xrlblcompanyadd1_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRowAdd1.BeforePrint, xrlblcompanyadd1.BeforePrint
        If xrlblcompanyadd1.Text = String.Empty Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' The same rule applies to the second address line and its row.
    ''' </summary>
    Private Sub XrLabel27_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRowAdd2.BeforePrint, xrlblcompanyadd2.BeforePrint
        If xrlblcompanyadd2.Text = String.Empty Then
            e.Cancel = True
        End If

    End Sub
    ''' <summary>
    ''' The same rule applies to the third address line and its row.
    ''' </summary>
    Private Sub XrLabel32_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRowAdd3.BeforePrint, xrlblcompanyadd3.BeforePrint
        If xrlblcompanyadd3.Text = String.Empty Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' This only refreshes mReferenceNo, without touching the other two fields.
    ''' </summary>
    Private Sub XrLabel31_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs)
        mReferenceNo = xrlblrequestno.Text
    End Sub

    Private Sub ReportFooter_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        mReferenceNo = xrlblrequestno.Text
    End Sub

    Private Sub PageFooterBand1_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub

End Class

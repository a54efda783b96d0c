' Decides at run time what the welcome report prints. BeforePrint handlers hide table rows, labels
' and company address lines when their text is blank, and set captions on the rows they keep. Some
' rows also depend on numeric flags in _arrcriteria or on _isAccname, which checksdfrom sets from
' the company header and a database lookup. The header and footer rich text come from RTF files
' chosen by _rptFormat and the firm number label. Option Compare Text makes the = and <> string
' tests below case-insensitive.
Option Compare Text
Imports DevExpress.XtraReports.UI
Imports DevExpress.Data
Imports CCMService.Entity
Imports CCMService
Imports CCMService.Common
Imports CLevel
Imports DevExpress.XtraEditors
Imports System.Drawing.Printing
Partial Public Class RptElmevexWelcome
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' When True it hides tblDpLog and the row pairs 48/49 and 50/51; checksdfrom resets it to
    ''' False before deciding.
    ''' </summary>
    Dim _isAccname As Boolean
    ''' <summary>
    ''' Only the value 1 lets tblDpLog overwrite its IC cell with the stored IC numbers.
    ''' </summary>
    Dim _issdFrom As Integer
    ''' <summary>
    ''' A value of 1 loads the header and footer RTF from the shared report folder; any other value
    ''' uses the per-firm folder under iclients.
    ''' </summary>
    Dim _rptFormat As Integer
    ''' <summary>
    ''' Copied from the customer-number label's trimmed text both before and after that label
    ''' prints.
    ''' </summary>
    Dim _strComclno As String
    Dim _strFirmno As String
    ''' <summary>
    ''' Used instead of _strOldIc whenever it is not empty.
    ''' </summary>
    Dim _strNewIc As String
    Dim _strOldIc As String
    ''' <summary>
    ''' Read by index as numeric flags: 0 gates the despatch rows, 18 the by-pass rows and 19 the
    ''' valid-upto rows, and a value of 0 hides them.
    ''' </summary>
    Dim _arrcriteria As ArrayList

    ''' <summary>
    ''' Rows 23 and 42 hide together when the despatch cell is blank or flag 0 is off. VB's Or
    ''' evaluates both sides, so _arrcriteria must have index 0 even when the cell is empty.
    ''' Otherwise the cell is trimmed and label23 gets its caption.
    ''' </summary>
    Private Sub XrTableRow23_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow23.BeforePrint, XrTableRow42.BeforePrint
        If Me.XrTableCellSTDISD.Text.ToString.Trim = String.Empty Or _arrcriteria(0) = 0 Then
            e.Cancel = True
        Else
            Me.XrTableCellSTDISD.Text = "" + Me.XrTableCellSTDISD.Text.ToString.Trim
            Me.label23.Text = "DESPATCH"
        End If
    End Sub

    ''' <summary>
    ''' This handler and the similar row handlers below hide their row when the matching cell's
    ''' trimmed text is empty, so text made only of spaces also hides the row.
    ''' </summary>
    Private Sub trbouser_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles trbouser.BeforePrint
        If tcbouser.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        End If
    End Sub

    Private Sub trtradeuser_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles trtradeuser.BeforePrint
        If tctradeuser.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        End If
    End Sub

    Private Sub trdpuser_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles trdpuser.BeforePrint
        If tcdpuser.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        End If
    End Sub

    Private Sub trdppass_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles trdppass.BeforePrint
        If tcdppass.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        End If
    End Sub

    Private Sub trbackoff24_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles trbackoff24.BeforePrint
        If tcbackoff24.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' This handler is attached to the cell itself, so cancelling acts on that cell rather than on
    ''' a whole row.
    ''' </summary>
    Private Sub tcbackoff25_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tcbackoff25.BeforePrint
        If tcbackoff25.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        End If
    End Sub

    Private Sub trdp30_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles trdp30.BeforePrint
        If tcdp30.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        End If
    End Sub

    Private Sub trdp31_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles trdp31.BeforePrint
        If tcdp31.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        End If
    End Sub

    Private Sub trtrade27_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles trtrade27.BeforePrint
        If tctrade27.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        End If
    End Sub

    Private Sub trtrade33_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles trtrade33.BeforePrint
        If tctrade33.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The label checks compare without trimming, so a label holding only spaces still prints.
    ''' </summary>
    Private Sub label1_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles label1.BeforePrint
        If label1.Text = "" Then
            e.Cancel = True
        End If
    End Sub

    Private Sub label2_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles label2.BeforePrint
        If label2.Text = "" Then
            e.Cancel = True
        End If
    End Sub

    Private Sub label3_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles label3.BeforePrint
        If label3.Text = "" Then
            e.Cancel = True
        End If
    End Sub

    Private Sub label4_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles label4.BeforePrint
        If label4.Text = "" Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the despatch rows, gated by flag 18. Trim(":") strips colons only at the
    ''' ends, so ":ABC:" becomes "ABC". For " : ABC" the leading space stops the colon strip, and
    ''' the next Trim leaves ": ABC".
    ''' </summary>
    Private Sub XrTableRow44_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow44.BeforePrint, XrTableRow47.BeforePrint
        If Me.XrTableCell25.Text.ToString.Trim = String.Empty Or _arrcriteria(18) = 0 Then
            e.Cancel = True
        Else
            Me.XrTableCell25.Text = Me.XrTableCell25.Text.ToString.Trim(":")
            Me.XrTableCell25.Text = "" + Me.XrTableCell25.Text.ToString.Trim
            Me.label44.Text = "BY PASS"
        End If
    End Sub

    Private Sub trbopass_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles trbopass.BeforePrint
        If tcbopass.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' An empty header hides the label; checksdfrom also searches this text for NOMINEE.
    ''' </summary>
    Private Sub xrlblCompanyHeader_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles xrlblCompanyHeader.BeforePrint
        If xrlblCompanyHeader.Text = String.Empty Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Rows 48 and 49 hide when the cell is blank or _isAccname is set. Otherwise edge colons and
    ''' spaces are stripped the same way as in the by-pass rows.
    ''' </summary>
    Private Sub XrTableRow49_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow49.BeforePrint, XrTableRow48.BeforePrint
        If Me.XrTableCell49.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        ElseIf _isAccname Then
            e.Cancel = True
        Else
            Me.XrTableCell49.Text = Me.XrTableCell49.Text.ToString.Trim(":")

            Me.XrTableCell49.Text = "" + Me.XrTableCell49.Text.ToString.Trim
        End If
    End Sub

    ''' <summary>
    ''' Same rule as rows 48/49, applied to rows 50/51 and XrTableCell51.
    ''' </summary>
    Private Sub XrTableRow51_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow51.BeforePrint, XrTableRow50.BeforePrint
        If Me.XrTableCell51.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        ElseIf _isAccname Then
            e.Cancel = True
        Else
            Me.XrTableCell51.Text = Me.XrTableCell51.Text.ToString.Trim(":")

            Me.XrTableCell51.Text = "" + Me.XrTableCell51.Text.ToString.Trim
        End If
    End Sub

    ''' <summary>
    ''' Rows 53 and 54 hide when the cell is blank or flag 19 is 0. label53 gets its caption only
    ''' when they print.
    ''' </summary>
    Private Sub XrTableRow54_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow54.BeforePrint, XrTableRow53.BeforePrint
        If Me.XrTableCell54.Text.ToString.Trim = String.Empty Or _arrcriteria(19) = 0 Then
            e.Cancel = True
        Else
            Me.XrTableCell54.Text = Me.XrTableCell54.Text.ToString.Trim(":")
            ' This expects at least 10 characters after trimming, and shorter text prints whole.
            ' Longer text is cut to its first 10 characters, so a date followed by a time
            ' keeps only the date part.
            Dim strValid As String = Me.XrTableCell54.Text.ToString.Trim
            Me.XrTableCell54.Text = "" + If(strValid.Length > 10, strValid.Substring(0, 10), strValid)
            Me.label53.Text = "VALID UPTO  :"
        End If
    End Sub

    ''' <summary>
    ''' The whole login table is hidden for _isAccname before any IC text is written.
    ''' </summary>
    Private Sub tblDpLog_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tblDpLog.BeforePrint
        If _isAccname Then
            e.Cancel = True
            Exit Sub
        End If

        ' When _issdFrom is not 1, the cell keeps whatever text it already has.
        If _issdFrom = 1 Then
            If _strNewIc <> "" Then
                ' A 16-character value such as ABCDEFGH12345678 gives Substring(8, 8) = 12345678,
                ' its last eight characters; any other length prints as is.
                If _strNewIc.Trim.Length = 16 Then
                    ' Rows(3).Cells(1) is the second cell of the table's fourth row.
                    Me.tblDpLog.Rows(3).Cells(1).Text = "NRIC/NBANGNO : " + _strNewIc.Substring(8, 8)
                Else
                    Me.tblDpLog.Rows(3).Cells(1).Text = "NRIC/NBANGNO : " + _strNewIc
                End If
            ElseIf _strOldIc <> "" Then
                Me.tblDpLog.Rows(3).Cells(1).Text = "NRIC/NBANGNO : " + _strOldIc
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the header RTF at print time. The firm number label's trimmed text picks the per-firm
    ''' folder, so F01 gives ...\iclients\F01\1DpLogLNHead.rtf. If the file is missing, the control
    ''' keeps its existing content.
    ''' </summary>
    Private Sub rchtxtmatter_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles rchtxtmatter.BeforePrint
        Dim strFirmno As String = Me.xrlblfirmno.Text.ToString.Trim

        If _rptFormat = 1 Then 'normal format
            If System.IO.File.Exists(GblPrvTxtDPReportPath + "\1DpLogLNHead.rtf") Then
                Me.rchtxtmatter.LoadFile(GblPrvTxtDPReportPath + "\1DpLogLNHead.rtf", XRRichTextStreamType.RtfText)
            End If
        Else
            If System.IO.File.Exists(GblPrvTxtDPReportPath + "\iclients\" + strFirmno + "\1DpLogLNHead.rtf") Then
                Me.rchtxtmatter.LoadFile(GblPrvTxtDPReportPath + "\iclients\" + strFirmno + "\1DpLogLNHead.rtf", XRRichTextStreamType.RtfText)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Footer counterpart of the header loader, reading 1DpLogLNFoot.rtf with the same folder
    ''' choice.
    ''' </summary>
    Private Sub rchtxtFooter_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles rchtxtFooter.BeforePrint
        Dim strFirmno As String = Me.xrlblfirmno.Text.ToString.Trim
        If _rptFormat = 1 Then 'normal format
            If System.IO.File.Exists(GblPrvTxtDPReportPath + "\1DpLogLNFoot.rtf") Then
                Me.rchtxtFooter.LoadFile(GblPrvTxtDPReportPath + "\1DpLogLNFoot.rtf", XRRichTextStreamType.RtfText)
            End If
        Else
            If System.IO.File.Exists(GblPrvTxtDPReportPath + "\iclients\" + strFirmno + "\1DpLogLNFoot.rtf") Then
                Me.rchtxtFooter.LoadFile(GblPrvTxtDPReportPath + "\iclients\" + strFirmno + "\1DpLogLNFoot.rtf", XRRichTextStreamType.RtfText)
            End If
        End If
    End Sub

    Private Sub xrlblfirmno_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles xrlblfirmno.BeforePrint
        Dim strFirmno As String = Me.xrlblfirmno.Text.Trim

    End Sub

    ''' <summary>
    ''' The label text and firm number are captured both after and before printing, so the fields
    ''' hold the values of the record being printed.
    ''' </summary>
    Private Sub xrlblcomclno_AfterPrint(sender As Object, e As System.EventArgs) Handles xrlblcomclno.AfterPrint
        _strComclno = Me.xrlblcomclno.Text.Trim
        _strFirmno = Me.xrlblfirmno.Text.Trim
    End Sub

    Private Sub xrlblcomclno_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles xrlblcomclno.BeforePrint
        _strComclno = Me.xrlblcomclno.Text.Trim
        _strFirmno = Me.xrlblfirmno.Text.Trim
    End Sub
    ''' <summary>
    ''' Sets _isAccname only when the header contains NOMINEE and the lookup for this customer and
    ''' firm returns either no rows or a blank C3240N in its first row. A Nothing result or a header
    ''' without NOMINEE leaves it False.
    ''' </summary>
    Private Sub checksdfrom()
        _isAccname = False
        If Me.xrlblCompanyHeader.Text.ToString.Trim <> "" Then
            ' UCase makes the search case-insensitive; InStr returns 0 when the word is not found.
            Dim incnin As Integer = InStr(UCase(Me.xrlblCompanyHeader.Text.ToString.Trim), "NOMINEE")
            If incnin > 0 Then
                Dim strSql As String = ""
                Dim strComclNo As String = ""
                Dim dt As New DataTable

                strSql = ""
                strSql += "SELECT C3240N from scitman where d1REFNO='CA' and cont2='"
                ' Single quotes in the label texts are doubled before the texts are placed in the
                ' query string.
                strSql += " AND C3103=" + Me.xrlblcomclno.Text.ToString.Trim.Replace("'", "''")
                strSql += " AND FIRMNO='" + Me.xrlblfirmno.Text.ToString.Trim.Replace("'", "''") + "'"

                dt = GFP.Get_DataTable(strSql, ConServer, ConProvider, ConModeRead(0), strComclNo, Nothing)
                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        If dt.Rows(0)("C3240N").ToString.Trim = "" Then
                            _isAccname = True
                        End If
                    Else
                        _isAccname = True
                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' The report calls tCookiesInsSDFROM both before and after it prints.
    ''' </summary>
    Private Sub Me_AfterPrint(sender As Object, e As System.EventArgs) Handles Me.AfterPrint
        tCookiesInsSDFROM()
    End Sub

    Private Sub Me_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.BeforePrint
        tCookiesInsSDFROM()
    End Sub
    ''' <summary>
    ''' Attached to both the address row and its label. Each address handler checks the label's
    ''' untrimmed text, so one empty label hides both the row and the label.
    ''' </summary>
    Private Sub XrTableRowAdd1_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRowAdd1.BeforePrint, xrlblcompanyadd1.BeforePrint
        If xrlblcompanyadd1.Text = String.Empty Then
            e.Cancel = True
        End If
    End Sub
    Private Sub XrTableRowAdd2_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRowAdd2.BeforePrint, xrlblcompanyadd2.BeforePrint
        If xrlblcompanyadd2.Text = String.Empty Then
            e.Cancel = True
        End If
    End Sub
    Private Sub XrTableRowAdd3_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRowAdd3.BeforePrint, xrlblcompanyadd3.BeforePrint
        If xrlblcompanyadd3.Text = String.Empty Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Risk profile rows 57 and 58 hide together when the cell is blank; otherwise lblriskprofile
    ''' gets its caption.
    ''' </summary>
    Private Sub XrTableRow57_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrTableRow57.BeforePrint, XrTableRow58.BeforePrint
        If Me.XrTableCellRiskProfile.Text.ToString.Trim = String.Empty Then
            e.Cancel = True
        Else
            Me.XrTableCellRiskProfile.Text = "" + Me.XrTableCellRiskProfile.Text.ToString.Trim
            Me.lblriskprofile.Text = "RISK PROFILE"
        End If
    End Sub
End Class

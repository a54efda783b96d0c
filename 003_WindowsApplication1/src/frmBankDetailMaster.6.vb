' Writes two tab-delimited text files from this form's data into the application's bank folder,
' and Option Compare Text makes every string comparison below ignore case, so "cdsl" or "y" match
' too. The detail file gets one line per row of the bank-detail grid; when the MF flag is "Y", the
' rows of the MF grid follow in the same file. The second file gets a single line built from the
' CDSL and NSDL text boxes, or no data line at all, depending on intCmSoft. Both file names share
' intFileNo and today's date and are kept in the form fields strDetailFileName and strAddFileName,
' while strLine is reused as the line buffer throughout. Any exception is reported to the user,
' and the writer is closed in Finally.
Option Compare Text

Imports TORVEDOR
Imports System.ServiceModel
Imports CCMService.Entity
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.IO
Imports DevExpress.SpreadsheetSource
Imports DevExpress.XtraSpreadsheet

Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Sub WriteBankDetailFiles()
        Dim fs As System.IO.StreamWriter = Nothing
        Try
            Dim text As String = ""

            ' The date part is the day, month and four-digit year joined by hyphens, plus
            ' strFileExtension; with intFileNo 3 the name becomes "3", then strDetailFileTag, then
            ' that date text.
            strFileDate = Format(Now, "dd-MM-yyyy") & strFileExtension
            strDetailFileName = Me.intFileNo & strDetailFileTag & strFileDate
            text = modGlobal.strAppPath & strBankFolder & strDetailFileName
            ' An existing file of the same name is deleted, so a second run on the same day
            ' replaces the earlier output rather than adding to it.
            If (IO.File.Exists(text)) Then
                Kill(text)
            End If
            ' Append is False and the text is written in the platform's default encoding.
            fs = New System.IO.StreamWriter(text, False, System.Text.Encoding.Default)

            Dim rowcnt As Integer
            With grVwldbankdetails
                For rowcnt = 0 To .RowCount - 1
                    ' Writing stops at the first row whose Client Code is blank after trimming, so
                    ' any filled rows below it are not exported.
                    If (.GetRowCellValue(rowcnt, "Client Code").ToString.Trim = "") Then Exit For
                    strLine = ""
                    strLine &= .GetRowCellValue(rowcnt, "Client Code") + vbTab
                    strLine &= .GetRowCellValue(rowcnt, "Bank Account No") + vbTab
                    strLine &= .GetRowCellValue(rowcnt, "MICR No") + vbTab
                    strLine &= .GetRowCellValue(rowcnt, "Bank Name") + vbTab
                    strLine &= .GetRowCellValue(rowcnt, "Cash Bank AC") + vbTab
                    strLine &= .GetRowCellValue(rowcnt, "Bank Acc Type") + vbTab
                    strLine &= .GetRowCellValue(rowcnt, "Currency Code") + vbTab
                    strLine &= .GetRowCellValue(rowcnt, "RTGS Code") + vbTab
                    strLine &= .GetRowCellValue(rowcnt, "NEFT Code") + vbTab
                    strLine &= .GetRowCellValue(rowcnt, "Address") + vbTab
                    strLine &= .GetRowCellValue(rowcnt, "Street").ToString + vbTab
                    strLine &= .GetRowCellValue(rowcnt, "Square").ToString + vbTab
                    strLine &= .GetRowCellValue(rowcnt, "City") + vbTab
                    strLine &= .GetRowCellValue(rowcnt, "Zip Code").ToString + vbTab
                    ' For CDSL the stored Defaultflag is written. Otherwise, a row with an empty
                    ' City keeps its Defaultflag, and any other row gets its 1-based position
                    ' instead: the row at index 0 writes "1".
                    If (modGlobal.strDepository = "CDSL") Then
                        strLine &= .GetRowCellValue(rowcnt, "Defaultflag").ToString + vbTab
                    Else
                        If ((.GetRowCellValue(rowcnt, "City")) = "") Then
                            strLine &= .GetRowCellValue(rowcnt, "Defaultflag").ToString + vbTab
                        Else
                            strLine &= (rowcnt + 1).ToString + vbTab
                        End If
                    End If
                    strLine &= .GetRowCellValue(rowcnt, "Status").ToString + vbTab
                    ' This column is the form-level strAccountType, so every equity row carries
                    ' the same value, whereas the MF rows read their own "Account Type" cell.
                    strLine &= strAccountType + vbTab
                    strLine &= .GetRowCellValue(rowcnt, "State").ToString + vbTab
                    strLine &= .GetRowCellValue(rowcnt, "Nation").ToString + vbTab
                    strLine &= .GetRowCellValue(rowcnt, "RBI Branch Code") + vbTab
                    strLine &= .GetRowCellValue(rowcnt, "txtInstruction") + vbTab
                    strLine &= .GetRowCellValue(rowcnt, "txtBankout") + vbTab
                    strLine &= .GetRowCellValue(rowcnt, "Bank Account In") + vbTab
                    strLine &= (.GetRowCellValue(rowcnt, "DownloadedStatus").ToString + vbTab)
                    strLine &= .GetRowCellValue(rowcnt, "LotSize") + vbTab
                    fs.WriteLine(strLine)

                Next
            End With
            ' MF rows are appended after the equity rows, and rowcnt restarts at 0, so the
            ' positional numbers written in the non-CDSL case start again at 1.
            If modGlobal.strMFFlag = "Y" Then
                Dim dtMF As DevExpress.XtraGrid.Views.Grid.GridView = Me.grvwMFBankDetails
                For rowcnt = 0 To dtMF.RowCount - 1
                    If (dtMF.GetRowCellValue(rowcnt, "Client Code").ToString.Trim = "") Then Exit For
                    strLine = ""
                    strLine &= dtMF.GetRowCellValue(rowcnt, "Client Code") + vbTab
                    strLine &= dtMF.GetRowCellValue(rowcnt, "Bank Account No") + vbTab
                    strLine &= dtMF.GetRowCellValue(rowcnt, "MICR No") + vbTab
                    strLine &= dtMF.GetRowCellValue(rowcnt, "Bank Name") + vbTab
                    strLine &= dtMF.GetRowCellValue(rowcnt, "Cash Bank AC") + vbTab
                    strLine &= dtMF.GetRowCellValue(rowcnt, "Bank Acc Type") + vbTab
                    strLine &= dtMF.GetRowCellValue(rowcnt, "Currency Code") + vbTab
                    strLine &= dtMF.GetRowCellValue(rowcnt, "RTGS Code") + vbTab
                    strLine &= dtMF.GetRowCellValue(rowcnt, "NEFT Code") + vbTab
                    strLine &= dtMF.GetRowCellValue(rowcnt, "Address") + vbTab
                    strLine &= dtMF.GetRowCellValue(rowcnt, "Street").ToString + vbTab
                    strLine &= dtMF.GetRowCellValue(rowcnt, "Square").ToString + vbTab
                    strLine &= dtMF.GetRowCellValue(rowcnt, "City") + vbTab
                    strLine &= dtMF.GetRowCellValue(rowcnt, "Zip Code").ToString + vbTab
                    If (modGlobal.strDepository = "CDSL") Then
                        strLine &= dtMF.GetRowCellValue(rowcnt, "Defaultflag").ToString + vbTab
                    Else
                        If ((dtMF.GetRowCellValue(rowcnt, "City")) = "") Then
                            strLine &= dtMF.GetRowCellValue(rowcnt, "Defaultflag").ToString + vbTab
                        Else
                            strLine &= (rowcnt + 1).ToString + vbTab
                        End If
                    End If
                    strLine &= dtMF.GetRowCellValue(rowcnt, "Status").ToString + vbTab
                    strLine &= dtMF.GetRowCellValue(rowcnt, "Account Type").ToString + vbTab
                    strLine &= dtMF.GetRowCellValue(rowcnt, "State").ToString + vbTab
                    strLine &= dtMF.GetRowCellValue(rowcnt, "Nation").ToString + vbTab
                    ' MF rows read "Branch Code" where equity rows read "RBI Branch Code", so both
                    ' fill the same column position.
                    strLine &= dtMF.GetRowCellValue(rowcnt, "Branch Code").ToString + vbTab
                    strLine &= dtMF.GetRowCellValue(rowcnt, "txtInstruction") + vbTab
                    strLine &= dtMF.GetRowCellValue(rowcnt, "txtBankout") + vbTab
                    strLine &= dtMF.GetRowCellValue(rowcnt, "Bank Account In") + vbTab
                    strLine &= (dtMF.GetRowCellValue(rowcnt, "DownloadedStatus").ToString + vbTab)
                    strLine &= dtMF.GetRowCellValue(rowcnt, "LotSize") + vbTab
                    fs.WriteLine(strLine)
                Next
            End If

            ' A blank line ends the detail file, and the writer is closed here because fs is
            ' reused for the second file.
            fs.WriteLine()
            fs.Close()

            Dim text1 As String = ""
            ' Same file number and date as the detail file, told apart only by strAddFileTag.
            strAddFileName = Me.intFileNo & strAddFileTag & strFileDate
            text1 = modGlobal.strAppPath & strBankFolder & strAddFileName
            If (IO.File.Exists(text1)) Then
                Kill(text1)
            End If
            fs = New System.IO.StreamWriter(text1, False, System.Text.Encoding.Default)

            strLine = ""
            ' When intCmSoft is 1, no data line is written and the file holds only the blank line
            ' added after this block.
            If Not (intCmSoft = 1) Then
                ' Values 2, 3, 6 and 7 emit the eight CDSL fields first. Any other value writes
                ' eight empty tab-separated fields instead, so the NSDL fields that follow always
                ' start at the ninth column.
                If (intCmSoft = 2 Or intCmSoft = 3 Or intCmSoft = 6 Or intCmSoft = 7) Then
                    strLine &= Me.ctxtcdslID.Text.ToString.Trim & vbTab
                    strLine &= Me.ctxtcdsldivflag.Text.ToString.Trim & vbTab

                    strLine &= Me.ctxtcdslBankMICR.Text.ToString.Trim & vbTab
                    strLine &= Me.ctxtcdslIFSC.Text.ToString.Trim & vbTab
                    strLine &= Me.ctxtcdslacno.Text.ToString.Trim & vbTab
                    ' A blank CDSL account type is written as "Saving A/C". Blank instruction and
                    ' currency values still write their tab, which keeps the column count fixed.
                    If (Me.lecdslBankactype.EditValue.ToString.Trim <> String.Empty) Then
                        strLine &= Me.lecdslBankactype.EditValue.ToString.Trim & vbTab
                    Else
                        strLine &= "Saving A/C" & vbTab
                    End If
                    If (Me.ctxtcdslInstruction.Text.ToString.Trim <> String.Empty) Then
                        strLine &= Me.ctxtcdslInstruction.Text.ToString.Trim & vbTab
                    Else
                        strLine &= vbTab
                    End If
                    If (Me.lecdslcurrency.EditValue.ToString.Trim <> String.Empty) Then
                        strLine &= Me.lecdslcurrency.EditValue.ToString.Trim & vbTab
                    Else
                        strLine &= vbTab
                    End If
                Else
                    strLine &= "" & vbTab
                    strLine &= "" & vbTab
                    strLine &= vbTab
                    strLine &= vbTab
                    strLine &= vbTab
                    strLine &= vbTab
                    strLine &= vbTab
                    strLine &= vbTab
                End If
                strLine &= Me.ctxtnsdlMICRNo.Text.ToString.Trim & vbTab
                strLine &= Me.ctxtnsdlBankName.Text.ToString.Trim & vbTab
                strLine &= Me.ctxtnsdlAddress1.Text.ToString.Trim & vbTab
                strLine &= Me.ctxtnsdlAddress2.Text.ToString.Trim & vbTab
                strLine &= Me.ctxtnsdlAddress3.Text.ToString.Trim & vbTab
                strLine &= Me.ctxtnsdlCity.Text.ToString.Trim & vbTab
                strLine &= Me.ctxtnsdlPin.Text.ToString.Trim & vbTab
                strLine &= Me.ctxtnsdlacno.Text.ToString.Trim & vbTab
                ' The emptiness test reads the editor's Text, but the value written is its
                ' EditValue, with the same "Saving A/C" default.
                If (CType(Me.lensdlbankactype.Text.ToString.Trim, String) <> String.Empty) Then
                    strLine &= Me.lensdlbankactype.EditValue.ToString.Trim & vbTab
                Else
                    strLine &= "Saving A/C" & vbTab
                End If
                ' The IFSC code is written untrimmed and, like every other field, is followed by a
                ' tab, so the line ends with a trailing tab.
                strLine &= Me.ctxtnsdlIFSCCode.Text & vbTab
                fs.WriteLine(strLine)
            End If
            fs.WriteLine()
            fs.Close()

        Catch ex As Exception
            ' Any exception aborts the remaining writes, so one or both files may be left
            ' partially written or not created at all.
            modGlobal.ShowErrorMessage(ex, Me)
        Finally
            ' On the normal path fs was already closed above, and calling Close again on a
            ' StreamWriter has no further effect.
            If fs IsNot Nothing Then fs.Close()
        End Try
    End Sub
End Class

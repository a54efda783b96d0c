' Two methods turn grid rows into separator-delimited text and pass it on for storage: one handles
' the bank-account grid and one the depository grid, writing one record per row, each record ended
' by a line break. Each builds a key from a formatted constant plus the install code, prefixed by
' gstrDBAcs_SignLayouts and a colon, and passes the key and text to InsertOrUpdateorDeleteInIndex.
' Each then calls CopyFromString with the same key. Both rely on sstrSeparator being set first,
' and both return False on any failure.
Option Compare Text
Imports System.Text

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the bank key so the same value reaches both InsertOrUpdateorDeleteInIndex and
    ''' CopyFromString.
    ''' </summary>
    Dim clclmastbankdetailnew As String
    Dim clclmastDpdetailnewrecords As String
    ''' <summary>
    ''' Delimiter appended after every field, so it must be assigned before either save method runs.
    ''' </summary>
    Dim sstrSeparator As String


    Private Function SaveOrUpdateBankAccountsToDatabase(ByVal GInstalCode As String) As Boolean
        Try

            Dim insql As New StringBuilder
            Dim inlstrsearch As String
            With lousrBankDetails.grvwldbankdetails

                For introw As Integer = 0 To .RowCount - 1

                    ' Option Compare Text makes this comparison case-insensitive, so rows whose
                    ' ACTION is "A" or "a" are both left out.
                    If .GetRowCellValue(introw, "ACTION").ToString() <> "A" Then

                        insql.Append(.GetRowCellValue(introw, "ACCTNOALIAS").ToString().Trim() + sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "ACTION") & sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "Account Type").ToString().Trim() + sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "Bank Name") & sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "DP No") & sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "Branch") & sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "SEBI_BRANCH_CODE") & sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "Micr Code") & sstrSeparator)

                        ' Converts the Default column to a flag: a cell reading "Default" (in any
                        ' case) writes 1, anything else writes 0.
                        If .GetRowCellValue(introw, "Default").ToString() = "Default" Then
                            insql.Append(1 & sstrSeparator)
                        Else
                            insql.Append(0 & sstrSeparator)
                        End If
                        ' These three empty fields hold column positions fixed, so the fields
                        ' after them keep their places in each record.
                        insql.Append("" & sstrSeparator)
                        insql.Append("" & sstrSeparator)
                        insql.Append("" & sstrSeparator)

                        ' Every record carries the current firm number and the fixed tag "CME"
                        ' ahead of the registration id.
                        insql.Append(CurrentFirmNumber & sstrSeparator)
                        insql.Append("CME" & sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "Creg_Id") & sstrSeparator)

                        insql.Append(.GetRowCellValue(introw, "BRANCH") & sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "IFS Code") & sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "Bsr Code") & sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "PayMode") & sstrSeparator)
                        insql.Append(vbCrLf)

                    End If

                Next introw
            End With

            ' Closes the text with a line holding only the separator, so an empty grid still sends
            ' the separator plus a newline.
            insql.AppendLine(sstrSeparator)


            ' Key example: if the formatted constant gives K for the install code, the key is K
            ' followed by the separator.
            clclmastbankdetailnew = String.Format(CONSTCMLMASTBANKDETAILNEWDELETE_STRING, GInstalCode) & sstrSeparator
            inlstrsearch = gstrDBAcs_SignLayouts & ":" & clclmastbankdetailnew

            ' No message is shown here; a failed index step just returns False to the caller.
            If Not InsertOrUpdateorDeleteInIndex(inlstrsearch, insql.ToString) Then
                Return False
            End If

            ' On failure the wait form is hidden first, then the message box is shown.
            If Not CopyFromString(gstrDBAcs_SignLayouts, clclmastbankdetailnew) Then
                WaitForm.Instance.IsVisible = False
                ShowMessageBox(CONSTMSSG253_STRING, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Return False
            End If

            Return True

        Catch ex As Exception
            ' Any exception is reported through CException and becomes False, so callers see one
            ' failure path.
            CException(ex, Me)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Follows the bank method's steps, but uses the depository grid, writes fifteen fields per
    ''' row, and adds no fixed values.
    ''' </summary>
    Private Function SaveOrUpdateDepositoryAccountsToDatabase(ByVal GInstalCode As String) As Boolean
        Try


            Dim insql As New StringBuilder
            Dim inlstrsearch As String
            With lousrDpDetails.grVwdpdetails

                For introw As Integer = 0 To .RowCount - 1

                    ' Rows whose DP No is blank or only spaces are left out.
                    If .GetRowCellValue(introw, "DP No").ToString().Trim <> "" Then

                        insql.Append(.GetRowCellValue(introw, "DP No").ToString().Trim() + sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "Cl Code").ToString().Trim() + sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "Cust_Id").ToString().Trim() + sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "DP_Id").ToString().Trim() + sstrSeparator)
                        ' Unlike the bank flag, Default is written as its trimmed cell text.
                        insql.Append(.GetRowCellValue(introw, "Default").ToString().Trim() + sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "DpType") & sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "BoId") & sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "Creg_Id") & sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "BankAccount") & sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "Bank_Name") & sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "BRANCH") & sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "State") & sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "Country") & sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "Pin_Code") & sstrSeparator)
                        insql.Append(.GetRowCellValue(introw, "Add1") & sstrSeparator)
                        insql.Append(vbCrLf)

                    End If

                Next introw
            End With

            insql.AppendLine(sstrSeparator)


            ' Kept in a field so the same key goes to both calls below.
            clclmastDpdetailnewrecords = String.Format(CONSTCMLMASTDPDETAILNEWDELETE_STRING, GInstalCode) & sstrSeparator
            inlstrsearch = gstrDBAcs_SignLayouts & ":" & clclmastDpdetailnewrecords

            If Not InsertOrUpdateorDeleteInIndex(inlstrsearch, insql.ToString) Then
                Return False
            End If

            If Not CopyFromString(gstrDBAcs_SignLayouts, clclmastDpdetailnewrecords) Then
                WaitForm.Instance.IsVisible = False
                ' A different message from the bank method lets the user tell which copy step
                ' failed.
                ShowMessageBox(CONSTMSSG267_STRING, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Return False
            End If

            Return True

        Catch ex As Exception
            CException(ex, Me)
            Return False
        End Try
    End Function

End Class

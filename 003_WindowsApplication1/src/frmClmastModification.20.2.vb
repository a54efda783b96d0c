' Builds two separator-delimited files, one from the bank-details grid and one from the DP-details
' grid, writes each to the local output folder and then sends it on with Ftptransfer. Each
' function stores its generated file name in a form-level field (mcbankFileName or mcDpFileName),
' so other code can read that name after the call. Both report success as True and any write,
' transfer or runtime failure as False. Option Compare Text makes the "=" and "<>" string tests
' here case-insensitive.
Option Compare Text

Imports System.Text
Imports CCMService.Entity
Imports CCMService.Common.DomainValue
Imports System.IO
Imports CCMService.Common

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declaration"


#End Region

#Region "Create File"

    ''' <summary>
    ''' This method is used to create Bank File
    ''' </summary>
    Private Function CreateBankFile(ByVal pFileID As String) As Boolean
        ' Any exception while reading cells or building the text lands in the Catch below, so the
        ' caller only sees False.
        Try
            Dim lsbBankDetailsWithSeparator As New StringBuilder

            Dim sServerFile As String

            With Me.lousrBankDetails.grvwldbankdetails
                For lnI As Integer = 0 To .RowCount - 1
                    ' The bank name is trimmed before the test, so rows whose name is empty or
                    ' only spaces are left out.
                    If .GetRowCellValue(lnI, "CBANKNAME").ToString.Trim <> "" Then
                        ' Only the code and account number are trimmed. The name and the later
                        ' columns are appended exactly as the grid holds them.
                        lsbBankDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CBANKCODE").ToString.Trim & FileSeparator)
                        lsbBankDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CBANKNAME") & FileSeparator)
                        lsbBankDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CBANKACCOUNTNUMBER").ToString.Trim & FileSeparator)
                        lsbBankDetailsWithSeparator.Append(.GetRowCellValue(lnI, "NBANKACCOUNTTYPE") & FileSeparator)
                        lsbBankDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CBRANCHCODE") & FileSeparator)
                        lsbBankDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CBANKMICRCODE") & FileSeparator)
                        lsbBankDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CRTGSNAME") & FileSeparator)
                        lsbBankDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CIFSCCODE") & FileSeparator)
                        ' Under Option Compare Text, "y" also matches here. Any other value,
                        ' including an empty one, is written as 0.
                        If .GetRowCellValue(lnI, "CDEFAULTFLAG").ToString = "Y" Then
                            lsbBankDetailsWithSeparator.Append(1 & FileSeparator)
                        Else
                            lsbBankDetailsWithSeparator.Append(0 & FileSeparator)
                        End If
                        ' These three empty fields keep the later columns in fixed positions. Each
                        ' bank row therefore has 19 fields, and each field ends with a separator.
                        lsbBankDetailsWithSeparator.Append("" & FileSeparator)
                        lsbBankDetailsWithSeparator.Append("" & FileSeparator)
                        lsbBankDetailsWithSeparator.Append("" & FileSeparator)
                        ' The firm number and the literal "TRADING" come from the form, not the
                        ' grid, so every row in one file carries the same values here.
                        lsbBankDetailsWithSeparator.Append(CurrentFirmNumber & FileSeparator)
                        lsbBankDetailsWithSeparator.Append("TRADING" & FileSeparator)
                        lsbBankDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CPOAGIVEN") & FileSeparator)
                        lsbBankDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CWMSFIELD") & FileSeparator)
                        lsbBankDetailsWithSeparator.Append(.GetRowCellValue(lnI, "NPRODUCTCODE") & FileSeparator)
                        lsbBankDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CDEFAULTMODE") & FileSeparator)
                        lsbBankDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CNACHUMRN") & FileSeparator)
                        lsbBankDetailsWithSeparator.Append(vbNewLine)
                    End If
                Next
            End With
            ' Adds a final line that holds only a separator. It is written even when no row
            ' qualifies, so the file always has at least this line.
            lsbBankDetailsWithSeparator.AppendLine(FileSeparator)

            ' For example, a pFileID of "17" gives "BankDetails17.csv".
            mcbankFileName = String.Format("BankDetails{0}", pFileID) & ".csv"
            sServerFile = gcLocalOutPutFolder + "\" & mcbankFileName

            ' If the write fails, the function returns without transferring and without touching
            ' the wait form.
            If Not WriteDataToFile(sServerFile, lsbBankDetailsWithSeparator.ToString) Then
                Return False
            End If
            If Not Ftptransfer(gcLocalOutPutFolder, mcbankFileName) Then
                ' Clears the wait form's loading state before the failure message box is shown.
                WaitForm.Instance.Loading = False
                ZensatroShowMessage("Unable to transfer Bank File.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Return False
            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
            Return False
        End Try
        ' Reached only when both the write and the transfer succeed.
        Return True
    End Function


    ''' <summary>
    ''' This method is used to create Dp file 
    ''' </summary>
    Private Function CreateDpFile(ByVal pFileID As String) As Boolean
        Try
            Dim lsbDpDetailsWithSeparator As New StringBuilder
            Dim sServerFile As String

            With Me.lousrDpDetails.grVwdpdetails
                For lnI As Integer = 0 To .RowCount - 1
                    ' Rows whose DP code is empty or only spaces are skipped. This mirrors the
                    ' bank-name test in CreateBankFile.
                    If .GetRowCellValue(lnI, "CDPCODE").ToString.Trim <> "" Then
                        lsbDpDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CDPCODE").ToString.Trim & FileSeparator)
                        lsbDpDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CDPID").ToString.Trim & FileSeparator)
                        lsbDpDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CDEFAULT").ToString.Trim & FileSeparator)
                        lsbDpDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CDELETEFLAG").ToString.Trim & FileSeparator)
                        lsbDpDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CBENIFICIARYACCOUNT").ToString.Trim & FileSeparator)
                        lsbDpDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CEXCHANGECODE") & FileSeparator)
                        lsbDpDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CBENACCOUNT") & FileSeparator)
                        lsbDpDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CPOAGIVEN") & FileSeparator)
                        lsbDpDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CRESTRICT") & FileSeparator)
                        lsbDpDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CMARGINBENIFIT") & FileSeparator)
                        lsbDpDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CWMSFIELD") & FileSeparator)
                        ' The last nine columns, from this one through DDPRECOVERYDATE, are
                        ' written untrimmed. Each DP row has 14 fields, and each field ends with a
                        ' separator.
                        lsbDpDetailsWithSeparator.Append(.GetRowCellValue(lnI, "NPRODUCTIONCODE") & FileSeparator)
                        lsbDpDetailsWithSeparator.Append(.GetRowCellValue(lnI, "CDPRECOVERYFLAG") & FileSeparator)
                        lsbDpDetailsWithSeparator.Append(.GetRowCellValue(lnI, "DDPRECOVERYDATE") & FileSeparator)
                        lsbDpDetailsWithSeparator.Append(vbNewLine)
                    End If
                Next
            End With
            ' As in CreateBankFile, a trailing separator-only line is always written, even if the
            ' grid has no qualifying rows.
            lsbDpDetailsWithSeparator.AppendLine(FileSeparator)

            ' For example, a pFileID of "17" gives "DpDetails17.csv" in the same output folder as
            ' the bank file.
            mcDpFileName = String.Format("DpDetails{0}", pFileID) & ".csv"
            sServerFile = gcLocalOutPutFolder + "\" & mcDpFileName

            If Not WriteDataToFile(sServerFile, lsbDpDetailsWithSeparator.ToString) Then
                Return False
            End If
            ' The transfer is given the folder and the file name separately, matching the path
            ' built two lines earlier.
            If Not Ftptransfer(gcLocalOutPutFolder, mcDpFileName) Then
                WaitForm.Instance.Loading = False
                ZensatroShowMessage("Unable to transfer Dp File.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Return False
            End If

        Catch ex As Exception
            ' Same handling as CreateBankFile: the exception goes to CatchOperations with this
            ' form, and the function returns False.
            CatchOperations(ex, Me)
            Return False
        End Try
        Return True

    End Function

#End Region

End Class

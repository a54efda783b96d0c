Option Compare Text

Imports System.IO
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraReports.UI
Imports TORVEDOR.clsDBCommon.clsHelperEx
Imports System.Data.OleDb
Imports CCMService.Common
Imports System.Text
Imports System.Data.SqlClient

Partial Public Class frmClientBrokUpdation
    Inherits XtraForm

#Region " Create file "
    Private Sub CreateFileBrokerage()

        Try

            Dim strJobbingFileName As String = ""
            Dim strDeliveryFileName As String = ""
            Dim strTurnOverFileName As String = ""
            Dim strExtraFileName As String = ""

            Dim strFileListNames As String = ""

            ' The stamp is the current date as eight digits, year first, followed by _cs, so every
            ' run on the same day produces the same file names.
            strFileDate = Now.ToString("yyyyMMdd") & "_cs"
            strFileListNames = "SN_" & strFileDate
            strSendNoteFile = "SN_" & strFileDate

            ' Only the send-note file has rptCS inserted between gstrFilePath and its name. False
            ' for append means an existing file of that name is replaced, and Encoding.Default
            ' writes in the system's ANSI code page.
            Using swSN As New StreamWriter(gstrFilePath & rptCS & strFileListNames, False, System.Text.Encoding.Default)

            Dim dtSendNote As DataTable = dtSendNoteList
            Dim ix As Integer
            ' Rows are read in table order up to the first row whose contract number is empty or
            ' whitespace; that row and every row after it are left out.
            For ix = 0 To dtSendNote.Rows.Count - 1

                If dtSendNote.Rows(ix).Item("FLD_CONTRACT_NO").ToString.Trim = "" Then
                    Exit For
                End If

                strLine = ""

                ' Each send-note record has seven fields joined by six tildes: contract number,
                ' contract date, client code, client name, trade-as, brokerage and finally the
                ' firm.
                strLine &= dtSendNote.Rows(ix).Item("FLD_CONTRACT_NO").ToString.Trim & "~" 'Contract No
                strLine &= dtSendNote.Rows(ix).Item("FLD_CONTRACT_DATE").ToString.Trim & "~" ''Contract Date
                strLine &= dtSendNote.Rows(ix).Item("FLD_BP_ID").ToString.Trim & "~" 'Client code
                strLine &= dtSendNote.Rows(ix).Item("FLD_CLIENT_LONG_NAME").ToString.Trim & "~" 'Client Name
                strLine &= dtSendNote.Rows(ix).Item("FLD_TRADEAS").ToString.Trim & "~" 'Trade As
                strLine &= dtSendNote.Rows(ix).Item("FLD_BROKERAGE").ToString.Trim & "~"

                ' If leFirm.EditValue is Nothing, ToString throws here and the Catch below reports
                ' it before any grid file is written.
                strLine &= leFirm.EditValue.ToString.Trim

                swSN.WriteLine(strLine)

            Next
            ' Only the local reference is cleared; dtSendNoteList itself keeps its rows.
            dtSendNote = Nothing

            ' The closing tag is written as the last line of every file produced here.
            swSN.WriteLine("</" & "file>")
            swSN.Close()
            End Using

            ''End Brokerage

            strJobbingFileName = "JB_" & strFileDate
            strJobbingFile = "JB_" & strFileDate
            ' If fillGrid returns False, the routine returns with only the send-note file written.
            If (Not fillGrid(grvwldjobbingbrokerage)) Then
                Exit Sub
            End If
            Using swJobbing As New StreamWriter(gstrFilePath & strJobbingFileName, False, System.Text.Encoding.Default)

            ' Closing and validating the active editor commits any pending in-cell edit, so
            ' GetRowCellValue below reads the value the user typed.
            grvwldjobbingbrokerage.CloseEditor()
            grvwldjobbingbrokerage.ValidateEditor()

            With grvwldjobbingbrokerage
                ' Rows are scanned in the view's order, stopping at the first blank contract
                ' number.
                For iIndex As Integer = 0 To .RowCount - 1

                    If .GetRowCellValue(iIndex, osCONTRACT_NO).ToString.Trim = "" Then 'Blank record
                        Exit For
                    End If

                    strLine = ""

                    ' Grid records carry nine fields: contract number, contract date, a date
                    ' column that differs per file, buy/sell, series code, option strike,
                    ' quantity, firm and brokerage. Unlike the send-note file, the firm comes
                    ' before the brokerage.
                    strLine &= .GetRowCellValue(iIndex, osCONTRACT_NO) + "~"  'Contract No
                    strLine &= .GetRowCellValue(iIndex, osCONTRACT_DATE) + "~" 'Contract Date
                    strLine &= .GetRowCellValue(iIndex, osTRADE_DATE) + "~"
                    strLine &= .GetRowCellValue(iIndex, osBUYSELL) + "~" 'Buy/Sell
                    strLine &= .GetRowCellValue(iIndex, osEXCHANGE_SERIESCODE) + "~"  'Series Code
                    strLine &= .GetRowCellValue(iIndex, osOPTION_STRIKE) + "~" 'Option Strike
                    strLine &= .GetRowCellValue(iIndex, osQTY).ToString + "~" 'Quantity
                    strLine &= leFirm.EditValue.ToString.Trim + "~"

                    strLine &= .GetRowCellValue(iIndex, osBROKERAGE).ToString


                    swJobbing.WriteLine(strLine)
                Next
            End With

            swJobbing.WriteLine("</" & "file>")
            swJobbing.Close()
            End Using

            strDeliveryFileName = "DL_" & strFileDate
            strDeliveryFile = "DL_" & strFileDate

            ' If fillGrid fails here, the send-note and jobbing files stay on disk and the
            ' remaining three are not written.
            If (Not fillGrid(grvwlddeliverybrokerage)) Then
                Exit Sub
            End If
            Using swDelivery As New StreamWriter(gstrFilePath & strDeliveryFileName, False, System.Text.Encoding.Default)

            grvwlddeliverybrokerage.CloseEditor()
            Dim bValidDelivery As Boolean = grvwlddeliverybrokerage.ValidateEditor()
            With grvwlddeliverybrokerage
                For iIndex As Integer = 0 To .RowCount - 1
                    ' A row whose contract cell is Nothing is skipped and the scan continues,
                    ' while an empty or whitespace contract number ends the loop.
                    If .GetRowCellValue(iIndex, osCONTRACT_NO) IsNot Nothing Then

                        If .GetRowCellValue(iIndex, osCONTRACT_NO).ToString.Trim = "" Then 'Blank record
                            Exit For
                        End If

                        strLine = ""

                        strLine &= .GetRowCellValue(iIndex, osCONTRACT_NO) + "~"  'Contract No
                        strLine &= .GetRowCellValue(iIndex, osCONTRACT_DATE) + "~" 'Contract Date
                        ' Delivery records put the selection date in the third field, where
                        ' jobbing records have the trade date.
                        strLine &= .GetRowCellValue(iIndex, osSELECTION_DATE) + "~" 'Selection Date
                        strLine &= .GetRowCellValue(iIndex, osBUYSELL) + "~" 'Buy/Sell
                        strLine &= .GetRowCellValue(iIndex, osEXCHANGE_SERIESCODE) + "~"  'Series Code
                        strLine &= .GetRowCellValue(iIndex, osOPTION_STRIKE) + "~" 'Option Strike

                        strLine &= .GetRowCellValue(iIndex, osQTY).ToString + "~" 'Quantity

                        strLine &= leFirm.EditValue.ToString.Trim + "~"

                        strLine &= .GetRowCellValue(iIndex, osBROKERAGE).ToString

                        swDelivery.WriteLine(strLine)
                    End If
                Next
            End With

            swDelivery.WriteLine("</" & "file>")
            swDelivery.Close()
            End Using


            strTurnOverFileName = "TO_" & strFileDate
            strTurnOverFile = "TO_" & strFileDate

            ' Failing here leaves three files written and skips the turnover and extra files.
            If (Not fillGrid(grvwldturnoverbrokerage)) Then
                Exit Sub
            End If
            Using swTurnOver As New StreamWriter(gstrFilePath & strTurnOverFileName, False, System.Text.Encoding.Default)

            grvwldturnoverbrokerage.CloseEditor()
            Dim bValidTurnOver As Boolean = grvwldturnoverbrokerage.ValidateEditor()
            With grvwldturnoverbrokerage
                For iIndex As Integer = 0 To .RowCount - 1

                    If .GetRowCellValue(iIndex, osCONTRACT_NO).ToString.Trim = "" Then
                        Exit For
                    End If

                    strLine = ""

                    strLine &= .GetRowCellValue(iIndex, osCONTRACT_NO) + "~" 'Contract No
                    strLine &= .GetRowCellValue(iIndex, osCONTRACT_DATE) + "~" 'Contract Date
                    ' The third field of turnover records is the bill date.
                    strLine &= .GetRowCellValue(iIndex, osBILL_DATE) + "~" 'Bill Date
                    strLine &= .GetRowCellValue(iIndex, osBUYSELL) + "~" 'Buy Sell
                    strLine &= .GetRowCellValue(iIndex, osEXCHANGE_SERIESCODE) + "~" 'Scrip Name
                    strLine &= .GetRowCellValue(iIndex, osOPTION_STRIKE) + "~" 'Option Strike
                    strLine &= .GetRowCellValue(iIndex, osQTY).ToString + "~" 'Quantity

                    strLine &= leFirm.EditValue.ToString.Trim + "~"

                    strLine &= .GetRowCellValue(iIndex, osBROKERAGE).ToString

                    swTurnOver.WriteLine(strLine)
                Next
            End With

            swTurnOver.WriteLine("</" & "file>")
            swTurnOver.Close()
            End Using

            strExtraFileName = "XT_" & strFileDate
            strExtraFile = "XT_" & strFileDate

            ' Failing here leaves every file except the extra file written.
            If (Not fillGrid(grvwextrabrokerage)) Then
                Exit Sub
            End If

            ''Extra Brokerage
            Using swExtra As New StreamWriter(gstrFilePath & strExtraFileName, False, System.Text.Encoding.Default)

            grvwextrabrokerage.CloseEditor()
            Dim bValidExtra As Boolean = grvwextrabrokerage.ValidateEditor()
            With grvwextrabrokerage
                For iIndex As Integer = 0 To .RowCount - 1

                    ' In the extra file, a Nothing contract cell ends the scan, whereas the
                    ' delivery loop skips such rows.
                    If .GetRowCellValue(iIndex, osCONTRACT_NO) Is Nothing Then
                        Exit For
                    End If

                    If .GetRowCellValue(iIndex, osCONTRACT_NO).ToString.Trim = "" Then
                        Exit For
                    End If

                    strLine = ""

                    strLine &= .GetRowCellValue(iIndex, osCONTRACT_NO) + "~" 'Contract No
                    strLine &= .GetRowCellValue(iIndex, osCONTRACT_DATE) + "~" 'Contract Date
                    ' The third field of extra records is the due date.
                    strLine &= .GetRowCellValue(iIndex, osDUE_DATE) + "~" 'Due Date
                    strLine &= .GetRowCellValue(iIndex, osBUYSELL) + "~" 'Buy Sell
                    strLine &= .GetRowCellValue(iIndex, osEXCHANGE_SERIESCODE) + "~" 'Scrip Name
                    strLine &= .GetRowCellValue(iIndex, osOPTION_STRIKE) + "~" 'Option Strike
                    strLine &= .GetRowCellValue(iIndex, osQTY).ToString + "~" 'Quantity

                    strLine &= leFirm.EditValue.ToString.Trim + "~"

                    strLine &= .GetRowCellValue(iIndex, osBROKERAGE).ToString

                    swExtra.WriteLine(strLine)
                Next
            End With

            swExtra.WriteLine("</" & "file>")
            swExtra.Close()
            End Using

        Catch ex As Exception
            ' Any exception stops the routine at that point and is shown to the user; files
            ' completed before it remain on disk.
            Call ShowError(ex, Me)
        End Try

    End Sub
#End Region
End Class

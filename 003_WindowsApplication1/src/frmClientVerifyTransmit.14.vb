' Loads a pipe-delimited result file into the client verification grid, then checks whether the
' clients picked in that grid already have history records. The import handler splits each line
' into a client ID, a request type and a status text, finds the grid row by CLNT_NAME, and sets
' CHK, STATUSCHECK, ERROR_DETAILS or STATUS_ depending on the type, collecting IDs it cannot find.
' SendValideClientRequest later reads those marks: under the Verify Client and Activate Client
' options it collects rows with CHK = 1, otherwise rows with STATUSCHECK = 1, and queries
' TRANSACT_ACCOUNT_MASTER_HISTORY for them. The grid must hold the clients before the import, and
' leOption decides which column selects rows. Option Compare Text makes every string = comparison
' here case-insensitive.
Option Compare Text
Imports CCMService
Imports CCMService.Entity.CRFMaster
Imports CCMService.Entity.CRFTransaction
Imports CCMService.Entity

Imports DevExpress.XtraEditors
Imports CCMService.Entity.ClientMaster

Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Imports Common = CCMService.Common
Imports LdSchil
Imports CCMService.Entity.UserMasterManagement

Imports System.ServiceModel
Imports CCMService.Entity.Communication
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Imports DevExpress.XtraSpreadsheet.Commands
Imports CCMService.Entity.Common
Imports clientlevel.DataAccessLayer.GeneralUtility
Imports clientlevel.Entity.TradingSystem

Partial Public Class frmClientVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Expects lines shaped like ID|type|status| and updates the matching grid row for each one.
    ''' Lines whose type matches none of the four handled values are ignored and not reported.
    ''' </summary>
    Private Sub cmdImportClientList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportClientList.Click
        Dim odlg As New OpenFileDialog
        Try
            Dim line As String
            Dim input As StreamReader
            Dim Filename As String = ""
            If odlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Filename = odlg.FileName
                If odlg.FileName = "" Then
                    Exit Sub
                End If

                Dim rowid As Integer = 0
                Dim cifid As String = ""
                ' msg collects one unmatched ID per line, each followed by CRLF.
                Dim msg As String = ""

                If File.Exists(Filename) Then
                    input = File.OpenText(Filename)
                    Try
                    Do
                        line = input.ReadLine()
                        If line Is Nothing Then
                            Exit Do
                        End If
                        Dim startpos As Integer = 0
                        Dim nextsearchpos As Integer = 0
                        Dim nextnextsearchpos As Integer = 0
                        Dim tidcode As String = ""
                        Dim instype As String = ""
                        Dim fstatus As String = ""
                        ' For "ABC|CIFCORR|OK|", startpos is 4, the search on "CIFCORR|OK|" gives
                        ' 8, and the search on "OK|" gives 3. Each position is relative to the
                        ' text after the previous pipe.
                        startpos = InStr(line, "|", CompareMethod.Text)
                        nextsearchpos = InStr(line.Substring(startpos), "|", CompareMethod.Text)
                        nextnextsearchpos = InStr(line.Substring(startpos + nextsearchpos), "|", CompareMethod.Text)
                        ' Each line needs at least three pipes. With fewer, InStr returns 0 and
                        ' the line is skipped. Offsets come from the untrimmed line but
                        ' are applied to Trim(line), so lines must not start with spaces.
                        If startpos = 0 OrElse nextsearchpos = 0 OrElse nextnextsearchpos = 0 Then
                            Continue Do
                        End If
                        ' Continuing the example, Substring(0,3) gives "ABC", Substring(4,7) gives
                        ' "CIFCORR" and Substring(12,2) gives "OK". InStr is 1-based and Substring
                        ' is 0-based, so each length is the pipe position minus one. Any text
                        ' after the third pipe is dropped.
                        tidcode = Trim(line).Substring(0, startpos - 1)
                        instype = Trim(line).Substring(startpos, nextsearchpos - 1)
                        fstatus = Trim(line).Substring(startpos + nextsearchpos, nextnextsearchpos - 1)
                        If (line Is Nothing) Then
                            Exit Do
                        Else
                            cifid = tidcode.Trim()
                            ' The ID is trimmed and right-padded with spaces to 10 characters, so
                            ' grid CLNT_NAME values must be stored at that padded width to match.
                            ' Longer IDs are not cut. A negative row handle means no row matched.
                            rowid = Me.grVwVerifyClient.LocateByValue("CLNT_NAME", cifid.Trim().PadRight(10, " "c))
                            ' instype is not trimmed, so a type with surrounding spaces falls
                            ' through every branch. Under Option Compare Text, ToUpper does not
                            ' change the outcome: "VERIFY CLIENT" still equals "Verify Client"
                            ' below.
                            If instype.ToUpper() = "CIFCORR" Then
                                If rowid >= 0 Then
                                    ' STATUSCHECK is the selection column SendValideClientRequest
                                    ' reads when the option is neither Verify Client nor Activate
                                    ' Client.
                                    Me.grVwVerifyClient.SetRowCellValue(rowid, "STATUSCHECK", 1)
                                    Me.grVwVerifyClient.SetRowCellValue(rowid, "ERROR_DETAILS", fstatus)
                                Else
                                    msg = msg + cifid + vbCrLf
                                End If
                            ElseIf instype.ToUpper() = "CIF CORR" Then
                                If rowid >= 0 Then
                                    Me.grVwVerifyClient.SetRowCellValue(rowid, "STATUSCHECK", 1)
                                    Me.grVwVerifyClient.SetRowCellValue(rowid, "ERROR_DETAILS", fstatus)
                                    ' Unlike the other branches, which store the text "Success",
                                    ' this one sets STATUS_ to the number 1.
                                    Me.grVwVerifyClient.SetRowCellValue(rowid, "STATUS_", 1)
                                Else
                                    msg = msg + cifid + vbCrLf
                                End If
                            ElseIf instype.ToUpper() = "Verify Client" Then
                                If rowid >= 0 Then
                                    ' This branch sets CHK, the column read under the Verify
                                    ' Client and Activate Client options. The file's status field
                                    ' is not stored here.
                                    Me.grVwVerifyClient.SetRowCellValue(rowid, "CHK", 1)
                                    Me.grVwVerifyClient.SetRowCellValue(rowid, "STATUS_", "Success")
                                Else
                                    msg = msg + cifid + vbCrLf
                                End If
                            ElseIf instype.ToUpper() = "Activate Client" Then
                                If rowid >= 0 Then
                                    ' Activate Client sets STATUSCHECK, not CHK.
                                    Me.grVwVerifyClient.SetRowCellValue(rowid, "STATUSCHECK", 1)
                                    Me.grVwVerifyClient.SetRowCellValue(rowid, "ERROR_DETAILS", fstatus)
                                    Me.grVwVerifyClient.SetRowCellValue(rowid, "STATUS_", "Success")
                                Else
                                    msg = msg + cifid + vbCrLf
                                End If
                            End If


                        End If
                    Loop While (line IsNot Nothing)
                    Finally
                        ' Closing in Finally releases the file even if parsing a line throws.
                        input.Close()
                    End Try
                    ' Unmatched IDs are reported once, after the whole file is read; rows already
                    ' updated stay changed.
                    If Trim(msg) <> "" Then
                        Dim result = XtraMessageBox.Show("Following Cif id is not found in the List" & vbCrLf & msg, Me.Text)
                    End If
                End If
            End If
        Finally
            ' The dialog is disposed on every path, including cancel and the early Exit Sub.
            odlg.Dispose()

        End Try
    End Sub

    Private Sub btnverifyPAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnverifyPAN.Click
        ' Passing False means existing history rows only produce a notice; the returned flag is
        ' discarded.
        Dim result = SendValideClientRequest(False)

    End Sub

    ''' <summary>
    ''' FINALTRANS is a String, so a Boolean argument arrives as "False" or "True" and is converted
    ''' back at the If below. Returns False only when FINALTRANS is true and history rows exist;
    ''' otherwise it returns True, including when nothing is selected.
    ''' </summary>
    Private Function SendValideClientRequest(ByVal FINALTRANS As String) As Boolean
        Dim CVNO As String = ""
        Dim CTABLE As New DataTable
        Dim SQLSTR As String = ""
        Dim STR_CLNTCODE As String = ""
        Dim STR_NSDLSAVE As String = ""
        Dim Str_SQLTEXT As String = ""
        Dim STR_PANNO As String = ""
        SendValideClientRequest = True

        ' The option text picks the selection column: CHK for Verify Client and Activate Client,
        ' STATUSCHECK for any other text, including empty.
        If (Me.leOption.Text = "Verify Client") Or (Me.leOption.Text = "Activate Client") Then
            For ST As Integer = 0 To (grVwVerifyClient.RowCount - 1)
                If grVwVerifyClient.GetRowCellValue(ST, "CHK") = 1 Then
                    STR_CLNTCODE = grVwVerifyClient.GetRowCellValue(ST, "CLNT_NAME").ToString.Trim
                    If STR_NSDLSAVE = "" Then
                        ' Each value is wrapped in single quotes with embedded quotes doubled, so
                        ' rows ABC and O'NEIL build 'ABC','O''NEIL'. The untrimmed cell value is
                        ' used, so any padding spaces stay inside the quotes.
                        STR_NSDLSAVE = "'" & Convert.ToString(grVwVerifyClient.GetRowCellValue(ST, "CLNT_NAME")).Replace("'", "''") & "'"
                    Else
                        STR_NSDLSAVE = STR_NSDLSAVE & "," & "'" & Convert.ToString(grVwVerifyClient.GetRowCellValue(ST, "CLNT_NAME")).Replace("'", "''") & "'"
                    End If
                End If
            Next
        Else
            For ST As Integer = 0 To (grVwVerifyClient.RowCount - 1)
                If grVwVerifyClient.GetRowCellValue(ST, "STATUSCHECK") = 1 Then
                    STR_CLNTCODE = grVwVerifyClient.GetRowCellValue(ST, "CLNT_NAME").ToString.Trim
                    If STR_NSDLSAVE = "" Then
                        STR_NSDLSAVE = "'" & Convert.ToString(grVwVerifyClient.GetRowCellValue(ST, "CLNT_NAME")).Replace("'", "''") & "'"
                    Else
                        STR_NSDLSAVE = STR_NSDLSAVE & "," & "'" & Convert.ToString(grVwVerifyClient.GetRowCellValue(ST, "CLNT_NAME")).Replace("'", "''") & "'"
                    End If
                End If
            Next
        End If
        ' An empty list means no row was selected. No query runs, and the function reaches its end
        ' still returning the True set at the start.
        If STR_NSDLSAVE <> "" Then
            Dim Const_Str_SELECT As String = ""
            ' NVL makes the query return 0 instead of null when no CLNT_CODE matches.
            SQLSTR = "SELECT NVL(MAX(CLNT_CODE),0)"
            SQLSTR += " FROM TRANSACT_ACCOUNT_MASTER_HISTORY"
            SQLSTR += vbCrLf & " WHERE CLNT_CODE IN "
            SQLSTR = SQLSTR + "(" + STR_NSDLSAVE + ")"
            ' When gUseEncDecnew is 1, a salt from Rnd is appended after a pipe and the whole text
            ' is encrypted. The same flag goes to ExecReader with the SQL.
            If gUseEncDecnew = 1 Then
                gReSaltOn = CStr(Rnd())
                SQLSTR = SQLSTR + "|" + gReSaltOn
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "SQL before encryption: " + SQLSTR)
                SQLSTR = CCMService.Common.CommonCryptoEngine.EncryptSql(SQLSTR, "<SQL_ENCRYPTION_KEY>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "SQL after encryption: " + SQLSTR)
            End If
            CTABLE = ExecReader(SQLSTR, gUseEncDecnew)

            Dim dtRecord As DataTable = New DataTable()
            SQLSTR = String.Empty
            ' The grid's CLNT_NAME values are matched against CLNT_CODE. Deactivate_Reason,
            ' Deactivate_Date, UCC_Code and CHECK_STATUS are empty or null placeholders, and
            ' Present_Flag repeats CLNT_ACTV_FLAG.
            SQLSTR = SQLSTR + ("SELECT A.TABLENO, A.CLNT_CODE, A.CLNT_SHRT_NAME, A.CLNT_CTGRY, A.CLNT_BRNCH_CODE, " +
                "A.CLNT_RELT_MNGR_CODE, A.CLNT_LAW, A.CLNT_ACTV_FLAG, A.CLNT_ACTV_FLAG as Present_Flag, '' as Deactivate_Reason, " +
                "A.SEBI_regn_number, A.PAN, A.CLNT_REGSTN_DATE, A.CLNT_FTHR_ALTR, A.CLNT_MTHR_ALTR, A.CLNT_CNTCT_PERS, " +
                "A.CLNT_DRCT_INDRCT, A.CLNT_UCC_COMNT, A.CLNT_PIN_CODE, A.CLNT_CNTCT_PERS_NAME, A.CLNT_CNTCT_PERS_MOBL, " +
                "A.CLNT_STD_ADDR1, A.CLNT_STD_ADDR2, A.CLNT_STD_ADDR3, A.CLNT_STD_CITY_CODE, A.CLNT_STD_STAT_CODE, " +
                "A.CLNT_STD_CNTR_CODE, A.CLNT_STD_PIN_CODE, A.CLNT_STD_PHN1, A.CLNT_STD_PHN2, A.CLNT_STD_FAX, A.CLNT_STD_EMAIL, " +
                "A.CLNT_STD_ID_PROOF, A.CLNT_URL_WEBSIT, A.CLNT_ITPN_GIRN_NO, A.CLNT_AADHAR, A.PAN_UID_VER_FLAG, " +
                "A.CLNT_RES_ADDR1, A.CLNT_RES_ADDR2, A.CLNT_RES_ADDR3, A.CLNT_RES_CITY_CODE, A.CLNT_RES_STAT_CODE, " +
                "A.CLNT_RES_CNTR_CODE, A.CLNT_RES_PHN1, A.CLNT_RES_PHN2, A.CLNT_RES_FAX, A.FILLER1 as ACTV_DATE, " +
                "'' as Deactivate_Date, '' as UCC_Code, cast(NULL as varchar(1)) as CHECK_STATUS " +
                "FROM TRANSACT_ACCOUNT_MASTER_HISTORY A WHERE A.CLNT_CODE in (") + STR_NSDLSAVE + ")"
            If gUseEncDecnew = 1 Then
                ' A fresh salt is drawn for this second query.
                gReSaltOn = CStr(Rnd())
                SQLSTR = SQLSTR + "|" + gReSaltOn
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "SQL before encryption: " + SQLSTR)
                SQLSTR = CCMService.Common.CommonCryptoEngine.EncryptSql(SQLSTR, "<SQL_ENCRYPTION_KEY>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "SQL after encryption: " + SQLSTR)
            End If
            dtRecord = ExecReader(SQLSTR, gUseEncDecnew)
            ' Any returned row means at least one selected client already has a history entry; a
            ' Nothing result is treated like no rows.
            If dtRecord IsNot Nothing Then
                If dtRecord.Rows.Count > 0 Then
                    ' "True" shows a message and returns False to block; "False" shows only a
                    ' notice and keeps True.
                    If FINALTRANS Then
                        Dim Msg = XtraMessageBox.Show(" Already Verification/Activation Request Send!..Please Check the CLIENT CHANGE FINAL WINDOW", "Verification Request")
                        SendValideClientRequest = False
                    Else
                        Dim Msg = XtraMessageBox.Show(" Already Entry Found.Please Check the CLIENT Query Window", "Client Query", MessageBoxButtons.OK)
                    End If
                End If
            End If
            Return SendValideClientRequest
        Else

        End If
    End Function

End Class

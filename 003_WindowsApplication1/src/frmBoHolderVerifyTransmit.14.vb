' Marks imported client numbers in the grid view grVwVerifyClient and then queries the database
' for the flagged rows. The import handler reads a tab-separated text file line by line, finds
' each client number in the grid, and writes flag and text values into its columns according to
' the status field. Numbers with no matching row are gathered and reported in one message at the
' end. The verify handler calls VerifyClientPan, which turns rows flagged in Column2 or Column4
' into a quoted list for two SQL queries. The Column2 and Column4 flags that the import sets are
' what this second step reads. With Option Compare Text, every `=` string test here, such as the
' option text or "LIVE", ignores case.
Option Compare Text

Imports System.IO
Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmBoHolderVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each line needs at least three tabs. With fewer, InStr returns 0, Substring gets a length of
    ''' -1 and throws ArgumentOutOfRangeException. There is no Catch, so the exception leaves the
    ''' handler after Finally runs.
    ''' </summary>
    Private Sub cmdImportClientList_Click(sender As Object, e As EventArgs) Handles cmdImportClientList.Click
        Dim ofdTeamImportList As OpenFileDialog
        Dim srTeamImport As StreamReader = Nothing
        Dim gv_strFilename, strValue As String

        ofdTeamImportList = New OpenFileDialog
        Try
            gv_strFilename = ""
            If ofdTeamImportList.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                gv_strFilename = ofdTeamImportList.FileName
                If ofdTeamImportList.FileName = "" Then Exit Sub
                Dim nRow As Integer = 0
                Dim strClientNo As String = ""
                Dim gv_strTotalZeroRecord As String = ""
                If File.Exists(gv_strFilename) = True Then

                    srTeamImport = File.OpenText(gv_strFilename)
                    Do
                        strValue = srTeamImport.ReadLine
                        If Not strValue Is Nothing Then
                            Dim n1, n2, n3 As Integer
                            Dim gv_strClientNo, gv_strStatus, gv_strLReason As String

                            gv_strClientNo = ""
                            gv_strStatus = ""
                            gv_strLReason = ""
                            ' VB Trim strips only spaces, so tabs at either end of the line stay
                            ' in place.
                            strValue = Trim(strValue)
                            ' InStr is 1-based and Substring is 0-based. For "C001\tMATCH\tOK\t":
                            ' n1=5, then Substring(5) gives "MATCH\tOK\t" and n2=6. Substring(11)
                            ' gives "OK\t" and n3=3. That yields client "C001", status
                            ' Substring(5,5)="MATCH" and reason Substring(11,2)="OK".
                            n1 = InStr(strValue, vbTab)
                            n2 = InStr(strValue.Substring(n1), vbTab)
                            n3 = InStr(strValue.Substring(n1 + n2), vbTab)
                            gv_strClientNo = Trim(strValue).Substring(0, n1 - 1)
                            gv_strStatus = Trim(strValue).Substring(n1, n2 - 1)
                            gv_strLReason = Trim(strValue).Substring(n1 + n2, n3 - 1)

                            If strValue Is Nothing Then Exit Do
                            strClientNo = gv_strClientNo.Trim
                            ' Grid values are compared against the number space-padded to 10
                            ' characters. LocateByValue returns a negative handle when no row
                            ' matches, which sends the case to the not-found list.
                            nRow = grVwVerifyClient.LocateByValue("Column1", strClientNo.Trim.PadRight(10))

                            ' Status is upper-cased before matching. A line whose status is none
                            ' of the four cases changes nothing and is not reported.
                            Select Case gv_strStatus.ToUpper
                                Case "MATCH"
                                    If nRow >= 0 Then
                                        ' MATCH sets Column6 and copies the reason into Column3.
                                        grVwVerifyClient.SetRowCellValue(nRow, "Column6", 1)
                                        grVwVerifyClient.SetRowCellValue(nRow, "Column3", gv_strLReason)
                                    Else
                                        ' A client with no grid row is appended to the report
                                        ' list, followed by a line break.
                                        gv_strTotalZeroRecord = gv_strTotalZeroRecord + strClientNo & vbNewLine
                                    End If

                                Case "UNMATCH"
                                    If nRow >= 0 Then
                                        ' UNMATCH and REJECTED set Column4, which VerifyClientPan
                                        ' collects when the option is neither "Verify" nor
                                        ' "Valid".
                                        grVwVerifyClient.SetRowCellValue(nRow, "Column4", 1)
                                        grVwVerifyClient.SetRowCellValue(nRow, "Column3", gv_strLReason)
                                        grVwVerifyClient.SetRowCellValue(nRow, "Column5", 1)
                                    Else
                                        gv_strTotalZeroRecord = gv_strTotalZeroRecord + strClientNo & vbNewLine
                                    End If

                                Case "CANCEL"
                                    If nRow >= 0 Then
                                        ' CANCEL sets Column2, the flag VerifyClientPan collects
                                        ' under "Verify" or "Valid".
                                        grVwVerifyClient.SetRowCellValue(nRow, "Column2", 1)
                                        grVwVerifyClient.SetRowCellValue(nRow, "Column5", "CANCEL")
                                    Else
                                        gv_strTotalZeroRecord = gv_strTotalZeroRecord + strClientNo & vbNewLine
                                    End If
                                Case "REJECTED"
                                    If nRow >= 0 Then
                                        grVwVerifyClient.SetRowCellValue(nRow, "Column4", 1)
                                        grVwVerifyClient.SetRowCellValue(nRow, "Column3", gv_strLReason)
                                        grVwVerifyClient.SetRowCellValue(nRow, "Column5", "REJECTED")

                                    Else
                                        gv_strTotalZeroRecord = gv_strTotalZeroRecord + strClientNo & vbNewLine
                                    End If
                            End Select
                        End If

                    Loop While Not strValue Is Nothing

                    ' Closing here and again in Finally is allowed, since a second Close on a
                    ' StreamReader does nothing. The Finally close covers a parse that throws
                    ' partway through the file.
                    srTeamImport.Close()
                    ' The message appears only if at least one client number was not found.
                    If Trim(gv_strTotalZeroRecord) <> "" Then
                        Dim dr As DialogResult = XtraMessageBox.Show("Client No does not found in the system for Client No :- " + gv_strTotalZeroRecord, Me.Text)
                    End If
                End If
            End If
        Finally
            ofdTeamImportList.Dispose()
            If srTeamImport IsNot Nothing Then srTeamImport.Close()
        End Try
    End Sub

    Private Sub btnverifyPAN_Click(sender As Object, e As EventArgs) Handles btnverifyPAN.Click

        ' CStr(False) passes the text "False". At the `If PL_Nsdlpan` test it converts back to
        ' False, so the OK-button message branch runs. The returned value is not used.
        Dim gb_blnSuccess As Boolean = Me.VerifyClientPan(CStr(False))

    End Sub

    ''' <summary>
    ''' Returns True unless PL_Nsdlpan converts to True and the nsdl_clients query returns rows. An
    ''' empty selection skips both queries and returns True.
    ''' </summary>
    Private Function VerifyClientPan(ByVal PL_Nsdlpan As String) As Boolean
        Dim gv_strQuery1 As String = ""
        Dim rs As New DataTable
        Dim gv_strQuery As String = ""
        Dim gv_strClientNo As String = ""
        Dim gv_strInClientNo As String = ""
        Dim gv_strDisplayMessage As String = ""
        Dim gv_strTemp As String = ""
        VerifyClientPan = True
        ' The selection column depends on the option: Column2 for "Verify" or "Valid", Column4 for
        ' any other value.
        If leOption.Text = "Verify" Or leOption.Text = "Valid" Then
            For i As Integer = 0 To grVwVerifyClient.RowCount - 1
                If grVwVerifyClient.GetRowCellValue(i, "Column2") = 1 Then
                    gv_strClientNo = grVwVerifyClient.GetRowCellValue(i, "Column1").ToString.Trim
                    If gv_strInClientNo = "" Then
                        ' Single quotes are doubled so each number fits inside a SQL string
                        ' literal. The list uses the raw cell text, not the trimmed
                        ' gv_strClientNo, so any padding stays. For example, two rows give
                        ' 'A1','B2'.
                        gv_strInClientNo = gv_strInClientNo & ("'" & Convert.ToString(grVwVerifyClient.GetRowCellValue(i, "Column1")).Replace("'", "''") & "'")
                    Else
                        gv_strInClientNo = gv_strInClientNo & ("," & "'" & Convert.ToString(grVwVerifyClient.GetRowCellValue(i, "Column1")).Replace("'", "''") & "'")
                    End If
                End If

            Next
        Else
            For i As Integer = 0 To grVwVerifyClient.RowCount - 1
                If grVwVerifyClient.GetRowCellValue(i, "Column4") = 1 Then
                    gv_strClientNo = grVwVerifyClient.GetRowCellValue(i, "Column1").ToString.Trim
                    If gv_strInClientNo = "" Then
                        gv_strInClientNo = gv_strInClientNo & ("'" & Convert.ToString(grVwVerifyClient.GetRowCellValue(i, "Column1")).Replace("'", "''") & "'")
                    Else
                        gv_strInClientNo = gv_strInClientNo & ("," & "'" & Convert.ToString(grVwVerifyClient.GetRowCellValue(i, "Column1")).Replace("'", "''") & "'")
                    End If
                End If
            Next
        End If

        If gv_strInClientNo <> "" Then
            Dim gb_strTemp1 As String = ""
            ' Keeps only rows with an empty or null deleted_ind and add_35_1 equal to '20',
            ' limited to the collected numbers.
            gv_strQuery = "Select * from Lats.Laq_Clients"
            gv_strQuery += " Where (Trim(deleted_ind)='' or deleted_ind is null)"
            gv_strQuery += " and Trim(add_35_1) = '20' "
            gv_strQuery = gv_strQuery + " and org_cl_no in (" + gv_strInClientNo + ")"
            ' Only on the LIVE server: a random value from Rnd() is appended as a trailing SQL
            ' comment, so the query text differs on each call. The plain query is logged, then
            ' encrypted with EncryptSql, and the encrypted text is logged too.
            If gc_strAppServer = "LIVE" Then
                gv_strRndNo = CStr(Rnd())
                gv_strQuery = gv_strQuery + " --" + gv_strRndNo
                Logger.WriteLog(LogCategory.Applicationlog, "Query : " + gv_strQuery)
                gv_strQuery = CommonCryptoEngine.EncryptSql(gv_strQuery, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Applicationlog, "Encrypted Query : " + gv_strQuery)
            End If

            rs = gf_FillDataTable(gv_strQuery, gc_strAppServer)

            Dim rs1 As New DataTable
            gv_strQuery = ""
            ' Queries nsdl_clients for the same number list, with no deleted-row filter.
            gv_strQuery = gv_strQuery + "Select * from Lats.nsdl_clients Where Org_cl_No in (" + gv_strInClientNo + ")"
            If gc_strAppServer = "LIVE" Then
                gv_strRndNo = CStr(Rnd())
                gv_strQuery = gv_strQuery + " --" + gv_strRndNo
                Logger.WriteLog(LogCategory.Applicationlog, "Query : " + gv_strQuery)
                gv_strQuery = CommonCryptoEngine.EncryptSql(gv_strQuery, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Applicationlog, "Encrypted Query : " + gv_strQuery)
            End If
            rs1 = gf_FillDataTable(gv_strQuery, gc_strAppServer)

            If rs1 IsNot Nothing Then
                If rs1.Rows.Count > 0 Then
                    ' Implicit String-to-Boolean conversion: "True" or "False" parse as expected,
                    ' while other non-numeric text would throw InvalidCastException.
                    If PL_Nsdlpan Then
                        Dim dr As DialogResult = XtraMessageBox.Show("Client No does not found in the system for Client No :- ", "Northwind Systems")
                        VerifyClientPan = False
                    Else
                        Dim dr As DialogResult = XtraMessageBox.Show("Client No does not found in the system for Client No :- ", "Client Verification", MessageBoxButtons.OK)
                    End If
                End If
            End If
            VerifyClientPan = VerifyClientPan
        Else

        End If

        ' Stays True except when the branch that sets it to False has run.
        Return VerifyClientPan
    End Function

End Class

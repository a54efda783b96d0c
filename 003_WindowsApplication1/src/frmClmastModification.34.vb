' Exports the stored change commands for the current client's CLMAST table to two text files that
' the user picks with a save dialog. This only happens when the segment grid has a row for owner
' CCMUSER and table CLMAST. Both exports run the same filtered query against
' ZENSATRO_SCN_SAVED_SQLS, once selecting all columns and once five, and write each result row as
' one comma-separated line. When AP_CAPP is 1, each query gets a random comment appended, is
' logged, and is encrypted before it is run. Cancelling either dialog ends the export, so
' cancelling the second keeps the first file.
Option Compare Text
Imports CCMService.Common

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub addnewID()
        Dim vssql As String = ""
        Dim dt As DataTable
        Dim dt2 As DataTable
        Dim LogText As String
        Dim vsfilename1 As String
        Dim vsfilename As String
        Dim vserrmsg As String = ""
        Dim check As Boolean = False

        ' Every grid row is scanned; check only records whether at least one row names
        ' CCMUSER.CLMAST, not which row.
        For introw As Integer = 0 To lousrsegmentdetails.grvwsegment.RowCount - 1
            ' Option Compare Text makes these = comparisons case-insensitive, so a row holding
            ' "ccmuser" and "clmast" also matches.
            If (lousrsegmentdetails.grvwsegment.GetRowCellValue(introw, lousrsegmentdetails.grvwsegment.Columns("Table_owner")).ToString().Trim() = "CCMUSER" And lousrsegmentdetails.grvwsegment.GetRowCellValue(introw, lousrsegmentdetails.grvwsegment.Columns("Table_Name")).ToString().Trim() = "CLMAST") Then
                check = True
            End If
        Next
        If (check = True) Then
            Dim dlgresult As DialogResult

            ' The name comes from the time of day, e.g. 14:05:09 gives ClmastChanges_140509.txt,
            ' and is only the dialog's suggested name.
            vsfilename = "ClmastChanges_" & TimeOfDay.ToString("HHmmss") & ".txt"

            SaveFileDialog1.FileName = vsfilename

            dlgresult = SaveFileDialog1.ShowDialog()

            If dlgresult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            ' Opening the writer creates or overwrites the chosen file, and the Finally closes it
            ' on every exit, including the error Exit Sub below.
            Dim objWriter As New System.IO.StreamWriter(SaveFileDialog1.FileName)
            Try

            ' The query does not depend on which row matched, so Exit For runs it once. Because
            ' check already proved a match exists, dt is always assigned before use.
            For rowCount = 0 To lousrsegmentdetails.grvwsegment.RowCount - 1

                If ((lousrsegmentdetails.grvwsegment.GetRowCellValue(rowCount, lousrsegmentdetails.grvwsegment.Columns("Table_owner")).ToString().Trim() = "CCMUSER") And (lousrsegmentdetails.grvwsegment.GetRowCellValue(rowCount, lousrsegmentdetails.grvwsegment.Columns("Table_Name")).ToString().Trim() = "CLMAST")) Then
                    vssql = ""
                    vssql = vssql & "Select  * From ZENSATRO_SCN_SAVED_SQLS" & vbCrLf
                    vssql = vssql & " Where Table_Owner = 'CCMUSER'" & vbCrLf
                    vssql = vssql & " AND Table_Name = 'CLMAST'" & vbCrLf
                    vssql = vssql & " AND SCN_COMMAND Is Not Null" & vbCrLf
                    vssql = vssql & " AND SCN_COMPLETION_DATE Is Not Null" & vbCrLf
                    vssql = vssql & " AND CHANGE_KEY Is Not Null" & vbCrLf
                    ' The client number is appended unquoted, so the column is compared as a
                    ' number.
                    vssql = vssql & " AND Client_Level_Key_value = " & CStr(CurrentCommonClientNumber)
                    If clsMainRoutine.AP_CAPP = 1 Then
                        ' The random value is kept in clsMainRoutine.glRandomNo and added as an
                        ' SQL comment, so each query text differs; the plain text is logged before
                        ' encryption.
                        clsMainRoutine.glRandomNo = CStr(Rnd())
                        vssql = vssql & " -- " & clsMainRoutine.glRandomNo
                        Logger.WriteLog(LogCategory.Info, "Testing encryption capp : " & vssql)
                        vssql = CommonCryptoEngine.EncryptSql(vssql, "ENCRYPTION_KEY_PLACEHOLDER")
                    End If
                    ' vserrmsg is tested right after; a non-empty message is shown and the method
                    ' ends, leaving the file empty and the second export skipped.
                    dt = p_retunvaluedt(vssql, clsMainRoutine.glCCMConn, clsMainRoutine.glCCMProvider, clsMainRoutine.glCCMServers(0), vserrmsg, clsMainRoutine.AP_CAPP)
                    Exit For
                End If
            Next

            If vserrmsg <> "" Then
                MessageBox.Show(vserrmsg)
                Exit Sub
            End If

            If (dt.Rows.Count <> 0) Then
                For rowCount = 0 To dt.Rows.Count - 1

                    ' A row with command X, client 12, group 3 and key K run on 05/01/2024 gives
                    ' "X,12,3,K,05/01/2024,LSSTAR_ID". WriteLine after the trailing vbCrLf leaves
                    ' a blank line after each record.
                    LogText = Trim(dt.Rows(rowCount)("SCN_COMMAND")) & ","
                    LogText = LogText & Trim(dt.Rows(rowCount)("CLIENT_LEVEL_KEY_VALUE")) & ","
                    LogText = LogText & Trim(dt.Rows(rowCount)("GROUP_KEY_VALUE")) & ","
                    LogText = LogText & Trim(dt.Rows(rowCount)("CHANGE_KEY")) & ","
                    ' The date written is the run date, not the row's SCN_COMPLETION_DATE.
                    LogText = LogText & Now.Date.ToString("MM/dd/yyyy") & ","
                    LogText = LogText & "LSSTAR_ID"
                    LogText = LogText & vbCrLf

                    objWriter.WriteLine(LogText)
                Next
            End If

            objWriter.Flush()
            Finally
                objWriter.Close()
            End Try

            ' The time is read again, so this name can differ from the first file's by the seconds
            ' the first export took.
            vsfilename1 = "ClmastSaved_" & TimeOfDay.ToString("HHmmss") & ".txt"

            SaveFileDialog1.FileName = vsfilename1

            dlgresult = SaveFileDialog1.ShowDialog()

            If dlgresult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            Dim objWriter1 As New System.IO.StreamWriter(SaveFileDialog1.FileName)
            Try

            For rowCount = 0 To lousrsegmentdetails.grvwsegment.RowCount - 1

                If ((lousrsegmentdetails.grvwsegment.GetRowCellValue(rowCount, lousrsegmentdetails.grvwsegment.Columns("Table_owner")).ToString().Trim() = "CCMUSER") And (lousrsegmentdetails.grvwsegment.GetRowCellValue(rowCount, lousrsegmentdetails.grvwsegment.Columns("Table_Name")).ToString().Trim() = "CLMAST")) Then
                    vssql = ""
                    ' Same filters as the first query, but only five columns. SCN_COMPLETION_DATE
                    ' is selected yet not written, so both files have the same line layout.
                    vssql = vssql & "Select SCN_COMMAND, CLIENT_LEVEL_KEY_VALUE, GROUP_KEY_VALUE," & vbCrLf
                    vssql = vssql & " CHANGE_KEY, SCN_COMPLETION_DATE" & vbCrLf
                    vssql = vssql & " From ZENSATRO_SCN_SAVED_SQLS" & vbCrLf
                    vssql = vssql & " Where Table_Owner = 'CCMUSER'" & vbCrLf
                    vssql = vssql & " AND Table_Name = 'CLMAST'" & vbCrLf
                    vssql = vssql & " AND SCN_COMMAND Is Not Null" & vbCrLf
                    vssql = vssql & " AND SCN_COMPLETION_DATE Is Not Null" & vbCrLf
                    vssql = vssql & " AND CHANGE_KEY Is Not Null" & vbCrLf
                    vssql = vssql & " AND Client_Level_Key_value = " & CStr(CurrentCommonClientNumber)
                    If clsMainRoutine.AP_CAPP = 1 Then
                        clsMainRoutine.glRandomNo = CStr(Rnd())
                        vssql = vssql & " -- " & clsMainRoutine.glRandomNo
                        Logger.WriteLog(LogCategory.Info, "Testing encryption capp : " & vssql)
                        vssql = CommonCryptoEngine.EncryptSql(vssql, "ENCRYPTION_KEY_PLACEHOLDER")
                    End If
                    ' vserrmsg still holds the first query's result, which was empty to reach
                    ' here, so only a new error from this call stops the second file.
                    dt2 = p_retunvaluedt(vssql, clsMainRoutine.glCCMConn, clsMainRoutine.glCCMProvider, clsMainRoutine.glCCMServers(0), vserrmsg, clsMainRoutine.AP_CAPP)
                    Exit For
                End If
            Next
            If vserrmsg <> "" Then
                MessageBox.Show(vserrmsg)
                Exit Sub
            End If
            If (dt2.Rows.Count <> 0) Then
                For rowCount = 0 To dt2.Rows.Count - 1
                    LogText = Trim(dt2.Rows(rowCount)("SCN_COMMAND")) & ","
                    LogText = LogText & Trim(dt2.Rows(rowCount)("CLIENT_LEVEL_KEY_VALUE")) & ","
                    LogText = LogText & Trim(dt2.Rows(rowCount)("GROUP_KEY_VALUE")) & ","
                    LogText = LogText & Trim(dt2.Rows(rowCount)("CHANGE_KEY")) & ","
                    LogText = LogText & Now.Date.ToString("MM/dd/yyyy") & ","
                    LogText = LogText & "LSSTAR_ID"
                    LogText = LogText & vbCrLf

                    objWriter1.WriteLine(LogText)
                Next
            End If

            objWriter1.Flush()
            Finally
                objWriter1.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Both paint handlers are empty, so painting stays with the default behaviour of the controls.
    ''' </summary>
    Private Sub tabpageClientdetails_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles tabpageClientdetails.Paint
    End Sub

    Private Sub PanelControl2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PanelControl2.Paint
    End Sub
End Class

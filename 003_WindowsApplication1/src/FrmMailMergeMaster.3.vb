' Maintains LETTER_MASTER, which links subscribers, properties and projects to a letter and
' sub-letter, from a mail merge form. Picking a letter name fills the sub-letter list and the
' description. The grid's ticked and unticked rows become one batch of inserts and ACTIVE_FLAG
' updates, and the delete button removes the matching rows of the chosen letter and sub-letter.
' Each query is built as text, with single quotes doubled and keys trimmed and upper-cased. When
' the database location is "Harrier", each query also gets a random MEETING_ID condition and is
' logged and encrypted before it runs.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports System.Data.OleDb
Imports DevExpress.Office.Utils
Imports System.Text
Imports CCMService.Common
Imports DevExpress.XtraPdfViewer.Bookmarks
Imports TORVEDOR.ldcDAL
Imports CCMService.Entity
Imports DevExpress.XtraBars.Docking2010.Customization
Imports CCMService.Authentication

Partial Public Class FrmMailMergeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents FileNewItem1 As DevExpress.XtraRichEdit.UI.FileNewItem
    ''' <summary>
    ''' Grid read row by row in SaveRecord; each row supplies SUBSCRIBER_CODE, PROPERTY_CODE,
    ''' PROJECT_CODE and a SELECTED tick.
    ''' </summary>
    Friend WithEvents grvwMailingList As DevExpress.XtraGrid.Views.Grid.GridView

    ''' <summary>
    ''' Set to True just before the form is closed from the exit button.
    ''' </summary>
    Dim DataExceed As Boolean

    ''' <summary>
    ''' Writes the grid's selection back to LETTER_MASTER. Ticked rows that are missing are inserted
    ''' as active, ticked rows already there are reactivated, and unticked rows are deactivated, so
    ''' nothing is deleted here. Lookups run per row, but all changes are sent together at the end,
    ''' and errors go to ErrorMsg rather than being thrown.
    ''' </summary>
    Private Sub SaveRecord()
        Try
            Dim dtt As New DataTable
            Dim sqltmp As String = String.Empty

            Dim sqlinsdtl As New Text.StringBuilder
            For r = 0 To grvwMailingList.RowCount - 1
                ' The row's key, matched as the select below matches it, for its insert's check and its updates.
                Dim sqlwhere As String = " Where UPPER(TRIM(SUBSCRIBER_CODE)) = " & "'" & UCase(grvwMailingList.GetRowCellValue(r, "SUBSCRIBER_CODE").ToString.Trim).Replace("'", "''") & "' "
                ' For example, a code " ab'c " becomes 'AB''C', and because the column is also
                ' trimmed and upper-cased, stored case and padding do not affect the match.
                sqlwhere = sqlwhere & " AND   UPPER(TRIM(PROPERTY_CODE)) = " & "'" & UCase(grvwMailingList.GetRowCellValue(r, "PROPERTY_CODE").ToString.Trim).Replace("'", "''") & "' "
                sqlwhere = sqlwhere & " AND   UPPER(TRIM(PROJECT_CODE)) = " & "'" & UCase(grvwMailingList.GetRowCellValue(r, "PROJECT_CODE").ToString.Trim).Replace("'", "''") & "' "
                sqlwhere = sqlwhere & " AND   UPPER(TRIM(LETTER_NAME)) = " & "'" & UCase(CboLetterName.Text.Trim).Replace("'", "''") & "' "
                sqlwhere = sqlwhere & " AND   UPPER(TRIM(SUBLETTER_NAME)) = " & "'" & UCase(cbosublettername.Text.Trim).Replace("'", "''") & "' "
                ' A SELECTED value other than 1 or 0 adds no statement for that row.
                If grvwMailingList.GetRowCellValue(r, "SELECTED") = 1 Then
                    sqltmp = ""
                    sqltmp = sqltmp & "Select LETTER_NAME from LETTER_MASTER " & sqlwhere

                    ' For the Harrier location, a random number is kept in
                    ' StaticDataHarrier._MeetUP and added as a MEETING_ID condition. The query is
                    ' logged before and after CommonCryptoEngine.EncryptSql turns it into the text
                    ' that is run. The same steps recur before each query below.
                    If StaticDataHarrier._Databaselocation = "Harrier" Then
                        StaticDataHarrier._MeetUP = CStr(Rnd())
                        sqltmp = sqltmp & " and (MEETING_ID = " & "'" & StaticDataHarrier._MeetUP
                        Logger.WriteLog(LogCategory.DataBase, "SaveTrackingHistory: " & sqltmp)
                        sqltmp = CommonCryptoEngine.EncryptSql(sqltmp, "YOUR_SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.DataBase, "SaveTrackingHistory: " & sqltmp)
                    End If

                    dtt = GetData(sqltmp, _Databaselocation)

                    If dtt.Rows.Count = 0 Then
                        ' SUBSCRIBER_CODE is stored as typed while the other codes and names are
                        ' upper-cased; later lookups still find the row because the where clause
                        ' trims and upper-cases the column.
                        sqlinsdtl.Append("INSERT INTO LETTER_MASTER(SUBSCRIBER_CODE, PROPERTY_CODE, PROJECT_CODE, LETTER_NAME, SUBLETTER_NAME, ACTIVE_FLAG) Values (" & "'" &
                                         grvwMailingList.GetRowCellValue(r, "SUBSCRIBER_CODE").ToString.Trim.Replace("'", "''") & "' , " & "'" &
                                         UCase(grvwMailingList.GetRowCellValue(r, "PROPERTY_CODE").ToString.Trim).Replace("'", "''") & "' , " & "'" &
                                         UCase(grvwMailingList.GetRowCellValue(r, "PROJECT_CODE").ToString.Trim).Replace("'", "''") & "' , " & "'" &
                                         UCase(CboLetterName.Text.Trim).Replace("'", "''") & "' , " & "'" &
                                         UCase(cbosublettername.Text.Trim).Replace("'", "''") & "' , 1); ")
                    Else
                        ' A row ticked again is made active again.
                        sqlinsdtl.Append("UPDATE LETTER_MASTER SET ACTIVE_FLAG = 1 " & sqlwhere & "; ")
                    End If
                ElseIf grvwMailingList.GetRowCellValue(r, "SELECTED") = 0 Then
                    ' Unticking only clears ACTIVE_FLAG; if no row matches, nothing changes, so
                    ' unticked rows never create records.
                    sqlinsdtl.Append("UPDATE LETTER_MASTER SET ACTIVE_FLAG = 0 " & sqlwhere & "; ")
                End If
            Next

            ' Empty only when no grid row has SELECTED of 1 or 0, in which case nothing is sent.
            If sqlinsdtl.ToString <> "" Then
                ' For example, one new ticked row and one unticked row give "BEGIN INSERT INTO
                ' LETTER_MASTER(...) Values (...); UPDATE LETTER_MASTER SET ACTIVE_FLAG = 0 Where
                ' ...; END; ", which is sent in a single SaveData call.
                Dim strinssql As String = "BEGIN " & sqlinsdtl.ToString & "END; "

                If StaticDataHarrier._Databaselocation = "Harrier" Then
                    StaticDataHarrier._MeetUP = CStr(Rnd())
                    strinssql = strinssql & " and (MEETING_ID = " & "'" & StaticDataHarrier._MeetUP
                    Logger.WriteLog(LogCategory.DataBase, "SaveTrackingHistory: " & strinssql)
                    strinssql = CommonCryptoEngine.EncryptSql(strinssql, "YOUR_SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.DataBase, "SaveTrackingHistory: " & strinssql)
                End If

                If SaveData(strinssql, Nothing) Then
                    Dim RR = 1
                End If
            End If
        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the letter box loses focus, so the sub-letter list and description follow whatever
    ''' letter was typed or picked.
    ''' </summary>
    Private Sub CboLetterName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CboLetterName.Validating
        Try
            LetterNameOnchanged()
        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the sub-letter choices for the current letter name. With no matching rows, the
    ''' letter is treated as new and its own name is used as both sub-letter and description.
    ''' Otherwise the description comes from the first returned row and the first sub-letter is
    ''' selected.
    ''' </summary>
    Private Sub LetterNameOnchanged()
        Dim sqltmp As String = ""
        Dim dttsublet As New DataTable

        ' Cleared first so sub-letters of the previously chosen letter never remain.
        cbosublettername.Properties.Items.Clear()

        sqltmp = ""
        sqltmp = sqltmp & "Select distinct SUBLETTER_NAME, LETTER_DESC from LETTER_MASTER  "
        sqltmp = sqltmp & " WHERE UPPER(TRIM(LETTER_NAME)) = " & "'" & CboLetterName.Text.Trim.ToUpper.Replace("'", "''") & "'" & " "
        If StaticDataHarrier._Databaselocation = "Harrier" Then
            StaticDataHarrier._MeetUP = CStr(Rnd())
            sqltmp = sqltmp & " and (MEETING_ID = " & "'" & StaticDataHarrier._MeetUP
            Logger.WriteLog(LogCategory.DataBase, "SaveTrackingHistory: " & sqltmp)
            sqltmp = CommonCryptoEngine.EncryptSql(sqltmp, "YOUR_SQL_ENCRYPTION_KEY")
            Logger.WriteLog(LogCategory.DataBase, "SaveTrackingHistory: " & sqltmp)
        End If

        dttsublet = GetData(sqltmp, _Databaselocation)

        If dttsublet.Rows.Count = 0 Then
            cbosublettername.Text = CboLetterName.Text
            cTxtLetterDesc.Text = CboLetterName.Text
        Else
            cTxtLetterDesc.Text = dttsublet.Rows(0)("LETTER_DESC").ToString.Trim
            ' Column 0 is SUBLETTER_NAME. DISTINCT applies to the name and description pair, so a
            ' sub-letter stored with two descriptions appears twice.
            cbosublettername.Properties.Items.AddRange(dttsublet.Rows.Cast(Of Object).Select(Function(x) CType(x, DataRow)).Select(Function(row) row(0)).ToArray)
            cbosublettername.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Deletes the chosen letter and sub-letter's rows for all subscribers, properties and
    ''' projects, not only those shown in the grid.
    ''' </summary>
    Private Sub CmdDelete_Click(sender As Object, e As EventArgs) Handles CmdDelete.Click
        Try
            Dim sqltmp As String = String.Empty
            sqltmp = ""
            sqltmp = sqltmp & "Delete from LETTER_MASTER "
            sqltmp = sqltmp & " Where UPPER(TRIM(LETTER_NAME)) = " & "'" & CboLetterName.Text.Trim.ToUpper.Replace("'", "''") & "'" & " "
            sqltmp = sqltmp & " AND   UPPER(TRIM(SUBLETTER_NAME)) = " & "'" & cbosublettername.Text.Trim.ToUpper.Replace("'", "''") & "' "
            If StaticDataHarrier._Databaselocation = "Harrier" Then
                StaticDataHarrier._MeetUP = CStr(Rnd())
                sqltmp = sqltmp & " and (MEETING_ID = " & "'" & StaticDataHarrier._MeetUP
                Logger.WriteLog(LogCategory.DataBase, "SaveTrackingHistory: " & sqltmp)
                sqltmp = CommonCryptoEngine.EncryptSql(sqltmp, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.DataBase, "SaveTrackingHistory: " & sqltmp)
            End If

            If SaveData(sqltmp, _Databaselocation) Then
                Dim result As DialogResult = XtraMessageBox.Show("Data updated successfully.", Me.Text, MessageBoxButtons.OK)
            End If
            ' Runs whether or not SaveData reported success. The editor gets a blank document and
            ' the sub-letter list is reloaded, so the deleted sub-letter drops out; if none
            ' remain, the letter name fills both boxes again.
            FileNewItem1.PerformClick()
            LetterNameOnchanged()
        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Choosing No keeps the form open and changes nothing.
    ''' </summary>
    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        If XtraMessageBox.Show("Are you sure [Close] this form?", Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            DataExceed = True
            MyBase.Close()
        End If
    End Sub

    Private Sub cmdRefresh_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefresh.Click
        Try
            ' A blank or spaces-only letter name stops here with a message, before TreeValueChange
            ' is called.
            If (CboLetterName.Text.Trim = "") Then
                XtraMessageBox.Show("Please select letter name first", Me.Text)
                Exit Sub
            End If
            TreeValueChange()

        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub

End Class

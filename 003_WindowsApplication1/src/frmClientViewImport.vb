' Lists chartmaster rows in an upper grid with a Y/N STATUS checkbox, lets the user tick rows and
' turns the ticked rows into a saved ZERO batch. The batch is for either the "Print" option or the
' fax path. cmdSave_Click joins the selections into savedialog and sets Ftext; in Print mode it
' also writes and uploads a text file. It then calls prnt_Fax_holder_form, which sends two rounds
' of receipt lines through Comparewith_client_code. get_prnt_chktrans then reloads the lower grid
' filtered by Ftext, so Ftext and savedialog must be set before either call. Option Compare Text
' makes every string test case-insensitive, including the "Print", "Y", "True" and "OK" checks.
Option Compare Text
Imports System.IO
Imports DevExpress
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common
Public Class frmClientViewImport
    ''' <summary>
    ''' Rows bound to the upper grid by getzerodata; every query branch returns STATUS as 'N' so
    ''' rows start unticked.
    ''' </summary>
    Dim dtAcctTypes As New DataTable
    ''' <summary>
    ''' Semicolon-joined selections built by cmdSave_Click, reused by getrev as a filename filter
    ''' and copied into receipt lines and logs.
    ''' </summary>
    Dim savedialog As String = ""
    ''' <summary>
    ''' Name of the ZERO_ file for the current save, used as the filename filter in
    ''' get_prnt_chkTransmit_LookUp and in the receipt lines.
    ''' </summary>
    Dim Ftext As String = String.Empty

    ''' <summary>
    ''' Set to 1 or 0 by chkSelectAll and reported as "Row #" in the receipt lines; nothing else
    ''' changes it.
    ''' </summary>
    Dim filetxt As Integer = 0
    Dim RetFirmTransmit As String = String.Empty

    ''' <summary>
    ''' Check editor for the STATUS column; getzerodata maps its checked and unchecked states to the
    ''' strings "Y" and "N".
    ''' </summary>
    Dim repcheckedit As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()

    ''' <summary>
    ''' Builds the upper-grid query from the option text and chkTransmit, runs it and binds the
    ''' result; chkn filters by acct_type only in the Print branch, and 0 means no filter.
    ''' </summary>
    Private Function getzerodata(Optional chkn As Integer = 0)
        Try
            Dim st As String = ""

            Dim str As String
            ' With AppParams(16) equal to "True" (any case), str inserts " NEO private double "
            ' between the table name and WHERE in every branch below.
            If AppParams(16) = "True" Then
                str = " NEO private double "
            Else
                str = " "
            End If
            If cmboption.Text.Trim = "Print" Then
                st = " select trans_id, filename, FIRMNUMBER, ' generating winlab for Printing ' as info, IMPORTER, DATA_TIME AS [datetime], Client_CODE as [client code], 'N' AS STATUS from chartmaster" & str & "where doc_flag=0 and trans_id in (select trans_id from chartmaster" & str & "where firmnumber='" & Replace(CStr(leFirmNumber.EditValue), "'", "''") & "')"

                If chkn <> 0 Then
                    st = st & " and acct_type=" & chkn & ""
                End If
            Else

                ' Outside Print, chkTransmit adds TRANSMIT_FAX IS NULL, and AppParams(16) adds a
                ' non-null importer condition.
                If chkTransmit.Checked Then
                    If AppParams(16) = "True" Then
                        st = " select trans_id, filename, importer, '' AS [datetime], Client_CODE, 'N' AS STATUS from chartmaster" & str & "where TRANSMIT_FAX IS NULL and doc_flag=1 and winlab_data.importer is not null"
                    Else
                        st = " select  trans_id, filename, importer, '' AS [datetime], Client_CODE, 'N' AS STATUS from chartmaster" & str & "where TRANSMIT_FAX IS NULL and doc_flag=1"

                    End If
                Else
                    If AppParams(16) = "True" Then
                        st = " select trans_id, filename, importer, '' AS [datetime], Client_CODE, 'N' AS STATUS from chartmaster" & str & "where doc_flag=1 and winlab_data.importer is not null"
                    Else
                        st = " select trans_id, filename, importer, '' AS [datetime], Client_CODE, 'N' AS STATUS from chartmaster" & str & "where doc_flag=1"

                    End If
                End If

            End If
            ' Every query already ends inside a WHERE, so the pcheck condition joins with AND; the
            ' plain text is logged as 3.1, the EncryptSql output as 3.2, and GetDataTable gets the
            ' same flag.
            If optSweetSpot = "Y" Then
                CHECKER = Rnd()
                st = st & " and pcheck =" & CHECKER

                Logger.WriteLog(LogCategory.DBLOCKING, "3.1 " & st)
                st = CommonCryptoEngine.EncryptSql(st, "YOUR-SQL-KEY")

                Logger.WriteLog(LogCategory.DBLOCKING, "3.2 " & st)
            End If

            dtAcctTypes = GetDataTable(st, optSweetSpot)

            ' An empty result clears the grid.
            If dtAcctTypes IsNot Nothing Then
                grconClientViewImport.DataSource = Nothing
                grconClientViewImport.DataSource = dtAcctTypes
                repcheckedit.ValueChecked = "Y"
                repcheckedit.ValueUnchecked = "N"
                ' Safe for every branch because each select above returns a STATUS column.
                grvwClientViewImport.Columns.Item("STATUS").ColumnEdit = repcheckedit
            End If
        Catch ex As Exception
            ErrorMessage(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Parameterless overload: stores the CLIENT_CODE of the first untransmitted doc_flag=0 row in
    ''' RetFirmTransmit; an empty result leaves the field as it was.
    ''' </summary>
    Private Sub get_prnt_chkTransmit_LookUp()
        Try
            Dim st As String = " select CLIENT_CODE, IMPORTER FROM  CHARTMASTER WHERE TRANSMIT_FAX IS NULL and doc_flag=0"
            If optSweetSpot = "Y" Then
                CHECKER = Rnd()
                st = st & " and pcheck =" & CHECKER

                Logger.WriteLog(LogCategory.DBLOCKING, "3.1 " & st)
                st = CommonCryptoEngine.EncryptSql(st, "YOUR-SQL-KEY")

                Logger.WriteLog(LogCategory.DBLOCKING, "3.2 " & st)
            End If

            Dim dtFirm As DataTable = GetDataTable(st, optSweetSpot)
            If dtFirm.Rows.Count > 0 Then RetFirmTransmit = CStr(CheckDBNull(Of String)(dtFirm.Rows(0)(0)))

        Catch ex As Exception
            ErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub frmClientViewImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Try
            ' Account types are loaded before the option is set, so leAcctType has its placeholder
            ' row ready for cmdRefresh.
            load_acct_type()
            cmboption.SelectedIndex = 0
        Catch ex As Exception
            ErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        Try
            ' Code 0 is the "[Select Account Type]" row from load_acct_type, so it means load
            ' without an account filter.
            If leAcctType.EditValue <> 0 Then
                getzerodata(leAcctType.EditValue)
                Return
            End If
            getzerodata()

        Catch ex As Exception
            ErrorMessage(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Returns a WITH REV prefix that is placed before the select text; outside Print it filters
    ''' FOLDER_DATA by the current savedialog string.
    ''' </summary>
    Private Function getrev() As String
        If cmboption.Text.Trim = "Print" Then
            Return " WITH REV AS (select winlab_dir from CHARTMASTER where doc_flag=1)"
        Else
            Return " WITH REV AS (select revision_dir from FOLDER_DATA where filename='" & Replace(savedialog, "'", "''") & "')"
        End If
    End Function

    ''' <summary>
    ''' Fills the lower grid's table with rows whose SOURCE_PATH equals recover_files_path and whose
    ''' filename equals Ftext; both values have single quotes doubled before they go into the text.
    ''' </summary>
    Private Sub get_prnt_chkTransmit_LookUp(ByRef dtImportStats_zero As DataTable)
        Try

            Dim st As String = ""
            Dim srcPath As String = Replace(CStr(recover_files_path), "'", "''")
            Dim fName As String = Replace(Ftext, "'", "''")

            ' Print: rows joined to FOLDER_DATA take the folder filename as HOLDER, plus
            ' doc_flag=1 rows labelled ZERO; otherwise untransmitted rows plus transmitted
            ' doc_flag=1 rows, all labelled ZERO.
            If cmboption.Text.Trim = "Print" Then
                st = getrev()
                st = st & " select TRANS_ID,SOURCE_PATH ,filename ,CLIENT_CODE,Firmnumber,importer,DATA_TIME ,[FOLDER_DATA].filename as HOLDER from CHARTMASTER inner join FOLDER_DATA on [FOLDER_DATA].REVISION_DIR=chartmaster.winlab_dir where SOURCE_PATH='" & srcPath & "' and chartmaster.filename='" & fName & "' union all select TRANS_ID,SOURCE_PATH ,filename ,CLIENT_CODE,Firmnumber,importer,DATA_TIME ,'ZERO' as HOLDER from CHARTMASTER where SOURCE_PATH='" & srcPath & "' and chartmaster.filename='" & fName & "' and doc_flag=1 "
            Else
                st = getrev()
                st = st & " select TRANS_ID,SOURCE_PATH ,filename ,CLIENT_CODE,FIRMNUMBER,importer,DATA_TIME ,'ZERO' as HOLDER from CHARTMASTER where TRANSMIT_FAX IS NULL and SOURCE_PATH='" & srcPath & "' and chartmaster.filename='" & fName & "' union all select TRANS_ID,SOURCE_PATH ,filename ,CLIENT_CODE,FIRMNUMBER,importer,DATA_TIME ,'ZERO' as HOLDER from CHARTMASTER where TRANSMIT_FAX IS NOT NULL and SOURCE_PATH='" & srcPath & "' and chartmaster.filename='" & fName & "' and doc_flag=1 "
            End If

            If optSweetSpot = "Y" Then
                CHECKER = Rnd()
                ' Appended after the UNION ALL, this condition falls only into the second part's
                ' WHERE.
                st = st & " and pcheck =" & CHECKER

                Logger.WriteLog(LogCategory.DBLOCKING, "3.1 " & st)
                st = CommonCryptoEngine.EncryptSql(st, "YOUR-SQL-KEY")

                Logger.WriteLog(LogCategory.DBLOCKING, "3.2 " & st)
            End If
            Logger.WriteLog(LogCategory.DBLOCKING, st)
            ' If anything above throws, the ByRef table stays Nothing and the caller binds
            ' Nothing.
            dtImportStats_zero = GetDataTable(st, optSweetSpot)

        Catch ex As Exception
            ErrorMessage(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the lower grid and nests groups by data_time, then filename, then Trans_Id; in Fax
    ''' mode client_code is shown under the caption "Account Type".
    ''' </summary>
    Private Sub convert_date(ByRef dtImportStats_zero As DataTable)
        grconImportStats.DataSource = dtImportStats_zero
        Me.grVwImportStats.Columns("data_time").GroupIndex = 0
        Me.grVwImportStats.Columns("filename").GroupIndex = 1
        Me.grVwImportStats.Columns("Trans_Id").GroupIndex = 2
        If cmboption.Text.Trim = "Fax" Then
            Me.grVwImportStats.Columns("client_code").Caption = "Account Type"
        End If
        Me.grVwImportStats.ExpandAllGroups()
        Me.grVwImportStats.Columns("client_code").BestFit()
    End Sub
    ''' <summary>
    ''' Runs the filtered lookup and then binds its result; it depends on Ftext already holding the
    ''' current save's file name.
    ''' </summary>
    Private Sub get_prnt_chktrans()
        Try
            Dim dtImportStats_zero As DataTable = Nothing
            get_prnt_chkTransmit_LookUp(dtImportStats_zero)
            convert_date(dtImportStats_zero)
            If dtImportStats_zero IsNot Nothing Then dtImportStats_zero.Dispose()
        Catch ex As Exception
            ErrorMessage(ex, Me)
        End Try
    End Sub
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' The yyyyMMdd date gives one name per day, so a second save on the same day writes the
        ' same file name again.
        Ftext = "ZERO_" & Date.Now.ToString("yyyyMMdd") & ".txt"
        If cmboption.Text.Trim = "Print" Then
            ' Opening with append False creates or empties the file straight away, which is why
            ' each early exit below closes the writer first.
            Dim sw As New StreamWriter(cFaxfilesloc & "\" & Ftext, False, System.Text.Encoding.Default)
            savedialog = ""
            ' In Print mode a firm must be chosen in leFirmNumber before anything is collected.
            RetFirmTransmit = Convert.ToString(leFirmNumber.EditValue).Trim
            If RetFirmTransmit = "" Then
                sw.Close()
                Dim res As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Firm Number entry is empty", "Firm Setup" & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            Dim rc As Integer = 0
            If AppParams(16) = "True" Then

                ' Example: ticked rows with FIRMNUMBER 101 and 202 give "ZERO_101;ZERO_202;", and
                ' the Substring below drops the final semicolon.
                For r As Integer = 0 To grvwClientViewImport.RowCount - 1
                    If grvwClientViewImport.GetRowCellValue(r, "STATUS") = "Y" Then
                        rc = rc + 1
                        savedialog &= "ZERO_" & grvwClientViewImport.GetRowCellValue(r, "FIRMNUMBER") & ";"
                    End If

                Next
                If savedialog = "" Then
                    sw.Close()
                    Dim resa As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No Selections made", "Firm Setup" & Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                savedialog = savedialog.Substring(0, savedialog.Length - 1)

            Else
                For r As Integer = 0 To grvwClientViewImport.RowCount - 1
                    If grvwClientViewImport.GetRowCellValue(r, "STATUS") = "Y" Then
                        rc = rc + 1
                        savedialog &= grvwClientViewImport.GetRowCellValue(r, "FIRMNUMBER") & ";"
                    End If

                Next
                If savedialog = "" Then
                    sw.Close()
                    Dim resa As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No Selections made", "Firm Setup" & Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                savedialog = savedialog.Substring(0, savedialog.Length - 1)
            End If


            ' The file holds two lines: the joined selections, then the fixed receipt marker line.
            sw.WriteLine(savedialog)
            sw.WriteLine("#RECIEPT-FORM.FAX FORM OUT-ZERO-bing")

            sw.Close()
            ' A failed upload ends the save before the confirmation prompt.
            If Not UploadZeroFile(cFaxfilesloc, "\" & Ftext) Then
                Exit Sub
            End If


        Else
            savedialog = ""
            Dim r As Integer = 0
            ' Outside Print the selections are trimmed filename values rather than firm numbers,
            ' and no file is written.
            For r = 0 To grvwClientViewImport.RowCount - 1
                If grvwClientViewImport.GetRowCellValue(r, "STATUS") = "Y" Then
                    savedialog += grvwClientViewImport.GetRowCellValue(r, "filename").ToString.Trim & ";"

                End If

            Next
            If savedialog = "" Then
                Dim resa As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No Selections made", "Firm Setup" & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            savedialog = savedialog.Substring(0, savedialog.Length - 1)
        End If
        ' Only Yes goes on; No and Cancel both leave without saving.
        Dim res1 As String = DevExpress.XtraEditors.XtraMessageBox.Show("Save changes?", "Firm Setup" & Text, MessageBoxButtons.YesNoCancel)
        If res1 = vbYes Then
            ' The wait form is hidden on every exit from this block: failure, success and
            ' exception.
            WaitForm.Instance("Saving...", Me) = True
            Try
                Dim _err As String = String.Empty
                If Not prnt_Fax_holder_form(_err) Then
                    WaitForm.Instance("Done", Nothing) = False
                    Exit Sub
                End If
                get_prnt_chktrans()
                WaitForm.Instance("Done", Nothing) = False
                ' _err carries the text after the first [break1] marker from prnt_Fax_holder_form.
                Dim res2 As DialogResult = ShowMessage(_err, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Catch ex As Exception
                WaitForm.Instance("Done", Nothing) = False
                ErrorMessage(ex, Me)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Two-stage save: the first Comparewith_client_code call sends the full receipt lines, and if
    ''' it is accepted a shorter second call follows. Returns True only when the second reply starts
    ''' with OK, and leaves the reply text in tips_strg.
    ''' </summary>
    Private Function prnt_Fax_holder_form(ByRef tips_strg As String) As Boolean
        Try
            Dim set_ary As New ArrayList
            Dim sda As String
            Dim firmValue As Object
            Dim ary As String()
            With set_ary
                .Add("Thats all for Now and Thank you")
                .Add("Holder.Form Out-" & Ftext)
                .Add("#RECIEPT-HOLDER.FORM")
                .Add("Firm# : " & leFirmNumber.EditValue)
                .Add("Row # : " & filetxt)
                .Add("Selections : " & savedialog)
                .Add("Import Direc : " & recover_files_path)
                .Add("Type  : ZERO")
            End With
            sda = ""
            If cmboption.Text.Trim = "Print" Then
                ' Print sends only the ZERO filename column; the other path adds the importer
                ' column, qualified by WINLAB_DATA when AppParams(16) is "True", plus the
                ' auto-transmit lines.
                sda = Comparewith_client_code("'ZERO' as filename", set_ary, recover_files_path, g_server, g_database(0), 1L)
            Else
                set_ary.Add("Auto Transmit : " & IIf(chkTransmit.Checked, "YES", "NO"))
                set_ary.Add("#RECIEPT-FORM.FAX")
                If AppParams(16) = "True" Then
                    sda = Comparewith_client_code("'ZERO' as filename, WINLAB_DATA.IMPORTER", set_ary, recover_files_path, g_server, g_database(0), 1L)
                Else
                    sda = Comparewith_client_code("'ZERO' as filename, IMPORTER", set_ary, recover_files_path, g_server, g_database(0), 1L)
                End If
            End If
            firmValue = leFirmNumber.EditValue
            Logger.WriteLog(LogCategory.DBLOCKING, "Result : " & sda)
            Logger.WriteLog(LogCategory.DBLOCKING, "File : " & Ftext & " Firm# : " & firmValue & " Row # : " & filetxt & " Selections : " & savedialog & " Import Direc : " & recover_files_path)
            ary = Nothing
            ' The first stage counts as accepted when the reply starts with OK or contains
            ' [break1] after its first character; VB's Or evaluates both tests.
            If sda.Substring(0, 2) = "OK" Or sda.IndexOf("[break1]") > 0 Then
                Dim set_ary13 As New ArrayList
                Dim ret As String
                With set_ary13
                    .Add("Thats all for Now and Thank you")
                    .Add("Selections : " & savedialog)
                    .Add("Row # : " & filetxt)
                End With
                ret = ""
                If cmboption.Text.Trim = "Print" Then
                    ret = Comparewith_client_code("'ZERO'", set_ary13, recover_files_path, g_server, g_database(0), 1L)
                Else
                    set_ary13.Add("Auto Transmit : " & IIf(chkTransmit.Checked, "YES", "NO"))
                    set_ary13.Add("#RECIEPT-FORM.FAX")
                    If AppParams(16) = "True" Then
                        ret = Comparewith_client_code("'ZERO', WINLAB_DATA.IMPORTER", set_ary13, recover_files_path, g_server, g_database(0), 1L)
                    Else
                        ret = Comparewith_client_code("'ZERO', IMPORTER", set_ary13, recover_files_path, g_server, g_database(0), 1L)
                    End If
                End If
                ' Example: a reply of "OK[break1]3 rows" splits so that ary(1) is "3 rows", which
                ' becomes tips_strg.
                ary = Split(ret, "[break1]", , CompareMethod.Text)
                If ret.Substring(0, 2) = "OK" Then
                    tips_strg = ary(1).Trim
                    ' After a successful second stage the upper grid is reloaded with the current
                    ' account-type filter.
                    Dim tObj As Object = getzerodata(leAcctType.EditValue)
                Else
                    ' A second-stage reply without OK is shown, and the function returns
                    ' False.
                    tips_strg = ret
                    Dim resa As DialogResult = ShowMessage(tips_strg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    prnt_Fax_holder_form = False
                    Exit Function
                End If
            Else
                tips_strg = sda
                Dim resa As DialogResult = ShowMessage(tips_strg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                prnt_Fax_holder_form = False
                Exit Function
            End If

            prnt_Fax_holder_form = True
        Catch ex As Exception
            ' After an exception the function's return value is never assigned, so it returns
            ' False and cmdSave_Click stops.
            ErrorMessage(ex, Me)
        End Try
    End Function
    Private Sub chkSelectAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAll.CheckedChanged
        Try
            ' Ticking sets STATUS to "Y" in every grid row and filetxt to 1; unticking sets "N"
            ' and 0.
            If chkSelectAll.Checked = True Then
                filetxt = 1
                For r As Integer = 0 To grvwClientViewImport.RowCount - 1

                    grvwClientViewImport.SetRowCellValue(r, "STATUS", "Y")

                Next


            Else
                filetxt = 0
                For r As Integer = 0 To grvwClientViewImport.RowCount - 1

                    grvwClientViewImport.SetRowCellValue(r, "STATUS", "N")

                Next
            End If

        Catch ex As Exception
            ErrorMessage(ex, Me)
        End Try

    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Try
            Dim dg As String = DevExpress.XtraEditors.XtraMessageBox.Show("Do you really want to Exit import firm Form?", "Firm Setup" & Text, MessageBoxButtons.YesNo)
            If dg = vbYes Then
                ' The main menu item is re-enabled only when the user confirms the exit.
                frmMain.mnuClientImportView.Enabled = True
                Me.Close()
            Else
            End If
        Catch ex As Exception
            ErrorMessage(ex, Me)

        End Try

    End Sub

    Private Sub leAcctType_TabIndexChanged(sender As Object, e As EventArgs) Handles leAcctType.TabIndexChanged
        ' Moves focus to the refresh button so the chosen account type can be applied at once.
        cmdRefresh.Focus()
    End Sub

    Private Sub leFirmNumber_HandleCreated(sender As Object, e As EventArgs) Handles leFirmNumber.HandleCreated
        Dim stx As String = ""
        Dim dts As String = ""
        Try
            With leFirmNumber
                ' The DataSource check fills the firm lookup only once, even if the control's
                ' handle is created again.
                If .Properties.DataSource Is Nothing Then
                    If AppParams(16) = "True" Then
                        ' DISTINCT is added only when AppParams(16) is "True".
                        stx = " SELECT DISTINCT "
                        stx &= " BILL_CODE,[CLIENT_CODE],FIRMNUMBER FROM CHARTMASTER WHERE BILL_CODE IS NOT NULL"
                    Else
                        stx = " SELECT "
                        stx &= " BILL_CODE,[CLIENT_CODE],FIRMNUMBER FROM CHARTMASTER WHERE BILL_CODE IS NOT NULL"
                    End If

                    If optSweetSpot = "Y" Then
                        CHECKER = Rnd()
                        stx = stx & " and pcheck =" & CHECKER

                        Logger.WriteLog(LogCategory.DBLOCKING, "3.1 " & stx)
                        stx = CommonCryptoEngine.EncryptSql(stx, "YOUR-SQL-KEY")

                        Logger.WriteLog(LogCategory.DBLOCKING, "3.2 " & stx)
                    End If


                    .Properties.DataSource = GetDataTableRemote(stx, recover_files_path, g_server, g_database(0), dts, optSweetSpot).DefaultView
                    .Properties.ShowPopupShadow = False

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("client_code", 20, "CODE"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("firmnumber", 10, "FIRMNUMBER_DESCRIPTION"))
                    ' The lookup shows client_code and returns firmnumber as EditValue, which
                    ' getzerodata and the save steps read; the firmnumber column is hidden.
                    .Properties.DisplayMember = "client_code"
                    .Properties.ValueMember = "firmnumber"
                    .Properties.Columns("firmnumber").Visible = False

                End If
            End With
        Catch ex As Exception
            ErrorMessage(ex, Nothing)
        End Try
    End Sub

    Private Sub load_acct_type()
        Try
            Dim strSQL As String = ""
            ' Code 0 with "[Select Account Type]" comes first so that cmdRefresh can treat 0 as no
            ' filter.
            strSQL &= "SELECT 0 AS Code, '[Select Account Type]' AS Hdes UNION ALL "
            strSQL &= "SELECT Code, Rtrim(Hdes) AS Hdes FROM LookUp WITH (Nolock) WHERE LookUp.Category = 'ACCOUNT TYPE'"

            If optSweetSpot = "Y" Then
                CHECKER = Rnd()
                ' ORDER BY is appended after the pcheck condition so it stays at the end of the
                ' query before encryption.
                strSQL = strSQL & " and pcheck =" & CHECKER & " ORDER BY Code"

                Logger.WriteLog(LogCategory.DBLOCKING, "3.1 " & strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, "YOUR-SQL-KEY")

                Logger.WriteLog(LogCategory.DBLOCKING, "3.2 " & strSQL)
            Else
                strSQL &= " ORDER BY Code"
            End If

            Dim initResult As String = LookUpEditInit(leAcctType, strSQL, recover_files_path, g_server, g_database(0), Nothing, optSweetSpot)

        Catch ex As Exception
            ErrorMessage(ex, Me)
        End Try
    End Sub

End Class

' Runs the Save action of the holder verify and transmit form. It gates on the option in leOption
' and the user's group entry UserGroups(16), checks the selected grid rows against database
' lookups, then writes those rows to delimited text files. It uploads the files with ftpGeneral1
' and starts server jobs through AppGlobal.RunPrinting. A failed check shows a message and leaves
' the handler, so no file is written until the checks for that option pass. Form fields such as
' strFileType, strOutputFile, RandomCheck and strTransmitType1 to 3 carry state between steps.
' Option Compare Text makes every = and <> between strings here case-insensitive.
Option Compare Text

Imports System.IO
Imports CCMService
Imports CCMService.Common
Imports DevExpress.XtraEditors


Partial Public Class frmBoHolderVerifyTransmit

    ''' <summary>
    ''' Validation gates run first and any of them can Exit Sub. After them, the If/ElseIf chain
    ''' that starts with the OPT_BO_STATUS_TRANSMIT test runs at most one transmit branch. An option
    ''' named both in a gate and in a branch, such as str_Block_BO_Account, passes through both.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Dim sSign As String
        Dim sTTD As String

        ' Mandatory-field checks apply only when UserGroups(16) equals str_false. For each of the
        ' four options, the resource that applies is passed as the first argument to
        ' ValidateMandatoryField and the other argument is an empty string. The sign options
        ' therefore pass the sign resource first, and the STTD options pass the STTD resource
        ' first.
        If UserGroups(16) = My.Resources.Resource.str_false Then
            If leOption.Text = My.Resources.Resource.BO_Account_Status Then

                sSign = My.Resources.Resource.Submit_Checker_Sign
                sTTD = ""

                ' A False result from ValidateMandatoryField ends the handler before any query is
                ' run or any file is written.
                If Not ValidateMandatoryField(sSign, sTTD) Then
                    Exit Sub
                End If

            End If

            If leOption.Text = My.Resources.Resource.BO_Sre_Check Then
                sTTD = My.Resources.Resource.str_STTD
                sSign = ""

                If Not ValidateMandatoryField(sTTD, sSign) Then
                    Exit Sub
                End If

            End If

            If leOption.Text = My.Resources.Resource.str_Block_BO_Account Then

                sSign = My.Resources.Resource.Submit_Checker_Sign_Block
                sTTD = ""

                If Not ValidateMandatoryField(sSign, sTTD) Then
                    Exit Sub
                End If

            End If

            If leOption.Text = My.Resources.Resource.str_Block_BO_Account_txt Then
                sTTD = My.Resources.Resource.str_STTD_Block
                sSign = ""

                If Not ValidateMandatoryField(sTTD, sSign) Then
                    Exit Sub
                End If

            End If
        End If

        ' When blocking, a user whose group entry equals str_Checker_Group, with
        ' CommonSignCheck_Flag set to str_true, must also pass ValidateSignImagefile. This test
        ' sits outside the str_false gate above, so it applies whatever that gate decided.
        If leOption.Text = My.Resources.Resource.str_Block_BO_Account And UserGroups(16) = My.Resources.Resource.str_Checker_Group And CommonSignCheck_Flag = My.Resources.Resource.str_true Then
            If ValidateSignImagefile() = False Then
                Exit Sub
            End If
        End If

        Dim iExSeq As Integer
        Dim sSql As String
        Dim sExistingseqno As String
        Dim sSql_Warning As String
        Dim dtTable As DataTable
        ' Unblocking with str_Unblock_BO_Account first checks every selected row (COL_SELECT = 1)
        ' against the maintenance table and collects the rows it misses. The user then sees one
        ' warning listing all of them instead of stopping at the first. The same option also goes
        ' through the per-row checks in the next block.
        If leOption.Text = My.Resources.Resource.str_Unblock_BO_Account And UserGroups(16) = My.Resources.Resource.str_false Then
            sSql = ""
            sExistingseqno = ""
            sSql_Warning = ""
            dtTable = New DataTable
            ' Row handles 0 to RowCount - 1 cover the rows the view currently shows. With no rows
            ' the body never runs and no warning is raised.
            For iExSeq = 0 To grVwVerifyClient.RowCount - 1
                If grVwVerifyClient.GetRowCellValue(iExSeq, My.Resources.Resource.COL_SELECT) = 1 Then
                    sSql = ""
                    sSql += My.Resources.Resource.BOA_HOLDER_NO
                    sSql += My.Resources.Resource.str_comma
                    sSql += My.Resources.Resource.BOA_SEQ_NO

                    ' The holder number comes straight from the grid cell and is joined onto the
                    ' resource text with &, which turns the Object cell value into text.
                    sSql = sSql & (My.Resources.Resource.str_from_BO_Account_Status & grVwVerifyClient.GetRowCellValue(iExSeq, My.Resources.Resource.COL_HOLDERNO))
                    ' With EncryptionLevel_One the query gets RandomText plus a fresh CStr(Rnd())
                    ' appended, kept in the shared RandomCheck field. It is logged once raw and
                    ' once after CommonCryptoEngine.EncryptSql, and the encrypted text is what
                    ' GetData receives. The same pattern is repeated before every query in this
                    ' handler.
                    If EncryptionLevel = My.Resources.Resource.EncryptionLevel_One Then
                        RandomCheck = CStr(Rnd())
                        sSql = sSql & My.Resources.Resource.RandomText & RandomCheck
                        Logger.WriteLog(LogCategory.Info, My.Resources.Resource.RawSql & sSql)
                        sSql = CommonCryptoEngine.EncryptSql(sSql, My.Resources.Resource.DatabaseStandardKey)
                        Logger.WriteLog(LogCategory.Info, My.Resources.Resource.EncryptedSQL & sSql)
                    End If
                    dtTable = AppGlobal.GetData(sSql, CONN_STR, CONN_SRC, CONN_DB(0), sExistingseqno, EncryptionLevel)
                    ' Rows(0) is read without a row-count test, so a holder with no status row
                    ' raises an exception here, outside any Try in this method.
                    Dim sStatCheck As String = dtTable.Rows(0)(My.Resources.Resource.OPT_SRE_CONFIRM)
                    Dim sStatusCode As String = dtTable.Rows(0)(My.Resources.Resource.OPT_ACCT_STATUS)
                    dtTable = Nothing
                    ' Only rows whose OPT_SRE_CONFIRM and OPT_ACCT_STATUS both equal str_N are
                    ' looked up in the maintenance table. Other selected rows are neither checked
                    ' nor reported by this loop.
                    If sStatCheck = My.Resources.Resource.str_N And sStatusCode = My.Resources.Resource.str_N Then
                        sSql = ""
                        sSql += My.Resources.Resource.BOA_HOLDER_NO_MAINT
                        sSql = sSql & (My.Resources.Resource.str_from_BO_Account_Maint & grVwVerifyClient.GetRowCellValue(iExSeq, My.Resources.Resource.COL_HOLDERNO))
                        sSql += My.Resources.Resource.str_Maint_Condition
                        If EncryptionLevel = My.Resources.Resource.EncryptionLevel_One Then
                            RandomCheck = CStr(Rnd())
                            sSql = sSql & My.Resources.Resource.RandomText & RandomCheck
                            Logger.WriteLog(LogCategory.Info, My.Resources.Resource.RawSql & sSql)
                            sSql = CommonCryptoEngine.EncryptSql(sSql, My.Resources.Resource.DatabaseStandardKey)
                            Logger.WriteLog(LogCategory.Info, My.Resources.Resource.EncryptedSQL & sSql)
                        End If
                        dtTable = AppGlobal.GetData(sSql, CONN_STR, CONN_SRC, CONN_DB(0), sExistingseqno, EncryptionLevel)
                        ' An empty maintenance result adds the row's trimmed COL_SHAC_NO to the
                        ' warning list. The first entry is wrapped in string_quote on both sides;
                        ' each later one is added as string_comma, then the number, then
                        ' string_quote. For holders A then B the list becomes quote, A, quote,
                        ' string_comma, B, quote.
                        If dtTable.Rows.Count = 0 Then
                            If sSql_Warning = "" Then
                                sSql_Warning = sSql_Warning + My.Resources.Resource.string_quote + grVwVerifyClient.GetRowCellValue(iExSeq, My.Resources.Resource.COL_SHAC_NO).ToString().Trim + My.Resources.Resource.string_quote

                            Else
                                sSql_Warning = sSql_Warning + My.Resources.Resource.string_comma + grVwVerifyClient.GetRowCellValue(iExSeq, My.Resources.Resource.COL_SHAC_NO).ToString().Trim + My.Resources.Resource.string_quote

                            End If
                        Else
                            sSql_Warning = sSql_Warning
                        End If

                    End If
                End If

            Next

            ' Any collected entry shows Not_In_The_Account_Maintenance followed by the list and
            ' stops the save. The dialog result is stored but not read.
            If sSql_Warning <> "" Then
                Dim res As DialogResult
                res = XtraMessageBox.Show(My.Resources.Resource.Not_In_The_Account_Maintenance + sSql_Warning, My.Resources.Resource.str_Warning + Text)
                Exit Sub
            End If

        End If


        ' Second unblock gate, for both unblock options when UserGroups(16) equals str_false. Each
        ' selected row whose two status values are both str_N must pass, in order: the holder
        ' status check, a 30-day limit for frozen holders, and a single-row account status check.
        ' The first row that fails shows its message and ends the handler.
        If (leOption.Text = My.Resources.Resource.str_Unblock_BO_Account Or leOption.Text = My.Resources.Resource.str_Unblock_BO_Account_txt) And UserGroups(16) = My.Resources.Resource.str_false Then
            Dim iexsno As Integer
            Dim sExSeq As String
            Dim Dtstopyear As DataTable
            sSql = ""
            sExSeq = ""
            Dtstopyear = New DataTable
            ' The same status lookup as the previous gate runs again here, so for
            ' str_Unblock_BO_Account each selected row is read and checked a second time.
            For iexsno = 0 To grVwVerifyClient.RowCount - 1
                If grVwVerifyClient.GetRowCellValue(iexsno, My.Resources.Resource.COL_SELECT) = 1 Then


                    sSql = ""
                    sSql += My.Resources.Resource.BOA_HOLDER_NO
                    sSql += My.Resources.Resource.str_comma
                    sSql += My.Resources.Resource.BOA_SEQ_NO
                    sSql = sSql & (My.Resources.Resource.str_from_BO_Account_Status & grVwVerifyClient.GetRowCellValue(iexsno, My.Resources.Resource.COL_HOLDERNO))
                    If EncryptionLevel = My.Resources.Resource.EncryptionLevel_One Then
                        RandomCheck = CStr(Rnd())
                        sSql = sSql & My.Resources.Resource.RandomText & RandomCheck
                        Logger.WriteLog(LogCategory.Info, My.Resources.Resource.RawSql & sSql)
                        sSql = CommonCryptoEngine.EncryptSql(sSql, My.Resources.Resource.DatabaseStandardKey)
                        Logger.WriteLog(LogCategory.Info, My.Resources.Resource.EncryptedSQL & sSql)
                    End If
                    Dtstopyear = AppGlobal.GetData(sSql, CONN_STR, CONN_SRC, CONN_DB(0), sExSeq, EncryptionLevel)
                    Dim sSignCheck As String = Dtstopyear.Rows(0)(My.Resources.Resource.OPT_SRE_CONFIRM)
                    Dim Accountstatus As String = Dtstopyear.Rows(0)(My.Resources.Resource.OPT_ACCT_STATUS)
                    Dtstopyear = Nothing
                    If sSignCheck = My.Resources.Resource.str_N And Accountstatus = My.Resources.Resource.str_N Then


                        Dim str As String
                        str = ""
                        ' BOA_HLD_CHT_NO plus the holder number forms a query that is read through
                        ' objDataAccess.GetRecord, which hands back one string rather than a
                        ' table.
                        str = str & (My.Resources.Resource.BOA_HLD_CHT_NO & grVwVerifyClient.GetRowCellValue(iexsno, My.Resources.Resource.COL_HOLDERNO))

                        If EncryptionLevel = My.Resources.Resource.EncryptionLevel_One Then
                            RandomCheck = CStr(Rnd())
                            str = str & My.Resources.Resource.RandomText & RandomCheck
                            Logger.WriteLog(LogCategory.Info, My.Resources.Resource.RawSql & str)
                            str = CommonCryptoEngine.EncryptSql(str, My.Resources.Resource.DatabaseStandardKey)
                            Logger.WriteLog(LogCategory.Info, My.Resources.Resource.EncryptedSQL & str)
                        End If
                        Dim IHcResult As String
                        IHcResult = objDataAccess.GetRecord(str, EncryptionLevel)
                        ' The holder's value must equal DELETED or FROZEN after Trim, compared
                        ' case-insensitively under Option Compare Text. Any other value shows
                        ' BO_not_Blocked, puts the cursor back to the arrow and ends the handler.
                        If IHcResult.Trim <> My.Resources.Resource.DELETED And IHcResult.Trim <> My.Resources.Resource.FROZEN Then
                            XtraMessageBox.Show(My.Resources.Resource.BO_not_Blocked, My.Resources.Resource.ERROR)
                            Cursor = Cursors.Arrow
                            Exit Sub
                        End If
                        ' Frozen holders get an extra age check; deleted holders go straight to
                        ' the status query below.
                        If IHcResult.Trim = My.Resources.Resource.FROZEN Then

                            Dim str1 As String
                            str1 = ""
                            str1 = str1 & (My.Resources.Resource.BOA_FROZEN_DATE & grVwVerifyClient.GetRowCellValue(iexsno, My.Resources.Resource.COL_HOLDERNO))

                            If EncryptionLevel = My.Resources.Resource.EncryptionLevel_One Then
                                RandomCheck = CStr(Rnd())
                                str1 = str1 & My.Resources.Resource.RandomText & RandomCheck
                                Logger.WriteLog(LogCategory.Info, My.Resources.Resource.RawSql & str1)
                                str1 = CommonCryptoEngine.EncryptSql(str1, My.Resources.Resource.DatabaseStandardKey)
                                Logger.WriteLog(LogCategory.Info, My.Resources.Resource.EncryptedSQL & str1)
                            End If

                            Dim IAsResult As String
                            IAsResult = objDataAccess.GetRecord(str1, EncryptionLevel)
                            ' An empty frozen date skips the age check and lets the row continue.
                            ' Otherwise the first 10 characters of the returned date are placed
                            ' between str_Select_Date_Diff and str_Date_Diff_End to build a
                            ' date-difference query. A returned date shorter than 10 characters
                            ' makes Substring throw.
                            If IAsResult <> "" Then

                                Dim str2 As String
                                str2 = ""
                                str2 = str2 + My.Resources.Resource.str_Select_Date_Diff + IAsResult.Substring(0, 10) + My.Resources.Resource.str_Date_Diff_End

                                If EncryptionLevel = My.Resources.Resource.EncryptionLevel_One Then
                                    RandomCheck = CStr(Rnd())
                                    str2 = str2 & My.Resources.Resource.RandomText & RandomCheck
                                    Logger.WriteLog(LogCategory.Info, My.Resources.Resource.RawSql & str2)
                                    str2 = CommonCryptoEngine.EncryptSql(str2, My.Resources.Resource.DatabaseStandardKey)
                                    Logger.WriteLog(LogCategory.Info, My.Resources.Resource.EncryptedSQL & str2)
                                End If
                                Dim Diff As Integer
                                Dim AstctDate As String
                                AstctDate = objDataAccess.GetRecord(str2, EncryptionLevel)
                                ' The difference is parsed with Convert.ToInt32, which throws on
                                ' non-numeric text. Only values above 30 block the unblock: a
                                ' difference of 30 passes, while 31 shows Cannots_be_unblocked and
                                ' ends the handler.
                                Diff = Convert.ToInt32(AstctDate)
                                If Diff > 30 Then
                                    Dim res As DialogResult
                                    res = XtraMessageBox.Show(My.Resources.Resource.Cannots_be_unblocked, My.Resources.Resource.ERROR)
                                    Exit Sub
                                End If
                            End If
                        End If
                        sSql = ""
                        ' This status query runs for every row that got this far, frozen or
                        ' deleted, and is narrowed by the and_account_status_Not_in_BF_BO text
                        ' from resources.
                        sSql = My.Resources.Resource.str_Select_BO_Account_Status & grVwVerifyClient.GetRowCellValue(iexsno, My.Resources.Resource.COL_HOLDERNO) & My.Resources.Resource.and_account_status_Not_in_BF_BO

                        If EncryptionLevel = My.Resources.Resource.EncryptionLevel_One Then
                            RandomCheck = CStr(Rnd())
                            sSql = sSql & My.Resources.Resource.RandomText & RandomCheck
                            Logger.WriteLog(LogCategory.Info, My.Resources.Resource.RawSql & sSql)
                            sSql = CommonCryptoEngine.EncryptSql(sSql, My.Resources.Resource.DatabaseStandardKey)
                            Logger.WriteLog(LogCategory.Info, My.Resources.Resource.EncryptedSQL & sSql)
                        End If
                        Dtstopyear = AppGlobal.GetData(sSql, CONN_STR, CONN_SRC, CONN_DB(0), sExSeq, EncryptionLevel)
                        ' Zero rows pass silently. Exactly one row is tested against three
                        ' statuses. Two or more rows show none_or_multiple_records_exist and stop
                        ' the handler. With one row, ACCOUNT_STATUS is trimmed and upper-cased
                        ' before each comparison.
                        If Dtstopyear.Rows.Count > 0 Then

                            If Dtstopyear.Rows.Count = 1 Then

                                ' DELETED, MATURED and FROZEN each have their own message. Any
                                ' other status lets the loop move on to the next selected row.
                                If Dtstopyear.Rows(0)(My.Resources.Resource.ACCOUNT_STATUS).ToString().Trim().ToUpper() = My.Resources.Resource.str_DELETED Then

                                    Dim res As DialogResult
                                    res = XtraMessageBox.Show(My.Resources.Resource.BO_Account_Deleted, My.Resources.Resource.ERROR)

                                    Exit Sub
                                End If
                                If Dtstopyear.Rows(0)(My.Resources.Resource.ACCOUNT_STATUS).ToString().Trim().ToUpper() = My.Resources.Resource.MATURED Then

                                    Dim res As DialogResult
                                    res = XtraMessageBox.Show(My.Resources.Resource.BO_AccountMatured, My.Resources.Resource.ERROR)

                                    Exit Sub
                                End If
                                If Dtstopyear.Rows(0)(My.Resources.Resource.ACCOUNT_STATUS).ToString().Trim().ToUpper() = My.Resources.Resource.str_FROZEN Then

                                    Dim res As DialogResult
                                    res = XtraMessageBox.Show(My.Resources.Resource.BO_AccountFrozen, My.Resources.Resource.ERROR)
                                    Exit Sub
                                End If
                            Else

                                Dim res As DialogResult
                                res = ShowMessage(My.Resources.Resource.none_or_multiple_records_exist, My.Resources.Resource.ERROR_CAPS, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)

                                Exit Sub

                            End If
                        End If
                    End If

                End If

            Next

        End If
        ' Status transmit writes every row with COL_SELECT or COL_BLOCK set to strOutputFile and
        ' then asks whether to send it. Because the file is written before the question, answering
        ' No or Cancel still leaves it in CommonTextReportPath.
        If leOption.Text = My.Resources.Resource.OPT_BO_STATUS_TRANSMIT Then
            Dim iBOstatus As Integer
            Dim sBOstatus As Boolean
            Dim sExistingBOnuber As Integer
            Dim sExistingBOno As String
            iBOstatus = 0
            sBOstatus = False
            sExistingBOnuber = 0
            sExistingBOno = ""
            ' CloseEditor commits a cell still being edited, so the GetRowCellValue reads below
            ' see the user's last click in the grid.
            grVwVerifyClient.CloseEditor()

            If grVwVerifyClient.RowCount = 0 Then
                Dim res As DialogResult
                res = XtraMessageBox.Show(My.Resources.Resource.No_data_in_grid, My.Resources.Resource.str_Confirm + Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The loop stops at the first row with either flag set; it only proves that at least
            ' one row is selected.
            For iBOstatus = 0 To grVwVerifyClient.RowCount - 1
                If grVwVerifyClient.GetRowCellValue(iBOstatus, My.Resources.Resource.COL_SELECT) = 1 Or grVwVerifyClient.GetRowCellValue(iBOstatus, My.Resources.Resource.COL_BLOCK) = 1 Then
                    sBOstatus = True
                    Exit For

                End If
            Next

            If sBOstatus = False Then
                XtraMessageBox.Show(My.Resources.Resource.No_BO, My.Resources.Resource.INFORMATION + Text)
                Exit Sub
            End If


            Dim aTextStream As StreamWriter

            Dim intV As Integer

            Dim intY As Integer

            ' strFileType is a form-level field. It is set here so the str_Param_Type entry built
            ' later carries this branch's type.
            strFileType = My.Resources.Resource.str_Type_Normal

            ' False as the second argument overwrites any earlier file with the same name. The
            ' text is written with System.Text.Encoding.Default.
            aTextStream = New StreamWriter(CommonTextReportPath & My.Resources.Resource.Char_Slash & strOutputFile, False, System.Text.Encoding.Default)
            Dim strRecord As String

            strRecord = ""
            For intY = 0 To grVwVerifyClient.RowCount - 1


                If grVwVerifyClient.GetRowCellValue(intY, My.Resources.Resource.COL_SELECT) = 1 Or grVwVerifyClient.GetRowCellValue(intY, My.Resources.Resource.COL_BLOCK) = 1 Then


                    strRecord = ""
                    ' Columns 0 through Columns.Count - 7 are exported, which leaves out the last
                    ' six columns of the view; with 10 columns that is indexes 0 to 3. Inside that
                    ' range COL_CHECK and BO_BLOCK_RE_REPUTATION_Text are skipped. Each value is
                    ' trimmed and stripped of Delimiter so it cannot split a field.
                    For intV = 0 To grVwVerifyClient.Columns.Count - 7

                        If grVwVerifyClient.Columns(intV).FieldName <> My.Resources.Resource.COL_CHECK And grVwVerifyClient.Columns(intV).FieldName <> My.Resources.Resource.BO_BLOCK_RE_REPUTATION_Text Then

                            ' Every field, the last one included, is followed by Delimiter, so
                            ' three exported values a, b and c give a, Delimiter, b, Delimiter, c,
                            ' Delimiter.
                            strRecord = strRecord + grVwVerifyClient.GetRowCellValue(intY, grVwVerifyClient.Columns(intV).FieldName).ToString.Trim.Replace(My.Resources.Resource.Delimiter, "") + My.Resources.Resource.Delimiter

                        End If
                    Next

                    aTextStream.WriteLine(strRecord)

                    strRecord = ""
                End If
            Next
            ' A CARRIAGERETURN line closes the record list, and Close flushes the file to disk
            ' before ftpGeneral1 reads it.
            aTextStream.WriteLine(My.Resources.Resource.CARRIAGERETURN)
            aTextStream.Close()

            Dim strDownload As String
            ' strDownload is a String holding the converted dialog result; the comparisons below
            ' convert it back against DialogResult values.
            strDownload = XtraMessageBox.Show(My.Resources.Resource.Download_Client_File_D_Browse_Save_Note, My.Resources.Resource.str_Confirm + Text, MessageBoxButtons.YesNoCancel)

            If strDownload = DialogResult.Yes Then

                Try
                    ' ftpGeneral1 receives the folder and the slash-prefixed file name separately.
                    ' A False result ends the handler before any job is run.
                    If ftpGeneral1(CommonTextReportPath, My.Resources.Resource.Char_Slash & strOutputFile) = False Then

                        Exit Sub
                    End If
                    ' The eight parameters for the PRINT_TEXT job begin with str_lpp and end with
                    ' str_Param_End, and carry the file type, connection string, file name and
                    ' CommonFolderName.
                    Dim iDownload As New ArrayList
                    Dim strReportReturn As String
                    With iDownload
                        .Add(My.Resources.Resource.str_lpp)
                        .Add(My.Resources.Resource.str_Param_Type + strFileType)
                        .Add(My.Resources.Resource.str_Param_Conn + CONN_STR)
                        .Add(My.Resources.Resource.str_FileName + strOutputFile)
                        .Add(My.Resources.Resource.str_FolderName + CommonFolderName)
                        .Add(My.Resources.Resource.str_Param_Opt1)
                        .Add(My.Resources.Resource.str_Param_Opt2)
                        .Add(My.Resources.Resource.str_Param_End)
                    End With

                    strReportReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT, iDownload, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                    ' RunPrinting's result is read as a two-character status followed by a
                    ' message. The first two characters are compared with Ok, and the text from
                    ' index 2 onward is shown. A result shorter than two characters throws, and
                    ' the Catch hands the exception to DisplayError.
                    If strReportReturn.Substring(0, 2) <> My.Resources.Resource.Ok Then

                        ' str_No_File is compared with the whole trimmed result. When it matches,
                        ' No_Text_File_to_Download is shown and control falls out of the If
                        ' without calling cmdRefresh_Click. Every other failure shows the job's
                        ' own message and exits.
                        If strReportReturn.Trim() = My.Resources.Resource.str_No_File Then
                            Dim res As DialogResult
                            res = XtraMessageBox.Show(My.Resources.Resource.No_Text_File_to_Download, My.Resources.Resource.str_Confirm + Text, MessageBoxButtons.OK)
                        Else
                            XtraMessageBox.Show(strReportReturn.Substring(2), My.Resources.Resource.str_Confirm + Text, MessageBoxButtons.OK)
                            Exit Sub
                        End If

                    Else

                        ' On success the job's message is shown and cmdRefresh_Click runs with
                        ' this handler's sender and arguments. Combine_SignFile runs afterwards
                        ' only when CommonECP2_Flag equals str_true.
                        XtraMessageBox.Show(strReportReturn.Substring(2), My.Resources.Resource.str_Confirm + Text, MessageBoxButtons.OK)

                        Call cmdRefresh_Click(eventSender, eventArgs)
                        If CommonECP2_Flag = My.Resources.Resource.str_true Then

                            Call Combine_SignFile()

                        End If

                    End If

                Catch ex As Exception
                    DisplayError(ex, Me)
                End Try

            ElseIf strDownload = DialogResult.Cancel Then
                ' Cancel ends the handler. No falls through to the end of the branch with the file
                ' written but not sent.
                Exit Sub
            End If
        ElseIf leOption.Text = My.Resources.Resource.OPT_BO_STATUS_LIST Then

            ' Status list uses the same selection test as the status transmit. It builds its own
            ' file from the bound data and sends it to the PRINT_TEXT_STATUS job.
            Dim sBOstatus As Boolean
            Dim sBOno As String
            Dim iBOcount As Integer
            Dim iBOstatus As Integer
            sBOstatus = False
            sBOno = ""
            iBOcount = 0

            If grVwVerifyClient.RowCount = 0 Then
                Dim res As DialogResult
                res = XtraMessageBox.Show(My.Resources.Resource.No_data_in_grid, My.Resources.Resource.str_Confirm + Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            For iBOstatus = 0 To grVwVerifyClient.RowCount - 1
                If grVwVerifyClient.GetRowCellValue(iBOstatus, My.Resources.Resource.COL_SELECT) = 1 Or grVwVerifyClient.GetRowCellValue(iBOstatus, My.Resources.Resource.COL_BLOCK) = 1 Then
                    sBOstatus = True
                    Exit For

                End If
            Next

            If sBOstatus = False Then
                XtraMessageBox.Show(My.Resources.Resource.No_BO, My.Resources.Resource.INFORMATION + Text)
                Exit Sub
            End If

            Dim strListFile As String
            Dim strDownload As String
            Dim aTextStream As StreamWriter
            Dim dvGrid As DataView
            Dim qrySelected As IEnumerable(Of Object)
            Dim sbRecord As System.Text.StringBuilder
            Dim oRow As Object

            ' The list file name is file_name_str_BOName plus the current time in DateFormat plus
            ' str_Txt_Extension, so the name follows the clock rather than reusing strOutputFile.
            strListFile = My.Resources.Resource.file_name_str_BOName + DateTime.Now.ToString(My.Resources.Resource.DateFormat) + My.Resources.Resource.str_Txt_Extension
            strFileType = My.Resources.Resource.str_Type_Normal
            ' Here the question is asked before anything is written, so Cancel or No leaves no
            ' list file behind.
            strDownload = XtraMessageBox.Show(My.Resources.Resource.Download_Client_File_D_Browse_Save_Note, My.Resources.Resource.str_Confirm + Text, MessageBoxButtons.YesNoCancel)
            If strDownload = DialogResult.Yes Then

                aTextStream = New StreamWriter(CommonTextReportPath & My.Resources.Resource.Char_Slash & strListFile, False, System.Text.Encoding.Default)
                ' The grid's DataSource is cast to DataView, so any other source type throws here.
                ' Rows come from the bound view, filtered by IsSelectedRow and shaped by
                ' SelectRow, not from grid row handles. The query is lazy and runs once, in the
                ' For Each.
                dvGrid = CType(grVwVerifyClient.DataSource, DataView)
                qrySelected = dvGrid.Cast(Of Object)().Where(Function(row) IsSelectedRow(row)).Select(Function(row) SelectRow(row))
                sbRecord = New System.Text.StringBuilder()
                For Each oRow In qrySelected
                    ' Each line holds six cleaned values in a fixed order, each followed by
                    ' Delimiter: COL_SHAC_NO, COL_BONAME, COL_SELECT, COL_STATUS, COL_HOLDERNO and
                    ' COL_REASON. AppendLine ends each record.
                    sbRecord.AppendLine(CleanValue(oRow.Item(My.Resources.Resource.COL_SHAC_NO)) + My.Resources.Resource.Delimiter + CleanValue(oRow.Item(My.Resources.Resource.COL_BONAME)) + My.Resources.Resource.Delimiter + CleanValue(oRow.Item(My.Resources.Resource.COL_SELECT)) + My.Resources.Resource.Delimiter + CleanValue(oRow.Item(My.Resources.Resource.COL_STATUS)) + My.Resources.Resource.Delimiter + CleanValue(oRow.Item(My.Resources.Resource.COL_HOLDERNO)) + My.Resources.Resource.Delimiter + CleanValue(oRow.Item(My.Resources.Resource.COL_REASON)) + My.Resources.Resource.Delimiter)
                Next
                aTextStream.Write(sbRecord.ToString())
                aTextStream.WriteLine(My.Resources.Resource.CARRIAGERETURN)
                aTextStream.Close()

                ' The upload sits outside the Try, so an exception from ftpGeneral1 leaves this
                ' method instead of reaching DisplayError.
                If Not ftpGeneral1(CommonTextReportPath, My.Resources.Resource.Char_Slash & strListFile) Then
                    Exit Sub
                End If

                Try
                    Dim iDownload As New ArrayList
                    Dim strReportReturn As String
                    With iDownload
                        .Add(My.Resources.Resource.str_lpp)
                        .Add(My.Resources.Resource.str_Param_Mode + strFileType)
                        .Add(My.Resources.Resource.str_FileName + strListFile)
                        .Add(My.Resources.Resource.str_FolderName + CommonFolderName)
                        ' Inside this branch leOption.Text always equals OPT_BO_STATUS_LIST, so
                        ' IIf always yields str_N for str_Param_Status.
                        .Add(My.Resources.Resource.str_Param_Status & IIf(leOption.Text.Equals(My.Resources.Resource.OPT_BO_STATUS_LIST), My.Resources.Resource.str_N, My.Resources.Resource.str_true))
                        .Add(My.Resources.Resource.str_Param_End)
                    End With

                    strReportReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_STATUS, iDownload, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                    ' This branch has no str_No_File case. Any non-Ok status shows the text after
                    ' the first two characters and stops. Ok shows the message and then runs
                    ' cmdRefresh_Click.
                    If strReportReturn.Substring(0, 2) <> My.Resources.Resource.Ok Then
                        Dim res As DialogResult
                        res = XtraMessageBox.Show(strReportReturn.Substring(2), My.Resources.Resource.str_Confirm + Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    Dim resOk As DialogResult
                    resOk = XtraMessageBox.Show(strReportReturn.Substring(2), My.Resources.Resource.str_Confirm + Text, MessageBoxButtons.OK)
                    Call cmdRefresh_Click(eventSender, eventArgs)

                Catch ex As Exception
                    DisplayError(ex, Me)
                End Try
            ElseIf strDownload = DialogResult.Cancel Then
                Exit Sub
            End If

        ElseIf leOption.Text = My.Resources.Resource.OPT_BO_CATEGORY_TRANSMIT Or leOption.Text = My.Resources.Resource.str_Block_BO_Account Then

            ' Category transmit and blocking share this branch, and it works on COL_CHECK rather
            ' than COL_SELECT. It checks categories and signatures for every checked row, then
            ' splits the rows into seven type files and uploads those that have rows. On Yes it
            ' runs one server job per type, in order from 1 to 7.
            Dim sUnused As String
            Dim sSourcePath As String
            Dim sTargetPath As String
            Dim sFoundFile As String
            Dim sLocalFile As String
            Dim lFileSize As Long
            Dim alSignParams As ArrayList
            Dim bType1, bType2, bType3, bType4, bType5, bType6, bType7, bSkipped As Boolean
            sUnused = ""
            sSourcePath = ""
            sTargetPath = ""
            sFoundFile = ""
            sLocalFile = ""
            lFileSize = 0
            alSignParams = New ArrayList
            bType1 = False
            bType2 = False
            bType3 = False
            bType4 = False
            bType5 = False
            bType6 = False
            bType7 = False
            bSkipped = False

            ' With rows present but none checked, the loops below find nothing and all seven files
            ' stay empty. Every step is then skipped, and Transmit_Completed is still shown on
            ' Yes.
            If grVwVerifyClient.RowCount = 0 Then
                Dim res As DialogResult
                res = XtraMessageBox.Show(My.Resources.Resource.No_data_in_grid, My.Resources.Resource.str_Confirm + Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            Dim dtCat As DataTable
            Dim sSqlCat As String
            Dim sCatSeq As String
            Dim iCat As Integer
            Dim iSig As Integer
            Dim sSreFlag As String
            Dim sCategory As String
            Dim sSignPath As String
            Dim sSignType As String
            dtCat = New DataTable
            sSqlCat = ""
            ' Each checked row's category query must return a row, because Rows(0) is read
            ' directly. A maker (str_UserGroup_Maker) may not send a row whose COL_SRE_FLAG is
            ' str_N and whose category is 2, 3, 6 or 7. The first such row shows its COL_SHAC_NO
            ' and ends the handler.
            For iCat = 0 To grVwVerifyClient.RowCount - 1
                If grVwVerifyClient.GetRowCellValue(iCat, My.Resources.Resource.COL_CHECK) = 1 Then
                    sSqlCat = ""
                    sSqlCat += My.Resources.Resource.SQL_BO_CATEGORY_SELECT
                    sSqlCat += My.Resources.Resource.SQL_BO_CATEGORY_FROM
                    sSqlCat = sSqlCat & (My.Resources.Resource.SQL_BO_CATEGORY_WHERE & grVwVerifyClient.GetRowCellValue(iCat, My.Resources.Resource.COL_HOLDERNO))
                    If EncryptionLevel = My.Resources.Resource.EncryptionLevel_One Then
                        RandomCheck = CStr(Rnd())
                        sSqlCat = sSqlCat & My.Resources.Resource.RandomText & RandomCheck
                        Logger.WriteLog(LogCategory.Info, My.Resources.Resource.RawSql & sSqlCat)
                        sSqlCat = CommonCryptoEngine.EncryptSql(sSqlCat, My.Resources.Resource.DatabaseStandardKey)
                        Logger.WriteLog(LogCategory.Info, My.Resources.Resource.EncryptedSQL & sSqlCat)
                    End If
                    dtCat = AppGlobal.GetData(sSqlCat, CONN_STR, CONN_SRC, CONN_DB(0), sCatSeq, EncryptionLevel)
                    sSreFlag = dtCat.Rows(0)(My.Resources.Resource.COL_SRE_FLAG)
                    sCategory = dtCat.Rows(0)(My.Resources.Resource.COL_CATEGORY)
                    dtCat = Nothing
                    ' sCategory is a String compared with numeric literals, so VB converts it to a
                    ' number for each test: "3" matches 3, and non-numeric text throws. And does
                    ' not short-circuit, so these conversions run even when the flag or group test
                    ' is false.
                    If sSreFlag = My.Resources.Resource.str_N And UserGroups(16) = My.Resources.Resource.str_UserGroup_Maker And (sCategory = 2 Or sCategory = 3 Or sCategory = 6 Or sCategory = 7) Then
                        Dim res As DialogResult
                        res = XtraMessageBox.Show(My.Resources.Resource.BO_Category_Not_Allowed + grVwVerifyClient.GetRowCellValue(iCat, My.Resources.Resource.COL_SHAC_NO).ToString().Trim(), My.Resources.Resource.str_Warning + Text)
                        Exit Sub
                    End If
                End If
            Next

            ' When CommonSignCheck_Flag is str_true, each checked row's signature query is built
            ' from the SQL_SIGN_* fragments. sSignPath and sSignType are reset to Nothing for each
            ' row so values from the previous row cannot carry over. A DBNull column or an empty
            ' result leaves them Nothing.
            If CommonSignCheck_Flag = My.Resources.Resource.str_true Then
                For iSig = 0 To grVwVerifyClient.RowCount - 1
                    If grVwVerifyClient.GetRowCellValue(iSig, My.Resources.Resource.COL_CHECK) = 1 Then
                        sSignPath = Nothing
                        sSignType = Nothing
                        sSqlCat = ""
                        sSqlCat += My.Resources.Resource.SQL_SIGN_SELECT
                        sSqlCat += My.Resources.Resource.SQL_SIGN_FROM
                        sSqlCat += My.Resources.Resource.SQL_SIGN_JOIN
                        sSqlCat += My.Resources.Resource.SQL_SIGN_JOIN2
                        sSqlCat = sSqlCat & (My.Resources.Resource.SQL_SIGN_WHERE & grVwVerifyClient.GetRowCellValue(iSig, My.Resources.Resource.COL_HOLDERNO))
                        sSqlCat += My.Resources.Resource.SQL_SIGN_COND1
                        sSqlCat += My.Resources.Resource.SQL_SIGN_COND2
                        sSqlCat += My.Resources.Resource.SQL_SIGN_COND3
                        sSqlCat += My.Resources.Resource.SQL_SIGN_COND4
                        sSqlCat += My.Resources.Resource.SQL_SIGN_ORDER
                        If EncryptionLevel = My.Resources.Resource.EncryptionLevel_One Then
                            RandomCheck = CStr(Rnd())
                            sSqlCat = sSqlCat & My.Resources.Resource.RandomText & RandomCheck
                            Logger.WriteLog(LogCategory.Info, My.Resources.Resource.RawSql & sSqlCat)
                            sSqlCat = CommonCryptoEngine.EncryptSql(sSqlCat, My.Resources.Resource.DatabaseStandardKey)
                            Logger.WriteLog(LogCategory.Info, My.Resources.Resource.EncryptedSQL & sSqlCat)
                        End If
                        dtCat = AppGlobal.GetData(sSqlCat, CONN_STR, CONN_SRC, CONN_DB(0), sCatSeq, EncryptionLevel)
                        If dtCat.Rows.Count > 0 Then
                            If Not IsDBNull(dtCat.Rows(0)(My.Resources.Resource.COL_SIGN_PATH)) Then
                                sSignPath = dtCat.Rows(0)(My.Resources.Resource.COL_SIGN_PATH)
                            End If
                            If Not IsDBNull(dtCat.Rows(0)(My.Resources.Resource.COL_SIGN_TYPE)) Then
                                sSignType = dtCat.Rows(0)(My.Resources.Resource.COL_SIGN_TYPE)
                            End If
                            dtCat = Nothing
                        End If
                        ' Only a null path together with a sign type equal to str_Type_Sign stops
                        ' the transmit, naming the row's COL_SHAC_NO. A null path with any other
                        ' type passes.
                        If IsNothing(sSignPath) And sSignType = My.Resources.Resource.str_Type_Sign Then
                            Dim res As DialogResult
                            res = XtraMessageBox.Show(My.Resources.Resource.Signature_Not_Found + grVwVerifyClient.GetRowCellValue(iSig, My.Resources.Resource.COL_SHAC_NO).ToString().Trim(), My.Resources.Resource.str_Warning + Text)
                            Exit Sub
                        End If
                    End If
                Next
            End If

            Dim iRandom As Integer
            Dim sFileName, sFile1, sFile2, sFile3, sFile4, sFile5, sFile6, sFile7 As String
            ' iRandom is CInt(Rnd() * 10), so it ranges from 0 to 10 after rounding. Strings.Right
            ' keeps up to two digits, giving suffixes such as 7 or 10. All eight names share this
            ' suffix, and each one formats Now separately with DateFormat_Stamp.
            iRandom = CInt(Rnd() * 10)
            ' Blocking uses the file_prefix_sign_* names with str_Type_Sign, and category transmit
            ' uses file_prefix_* with str_Type_Normal. strFileType is later passed as
            ' str_Param_Mode to every step's job. The value set into sFileName here is replaced by
            ' a type file name at each step.
            If leOption.Text = My.Resources.Resource.str_Block_BO_Account Then
                sFileName = My.Resources.Resource.file_prefix_sign_0 + Format(Now, My.Resources.Resource.DateFormat_Stamp) + Strings.Right(iRandom.ToString().Trim(), 2) + My.Resources.Resource.str_Txt_Extension
                sFile1 = My.Resources.Resource.file_prefix_sign_1 + Format(Now, My.Resources.Resource.DateFormat_Stamp) + Strings.Right(iRandom.ToString().Trim(), 2) + My.Resources.Resource.str_Txt_Extension
                sFile2 = My.Resources.Resource.file_prefix_sign_2 + Format(Now, My.Resources.Resource.DateFormat_Stamp) + Strings.Right(iRandom.ToString().Trim(), 2) + My.Resources.Resource.str_Txt_Extension
                sFile3 = My.Resources.Resource.file_prefix_sign_3 + Format(Now, My.Resources.Resource.DateFormat_Stamp) + Strings.Right(iRandom.ToString().Trim(), 2) + My.Resources.Resource.str_Txt_Extension
                sFile4 = My.Resources.Resource.file_prefix_sign_4 + Format(Now, My.Resources.Resource.DateFormat_Stamp) + Strings.Right(iRandom.ToString().Trim(), 2) + My.Resources.Resource.str_Txt_Extension
                sFile5 = My.Resources.Resource.file_prefix_sign_5 + Format(Now, My.Resources.Resource.DateFormat_Stamp) + Strings.Right(iRandom.ToString().Trim(), 2) + My.Resources.Resource.str_Txt_Extension
                sFile6 = My.Resources.Resource.file_prefix_sign_6 + Format(Now, My.Resources.Resource.DateFormat_Stamp) + Strings.Right(iRandom.ToString().Trim(), 2) + My.Resources.Resource.str_Txt_Extension
                sFile7 = My.Resources.Resource.file_prefix_sign_7 + Format(Now, My.Resources.Resource.DateFormat_Stamp) + Strings.Right(iRandom.ToString().Trim(), 2) + My.Resources.Resource.str_Txt_Extension
                strFileType = My.Resources.Resource.str_Type_Sign
            Else
                sFileName = My.Resources.Resource.file_prefix_0 + Format(Now, My.Resources.Resource.DateFormat_Stamp) + Strings.Right(iRandom.ToString().Trim(), 2) + My.Resources.Resource.str_Txt_Extension
                sFile1 = My.Resources.Resource.file_prefix_1 + Format(Now, My.Resources.Resource.DateFormat_Stamp) + Strings.Right(iRandom.ToString().Trim(), 2) + My.Resources.Resource.str_Txt_Extension
                sFile2 = My.Resources.Resource.file_prefix_2 + Format(Now, My.Resources.Resource.DateFormat_Stamp) + Strings.Right(iRandom.ToString().Trim(), 2) + My.Resources.Resource.str_Txt_Extension
                sFile3 = My.Resources.Resource.file_prefix_3 + Format(Now, My.Resources.Resource.DateFormat_Stamp) + Strings.Right(iRandom.ToString().Trim(), 2) + My.Resources.Resource.str_Txt_Extension
                sFile4 = My.Resources.Resource.file_prefix_4 + Format(Now, My.Resources.Resource.DateFormat_Stamp) + Strings.Right(iRandom.ToString().Trim(), 2) + My.Resources.Resource.str_Txt_Extension
                sFile5 = My.Resources.Resource.file_prefix_5 + Format(Now, My.Resources.Resource.DateFormat_Stamp) + Strings.Right(iRandom.ToString().Trim(), 2) + My.Resources.Resource.str_Txt_Extension
                sFile6 = My.Resources.Resource.file_prefix_6 + Format(Now, My.Resources.Resource.DateFormat_Stamp) + Strings.Right(iRandom.ToString().Trim(), 2) + My.Resources.Resource.str_Txt_Extension
                sFile7 = My.Resources.Resource.file_prefix_7 + Format(Now, My.Resources.Resource.DateFormat_Stamp) + Strings.Right(iRandom.ToString().Trim(), 2) + My.Resources.Resource.str_Txt_Extension
                strFileType = My.Resources.Resource.str_Type_Normal
            End If

            ' All seven writers are opened before any row is read, so all seven files are created
            ' or emptied on disk even for types that have no rows. Only types with rows get
            ' content and an upload.
            Dim swFile1 As New StreamWriter(CommonTextReportPath & My.Resources.Resource.Char_Slash & sFile1, False, System.Text.Encoding.Default)
            Dim swFile2 As New StreamWriter(CommonTextReportPath & My.Resources.Resource.Char_Slash & sFile2, False, System.Text.Encoding.Default)
            Dim swFile3 As New StreamWriter(CommonTextReportPath & My.Resources.Resource.Char_Slash & sFile3, False, System.Text.Encoding.Default)
            Dim swFile4 As New StreamWriter(CommonTextReportPath & My.Resources.Resource.Char_Slash & sFile4, False, System.Text.Encoding.Default)
            Dim swFile5 As New StreamWriter(CommonTextReportPath & My.Resources.Resource.Char_Slash & sFile5, False, System.Text.Encoding.Default)
            Dim swFile6 As New StreamWriter(CommonTextReportPath & My.Resources.Resource.Char_Slash & sFile6, False, System.Text.Encoding.Default)
            Dim swFile7 As New StreamWriter(CommonTextReportPath & My.Resources.Resource.Char_Slash & sFile7, False, System.Text.Encoding.Default)
            Dim sBuffer As String
            Dim dvGrid As DataView
            Dim qryType As IEnumerable(Of Object)
            Dim sbType As System.Text.StringBuilder
            Dim oTypeRow As Object
            Dim iType As Integer
            sBuffer = ""
            dvGrid = CType(grVwVerifyClient.DataSource, DataView)

            ' The Finally closes every writer, including after an Exit Sub on a failed upload.
            ' Closing a writer that the loop already closed has no further effect.
            Try
            For iType = 1 To 7
                ' qryType is lazy: IsTypeRow(row, iType) decides whether a bound row belongs to
                ' the current type, and SelectTypeRow shapes it. The query is enumerated by the
                ' For Each and again by each Count() in the same pass, so every read sees the
                ' current iType.
                qryType = dvGrid.Cast(Of Object)().Where(Function(row) IsTypeRow(row, iType)).Select(Function(row) SelectTypeRow(row))
                sbType = New System.Text.StringBuilder()
                For Each oTypeRow In qryType
                    ' Each line has seven cleaned fields, each followed by Delimiter. They are the
                    ' list file's six fields with COL_CHECK in place of COL_SELECT, plus
                    ' COL_CATEGORY before COL_REASON.
                    sbType.AppendLine(CleanValue(oTypeRow.Item(My.Resources.Resource.COL_SHAC_NO)) + My.Resources.Resource.Delimiter + CleanValue(oTypeRow.Item(My.Resources.Resource.COL_BONAME)) + My.Resources.Resource.Delimiter + CleanValue(oTypeRow.Item(My.Resources.Resource.COL_CHECK)) + My.Resources.Resource.Delimiter + CleanValue(oTypeRow.Item(My.Resources.Resource.COL_STATUS)) + My.Resources.Resource.Delimiter + CleanValue(oTypeRow.Item(My.Resources.Resource.COL_HOLDERNO)) + My.Resources.Resource.Delimiter + CleanValue(oTypeRow.Item(My.Resources.Resource.COL_CATEGORY)) + My.Resources.Resource.Delimiter + CleanValue(oTypeRow.Item(My.Resources.Resource.COL_REASON)) + My.Resources.Resource.Delimiter)
                Next
                ' A type with rows sets its bType flag, writes its buffer and a CARRIAGERETURN
                ' line, closes its writer to flush it, and uploads the file. A failed upload ends
                ' the handler, so later types are neither written nor uploaded and no job runs.
                ' And does not short-circuit, so Count() re-runs the query in every test until the
                ' matching type; an empty type runs it seven times.
                If qryType.Count() > 0 And iType = 1 Then
                    bType1 = True
                    swFile1.Write(sbType.ToString())
                    swFile1.WriteLine(My.Resources.Resource.CARRIAGERETURN)
                    swFile1.Close()
                    If Not ftpGeneral1(CommonTextReportPath, My.Resources.Resource.Char_Slash & sFile1) Then
                        Exit Sub
                    End If
                ElseIf qryType.Count() > 0 And iType = 2 Then
                    bType2 = True
                    swFile2.Write(sbType.ToString())
                    swFile2.WriteLine(My.Resources.Resource.CARRIAGERETURN)
                    swFile2.Close()
                    If Not ftpGeneral1(CommonTextReportPath, My.Resources.Resource.Char_Slash & sFile2) Then
                        Exit Sub
                    End If
                ElseIf qryType.Count() > 0 And iType = 3 Then
                    bType3 = True
                    swFile3.Write(sbType.ToString())
                    swFile3.WriteLine(My.Resources.Resource.CARRIAGERETURN)
                    swFile3.Close()
                    If Not ftpGeneral1(CommonTextReportPath, My.Resources.Resource.Char_Slash & sFile3) Then
                        Exit Sub
                    End If
                ElseIf qryType.Count() > 0 And iType = 4 Then
                    bType4 = True
                    swFile4.Write(sbType.ToString())
                    swFile4.WriteLine(My.Resources.Resource.CARRIAGERETURN)
                    swFile4.Close()
                    If Not ftpGeneral1(CommonTextReportPath, My.Resources.Resource.Char_Slash & sFile4) Then
                        Exit Sub
                    End If
                ElseIf qryType.Count() > 0 And iType = 5 Then
                    bType5 = True
                    swFile5.Write(sbType.ToString())
                    swFile5.WriteLine(My.Resources.Resource.CARRIAGERETURN)
                    swFile5.Close()
                    If Not ftpGeneral1(CommonTextReportPath, My.Resources.Resource.Char_Slash & sFile5) Then
                        Exit Sub
                    End If
                ElseIf qryType.Count() > 0 And iType = 6 Then
                    bType6 = True
                    swFile6.Write(sbType.ToString())
                    swFile6.WriteLine(My.Resources.Resource.CARRIAGERETURN)
                    swFile6.Close()
                    If Not ftpGeneral1(CommonTextReportPath, My.Resources.Resource.Char_Slash & sFile6) Then
                        Exit Sub
                    End If
                ElseIf qryType.Count() > 0 And iType = 7 Then
                    bType7 = True
                    swFile7.Write(sbType.ToString())
                    swFile7.WriteLine(My.Resources.Resource.CARRIAGERETURN)
                    swFile7.Close()
                    If Not ftpGeneral1(CommonTextReportPath, My.Resources.Resource.Char_Slash & sFile7) Then
                        Exit Sub
                    End If
                End If
            Next
            Finally
                swFile1.Close()
                swFile2.Close()
                swFile3.Close()
                swFile4.Close()
                swFile5.Close()
                swFile6.Close()
                swFile7.Close()
            End Try

            Dim strDownload As String
            ' The question comes after the type files have been uploaded. Cancel ends the handler,
            ' and No falls through without running any job.
            strDownload = XtraMessageBox.Show(My.Resources.Resource.Download_Client_File_D_Browse_Save_Note, My.Resources.Resource.str_Confirm + Text, MessageBoxButtons.YesNoCancel)
            If strDownload = DialogResult.Yes Then

                Try
                    Dim iStep As Integer
                    Dim alParams As ArrayList
                    Dim sReturn As String
                    ' Steps 1 to 7 encode the transmit type as bits of the step number: Type1 is
                    ' bit 0, Type2 is bit 1 and Type3 is bit 2, each set to str_true or str_N.
                    ' Step 6 is binary 110, giving Type1 str_N, Type2 str_true and Type3 str_true.
                    For iStep = 1 To 7
                        Select Case iStep
                            Case 1
                                strTransmitType1 = My.Resources.Resource.str_true
                                strTransmitType2 = My.Resources.Resource.str_N
                                strTransmitType3 = My.Resources.Resource.str_N
                                sFileName = sFile1
                            Case 2
                                strTransmitType1 = My.Resources.Resource.str_N
                                strTransmitType2 = My.Resources.Resource.str_true
                                strTransmitType3 = My.Resources.Resource.str_N
                                sFileName = sFile2
                            Case 3
                                strTransmitType1 = My.Resources.Resource.str_true
                                strTransmitType2 = My.Resources.Resource.str_true
                                strTransmitType3 = My.Resources.Resource.str_N
                                sFileName = sFile3
                            Case 4
                                strTransmitType1 = My.Resources.Resource.str_N
                                strTransmitType2 = My.Resources.Resource.str_N
                                strTransmitType3 = My.Resources.Resource.str_true
                                sFileName = sFile4
                            Case 5
                                strTransmitType1 = My.Resources.Resource.str_true
                                strTransmitType2 = My.Resources.Resource.str_N
                                strTransmitType3 = My.Resources.Resource.str_true
                                sFileName = sFile5
                            Case 6
                                strTransmitType1 = My.Resources.Resource.str_N
                                strTransmitType2 = My.Resources.Resource.str_true
                                strTransmitType3 = My.Resources.Resource.str_true
                                sFileName = sFile6
                            Case 7
                                strTransmitType1 = My.Resources.Resource.str_true
                                strTransmitType2 = My.Resources.Resource.str_true
                                strTransmitType3 = My.Resources.Resource.str_true
                                sFileName = sFile7
                        End Select

                        ' The 21-entry parameter list is rebuilt for every step, skipped steps
                        ' included. It holds the step's type flags and file name, strFileType, the
                        ' three CommonSendFlag values, the connection string, the folder and the
                        ' four CommonParamValue entries.
                        alParams = New ArrayList
                        With alParams
                            .Add(My.Resources.Resource.str_lpp)
                            .Add(My.Resources.Resource.str_Param_Mode + strFileType)
                            .Add(My.Resources.Resource.str_Param_Type1 + strTransmitType1)
                            .Add(My.Resources.Resource.str_Param_Type2 + strTransmitType2)
                            .Add(My.Resources.Resource.str_Param_Type3 + strTransmitType3)
                            .Add(My.Resources.Resource.str_Param_Flag1 + CommonSendFlag1)
                            .Add(My.Resources.Resource.str_Param_Flag2 + CommonSendFlag2)
                            .Add(My.Resources.Resource.str_Param_Flag3 + CommonSendFlag3)
                            .Add(My.Resources.Resource.str_FileName + sFileName)
                            .Add(My.Resources.Resource.str_Param_Conn2 + CONN_STR)
                            .Add(My.Resources.Resource.str_FolderName + CommonFolderName)
                            .Add(My.Resources.Resource.str_Param_Opt3)
                            .Add(My.Resources.Resource.str_Param_Opt4)
                            .Add(My.Resources.Resource.str_Param_Opt5)
                            .Add(My.Resources.Resource.str_Param_Opt6)
                            .Add(My.Resources.Resource.str_Param_Opt7)
                            .Add(My.Resources.Resource.str_Param_Value1 + CommonParamValue1)
                            .Add(My.Resources.Resource.str_Param_Value2 + CommonParamValue2)
                            .Add(My.Resources.Resource.str_Param_Value3 + CommonParamValue3)
                            .Add(My.Resources.Resource.str_Param_Value4 + CommonParamValue4)
                            .Add(My.Resources.Resource.str_Param_End)
                        End With

                        sReturn = ""
                        ' sReturn starts empty and alSignParams is cleared at every step. A step
                        ' that sends nothing therefore leaves sReturn empty and passes the status
                        ' check after the Select.
                        alSignParams.Clear()
                        Select Case iStep
                            Case 1
                                ' When type 1 has rows, PRINT_TEXT_TYPE1 runs only when
                                ' CommonSendFlag1 is str_N and CommonSendFlag4 is str_true. Any
                                ' other pair shows Transmit_Not_Allowed and stops before any later
                                ' step runs. A type without rows only sets bSkipped.
                                If bType1 Then
                                    If CommonSendFlag1 = My.Resources.Resource.str_N And CommonSendFlag4 = My.Resources.Resource.str_true Then
                                        sReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_TYPE1, alParams, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                                    Else
                                        Dim res As DialogResult
                                        res = XtraMessageBox.Show(My.Resources.Resource.Transmit_Not_Allowed, My.Resources.Resource.str_Confirm + Text)
                                        Exit Sub
                                    End If
                                Else
                                    bSkipped = True
                                End If
                            Case 2
                                ' Step 2 sends PRINT_TEXT_TYPE2 when CommonSendFlag2 is str_N.
                                ' With str_true, the inner test on iStep is always true inside
                                ' Case 2, so the step shows Transmit_Type2_Not_Allowed and ends
                                ' the run. A value that is neither leaves sReturn empty and
                                ' nothing is sent.
                                If bType2 Then
                                    If CommonSendFlag2 = My.Resources.Resource.str_N Then
                                        sReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_TYPE2, alParams, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                                    ElseIf CommonSendFlag2 = My.Resources.Resource.str_true Then
                                        If iStep = 2 Then
                                            Dim res As DialogResult
                                            res = XtraMessageBox.Show(My.Resources.Resource.Transmit_Type2_Not_Allowed, My.Resources.Resource.str_Confirm + Text)
                                            Exit Sub
                                        End If
                                        sReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_TYPE3, alParams, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                                    End If
                                Else
                                    bSkipped = True
                                End If
                            Case 3
                                ' Step 3 chooses its job from CommonSendFlag2 alone: str_N sends
                                ' PRINT_TEXT_TYPE2, str_true sends PRINT_TEXT_TYPE3, and any other
                                ' value sends nothing.
                                If bType3 Then
                                    If CommonSendFlag2 = My.Resources.Resource.str_N Then
                                        sReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_TYPE2, alParams, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                                    ElseIf CommonSendFlag2 = My.Resources.Resource.str_true Then
                                        sReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_TYPE3, alParams, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                                    End If
                                Else
                                    bSkipped = True
                                End If
                            Case 4
                                ' With CommonSendFlag3 str_N, step 4 first runs the
                                ' PRINT_TEXT_SIGN job. On a non-Ok result it stops before anything
                                ' else is sent.
                                If bType4 Then
                                    If CommonSendFlag3 = My.Resources.Resource.str_N Then
                                        alSignParams.Add(My.Resources.Resource.str_lpp)
                                        alSignParams.Add(My.Resources.Resource.str_FileName + sFileName)
                                        alSignParams.Add(My.Resources.Resource.str_FolderName + CommonFolderName)
                                        ' alSignParams holds only three entries, str_lpp, the file
                                        ' name and the folder, so the sign job gets none of the
                                        ' flag or connection parameters given to the type jobs.
                                        sReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_SIGN, alSignParams, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                                        If sReturn <> "" AndAlso sReturn.Substring(0, 2) <> My.Resources.Resource.Ok Then
                                            Dim resSign As DialogResult
                                            resSign = XtraMessageBox.Show(sReturn.Substring(2), My.Resources.Resource.str_Confirm + Text, MessageBoxButtons.OK)
                                            Exit Sub
                                        End If
                                        ' Users other than str_UserGroup_Admin also copy five sign
                                        ' files per checked row to CommonSharePath plus
                                        ' str_Sign_Folder. Each file is named SignFile_Prefix1 to
                                        ' 5 plus the row's COL_SHAC_NO and str_Txt_Extension. The
                                        ' first TransferFile that returns False ends the handler
                                        ' before the type 4 job runs.
                                        If UserGroups(16) <> My.Resources.Resource.str_UserGroup_Admin Then
                                            Dim sShacNo As String
                                            Dim iRow As Integer
                                            sTargetPath = CommonSharePath + My.Resources.Resource.str_Sign_Folder
                                            sShacNo = ""
                                            For iRow = 0 To grVwVerifyClient.RowCount - 1
                                                If grVwVerifyClient.GetRowCellValue(iRow, My.Resources.Resource.COL_CHECK) = 1 Then
                                                    sShacNo = grVwVerifyClient.GetRowCellValue(iRow, My.Resources.Resource.COL_SHAC_NO).ToString().Trim()
                                                    If Not TransferFile(sTargetPath, My.Resources.Resource.SignFile_Prefix1 + sShacNo + My.Resources.Resource.str_Txt_Extension) Then Exit Sub
                                                    If Not TransferFile(sTargetPath, My.Resources.Resource.SignFile_Prefix2 + sShacNo + My.Resources.Resource.str_Txt_Extension) Then Exit Sub
                                                    If Not TransferFile(sTargetPath, My.Resources.Resource.SignFile_Prefix3 + sShacNo + My.Resources.Resource.str_Txt_Extension) Then Exit Sub
                                                    If Not TransferFile(sTargetPath, My.Resources.Resource.SignFile_Prefix4 + sShacNo + My.Resources.Resource.str_Txt_Extension) Then Exit Sub
                                                    If Not TransferFile(sTargetPath, My.Resources.Resource.SignFile_Prefix5 + sShacNo + My.Resources.Resource.str_Txt_Extension) Then Exit Sub
                                                End If
                                            Next
                                        End If
                                        ' The sign job's return was checked above, so only this
                                        ' job's return reaches the status check after the
                                        ' Select.
                                        sReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_TYPE4, alParams, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                                        sSourcePath = CommonFolderName + My.Resources.Resource.str_All_Files
                                        sTargetPath = CommonSharePath + My.Resources.Resource.str_Share_Sub_Folder
                                        sLocalFile = My.Resources.Resource.str_Local_Path_Start & GetEnvValue(My.Resources.Resource.str_Env_Key) & My.Resources.Resource.str_Local_Path_End
                                    ElseIf CommonSendFlag3 = My.Resources.Resource.str_true Then
                                        ' With CommonSendFlag3 str_true, the test on iStep is
                                        ' always true inside Case 4, so step 4 shows
                                        ' Transmit_Type4_Not_Allowed and ends the run.
                                        If iStep = 4 Then
                                            Dim res As DialogResult
                                            res = XtraMessageBox.Show(My.Resources.Resource.Transmit_Type4_Not_Allowed, My.Resources.Resource.str_Confirm + Text)
                                            Exit Sub
                                        End If
                                        sReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_TYPE3, alParams, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                                    End If
                                Else
                                    bSkipped = True
                                End If
                            Case 5
                                ' When CommonSendFlag3 is str_N, step 5 repeats step 4: the sign
                                ' job, the file copies that admins skip, and PRINT_TEXT_TYPE4.
                                ' With str_true it sends PRINT_TEXT_TYPE3 instead of stopping.
                                If bType5 Then
                                    If CommonSendFlag3 = My.Resources.Resource.str_N Then
                                        alSignParams.Add(My.Resources.Resource.str_lpp)
                                        alSignParams.Add(My.Resources.Resource.str_FileName + sFileName)
                                        alSignParams.Add(My.Resources.Resource.str_FolderName + CommonFolderName)
                                        sReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_SIGN, alSignParams, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                                        If sReturn <> "" AndAlso sReturn.Substring(0, 2) <> My.Resources.Resource.Ok Then
                                            Dim resSign As DialogResult
                                            resSign = XtraMessageBox.Show(sReturn.Substring(2), My.Resources.Resource.str_Confirm + Text, MessageBoxButtons.OK)
                                            Exit Sub
                                        End If
                                        If UserGroups(16) <> My.Resources.Resource.str_UserGroup_Admin Then
                                            Dim sShacNo As String
                                            Dim iRow As Integer
                                            sTargetPath = CommonSharePath + My.Resources.Resource.str_Sign_Folder
                                            sShacNo = ""
                                            For iRow = 0 To grVwVerifyClient.RowCount - 1
                                                If grVwVerifyClient.GetRowCellValue(iRow, My.Resources.Resource.COL_CHECK) = 1 Then
                                                    sShacNo = grVwVerifyClient.GetRowCellValue(iRow, My.Resources.Resource.COL_SHAC_NO).ToString().Trim()
                                                    If Not TransferFile(sTargetPath, My.Resources.Resource.SignFile_Prefix1 + sShacNo + My.Resources.Resource.str_Txt_Extension) Then Exit Sub
                                                    If Not TransferFile(sTargetPath, My.Resources.Resource.SignFile_Prefix2 + sShacNo + My.Resources.Resource.str_Txt_Extension) Then Exit Sub
                                                    If Not TransferFile(sTargetPath, My.Resources.Resource.SignFile_Prefix3 + sShacNo + My.Resources.Resource.str_Txt_Extension) Then Exit Sub
                                                    If Not TransferFile(sTargetPath, My.Resources.Resource.SignFile_Prefix4 + sShacNo + My.Resources.Resource.str_Txt_Extension) Then Exit Sub
                                                    If Not TransferFile(sTargetPath, My.Resources.Resource.SignFile_Prefix5 + sShacNo + My.Resources.Resource.str_Txt_Extension) Then Exit Sub
                                                End If
                                            Next
                                        End If
                                        sReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_TYPE4, alParams, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                                        sSourcePath = CommonFolderName + My.Resources.Resource.str_All_Files
                                        sTargetPath = CommonSharePath + My.Resources.Resource.str_Share_Sub_Folder
                                        sLocalFile = My.Resources.Resource.str_Local_Path_Start & GetEnvValue(My.Resources.Resource.str_Env_Key) & My.Resources.Resource.str_Local_Path_End
                                    ElseIf CommonSendFlag3 = My.Resources.Resource.str_true Then
                                        sReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_TYPE3, alParams, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                                    End If
                                Else
                                    bSkipped = True
                                End If
                            Case 6
                                If bType6 Then
                                    ' Step 6 has three flag cases. CommonSendFlag2 str_N with
                                    ' CommonSendFlag3 str_true sends PRINT_TEXT_TYPE5. Both str_N
                                    ' sends the same job after SetPrintParameter is applied to
                                    ' alParams, but only for str_UserGroup_Super. CommonSendFlag2
                                    ' str_true with CommonSendFlag3 str_N runs the sign job and
                                    ' the copy loop. Every other combination sends nothing.
                                    If CommonSendFlag2 = My.Resources.Resource.str_N And CommonSendFlag3 = My.Resources.Resource.str_true Then
                                        sReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_TYPE5, alParams, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                                    ElseIf (CommonSendFlag2 = My.Resources.Resource.str_N And CommonSendFlag3 = My.Resources.Resource.str_N) And UserGroups(16) = My.Resources.Resource.str_UserGroup_Super Then
                                        SetPrintParameter(My.Resources.Resource.str_Param_Extra, alParams)
                                        sReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_TYPE5, alParams, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                                    ElseIf CommonSendFlag2 = My.Resources.Resource.str_true And CommonSendFlag3 = My.Resources.Resource.str_N Then
                                        alSignParams.Add(My.Resources.Resource.str_lpp)
                                        alSignParams.Add(My.Resources.Resource.str_FileName + sFileName)
                                        alSignParams.Add(My.Resources.Resource.str_FolderName + CommonFolderName)
                                        ' The sign job's return stays in sReturn and is checked
                                        ' only after the Select, so the copy loop below runs even
                                        ' when that job reports a failure.
                                        sReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_SIGN, alSignParams, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                                        sSourcePath = CommonFolderName + My.Resources.Resource.str_All_Files
                                        sTargetPath = CommonSharePath + My.Resources.Resource.str_Share_Sub_Folder
                                        ' Dir with a pattern starts a listing of normal files
                                        ' matching CommonFolderName plus str_All_Files. Each later
                                        ' Dir() with no arguments returns the next name, and the
                                        ' loop ends when an empty string comes back.
                                        sFoundFile = Dir(sSourcePath, FileAttribute.Normal)
                                        Do While sFoundFile <> ""
                                            sSourcePath = CommonFolderName + sFoundFile
                                            sTargetPath = CommonSharePath + My.Resources.Resource.str_Share_Prefix + sFoundFile
                                            ' Each found file is copied to a local path made from
                                            ' str_Local_Path_Start, the environment value for
                                            ' str_Env_Key and the file name. It is then sent to
                                            ' CommonSharePath plus str_Share_Prefix plus the file
                                            ' name. Any existing local copy is deleted first,
                                            ' because File.Copy without overwrite throws when the
                                            ' target exists.
                                            sLocalFile = My.Resources.Resource.str_Local_Path_Start & GetEnvValue(My.Resources.Resource.str_Env_Key) & (My.Resources.Resource.Char_Slash + sFoundFile)
                                            If File.Exists(sLocalFile) Then
                                                Kill(sLocalFile)
                                            End If
                                            File.Copy(sSourcePath, sLocalFile)
                                            ' OpenMode.Output in the Else branch truncates the
                                            ' file before writing.
                                            lFileSize = CLng(GetFileSize(sLocalFile))
                                            ' A non-empty local copy gets str_File_Terminator
                                            ' appended, and an empty one ends up holding only the
                                            ' terminator. File number 1 is opened and closed
                                            ' within each pass of the loop.
                                            If lFileSize > 0 Then
                                                FileOpen(1, sLocalFile, OpenMode.Append)
                                                Print(1, My.Resources.Resource.str_File_Terminator)
                                                FileClose(1)
                                            Else
                                                FileOpen(1, sLocalFile, OpenMode.Output)
                                                Print(1, My.Resources.Resource.str_File_Terminator)
                                                FileClose(1)
                                            End If
                                            ' FileCopy sends the terminated local copy to the
                                            ' share, not the original file in CommonFolderName.
                                            FileCopy(sLocalFile, sTargetPath)
                                            sFoundFile = Dir()
                                        Loop
                                    End If
                                Else
                                    bSkipped = True
                                End If
                            Case 7
                                If bType7 Then
                                    ' In step 7, the sign job and the sign file copies run
                                    ' whenever CommonSendFlag3 is str_N. There is no admin
                                    ' exemption here, and the sign job's result is not checked at
                                    ' this point.
                                    If CommonSendFlag3 = My.Resources.Resource.str_N Then
                                        alSignParams.Add(My.Resources.Resource.str_lpp)
                                        alSignParams.Add(My.Resources.Resource.str_FileName + sFileName)
                                        alSignParams.Add(My.Resources.Resource.str_FolderName + CommonFolderName)
                                        sReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_SIGN, alSignParams, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                                        Dim sShacNo As String
                                        Dim iRow As Integer
                                        sTargetPath = CommonSharePath + My.Resources.Resource.str_Sign_Folder
                                        sShacNo = ""
                                        For iRow = 0 To grVwVerifyClient.RowCount - 1
                                            If grVwVerifyClient.GetRowCellValue(iRow, My.Resources.Resource.COL_CHECK) = 1 Then
                                                sShacNo = grVwVerifyClient.GetRowCellValue(iRow, My.Resources.Resource.COL_SHAC_NO).ToString().Trim()
                                                If Not TransferFile(sTargetPath, My.Resources.Resource.SignFile_Prefix1 + sShacNo + My.Resources.Resource.str_Txt_Extension) Then Exit Sub
                                                If Not TransferFile(sTargetPath, My.Resources.Resource.SignFile_Prefix2 + sShacNo + My.Resources.Resource.str_Txt_Extension) Then Exit Sub
                                                If Not TransferFile(sTargetPath, My.Resources.Resource.SignFile_Prefix3 + sShacNo + My.Resources.Resource.str_Txt_Extension) Then Exit Sub
                                                If Not TransferFile(sTargetPath, My.Resources.Resource.SignFile_Prefix4 + sShacNo + My.Resources.Resource.str_Txt_Extension) Then Exit Sub
                                                If Not TransferFile(sTargetPath, My.Resources.Resource.SignFile_Prefix5 + sShacNo + My.Resources.Resource.str_Txt_Extension) Then Exit Sub
                                            End If
                                        Next
                                    End If
                                    ' Then at most one job is chosen from the three send flags:
                                    ' N,N,N sends PRINT_TEXT_TYPE6; true,N,N sends TYPE5;
                                    ' N,true,true sends TYPE3; N,N,true sends TYPE2; N,true,N
                                    ' sends TYPE4. Other combinations send nothing here. With
                                    ' true,true,N the sign job's return is therefore the value
                                    ' checked after the Select.
                                    If CommonSendFlag1 = My.Resources.Resource.str_N And CommonSendFlag2 = My.Resources.Resource.str_N And CommonSendFlag3 = My.Resources.Resource.str_N Then
                                        sReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_TYPE6, alParams, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                                        sSourcePath = CommonFolderName + My.Resources.Resource.str_All_Files
                                        sTargetPath = CommonSharePath + My.Resources.Resource.str_Share_Sub_Folder
                                        sLocalFile = My.Resources.Resource.str_Local_Path_Start & GetEnvValue(My.Resources.Resource.str_Env_Key) & My.Resources.Resource.str_Local_Path_End
                                    ElseIf CommonSendFlag1 = My.Resources.Resource.str_true And CommonSendFlag2 = My.Resources.Resource.str_N And CommonSendFlag3 = My.Resources.Resource.str_N Then
                                        sReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_TYPE5, alParams, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                                    ElseIf CommonSendFlag1 = My.Resources.Resource.str_N And CommonSendFlag2 = My.Resources.Resource.str_true And CommonSendFlag3 = My.Resources.Resource.str_true Then
                                        sReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_TYPE3, alParams, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                                    ElseIf CommonSendFlag1 = My.Resources.Resource.str_N And CommonSendFlag2 = My.Resources.Resource.str_N And CommonSendFlag3 = My.Resources.Resource.str_true Then
                                        sReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_TYPE2, alParams, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                                    ElseIf CommonSendFlag1 = My.Resources.Resource.str_N And CommonSendFlag2 = My.Resources.Resource.str_true And CommonSendFlag3 = My.Resources.Resource.str_N Then
                                        sReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT_TYPE4, alParams, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                                    End If
                                Else
                                    bSkipped = True
                                End If
                        End Select

                        ' A non-empty result that does not start with Ok shows the text after the
                        ' first two characters and ends the run. Later steps never start, and
                        ' steps already sent stay sent.
                        If sReturn <> "" Then
                            If sReturn.Substring(0, 2) <> My.Resources.Resource.Ok Then
                                Dim res As DialogResult
                                res = XtraMessageBox.Show(sReturn.Substring(2), My.Resources.Resource.str_Confirm + Text, MessageBoxButtons.OK)
                                Exit Sub
                            End If
                        End If
                    Next

                    ' Once the loop completes, strTransmitType2 holds step 7's value, str_true, so
                    ' this block runs only when leOption.Text also matches
                    ' str_Block_BO_Account_txt. It lists holders that fail CheckHolderStatus and
                    ' only informs the user; the completion message follows anyway.
                    If strTransmitType2 = My.Resources.Resource.str_true And leOption.Text = My.Resources.Resource.str_Block_BO_Account_txt Then
                        Dim sInactive As String
                        Dim iCheckType As Integer
                        Dim qryCheck As IEnumerable(Of Object)
                        Dim sbCheck As System.Text.StringBuilder
                        sInactive = String.Empty
                        For iCheckType = 1 To 7
                            ' For each type, IsCheckTypeRow and SelectCheckRow pick rows from the
                            ' same bound DataView. Each holder number goes through CInt, which
                            ' throws on non-numeric text; the Catch then shows the error and the
                            ' completion message is skipped.
                            qryCheck = dvGrid.Cast(Of Object)().Where(Function(row) IsCheckTypeRow(row, iCheckType)).Select(Function(row) SelectCheckRow(row))
                            sbCheck = New System.Text.StringBuilder()
                            For Each oCheckRow As Object In qryCheck
                                If Not CheckHolderStatus(CInt(oCheckRow.Item(My.Resources.Resource.COL_HOLDERNO))) Then
                                    ' Failing holders are joined as COL_SHAC_NO followed by
                                    ' str_comma_sep, so the list ends with a separator. A holder
                                    ' that matches more than one type query is listed once per
                                    ' match.
                                    sInactive = sInactive & oCheckRow.Item(My.Resources.Resource.COL_SHAC_NO) & My.Resources.Resource.str_comma_sep
                                End If
                            Next
                        Next
                        If sInactive.Trim() <> "" Then
                            Dim res As DialogResult
                            res = XtraMessageBox.Show(My.Resources.Resource.Holders_Not_Active + sInactive + My.Resources.Resource.Holders_Not_Active_End, My.Resources.Resource.str_Confirm + Text, MessageBoxButtons.OK)
                        End If
                    End If
                    ' Transmit_Completed appears only when every step either sent successfully or
                    ' had nothing to send, and cmdRefresh_Click runs after it.
                    Dim resDone As DialogResult
                    resDone = XtraMessageBox.Show(My.Resources.Resource.Transmit_Completed, My.Resources.Resource.str_Confirm + Text, MessageBoxButtons.OK)
                    Call cmdRefresh_Click(eventSender, eventArgs)

                Catch ex As Exception
                    ' Any exception raised by the steps or the status check goes to DisplayError,
                    ' and neither the completion message nor cmdRefresh_Click runs.
                    DisplayError(ex, Me)
                End Try
            ElseIf strDownload = DialogResult.Cancel Then
                Exit Sub
            End If

        ElseIf leOption.Text = My.Resources.Resource.str_Unblock_BO_Account_txt Or leOption.Text = My.Resources.Resource.OPT_BO_UNBLOCK_TRANSMIT Then

            ' Unblock transmit works like the status transmit, except that rows are chosen by
            ' COL_SELECT alone and the block reason and block date are left empty in the exported
            ' record.
            Dim iBOstatus As Integer
            Dim sBOstatus As Boolean
            Dim sExistingBOnuber As Integer
            iBOstatus = 0
            sBOstatus = False
            sExistingBOnuber = 0

            grVwVerifyClient.CloseEditor()

            If grVwVerifyClient.RowCount = 0 Then
                Dim res As DialogResult
                res = XtraMessageBox.Show(My.Resources.Resource.No_data_in_grid, My.Resources.Resource.str_Confirm + Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Only COL_SELECT counts here, so a row with just COL_BLOCK set is neither counted nor
            ' exported.
            For iBOstatus = 0 To grVwVerifyClient.RowCount - 1

                If grVwVerifyClient.GetRowCellValue(iBOstatus, My.Resources.Resource.COL_SELECT) = 1 Then
                    sBOstatus = True
                    Exit For

                End If
            Next

            If sBOstatus = False Then
                Dim res As DialogResult
                res = XtraMessageBox.Show(My.Resources.Resource.No_BO, My.Resources.Resource.INFORMATION + Text)
                Exit Sub
            End If


            Dim aTextStream As StreamWriter

            Dim intV As Integer

            Dim intY As Integer

            strFileType = My.Resources.Resource.str_Type_Normal

            ' This overwrites the same strOutputFile used by the status transmit, and it does so
            ' before the user is asked whether to send it.
            aTextStream = New StreamWriter(CommonTextReportPath & My.Resources.Resource.Char_Slash & strOutputFile, False, System.Text.Encoding.Default)
            Dim strRecord As String

            strRecord = ""


            For intY = 0 To grVwVerifyClient.RowCount - 1


                If grVwVerifyClient.GetRowCellValue(intY, My.Resources.Resource.COL_SELECT) = 1 Then


                    strRecord = ""
                    ' The column range matches the status transmit, up to Columns.Count - 7.
                    ' COL_BLOCK_REASON and COL_BLOCK_DATE keep their place as empty fields made of
                    ' a bare Delimiter, so field positions do not shift. With columns a, reason
                    ' and b the line is a, Delimiter, Delimiter, b, Delimiter.
                    For intV = 0 To grVwVerifyClient.Columns.Count - 7

                        If grVwVerifyClient.Columns(intV).FieldName <> My.Resources.Resource.COL_CHECK And grVwVerifyClient.Columns(intV).FieldName <> My.Resources.Resource.BO_BLOCK_RE_REPUTATION_Text Then

                            If grVwVerifyClient.Columns(intV).FieldName = My.Resources.Resource.COL_BLOCK_REASON Or grVwVerifyClient.Columns(intV).FieldName = My.Resources.Resource.COL_BLOCK_DATE Then

                                strRecord += My.Resources.Resource.Delimiter

                            Else

                                strRecord = strRecord + grVwVerifyClient.GetRowCellValue(intY, grVwVerifyClient.Columns(intV).FieldName).ToString.Trim.Replace(My.Resources.Resource.Delimiter, "") + My.Resources.Resource.Delimiter

                            End If

                        End If
                    Next

                    aTextStream.WriteLine(strRecord)

                    strRecord = ""
                End If
            Next
            aTextStream.WriteLine(My.Resources.Resource.CARRIAGERETURN)
            aTextStream.Close()

            Dim strDownload As String
            strDownload = XtraMessageBox.Show(My.Resources.Resource.Download_Client_File_D_Browse_Save_Note, My.Resources.Resource.str_Confirm + Text, MessageBoxButtons.YesNoCancel)

            If strDownload = DialogResult.Yes Then

                Try
                    ' Here the upload is inside the Try, so an exception from ftpGeneral1 is shown
                    ' through DisplayError.
                    If ftpGeneral1(CommonTextReportPath, My.Resources.Resource.Char_Slash & strOutputFile) = False Then

                        Exit Sub
                    End If

                    ' Only five parameters are passed to the same PRINT_TEXT job, without
                    ' str_Param_Opt1, str_Param_Opt2 or str_Param_End.
                    Dim iDownload As New ArrayList
                    Dim strReportReturn As String
                    With iDownload
                        .Add(My.Resources.Resource.str_lpp)
                        .Add(My.Resources.Resource.str_Param_Type + strFileType)
                        .Add(My.Resources.Resource.str_Param_Conn + CONN_STR)
                        .Add(My.Resources.Resource.str_FileName + strOutputFile)
                        .Add(My.Resources.Resource.str_FolderName + CommonFolderName)
                    End With

                    strReportReturn = AppGlobal.RunPrinting(My.Resources.Resource.PRINT_TEXT, iDownload, CONN_STR, CONN_SRC, CONN_DB(0), 1)
                    ' Any non-Ok status, str_No_File included, shows the text after the first two
                    ' characters and stops. Ok shows the message and then runs cmdRefresh_Click.
                    If strReportReturn.Substring(0, 2) <> My.Resources.Resource.Ok Then
                        Dim res As DialogResult
                        res = XtraMessageBox.Show(strReportReturn.Substring(2), My.Resources.Resource.str_Confirm + Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    Dim resOk As DialogResult
                    resOk = XtraMessageBox.Show(strReportReturn.Substring(2), My.Resources.Resource.str_Confirm + Text, MessageBoxButtons.OK)

                    Call cmdRefresh_Click(eventSender, eventArgs)

                Catch ex As Exception
                    DisplayError(ex, Me)
                End Try
            ElseIf strDownload = DialogResult.Cancel Then
                Exit Sub
            End If

        End If


    End Sub
End Class

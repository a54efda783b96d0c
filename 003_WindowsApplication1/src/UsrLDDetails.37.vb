' Checks the terminal ID entered in this control against the database once the field has been
' validated, and warns when that ID is already used with the selected firm and, for some
' companies, with the owner location code. Each check builds a SQL text from StringTable fragments
' and SqlText-escaped field values. When modGlobal.EncryptFlag is 1 it salts, logs and encrypts
' that text, then runs it through DocumentData.DoctblDocListLoadSPC or clsValidate.GetRecord and
' branches on whether anything came back. Which checks run depends on Mode, UserRights(16),
' CompanyCode, StatusId and TypeId, all read from shared global state.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports ZENSATRO

Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Option Compare Text makes every string = and &lt;&gt; in this handler case-insensitive,
    ''' including the Mode and CompanyCode tests. A warning followed by Exit Sub puts focus back in
    ''' the terminal ID box so the user can correct it; a warning without Exit Sub only informs and
    ''' lets later checks run.
    ''' </summary>
    Private Sub ctxtldterminalID_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtldterminalID.Validated
        Try
            ' With no current mode set, no lookup runs at all.
            If modGlobal.objCurrent.Mode = "" Then Exit Sub

            Dim validator As clsValidate = New clsValidate
            Dim strError, strSql As String
            Dim dtDocList As DataTable = New DataTable
            Dim strResult As String

            ' This block and the next one test the same mode, so in that mode both run in sequence
            ' unless an Exit Sub stops earlier.
            If modGlobal.objCurrent.Mode = (StringTable.GetText(135876)) Then
                ' The two document-list lookups run only for users whose right at index 16 matches
                ' this text; all other users go straight to the firm checks.
                If modGlobal.UserRights(16) = StringTable.GetText(970840) Then
                    'ALL
                    strSql = String.Empty
                    ' The terminal ID is trimmed and escaped before being placed between the
                    ' fragments, so " T'1 " becomes T''1.
                    strSql = StringTable.GetText(1690037) & SqlText(Me.ctxtldterminalID.Text.Trim()) & StringTable.GetText(14452)
                    ' Rnd returns a value from 0 up to but not including 1, stored in the shared
                    ' modGlobal.RandomValue. The order matters: the value is appended first, the
                    ' plain text is logged second, and encryption comes last, so the log shows
                    ' readable SQL and the encrypted text carries the random suffix. The same four
                    ' steps repeat before every query below.
                    If modGlobal.EncryptFlag = 1 Then
                        modGlobal.RandomValue = Rnd()
                        strSql = strSql & StringTable.GetText(38018) & modGlobal.RandomValue
                        Logger.WriteLog(LogCategory.SQL, StringTable.GetText(38023) & strSql)
                        strSql = CommonCryptoEngine.EncryptSql(strSql, StringTable.GetText(38056))
                    End If
                    ' A Nothing table is treated the same as an empty one, so a failed lookup does
                    ' not stop the user here.
                    dtDocList = DocumentData.DoctblDocListLoadSPC(strSql, modGlobal.DbServer, modGlobal.DbUser, modGlobal.DbKeys(0), strError, modGlobal.EncryptFlag)
                    If (Not dtDocList Is Nothing) Then
                        If (dtDocList.Rows.Count <> 0) Then
                            ' Any returned row ends the handler after the warning; the later firm
                            ' and owner-code checks are skipped.
                            Dim existsResult As DialogResult = XtraMessageBox.Show(StringTable.GetText(1690189), StringTable.GetText(1127371) & Me.Text)
                            sender.focus()
                            Exit Sub
                        End If
                    End If

                    'EDIT OR -4 or UJPP
                    strSql = String.Empty
                    ' Second document-list query, assembled from three fragments; fragment 1690319
                    ' is shared with the two later mode-specific queries.
                    strSql = strSql & StringTable.GetText(1690244)
                    strSql = strSql & StringTable.GetText(1690319)
                    strSql = strSql & StringTable.GetText(1690366) & SqlText(Me.ctxtldterminalID.Text.Trim()) & StringTable.GetText(14452)
                    If modGlobal.EncryptFlag = 1 Then
                        modGlobal.RandomValue = Rnd()
                        strSql = strSql & StringTable.GetText(38018) & modGlobal.RandomValue
                        Logger.WriteLog(LogCategory.SQL, StringTable.GetText(38023) & strSql)
                        strSql = CommonCryptoEngine.EncryptSql(strSql, StringTable.GetText(38056))
                    End If
                    dtDocList = DocumentData.DoctblDocListLoadSPC(strSql, modGlobal.DbServer, modGlobal.DbUser, modGlobal.DbKeys(0), strError, modGlobal.EncryptFlag)
                    If (Not dtDocList Is Nothing) Then
                        If (dtDocList.Rows.Count <> 0) Then
                            ' Same warning text as the first lookup, but focus is set on the
                            ' terminal ID box directly instead of through sender.
                            Dim editResult As DialogResult = XtraMessageBox.Show(StringTable.GetText(1690189), StringTable.GetText(1127371) & Me.Text)
                            Dim editFocused As Boolean = Me.ctxtldterminalID.Focus()
                            Exit Sub
                        End If
                    End If
                End If

                'ldownlocationcode
                strSql = StringTable.GetText(1690441) & SqlText(Me.ctxtldterminalID.Text.Trim()) & StringTable.GetText(1690566) & SqlText(Convert.ToString(Me.leldfirmname.EditValue).Trim()) & StringTable.GetText(14452)
                ' The owner-code condition is added only for the company whose code matches this
                ' text, and only when StatusId is 1 or 3 or TypeId is 5. For example, StatusId 2
                ' with TypeId 5 still adds it. And/Or evaluate both sides, which is harmless here
                ' because each operand is a plain property read.
                If modGlobal.CompanyCode = StringTable.GetText(1384340) And (modGlobal.objCurrent.StatusId = 1 Or modGlobal.objCurrent.StatusId = 3 Or modGlobal.objCurrent.TypeId = 5) Then
                    strSql = strSql & StringTable.GetText(1690619) & SqlText(Me.ctxtldowncode.Text.ToString().Trim()) & StringTable.GetText(4414)
                End If
                If modGlobal.EncryptFlag = 1 Then
                    modGlobal.RandomValue = Rnd()
                    strSql = strSql & StringTable.GetText(38018) & modGlobal.RandomValue
                    Logger.WriteLog(LogCategory.SQL, StringTable.GetText(38023) & strSql)
                    strSql = CommonCryptoEngine.EncryptSql(strSql, StringTable.GetText(38056))
                End If
                ' GetRecord yields a string; a non-blank trimmed result is taken as a match.
                strResult = validator.GetRecord(strSql, modGlobal.EncryptFlag)
                If strResult.Trim() <> "" Then
                    ' EditValue.ToString() throws if no firm is selected; the Catch at the end
                    ' then reports it through ShowError.
                    Dim firmResult As DialogResult = XtraMessageBox.Show(StringTable.GetText(1690668) & Me.leldfirmname.EditValue.ToString().Trim(), StringTable.GetText(1614426))

                    'ldownlocationcode EDIT OR -4 PREVNAME OR UJPP TOLEG
                    strSql = StringTable.GetText(1690785)
                    strSql = strSql & StringTable.GetText(1691037) & SqlText(Me.ctxtldowncode.Text.ToString().Trim()) & StringTable.GetText(4414)
                    strSql = strSql & StringTable.GetText(1691110) & SqlText(Me.leldfirmname.EditValue.ToString().Trim()) & StringTable.GetText(4414)
                    validator = New clsValidate
                    If modGlobal.EncryptFlag = 1 Then
                        modGlobal.RandomValue = Rnd()
                        strSql = strSql & StringTable.GetText(38018) & modGlobal.RandomValue
                        Logger.WriteLog(LogCategory.SQL, StringTable.GetText(38023) & strSql)
                        strSql = CommonCryptoEngine.EncryptSql(strSql, StringTable.GetText(38056))
                    End If
                    strResult = validator.GetRecord(strSql, modGlobal.EncryptFlag)
                    ' A blank follow-up result returns focus and stops. A non-blank one lets the
                    ' terminal-ID check below run as well.
                    If strResult.Trim() = "" Then
                        Dim firmFocused As Boolean = Me.ctxtldterminalID.Focus()
                        Exit Sub
                    End If
                End If

                'ldterminalid  ONLY OR EDIT OR -4 OR UJPP TOLEG
                strSql = StringTable.GetText(1691187) & SqlText(Me.ctxtldterminalID.Text.Trim()) & StringTable.GetText(1691314) & SqlText(Convert.ToString(Me.leldfirmname.EditValue).Trim()) & StringTable.GetText(14452)
                If modGlobal.CompanyCode = StringTable.GetText(1384340) And (modGlobal.objCurrent.StatusId = 1 Or modGlobal.objCurrent.StatusId = 3 Or modGlobal.objCurrent.TypeId = 5) Then
                    strSql = strSql & StringTable.GetText(1690619) & SqlText(Me.ctxtldowncode.Text.ToString().Trim()) & StringTable.GetText(4414)
                End If
                If modGlobal.EncryptFlag = 1 Then
                    modGlobal.RandomValue = Rnd()
                    strSql = strSql & StringTable.GetText(38018) & modGlobal.RandomValue
                    Logger.WriteLog(LogCategory.SQL, StringTable.GetText(38023) & strSql)
                    strSql = CommonCryptoEngine.EncryptSql(strSql, StringTable.GetText(38056))
                End If
                ' Uses the clsValidate created in the firm branch if that branch ran, otherwise
                ' the one created at the top.
                strResult = validator.GetRecord(strSql, modGlobal.EncryptFlag)
                If strResult.Trim() <> "" Then
                    ' The returned value is appended to the message, and processing continues.
                    Dim terminalResult As DialogResult = XtraMessageBox.Show(StringTable.GetText(1690668) & strResult, StringTable.GetText(1614426))
                End If
            End If

            ' Every branch below creates a new clsValidate before its first GetRecord call, so no
            ' path uses the released reference.
            validator = Nothing

            If modGlobal.objCurrent.Mode = (StringTable.GetText(135876)) Then
                'leldfirmname and ldterminalid ONLY
                strSql = String.Empty
                strSql = strSql & StringTable.GetText(1691371)
                strSql = strSql & StringTable.GetText(1690319)
                strSql = strSql & StringTable.GetText(1691523) & SqlText(Me.ctxtldterminalID.Text.Trim()) & StringTable.GetText(14452)
                ' The firm EditValue is escaped but not trimmed here, unlike the earlier firm
                ' lookups; SqlText turns a Nothing value into an empty string.
                strSql = strSql & StringTable.GetText(1691598) & SqlText(Me.leldfirmname.EditValue) & StringTable.GetText(14452)

                'ldownlocationcode ONLY
                If modGlobal.CompanyCode = StringTable.GetText(1384340) And (modGlobal.objCurrent.StatusId = 1 Or modGlobal.objCurrent.StatusId = 3 Or modGlobal.objCurrent.TypeId = 5) Then
                    strSql = strSql & StringTable.GetText(1691669) & SqlText(Me.ctxtldowncode.Text.ToString().Trim()) & StringTable.GetText(4414)
                End If

                'set new
                validator = New clsValidate

                If modGlobal.EncryptFlag = 1 Then
                    modGlobal.RandomValue = Rnd()
                    strSql = strSql & StringTable.GetText(38018) & modGlobal.RandomValue
                    Logger.WriteLog(LogCategory.SQL, StringTable.GetText(38023) & strSql)
                    strSql = CommonCryptoEngine.EncryptSql(strSql, StringTable.GetText(38056))
                End If
                strResult = validator.GetRecord(strSql, modGlobal.EncryptFlag)
                ' A non-blank result is shown to the user, then the owner-code follow-up decides
                ' whether to stop.
                If strResult.Trim() <> "" Then
                    XtraMessageBox.Show(StringTable.GetText(1691740) & strResult, StringTable.GetText(1691859))

                    'ldownlocationcode
                    strSql = StringTable.GetText(1690785)
                    strSql = strSql & StringTable.GetText(1691037) & SqlText(Me.ctxtldowncode.Text.ToString().Trim()) & StringTable.GetText(4414)
                    strSql = strSql & StringTable.GetText(1691110) & SqlText(Me.leldfirmname.EditValue.ToString().Trim()) & StringTable.GetText(4414)
                    validator = New clsValidate
                    If modGlobal.EncryptFlag = 1 Then
                        modGlobal.RandomValue = Rnd()
                        strSql = strSql & StringTable.GetText(38018) & modGlobal.RandomValue
                        Logger.WriteLog(LogCategory.SQL, StringTable.GetText(38023) & strSql)
                        strSql = CommonCryptoEngine.EncryptSql(strSql, StringTable.GetText(38056))
                    End If
                    strResult = validator.GetRecord(strSql, modGlobal.EncryptFlag)
                    ' Blank means the owner code and firm pair gave nothing back, so focus returns
                    ' to the terminal ID and the handler ends.
                    If strResult.Trim() = "" Then
                        Me.ctxtldterminalID.Focus()
                        Exit Sub
                    End If
                End If

            ElseIf modGlobal.objCurrent.Mode = (StringTable.GetText(149407)) Then
                'EDIT OR -4 OR UJPP TOLEG
                strSql = String.Empty
                strSql = strSql & StringTable.GetText(1615072)
                strSql = strSql & StringTable.GetText(1690319)
                strSql = strSql & StringTable.GetText(1691523) & SqlText(Me.ctxtldterminalID.Text.Trim()) & StringTable.GetText(14452)
                strSql = strSql & StringTable.GetText(1691926) & modGlobal.objCurrent.mnpcommonclientnumber & StringTable.GetText(5403)
                strSql = strSql & StringTable.GetText(1691598) & SqlText(Me.leldfirmname.EditValue) & StringTable.GetText(14452)

                'set new
                validator = New clsValidate

                If modGlobal.EncryptFlag = 1 Then
                    modGlobal.RandomValue = Rnd()
                    strSql = strSql & StringTable.GetText(38018) & modGlobal.RandomValue
                    Logger.WriteLog(LogCategory.SQL, StringTable.GetText(38023) & strSql)
                    strSql = CommonCryptoEngine.EncryptSql(strSql, StringTable.GetText(38056))
                End If
                strResult = validator.GetRecord(strSql, modGlobal.EncryptFlag)
                If strResult.Trim() <> "" Then
                    ' The first lookup must return a number. For example, "42" becomes 42, while
                    ' non-numeric text raises InvalidCastException, which the Catch reports.
                    Dim intId As Integer = CInt(strResult)

                    strSql = String.Empty
                    ' The id from the first lookup is used in a second lookup, and that result is
                    ' what the user sees in the message.
                    strSql = strSql & StringTable.GetText(1692013) & intId & StringTable.GetText(5403)
                    If modGlobal.EncryptFlag = 1 Then
                        modGlobal.RandomValue = Rnd()
                        strSql = strSql & StringTable.GetText(38018) & modGlobal.RandomValue
                        Logger.WriteLog(LogCategory.SQL, StringTable.GetText(38023) & strSql)
                        strSql = CommonCryptoEngine.EncryptSql(strSql, StringTable.GetText(38056))
                    End If
                    strResult = validator.GetRecord(strSql, modGlobal.EncryptFlag)
                    ' The message is shown whatever the second lookup returned, even a blank
                    ' string.
                    Dim usedResult As DialogResult = XtraMessageBox.Show(StringTable.GetText(1691740) & strResult, StringTable.GetText(1691859))

                    'ldownlocationcode
                    strSql = StringTable.GetText(1690785)
                    strSql = strSql & StringTable.GetText(1691037) & SqlText(Me.ctxtldowncode.Text.ToString().Trim()) & StringTable.GetText(4414)
                    strSql = strSql & StringTable.GetText(1691110) & SqlText(Me.leldfirmname.EditValue.ToString().Trim()) & StringTable.GetText(4414)
                    validator = New clsValidate
                    If modGlobal.EncryptFlag = 1 Then
                        modGlobal.RandomValue = Rnd()
                        strSql = strSql & StringTable.GetText(38018) & modGlobal.RandomValue
                        Logger.WriteLog(LogCategory.SQL, StringTable.GetText(38023) & strSql)
                        strSql = CommonCryptoEngine.EncryptSql(strSql, StringTable.GetText(38056))
                    End If
                    strResult = validator.GetRecord(strSql, modGlobal.EncryptFlag)
                    ' As in the other mode, a blank owner-code result refocuses the terminal ID
                    ' and stops.
                    If strResult.Trim() = "" Then
                        Dim usedFocused As Boolean = Me.ctxtldterminalID.Focus()
                        Exit Sub
                    End If
                End If

            End If

        Catch ex As Exception
            ' Exceptions from any lookup, conversion or message are reported here and do not
            ' propagate to the caller of the event.
            modGlobal.ShowError(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Converts any value to text, turning Nothing into an empty string, and doubles every
    ''' apostrophe so the value fits inside a single-quoted SQL literal. For example, O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function
End Class

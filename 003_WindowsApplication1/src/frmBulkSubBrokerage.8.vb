' Looks up sub-broker records for the bulk sub-brokerage form and loads its client grid.
' CheckRecord picks a lookup by its mode argument, builds the query text, and encrypts and logs it
' when FIRM_YES_OPTION is empty. It then runs the query through clsValidate.GetRecord and acts on
' the returned string: it shows a message, fills the sub-broker name labels, clears a brokerage
' box or sets the newCtxt flag. RefreshClientList checks the filter input, locks the filter
' controls, fills the grid from SubBrokerQuery through Oz.GetTable and then enables editing. With
' Option Compare Text, every = and <> string test here ignores case.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmBulkSubBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set only by the SAVE_VALIDATION branch of CheckRecord, from the two flags below and whether
    ''' the lookup returned a row.
    ''' </summary>
    Private newCtxt As Boolean
    ''' <summary>
    ''' Read together with oldCtxt when CheckRecord sets newCtxt.
    ''' </summary>
    Private newCtxt1 As Boolean
    Private oldCtxt As Boolean

    ''' <summary>
    ''' Sql is a mode selector compared against constDel, SAVE_VALIDATION and constIns, not query
    ''' text; a mode matching none of them returns False without running a query. The result also
    ''' stays False when an exception is caught, because no branch assigns it before the throw
    ''' point.
    ''' </summary>
    Private Function CheckRecord(Sql As String, Optional fieldValue As String = "", Optional ByRef subbrokercode As String = "", Optional updated_param As String = "") As Boolean
        Dim DatasetToCheck As String
        Dim sqls As String = ""
        Dim sqlss As String = ""
        Dim obj_validate As New clsValidate
        Try
            Select Case Sql
                Case constDel
                    ' The four sub-broker levels build a firm-based lookup; for any other code,
                    ' the code itself is quoted into the query instead.
                    If subbrokercode = ValueSubBrokerage1 Or subbrokercode = ValueSubBrokerage2 Or subbrokercode = ValueSubBrokerage3 Or subbrokercode = ValueSubBrokerage4 Then
                        sqlss = String.Empty
                        sqlss &= ""
                        sqlss &= ""
                        sqlss &= "" & leldfirmname.EditValue & "' "
                        ' Single quotes are doubled so a value such as O'Neil stays inside its SQL
                        ' string literal.
                        sqlss &= "" & Replace(fieldValue, "'", "''") & "' "
                        sqlss &= ""
                        sqlss &= ""
                        sqlss &= ""
                        If subbrokercode = ValueSubBrokerage1 Or subbrokercode = ValueSubBrokerage2 Then sqlss &= "" & ccboBranch.Text.Replace("", "") & ""
                    Else
                        sqlss = String.Empty
                        sqlss &= ""
                        sqlss &= ""
                        sqlss &= "" & Replace(subbrokercode, "'", "''") & "' "
                        sqlss &= "" & Replace(fieldValue, "'", "''") & "' "
                        sqlss &= ""
                        sqlss &= ""
                        sqlss &= ""
                    End If

                    If FIRM_YES_OPTION = "" Then
                        ' The query text gets a value from Rnd appended, so the text that is
                        ' encrypted varies from one call to the next.
                        RandomValue = CStr(Rnd())
                        sqlss &= "" & RandomValue
                        ' The text is logged both before and after EncryptSql, so both forms of
                        ' the same query appear in the log.
                        Logger.WriteLog(LogCategory.Info, strbefinsert & sqlss)
                        sqlss = CommonCryptoEngine.EncryptSql(sqlss, Seed)
                        Logger.WriteLog(LogCategory.Info, streaftinsert & sqlss)
                    End If

                    DatasetToCheck = obj_validate.GetRecord(sqlss, CInt(FIRM_YES_OPTION))

                    ' An empty result counts as no match: the user is warned and the method
                    ' returns False without touching any label.
                    If DatasetToCheck = "" Then
                        Dim result As System.Windows.Forms.DialogResult = XtraMessageBox.Show(SM_CHECK_SUBBROKER, CNoInputRecord)
                        CheckRecord = False
                        Exit Function
                    Else
                        CheckRecord = True
                        ' Labels are refreshed only when updated_param is empty; callers that pass
                        ' any value get the True/False check alone.
                        If updated_param = "" Then
                            ' The name is trimmed and then either cut or padded. For example, a
                            ' 40-character name keeps its first 25 characters, while a
                            ' 10-character name gets 20 trailing spaces so it is 30 long.
                            If DatasetToCheck.ToString.Trim.Length > 25 Then
                                If subbrokercode = ValueSubBrokerage1 Then
                                    lblsubbroker1name.Text = DatasetToCheck.ToString.Trim.Substring(0, 25)
                                ElseIf subbrokercode = ValueSubBrokerage2 Then
                                    lblsubbroker2name.Text = DatasetToCheck.ToString.Trim.Substring(0, 25)
                                ElseIf subbrokercode = ValueSubBrokerage3 Then
                                    lblsubbroker3name.Text = DatasetToCheck.ToString.Trim.Substring(0, 25)
                                ElseIf subbrokercode = ValueSubBrokerage4 Then
                                    lblsubbroker4name.Text = DatasetToCheck.ToString.Trim.Substring(0, 25)
                                End If
                            Else
                                If subbrokercode = ValueSubBrokerage1 Then
                                    lblsubbroker1name.Text = DatasetToCheck.ToString.Trim.PadRight(30)
                                ElseIf subbrokercode = ValueSubBrokerage2 Then
                                    lblsubbroker2name.Text = DatasetToCheck.ToString.Trim.PadRight(30)
                                ElseIf subbrokercode = ValueSubBrokerage3 Then
                                    lblsubbroker3name.Text = DatasetToCheck.ToString.Trim.PadRight(30)
                                ElseIf subbrokercode = ValueSubBrokerage4 Then
                                    lblsubbroker4name.Text = DatasetToCheck.ToString.Trim.PadRight(30)
                                End If
                            End If
                        End If
                    End If

                Case SAVE_VALIDATION
                    ' subbrokercode is ByRef, so when it is empty it is filled from the firm
                    ' lookup and the caller's variable changes too.
                    If subbrokercode = "" Then subbrokercode = leldfirmname.EditValue.ToString.Trim
                    sqlss = ""
                    sqlss &= "SELECT client_sub_broker FROM zensatro_t_commission_subbroker_hist a"
                    sqlss &= " WHERE broker_level = '" & Replace(subbrokercode, "'", "''") & "' "
                    sqlss &= " AND firm_id = '" & Replace(fieldValue, "'", "''") & "' "
                    sqlss &= "" & Replace(subbrokercode, "'", "''") & "' "
                    sqlss &= "" & Replace(subbrokercode, "'", "''") & "' "
                    sqlss &= ""
                    sqlss &= ""

                    If FIRM_YES_OPTION = "" Then
                        RandomValue = CStr(Rnd())
                        sqlss &= "" & RandomValue
                        Logger.WriteLog(LogCategory.Info, strbefinsert & sqlss)
                        sqlss = CommonCryptoEngine.EncryptSql(sqlss, Seed)
                        Logger.WriteLog(LogCategory.Info, streaftinsert & sqlss)
                    End If

                    DatasetToCheck = obj_validate.GetRecord(sqlss, CInt(FIRM_YES_OPTION))

                    If DatasetToCheck = "" Then
                        ' No history row: newCtxt is True only when oldCtxt and newCtxt1 differ.
                        ' For example, True and True gives False.
                        newCtxt = oldCtxt <> newCtxt1
                    Else
                        ' Row found: newCtxt is True only when the two flags match. This branch
                        ' never assigns the return value, so callers read newCtxt rather than the
                        ' result.
                        newCtxt = oldCtxt = newCtxt1
                    End If

                Case constIns
                    If subbrokercode = "" Or subbrokercode = "" Or subbrokercode = "" Or subbrokercode = "" Then
                        sqlss = ""
                        sqlss &= ""
                        sqlss &= ""
                        sqlss &= "" & leldfirmname.EditValue & "'"
                        sqlss &= "" & Replace(fieldValue.Trim, "'", "''") & "'"
                    Else
                        sqlss = ""
                        sqlss &= ""
                        sqlss &= ""
                        sqlss &= "" & Replace(subbrokercode, "'", "''") & "'"
                    End If

                    If FIRM_YES_OPTION = "" Then
                        RandomValue = CStr(Rnd())
                        sqlss &= "" & RandomValue
                        Logger.WriteLog(LogCategory.Info, strbefinsert & sqlss)
                        sqlss = CommonCryptoEngine.EncryptSql(sqlss, Seed)
                        Logger.WriteLog(LogCategory.Info, streaftinsert & sqlss)
                    End If

                    DatasetToCheck = obj_validate.GetRecord(sqlss, CInt(FIRM_YES_OPTION))

                    ' When nothing is found, one volume brokerage box is cleared after the
                    ' warning, according to subbrokercode.
                    If DatasetToCheck = "" Then
                        XtraMessageBox.Show("", CNoInputRecord)
                        CheckRecord = False
                        If subbrokercode = "" Then
                            ctxtvolbrokerage1.Text = ""
                        ElseIf subbrokercode = "" Then
                            ctxtvolbrokerage2.Text = ""
                        ElseIf subbrokercode = "" Then
                            ctxtvolbrokerage3.Text = ""
                        ElseIf subbrokercode = "" Then
                            ctxtvolbrokerage4.Text = ""
                        End If
                    Else
                        CheckRecord = True
                    End If

            End Select

        Catch ex As Exception
            ' Errors are shown to the user against this form instead of being thrown again, so
            ' callers only see the False result.
            ShowErrorMessage(ex, Me)
        End Try
    End Function

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        RefreshClientList()
    End Sub

    Private Sub RefreshClientList()
        Dim sql As String
        Dim DatasetToFill As DataTable

        ' Nothing changes on the form if the filter input fails validation.
        If ValidateDataInput() = False Then
            Exit Sub
        End If

        cmdRefresh.Enabled = False
        grConClientList.DataSource = Nothing
        leldfirmname.Enabled = True
        nchkFamilyCode.Enabled = True
        nchkEntireClient.Enabled = True
        ' The filter controls end up disabled, which fixes the criteria used for the loaded list.
        leldfirmname.Enabled = False
        ccboBranch.Enabled = False
        nchkFamilyCode.Enabled = False
        ctxtFamilyCodeFrom.Enabled = False
        ctxtFamilyCodeTo.Enabled = False
        nchkEntireClient.Enabled = False
        ntxtFromClient.Enabled = False
        ntxtToClient.Enabled = False
        grVwClientList.OptionsBehavior.Editable = True
        ' Only the first grid column is made editable here; the others keep their own column
        ' settings.
        grVwClientList.Columns.Item(0).OptionsColumn.AllowEdit = True

        sql = SubBrokerQuery()
        ' FIRM_YES_OPTION is passed to GetTable as given, while CheckRecord converts it to an
        ' integer first.
        DatasetToFill = Oz.GetTable(sql, FIRM_YES_OPTION)

        ' A missing table and an empty table are treated alike: an information message appears,
        ' the grid stays unbound and the import button keeps its previous state.
        If DatasetToFill IsNot Nothing AndAlso DatasetToFill.Rows.Count > 0 Then
            grConClientList.DataSource = DatasetToFill
            cmdImportClientList.Enabled = True
        Else
            Dim result As System.Windows.Forms.DialogResult = ScrMesg(SM_NO_SUBBROKER_EXIST, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If

        ' The sub-broker value fields are cleared and Edit is enabled whether or not any rows were
        ' found.
        clearSubBrokerValueFields()

        cmdEdit.Enabled = True

    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        EditRecord()
    End Sub

End Class

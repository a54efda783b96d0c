' Runs when the ctxtsubcode1 box passes validation and fills or clears the rest of the form from
' it. A non-blank entry enables five rate boxes and may run up to four database queries. Each
' query is built from c() fragments plus values passed through EscapeSqlLiteral. The first row of
' the main result is copied into text boxes, lookup editors and a date picker, and two follow-up
' results are bound to grids. AppSession.ModeTag, LogfranchiseType, trn and trnp are shared state
' read or written along the way. Option Compare Text makes every = and <> string comparison in
' this file case-insensitive.
Option Compare Text

Imports CCMService.Common

Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Everything hinges on sender.Text: non-blank takes the lookup and enable path, blank takes
    ''' the reset path in the Else branch. A blank ModeTag skips both paths.
    ''' </summary>
    Private Sub ctxtsubcode1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtsubcode1.Validated
        Try
            ' Returning here leaves every control exactly as it was: nothing is enabled, cleared
            ' or queried.
            If AppSession.ModeTag = "" Then
                Exit Sub
            End If
            ' Starts False, so the main lookup below runs unless the first query returns at least
            ' one row. It also stays False when the LogfranchiseType test fails and that query
            ' never runs.
            Dim isExisting As Boolean = False
            If sender.Text <> "" Then

                ' These are the same five boxes the blank branch clears and disables, so the two
                ' branches keep them in step with whether a code is present.
                ntxtjobbing1.Enabled = True
                ntxtoptions1.Enabled = True
                ntxtfutures1.Enabled = True
                ntxtdelivery1.Enabled = True
                ntxtSLBM1.Enabled = True

                Dim strSql As String = String.Empty
                ' strError is only handed to the DataAccess.ExecuteReader calls below. Nothing in
                ' this method reads it afterwards.
                Dim strError As String = String.Empty
                Dim dtResult As New DataTable

                ' This existence check runs only for one LogfranchiseType value. Its sole effect
                ' is on isExisting.
                If LogfranchiseType = c() Then
                    strSql += c()
                    strSql += c()
                    ' User-entered values never go into the SQL directly. Each passes through
                    ' EscapeSqlLiteral, which doubles single quotes inside the literal.
                    strSql &= c() & EscapeSqlLiteral(ctxtldbranchcode.Text) & c()
                    strSql &= c() & EscapeSqlLiteral(leldfirmname.EditValue) & c()
                    ' When trn is 1, a Rnd() value in the range 0 to just under 1 is stored in the
                    ' shared trnp and appended. The text is then logged and then encrypted, in
                    ' that order. Appending first puts trnp inside the encrypted text; logging
                    ' first records the plain SQL. The same sequence repeats before each later
                    ' query.
                    If trn = 1 Then
                        trnp = Rnd()
                        strSql &= c() & trnp
                        Logger.WriteLog(LogCategory.Application_Information, c() + strSql)
                        strSql = CommonCryptoEngine.EncryptSql(strSql, c())
                    End If
                    ' This call passes only the SQL text and trn, unlike the later
                    ' DataAccess.ExecuteReader calls, which also pass branch, user, database and
                    ' error arguments.
                    dtResult = ExecuteReader(strSql, trn)
                    If dtResult IsNot Nothing Then
                        ' One row is enough to count as existing. Nothing and an empty table both
                        ' leave isExisting False.
                        If dtResult.Rows.Count > 0 Then
                            isExisting = True
                        End If
                    End If
                End If
                Dim subCode As String = ctxtsubcode1.Text.ToString().Trim()
                Dim dtSubBroker As DataTable
                ' The main lookup needs ModeTag to match one particular value and the existence
                ' check to have found nothing. Otherwise control drops straight to the grid loops.
                If AppSession.ModeTag = c() Then
                    If Not isExisting Then
                        strSql = String.Empty
                        strSql = c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        strSql &= c()
                        ' subCode and the firm editor's value are the only user inputs in this
                        ' query. Both are escaped, and the firm EditValue is accepted as Object.
                        strSql &= c() & EscapeSqlLiteral(subCode) & c()
                        strSql &= c() & EscapeSqlLiteral(leldfirmname.EditValue) & c()
                        If trn = 1 Then
                            trnp = Rnd()
                            strSql &= c() & trnp
                            Logger.WriteLog(LogCategory.Application_Information, c() + strSql)
                            strSql = CommonCryptoEngine.EncryptSql(strSql, c())
                        End If
                        ' The first element of DBbase selects the database, with LogBranchcode and
                        ' LogUserId passed alongside.
                        dtResult = DataAccess.ExecuteReader(strSql, LogBranchcode, LogUserId, DBbase(0), strError, trn)
                        If dtResult IsNot Nothing Then
                            ' Only row 0 is read and any further rows are ignored. With zero rows,
                            ' none of the field copies or the two grid queries run.
                            If dtResult.Rows.Count > 0 Then
                                dtSubBroker = dtResult
                                ' IsDate guards the CDate conversion, so a blank or non-date
                                ' column leaves the date picker unchanged instead of throwing.
                                If IsDate(dtSubBroker.Rows(0)(c())) Then ddpldsubbrokvaliddate.DateTime = CDate(dtSubBroker.Rows(0)(c()))
                                ' The code box is overwritten only with a non-blank value, so an
                                ' empty column keeps what the user typed.
                                If dtSubBroker.Rows(0)(c()).ToString().Trim() <> "" Then ctxtsubcode1.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                ' Rate boxes get their column text through FormatValue with a c()
                                ' format argument. The code boxes at 115, 121 and 127 get the raw
                                ' trimmed text instead.
                                ntxtjobbing1.Text = FormatValue(dtSubBroker.Rows(0)(c()).ToString(), c())
                                ntxtfutures1.Text = FormatValue(dtSubBroker.Rows(0)(c()).ToString(), c())
                                ntxtoptions1.Text = FormatValue(dtSubBroker.Rows(0)(c()).ToString(), c())
                                ntxtdelivery1.Text = FormatValue(dtSubBroker.Rows(0)(c()).ToString(), c())
                                ntxtSLBM1.Text = FormatValue(dtSubBroker.Rows(0)(c()).ToString(), c())
                                ctxtsubcode2.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                ntxtjobbing2.Text = FormatValue(dtSubBroker.Rows(0)(c()).ToString(), c())
                                ntxtfutures2.Text = FormatValue(dtSubBroker.Rows(0)(c()).ToString(), c())
                                ntxtoptions2.Text = FormatValue(dtSubBroker.Rows(0)(c()).ToString(), c())
                                ntxtdelivery2.Text = FormatValue(dtSubBroker.Rows(0)(c()).ToString(), c())
                                ntxtSLBM2.Text = FormatValue(dtSubBroker.Rows(0)(c()).ToString(), c())
                                ctxtldsubcode3.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                ntxtjobbing3.Text = FormatValue(dtSubBroker.Rows(0)(c()).ToString(), c())
                                ntxtfutures3.Text = FormatValue(dtSubBroker.Rows(0)(c()).ToString(), c())
                                ntxtoptions3.Text = FormatValue(dtSubBroker.Rows(0)(c()).ToString(), c())
                                ntxtdelivery3.Text = FormatValue(dtSubBroker.Rows(0)(c()).ToString(), c())
                                ntxtSLBM3.Text = FormatValue(dtSubBroker.Rows(0)(c()).ToString(), c())
                                ctxtldsubcode4.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                ntxtjobbing4.Text = FormatValue(dtSubBroker.Rows(0)(c()).ToString(), c())
                                ntxtfutures4.Text = FormatValue(dtSubBroker.Rows(0)(c()).ToString(), c())
                                ntxtoptions4.Text = FormatValue(dtSubBroker.Rows(0)(c()).ToString(), c())
                                ntxtdelivery4.Text = FormatValue(dtSubBroker.Rows(0)(c()).ToString(), c())
                                ntxtSLBM4.Text = FormatValue(dtSubBroker.Rows(0)(c()).ToString(), c())
                                ' Each lookup editor gets both EditValue and Text from the same
                                ' trimmed column. The pairs run in four groups of four: jobbing,
                                ' delivery, futures, options, then SLBM.
                                lejobbing1per.EditValue = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                lejobbing1per.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                lejobbing2per.EditValue = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                lejobbing2per.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                lejobbing3per.EditValue = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                lejobbing3per.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                lejobbing4per.EditValue = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                lejobbing4per.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                ledelivery1per.EditValue = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                ledelivery1per.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                ledelivery2per.EditValue = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                ledelivery2per.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                ledelivery3per.EditValue = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                ledelivery3per.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                ledelivery4per.EditValue = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                ledelivery4per.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                lefutures1per.EditValue = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                lefutures1per.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                lefutures2per.EditValue = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                lefutures2per.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                lefutures3per.EditValue = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                lefutures3per.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                lefutures4per.EditValue = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                lefutures4per.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                leoptions1per.EditValue = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                leoptions1per.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                leoptions2per.EditValue = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                leoptions2per.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                leoptions3per.EditValue = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                leoptions3per.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                leoptions4per.EditValue = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                leoptions4per.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                leSLBM1per.EditValue = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                leSLBM1per.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                leSLBM2per.EditValue = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                leSLBM2per.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                leSLBM3per.EditValue = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                leSLBM3per.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                leSLBM4per.EditValue = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                leSLBM4per.Text = dtSubBroker.Rows(0)(c()).ToString().Trim()
                                ' Cleared so the next query starts from empty SQL and a grid can
                                ' never be bound to the previous table.
                                dtSubBroker = Nothing
                                dtResult = Nothing
                                strSql = String.Empty
                                ' The second query reuses the same escaped subCode and firm value.
                                ' Its result is shown only in grconldsubbrk1and2.
                                strSql = c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c() & EscapeSqlLiteral(subCode) & c()
                                strSql &= c() & EscapeSqlLiteral(leldfirmname.EditValue) & c()
                                strSql &= c()
                                ' The same trn/trnp append, log and encrypt sequence runs here
                                ' before execution.
                                If trn = 1 Then
                                    trnp = Rnd()
                                    strSql &= c() & trnp
                                    Logger.WriteLog(LogCategory.Application_Information, c() + strSql)
                                    strSql = CommonCryptoEngine.EncryptSql(strSql, c())
                                End If
                                dtResult = DataAccess.ExecuteReader(strSql, LogBranchcode, LogUserId, DBbase(0), strError, trn)
                                ' On Nothing or zero rows the grid keeps whatever DataSource it
                                ' already had. It is not cleared.
                                If dtResult IsNot Nothing Then
                                    If dtResult.Rows.Count > 0 Then
                                        grconldsubbrk1and2.DataSource = dtResult
                                    End If
                                End If
                                dtResult = Nothing
                                ' Reset to empty, so the appends at 220 onward build the third
                                ' query from nothing rather than extending the second.
                                strSql = String.Empty

                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                strSql &= c()
                                ' The filter values are the same as in the second query. Only the
                                ' c() fragments differ.
                                strSql &= c() & EscapeSqlLiteral(subCode) & c()
                                strSql &= c() & EscapeSqlLiteral(leldfirmname.EditValue) & c()
                                strSql &= c()
                                If trn = 1 Then
                                    trnp = Rnd()
                                    strSql &= c() & trnp
                                    Logger.WriteLog(LogCategory.Application_Information, c() + strSql)
                                    strSql = CommonCryptoEngine.EncryptSql(strSql, c())
                                End If
                                ' Same arguments as the earlier DataAccess calls, so trn, trnp and
                                ' DBbase(0) apply identically.
                                dtResult = DataAccess.ExecuteReader(strSql, LogBranchcode, LogUserId, DBbase(0), strError, trn)
                                If dtResult IsNot Nothing Then
                                    If dtResult.Rows.Count > 0 Then
                                        ' As with the other grid, an empty result leaves
                                        ' grConldsubbrk3and4 bound to its previous data.
                                        grConldsubbrk3and4.DataSource = dtResult
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                ' Runs for every non-blank entry, even when no query ran. It stamps sender's
                ' trimmed text into one column of each row. For an empty grid, 0 To RowCount - 1
                ' is 0 To -1, so the loop body never runs.
                For rowIndex As Integer = 0 To grVwldsubbrk1and2.RowCount - 1
                    grVwldsubbrk1and2.SetRowCellValue(rowIndex, c(), sender.Text.ToString().Trim())
                Next
                For rowIndex As Integer = 0 To grVwldsubbrk3and4.RowCount - 1
                    grVwldsubbrk3and4.SetRowCellValue(rowIndex, c(), ddpldsubbrokvaliddate.Text)
                Next
                ntxtjobbing1.Focus()
            Else
                ' Blank-code branch: every row of grVwldsubbrk1and2 gets a c() value in one column
                ' and 0 in five others. grVwldsubbrk3and4 is left untouched.
                For rowIndex As Integer = 0 To grVwldsubbrk1and2.RowCount - 1
                    grVwldsubbrk1and2.SetRowCellValue(rowIndex, c(), c())
                    grVwldsubbrk1and2.SetRowCellValue(rowIndex, c(), 0)
                    grVwldsubbrk1and2.SetRowCellValue(rowIndex, c(), 0)
                    grVwldsubbrk1and2.SetRowCellValue(rowIndex, c(), 0)
                    grVwldsubbrk1and2.SetRowCellValue(rowIndex, c(), 0)
                    grVwldsubbrk1and2.SetRowCellValue(rowIndex, c(), 0)
                Next
                ' The boxes are cleared before being disabled, so no stale rate stays visible in a
                ' box the user can no longer edit.
                ntxtjobbing1.Text = c()
                ntxtoptions1.Text = c()
                ntxtfutures1.Text = c()
                ntxtdelivery1.Text = c()
                ntxtSLBM1.Text = c()

                ntxtjobbing1.Enabled = False
                ntxtoptions1.Enabled = False
                ntxtfutures1.Enabled = False
                ntxtdelivery1.Enabled = False
                ntxtSLBM1.Enabled = False
            End If

        Catch ex As Exception
            ' Any exception from a query, conversion or control assignment lands here. Assignments
            ' made before the failure are not rolled back, so the form can be left partly filled.
            HandleExecptions(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Converts with Convert.ToString, so a Nothing EditValue becomes an empty string, then doubles
    ''' every single quote. For example, it's becomes it''s, which reads back as one quote inside a
    ''' quoted SQL literal.
    ''' </summary>
    Private Function EscapeSqlLiteral(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

End Class

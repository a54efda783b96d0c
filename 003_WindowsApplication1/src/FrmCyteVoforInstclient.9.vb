' Checks brokerage rows in two grids on an instrument-client form and opens an account picker from
' one of them. When the user leaves the effective-date cell of the carry or delivery brokerage
' grid, the handler reads the row's key values and asks IsDuplicateLdBrok whether the date is
' acceptable. That function checks the date against server queries and against the other rows with
' the same origin firm, broker type, account and version. A rejected date is reset to the
' PROMPT_107_01_01START marker. Option Compare Text makes every String comparison here, including
' grid cell matches, case-insensitive.
Option Compare Text
Imports CCMService
Imports CCMService.Common
Imports FC4
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.ButtonStates
Imports DevExpress.XtraEditors.Repository
Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Must be non-empty before IsDuplicateLdBrok runs its checks or the delivery grid double-click
    ''' does anything.
    ''' </summary>
    Dim sBrokerageid As String
    ''' <summary>
    ''' Read only by the double-click handler; inside IsDuplicateLdBrok the optional parameter of
    ''' the same name hides this field.
    ''' </summary>
    Dim sFirmnumber As String

    ''' <summary>
    ''' Returns True when the effective date must be rejected, usually after showing a warning. With
    ''' no firm number, which is how both shown callers invoke it, it runs the server and grid
    ''' checks. With a firm number it only updates rows in the grid and returns False.
    ''' </summary>
    Private Function IsDuplicateLdBrok(ByRef sBrokertype As String, ByRef sAccount As String, ByRef grvwCurrentBrokView As GridView, _
                                       ByVal intCurrentRow As Integer, ByRef dtEffectivedate As Date, ByVal iVersion As Integer, ByRef sOrigfirm As String, _
                                        Optional ByVal sFirmnumber As String = "") As Boolean
        ' Starts False, and the checks below only ever set it to True, so one matching row is
        ' enough to reject the date.
        Dim isDup As Boolean

        Dim strSql As String = ""
        Dim strWhere As String = ""
        Dim sFirmnumber2 As String = ""
        Dim drRecLDBrok As DataTable
        Dim i As Integer = 0

        Try


            ' The shown callers omit sFirmnumber, so it defaults to an empty string and this
            ' branch is the one that runs for them.
            If (sFirmnumber Is Nothing) Or (sFirmnumber = "") Then

                isDup = False
                '17-2295-09-09-2012-start

                If sBrokerageid = "" Then
                    Return isDup
                End If



                strSql = ""


                ' Weekend dates are rejected before any query is sent. DayOfWeek 6 is Saturday and
                ' 0 is Sunday, and each shows its own warning.
                Select Case CStr(dtEffectivedate.DayOfWeek)
                    Case 6
                        Dim result As DialogResult = XtraMessageBox.Show(Prompt.PROMPT_103_EFFECTIVE_DATE_IS_SATURDAY, Prompt.PROMPT_CAPTION_W)
                        isDup = True
                        Return isDup
                    Case 0
                        Dim result As DialogResult = XtraMessageBox.Show(Prompt.PROMPT_102_EFFECTIVE_DATE_IS_SUNDAY, Prompt.PROMPT_CAPTION_W)
                        isDup = True
                        Return isDup
                End Select

                ' The query prefix depends on the current system date. If gdtSystemDate falls on
                ' Saturday, Sunday or Monday (6, 0, 1), the PROMPT_104B prefix is used; any other
                ' day, for example Wednesday, uses the _LE prefix. Both wrap the date formatted
                ' with PROMPT_096_SYNTAX in the invariant culture.
                Select Case CStr(gdtSystemDate.DayOfWeek)
                    Case 6, 0, 1
                        strSql = Prompt.PROMPT_104B_LDBROK_EFFECTIVE_DATE & dtEffectivedate.ToString(Prompt.PROMPT_096_SYNTAX, System.Globalization.CultureInfo.InvariantCulture) & Prompt.PROMPT_104_LDBROK_EFFECTIVE_DATE_END
                    Case Else
                        strSql = Prompt.PROMPT_104_LDBROK_EFFECTIVE_DATE_LE & dtEffectivedate.ToString(Prompt.PROMPT_096_SYNTAX, System.Globalization.CultureInfo.InvariantCulture) & Prompt.PROMPT_104_LDBROK_EFFECTIVE_DATE_END
                End Select

                ' In secure mode, a random token is appended before encryption so that it is
                ' carried inside the ciphertext. The plain text is logged before the encrypted
                ' text.
                If gsSecureMode = Prompt.PROMPT_SECURE_MODE_ON Then
                    gsRandomToken = CStr(Rnd())
                    strSql = strSql & Prompt.PROMPT_TOKEN_SEPARATOR & gsRandomToken
                    Logger.WriteLog(LogCategory.Debug, Prompt.PROMPT_LOG_SQL_PLAIN & strSql)
                    strSql = CommonCryptoEngine.EncryptSql(strSql, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, Prompt.PROMPT_LOG_SQL_ENCRYPTED & strSql)
                End If

                ' strWhere is still empty, so the whole filter is carried in strSql.
                drRecLDBrok = DBAccess.GetDataTable(strSql, gsServiceAddress, gsLoginUser, gsLoginKey(0), strWhere, gsSecureMode)

                If Not drRecLDBrok Is Nothing Then
                    If drRecLDBrok.Rows.Count > 0 Then
                        ' Only the first returned row is compared. A date earlier than its
                        ' effectivedate is refused as falling before an already billed day.
                        If dtEffectivedate < CDate(drRecLDBrok.Rows(0).Item("effectivedate")) Then
                            Dim result As DialogResult = XtraMessageBox.Show(Prompt.PROMPT_080_CANT_CREATE_PREV_DAY_BILLED, Prompt.PROMPT_CAPTION_W)
                            isDup = True
                            Return isDup

                        End If
                    End If
                End If


                '14-2288-08-25-2012end
                '14-2288-08-25-2012end
                '17-2295-09-09-2012-end


                drRecLDBrok = Nothing


                ' The last character of the firm list is cut off before it is quoted into the
                ' filter. An empty list makes Substring throw, and the Catch then shows the error
                ' and returns False.
                sFirmnumber2 = GetFirmnumberList(ccboFirmnumber.Text)
                strSql = " (i)AND  firmnumber='" & sFirmnumber2.Substring(0, sFirmnumber2.Length - 1) & "')"

                If gsSecureMode = Prompt.PROMPT_SECURE_MODE_ON Then
                    gsRandomToken = CStr(Rnd())
                    strSql = strSql & Prompt.PROMPT_TOKEN_SEPARATOR & gsRandomToken
                    Logger.WriteLog(LogCategory.Debug, Prompt.PROMPT_LOG_SQL_PLAIN & strSql)
                    strSql = CommonCryptoEngine.EncryptSql(strSql, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, Prompt.PROMPT_LOG_SQL_ENCRYPTED & strSql)
                End If

                drRecLDBrok = DBAccess.GetDataTable(strSql, gsServiceAddress, gsLoginUser, gsLoginKey(0), strWhere, gsSecureMode)

                If Not drRecLDBrok Is Nothing Then
                    If drRecLDBrok.Rows.Count > 0 Then

                        ' A server row whose date equals the entered date means the brokerage
                        ' already exists.
                        If dtEffectivedate = CDate(drRecLDBrok.Rows(0).Item("effectivedate")) Then
                            Dim result As DialogResult = XtraMessageBox.Show(Prompt.PROMPT_106_BROK_ALREADY_EXISTSMOD, Prompt.PROMPT_CAPTION_W)
                            isDup = True
                            Return isDup
                        End If
                    End If
                End If


                ' Entering the start marker itself is rejected silently if another row with the
                ' same key also holds the marker.
                If Format(dtEffectivedate, Prompt.PROMPT_096_SYNTAX) = Prompt.PROMPT_107_01_01START Then
                    For i = 0 To grvwCurrentBrokView.RowCount - 1
                        ' Skipping intCurrentRow keeps the row being edited from matching itself.
                        If i <> intCurrentRow AndAlso grvwCurrentBrokView.GetRowCellValue(i, Good_Source_Column) = sOrigfirm Then
                            If grvwCurrentBrokView.GetRowCellValue(i, Brokertype_Column) = sBrokertype Then
                                If grvwCurrentBrokView.GetRowCellValue(i, Account_Column) = sAccount Then
                                    If grvwCurrentBrokView.GetRowCellValue(i, Version_Column) = iVersion Then
                                        If grvwCurrentBrokView.GetRowCellValue(i, EffectiveDate_Column) = Prompt.PROMPT_107_01_01START Then
                                            isDup = True
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                Else

                    ' For a real date, every other row with the same origin firm, broker type,
                    ' account and version is checked. The loop does not stop at the first match,
                    ' so several warnings can appear.
                    For i = 0 To grvwCurrentBrokView.RowCount - 1
                        If i <> intCurrentRow Then
                            If grvwCurrentBrokView.GetRowCellValue(i, Good_Source_Column) = sOrigfirm Then
                                If grvwCurrentBrokView.GetRowCellValue(i, Brokertype_Column) = sBrokertype Then
                                    If grvwCurrentBrokView.GetRowCellValue(i, Account_Column) = sAccount Then
                                        If grvwCurrentBrokView.GetRowCellValue(i, Version_Column) = iVersion Then
                                            ' Grid dates go through the same format string and are
                                            ' parsed back before the comparison. An equal date is
                                            ' a duplicate, and a later date in another row is also
                                            ' refused.
                                            If CDate(Format(grvwCurrentBrokView.GetRowCellValue(i, EffectiveDate_Column), Prompt.PROMPT_096_SYNTAX)) = dtEffectivedate Then
                                                Dim result As DialogResult = XtraMessageBox.Show(Prompt.PROMPT_108_EDIT_FIRMNUMBER_DUP, Prompt.PROMPT_CAPTION_TITLE & Text)
                                                isDup = True
                                            ElseIf CDate(Format(grvwCurrentBrokView.GetRowCellValue(i, EffectiveDate_Column), Prompt.PROMPT_096_SYNTAX)) > dtEffectivedate Then
                                                Dim result As DialogResult = XtraMessageBox.Show(Prompt.PROMPT_109_EDIT_FIRMNUMBER_10K, Prompt.PROMPT_CAPTION_TITLE & Text)
                                                isDup = True
                                            End If
                                        End If

                                    End If
                                End If
                            End If
                        End If
                    Next

                End If
            Else


                ' In the firm-number branch, nothing is set to True here, so the function returns
                ' False from this branch.
                For i = 0 To grvwCurrentBrokView.RowCount - 1
                    If i <> intCurrentRow Then

                        ' A null origin firm on any other row ends the scan at once, and the rows
                        ' after it are left unchanged.
                        If IsDBNull(grvwCurrentBrokView.GetRowCellValue(i, Good_Source_Column)) Then
                            Return isDup
                        ElseIf grvwCurrentBrokView.GetRowCellValue(i, Good_Source_Column).ToString.Trim = sOrigfirm.Trim Then

                            If grvwCurrentBrokView.GetRowCellValue(i, Brokertype_Column) = sBrokertype Then

                                If grvwCurrentBrokView.GetRowCellValue(i, Account_Column) = sAccount Then

                                    If grvwCurrentBrokView.GetRowCellValue(i, Version_Column) = iVersion Then

                                        If Format(grvwCurrentBrokView.GetRowCellValue(i, EffectiveDate_Column), Prompt.PROMPT_096_SYNTAX) = Prompt.PROMPT_107_01_01START Then
                                            ' Rows that match and still hold the start marker take
                                            ' the entered date.
                                            grvwCurrentBrokView.SetRowCellValue(i, EffectiveDate_Column, dtEffectivedate)
                                        End If
                                    End If
                                End If

                            End If
                        End If

                    End If

                Next

            End If


        Catch ex As Exception
            ' After an error, the function falls through and returns whatever isDup held when the
            ' exception occurred.
            ShowErrorMessage(ex, Me)
        End Try


        Return isDup

    End Function

    ''' <summary>
    ''' Validates only when the focused column is the effective date. On rejection the cell is reset
    ''' rather than the row move being cancelled.
    ''' </summary>
    Private Sub grvwldcarryforbrokerage_BeforeLeaveRow(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwldcarryforbrokerage.BeforeLeaveRow
        Dim sAccount As String
        Dim sBrokertype As String
        Dim iRow As Integer = grvwldcarryforbrokerage.FocusedRowHandle
        ' A negative focused handle means no data row to check.
        If iRow < 0 Then Exit Sub

        Try
            With grvwldcarryforbrokerage
                If .FocusedColumn.FieldName = EffectiveDate_Column Then
                    If IsDBNull(.GetRowCellValue(iRow, EffectiveDate_Column)) Then
                        ' An empty date only shows a warning and exits without calling the
                        ' duplicate check.
                        Dim result As DialogResult = XtraMessageBox.Show(Prompt.PROMPT_110_EMPTY, Prompt.PROMPT_CAPTION_TITLE & Text)
                        Exit Sub
                    End If

                    sBrokertype = CType(.GetRowCellValue(iRow, Brokertype_Column), String)
                    sAccount = CType(.GetRowCellValue(iRow, Account_Column), String)
                    If IsDuplicateLdBrok(sBrokertype:=sBrokertype, sAccount:=sAccount, grvwCurrentBrokView:=grvwldcarryforbrokerage, intCurrentRow:=iRow, _
                    dtEffectivedate:=CType(.GetRowCellValue(iRow, EffectiveDate_Column), Date), iVersion:=CType(.GetRowCellValue(iRow, Version_Column), Integer), _
                    sOrigfirm:=CType(.GetRowCellValue(iRow, Good_Source_Column), String)) Then
                        ' Putting the marker back makes the cell count as unset for later checks
                        ' in IsDuplicateLdBrok.
                        .SetRowCellValue(iRow, EffectiveDate_Column, Prompt.PROMPT_107_01_01START)
                        Exit Sub
                    End If
                End If

            End With
        Catch ex As Exception
            ShowErrorMessage(ex, Me)

        End Try
    End Sub

    ''' <summary>
    ''' Same validation as the carry grid, except for the caption used for the empty-date warning.
    ''' </summary>
    Private Sub grvwlddeliverybrokerage_BeforeLeaveRow(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwlddeliverybrokerage.BeforeLeaveRow
        Dim sAccount As String
        Dim sBrokertype As String
        Dim iRow As Integer = grvwlddeliverybrokerage.FocusedRowHandle
        If iRow < 0 Then Exit Sub
        With grvwlddeliverybrokerage

            Try
                With grvwlddeliverybrokerage
                    If .FocusedColumn.FieldName = EffectiveDate_Column Then
                        If IsDBNull(.GetRowCellValue(iRow, EffectiveDate_Column)) Then
                            Dim result As DialogResult = XtraMessageBox.Show(Prompt.PROMPT_110_EMPTY, Prompt.PROMPT_CAPTION_S & Text)
                            Exit Sub
                        End If

                        sBrokertype = CType(.GetRowCellValue(iRow, Brokertype_Column), String)
                        sAccount = CType(.GetRowCellValue(iRow, Account_Column), String)
                        If IsDuplicateLdBrok(sBrokertype:=sBrokertype, sAccount:=sAccount, grvwCurrentBrokView:=grvwlddeliverybrokerage, intCurrentRow:=iRow, _
                        dtEffectivedate:=CType(.GetRowCellValue(iRow, EffectiveDate_Column), Date), iVersion:=CType(.GetRowCellValue(iRow, Version_Column), Integer), _
                        sOrigfirm:=CType(.GetRowCellValue(iRow, Good_Source_Column), String)) Then
                            grvwlddeliverybrokerage.SetRowCellValue(iRow, EffectiveDate_Column, Prompt.PROMPT_107_01_01START)
                            Exit Sub
                        End If
                    End If

                End With
            Catch ex As Exception
                ShowErrorMessage(ex, Me)

            End Try
        End With
    End Sub


    ''' <summary>
    ''' Opens the account list dialog for the focused delivery row, but only when a brokerage id and
    ''' a firm number are set and the Account column was double-clicked.
    ''' </summary>
    Private Sub grvwlddeliverybrokerage_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grvwlddeliverybrokerage.DoubleClick

        'Fch kung may date
        If sBrokerageid = "" Then
            Exit Sub
        End If
        'Fch kung may firm
        If sFirmnumber = "" Then Exit Sub

        If grvwlddeliverybrokerage.FocusedColumn.FieldName = Account_Column Then

            ' These flags are set before the dialog opens, so they are already set while the
            ' dialog is shown.
            flguserchangedfirm = ccboFirmnumber.Text
            flguserchangedbroktype = True


        Else
            Exit Sub
        End If
        ' The origin firm of the focused row is handed to the dialog as text before ShowDialog, so
        ' the dialog can read it when it loads.
        frmLDAddAccountList.pcDelBrok = grvwlddeliverybrokerage.GetRowCellValue(grvwlddeliverybrokerage.FocusedRowHandle, grvwlddeliverybrokerage.Columns("Good_source")).ToString

        Dim dr As DialogResult = frmLDAddAccountList.ShowDialog(Me)

    End Sub

End Class

' Gives a user-information control its event handlers. Two state lookup editors fill themselves
' from a genlookup query through clsDataValidation.FillLookUpDtls, and when gcLiveCCM is "Y" the
' query is encrypted first. Edits here are copied into sibling detail controls reached through
' SSUSerControl: the CDSL permanent state, the NSDL primary name and the CDSL holder grid.
' Pressing F2 in the branch or city box opens frmCommonSearch, selected by the shared
' gcSearchSpecifier, which is set before the dialog and cleared after it; the city search also
' passes the chosen state in gcBSMCode. Option Compare Text makes every string comparison below
' case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Common
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Partial Public Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Setup runs only while DataSource is Nothing, so a recreated handle does not add the State
    ''' column a second time. Display and value are both lookup_code, so EditValue holds the code.
    ''' </summary>
    Private Sub leGenpermstate_HandleCreated(sender As Object, e As EventArgs) Handles leGenpermstate.HandleCreated
        Dim lcSQLstring As String = ""
        Dim lcEncryptedSqlstring As String = ""
        Try
            With leGenpermstate
                If .Properties.DataSource Is Nothing Then
                    lcSQLstring = lcSQLstring & "select lookup_code,lookup_desc from genlookup where lookup_type='CIT'"
                    ' When live, a Rnd() value is appended to the query and the text is encrypted
                    ' into lcSQLstring itself. lcEncryptedSqlstring stays empty and is passed with
                    ' gcLiveCCM, so FillLookUpDtls receives both forms in fixed argument
                    ' positions.
                    If gcLiveCCM = "Y" Then
                        gcRandomString = Rnd()
                        lcSQLstring = lcSQLstring & "  WHERE (lookup_code >'0' or lookup_code>'0') and " & gcRandomString
                        Logger.WriteLog(LogCategory.Info, "lcSQLstring:" & lcSQLstring)
                        lcSQLstring = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSQLstring, "YOUR_SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.Info, "lcEncryptedSqlstring:" & lcSQLstring)
                    End If
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("lookup_code", 40, "State"))
                    ' The editor binds to the DefaultView of the returned DataTable.
                    .Properties.DataSource = clsDataValidation.FillLookUpDtls(lcSQLstring, gcApplName, gcCCMGateway, gcWebServiceName(0), lcEncryptedSqlstring, gcLiveCCM).DefaultView
                    .Properties.DisplayMember = "lookup_code"
                    .Properties.ValueMember = "lookup_code"
                    .Properties.ShowPopupShadow = False
                    .Properties.BestFit()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ' Any failure during binding leaves the editor without a source, so the next handle
            ' creation tries again.
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Applies only to account system codes AOD and TOD. It copies the new correspondence state to
    ''' the CDSL permanent state and clears the city, because the city was chosen under the old
    ''' state.
    ''' </summary>
    Private Sub leGencorrestate_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles leGencorrestate.EditValueChanging
        Try
            If SSUSerControl.pcAccsysCode = "AOD" Or SSUSerControl.pcAccsysCode = "TOD" Then
                ' With late binding, Nothing compares equal to "". A first selection from an empty
                ' editor and a change to empty are both ignored.
                If e.OldValue <> "" Then
                    If e.NewValue <> "" Then
                        SSUSerControl.loUsrCDSLDetails.ctxtcdslpermanentstate.Text = Convert.ToString(e.NewValue)
                        ctxtGencorrecity.Text = ""
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the permanent-state editor, display and value here are lookup_desc, so EditValue is
    ''' description text. ctxtGencorrecity_KeyDown compares that text against "CORRESP".
    ''' </summary>
    Private Sub leGencorrestate_HandleCreated(sender As Object, e As EventArgs) Handles leGencorrestate.HandleCreated
        Dim lcSQLstring As String = ""
        Dim lcEncryptedSqlstring As String = ""
        Try
            With leGencorrestate
                If .Properties.DataSource Is Nothing Then
                    lcSQLstring = lcSQLstring & "select lookup_code,lookup_desc from genlookup where lookup_type='CIT'"
                    If gcLiveCCM = "Y" Then
                        gcRandomString = Rnd()
                        lcSQLstring = lcSQLstring & "  WHERE (lookup_code >'0' or lookup_code>'0') and " & gcRandomString
                        Logger.WriteLog(LogCategory.Info, "lcSQLstring:" & lcSQLstring)
                        lcSQLstring = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSQLstring, "YOUR_SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.Info, "lcEncryptedSqlstring:" & lcSQLstring)
                    End If
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("lookup_desc", 25, "State"))
                    .Properties.DataSource = clsDataValidation.FillLookUpDtls(lcSQLstring, gcApplName, gcCCMGateway, gcWebServiceName(0), lcEncryptedSqlstring, gcLiveCCM).DefaultView
                    .Properties.DisplayMember = "lookup_desc"
                    .Properties.ValueMember = "lookup_desc"
                    .Properties.ShowPopupShadow = False
                    .Properties.BestFit()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
            ' These calls sit outside the DataSource check and run on every handle creation,
            ' passing this event's sender and arguments.
            SSUSerControl.loUsrKRADetails.cmbKRAPermstate_LostFocus(sender, e)
            SSUSerControl.loUsrKRADetails.cmbKRACorrstate_LostFocus(sender, e)
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The search form is created before Try so that Finally disposes it on every path, including
    ''' the early Exit Sub.
    ''' </summary>
    Private Sub ctxtGenCommonBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtGenCommonBranch.KeyDown
        Dim frmSearchString As frmCommonSearch
        frmSearchString = New frmCommonSearch
        Try
            ' Keys are ignored until an account system code is set.
            If SSUSerControl.pcAccsysCode = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                gcSearchSpecifier = "BSM"
                ' Clearing gcSearchSpecifier afterwards keeps the shared value from leaking into
                ' the next search.
                frmSearchString.ShowDialog(Me)
                gcSearchSpecifier = ""
                If Not frmSearchString.pcSearchRetString = "" Then
                    Dim strSplit() As String
                    ' The result is pipe-separated and only its first field is kept; for example,
                    ' "B01|Main" puts "B01" in the box.
                    strSplit = Split(frmSearchString.pcSearchRetString, "|")
                    Me.ctxtGenCommonBranch.Text = strSplit(0).ToString
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                ' F1 opens Help.chm from the application folder at topic id 118.
                Call Help.ShowHelp(CType(Me, Control), _
                                  Application.StartupPath & "\Help.chm", _
                                   HelpNavigator.TopicId, CType("118", Object))
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        Finally
            frmSearchString.Dispose()
        End Try
    End Sub

    Private Sub ctxtGencorrecity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtGencorrecity.KeyDown
        Dim frmSearchString As frmCommonSearch
        frmSearchString = New frmCommonSearch
        Try
            If SSUSerControl.pcAccsysCode = "" Then Exit Sub
            ' When the correspondence state value is "CORRESP", city search is not offered.
            If UCase(Trim(Convert.ToString(leGencorrestate.EditValue))) = "CORRESP" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                gcSearchSpecifier = "BCC"
                ' The upper-cased state display text is passed to the search through the shared
                ' gcBSMCode.
                gcBSMCode = UCase(leGencorrestate.Text)
                Dim lnResult As DialogResult = frmSearchString.ShowDialog(Me)
                gcSearchSpecifier = ""
                If Not frmSearchString.pcSearchRetString = "" Then
                    Dim strSplit() As String
                    strSplit = Split(frmSearchString.pcSearchRetString, "|")
                    Me.ctxtGencorrecity.Text = strSplit(0).ToString
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        Finally
            frmSearchString.Dispose()
        End Try
    End Sub

    Private Sub ctxtGenlastname_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtGenlastname.Validated
        Try
            ' For account types 4 to 7, the NSDL primary name is copied from the parent's
            ' ctxtfhname, not from this last-name box.
            If SSUSerControl.lnAccounttype = 5 Or SSUSerControl.lnAccounttype = 7 Or SSUSerControl.lnAccounttype = 4 Or SSUSerControl.lnAccounttype = 6 Then
                SSUSerControl.loUsrNSDLDetails.ctxtnsdlprimaryname.Text = SSUSerControl.ctxtfhname.Text.Trim
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This handler never sets e.Cancel. A blank last name under "IIN-INC" only shows a message and
    ''' returns focus.
    ''' </summary>
    Friend Sub ctxtGenlastname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGenlastname.Validating
        Dim lcSQLstring As String = ""
        Dim loReturnData As DataTable
        Try
            If SSUSerControl.pcAccsysCode = "" Then Exit Sub
            ' Element 16 of pcAppnumber selects the application category checked here and below.
            If pcAppnumber(16) = "IIN-INC" Then
                If ctxtGenlastname.Text.Trim = "" Then
                    Dim lnResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please enter the last name", Me.Text)
                    ctxtGenlastname.Focus()
                    Exit Sub
                End If
            End If
            If SSUSerControl.lnAccounttype = 1 Then
                If pcAppnumber(16) <> "IIN-RI" And pcAppnumber(16) <> "NRI-DE2" And pcAppnumber(16) <> "NRI-RE2" Then
                    ' For account type 1, other than the three listed categories, a not-blank rule
                    ' is registered on the provider. The provider checks the rule during its own
                    ' validation, and each pass replaces the earlier rule.
                    Dim ot As New DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule
                    ot.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
                    ot.ErrorText = "Middle Name Required"

                    DxValidationProvider1.SetValidationRule(ctxtGenlastname, ot)
                End If
            End If
            ' For account types 2, 3, 6 and 7, the commonparam query is built in
            ' lcEncryptedSqlstring and passed first, while the empty lcSQLstring takes the fifth
            ' position.
            If SSUSerControl.lnAccounttype = 2 Or SSUSerControl.lnAccounttype = 3 Or SSUSerControl.lnAccounttype = 6 Or SSUSerControl.lnAccounttype = 7 Then
                Dim lcEncryptedSqlstring As String = ""
                lcEncryptedSqlstring = lcEncryptedSqlstring & "select entry_pol_level,base_line_rate from commonparam"
                If gcLiveCCM = "Y" Then
                    gcRandomString = Rnd()
                    lcEncryptedSqlstring = lcEncryptedSqlstring & "  WHERE (lookup_code >'0' or lookup_code>'0') and " & gcRandomString
                    Logger.WriteLog(LogCategory.Info, "lcSQLstring:" & lcEncryptedSqlstring)
                    lcEncryptedSqlstring = CCMService.Common.CommonCryptoEngine.EncryptSql(lcEncryptedSqlstring, "YOUR_SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Info, "lcEncryptedSqlstring:" & lcEncryptedSqlstring)
                End If
                loReturnData = clsDataValidation.FillLookUpDtls(lcEncryptedSqlstring, gcApplName, gcCCMGateway, gcWebServiceName(0), lcSQLstring, gcLiveCCM)
                Dim loNSDLgrid As DevExpress.XtraGrid.Views.Grid.GridView
                loNSDLgrid = SSUSerControl.loUsrCDSLDetails.grvwcdslholder
                ' The holder grid is bound to the returned rows only the first time. Later passes
                ' keep the existing source and only rewrite row 0.
                If SSUSerControl.loUsrCDSLDetails.grConcdslholder.DataSource Is Nothing Then
                    SSUSerControl.loUsrCDSLDetails.grConcdslholder.DataSource = loReturnData.DefaultView
                End If
                ' Editing is enabled just around the writes that set chkafold to 1 and nbfhname to
                ' the trimmed parent name, and the grid is left read-only afterwards.
                loNSDLgrid.OptionsBehavior.Editable = True
                loNSDLgrid.SetRowCellValue(0, "chkafold", 1)
                loNSDLgrid.SetRowCellValue(0, "nbfhname", SSUSerControl.ctxtfhname.Text.Trim)
                loNSDLgrid.OptionsBehavior.Editable = False
            End If
            ' For other account types, loReturnData is never assigned, and this line clears it on
            ' both paths.
            loReturnData = Nothing
        Catch ex As Exception
            ' Errors from the query or the grid writes are routed to HandleException, and
            ' validation continues without cancelling.
            HandleException(ex, Nothing)
        End Try
    End Sub

End Class

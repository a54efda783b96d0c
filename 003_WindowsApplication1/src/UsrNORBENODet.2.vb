' Event handlers for this user control look up display names for entered codes and move the cursor
' through a fixed entry order. Each lookup handler first checks that Common.SQLDatabase.dbRecordID
' is not empty. It then queries one table through PosDataObject.PopulateWithQuery, using
' Common.con and Common.g_Tran(0), and copies the name into a read-only companion box. Focus then
' goes to the next field: profile, source branch, ICMSDST code, and team leader DST, agent,
' franchisee. Source bank branch switches to the second tab and starts the payment, cheque,
' corporate and document-proof chain. Option Compare Text makes every string comparison here
' case-insensitive.
Option Compare Text

Partial Public Class UsrNORBENODet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' The profile code is resolved to its name. Blank input clears the name box. If the query
    ''' yields no table (dt is Nothing), the name keeps its previous text.
    ''' </summary>
    Private Sub geProfileCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles geProfileCode.Validating
        Try
            ' With no record open, the handler does nothing, and the cursor follows normal tab
            ' order instead of the chain.
            If Common.SQLDatabase.dbRecordID = "" Then
                Exit Sub
            End If
            Dim sqlQuery As String = ""
            Dim dt As DataTable
            Dim ErrorMessage As String = ""
            If ((geProfileCode).Text <> "") Then
                sqlQuery = ""
                sqlQuery += ""
                ' Single quotes are doubled so they stay inside the SQL literal; for example, A'B
                ' is sent as 'A''B'.
                sqlQuery += " Select ProfileName  from Profile Where ProfileCode='" & Replace(geProfileCode.Text, "'", "''") & "'"
                dt = PosDataObject.PopulateWithQuery(sqlQuery, Common.servername, Common.con, Common.g_Tran(0), ErrorMessage, Nothing)
                If Not dt Is Nothing Then
                    ' With no match, the name box is cleared, and the cursor still moves
                    ' on.
                    If dt.Rows.Count > 0 Then
                        ctxtProfileName.Text = dt.Rows(0)("ProfileName").ToString()
                    Else
                        ctxtProfileName.Text = ""
                    End If
                End If
            Else
                ctxtProfileName.Text = ""
            End If
            geSourceBranch.Focus()
        Catch ex As Exception
            Common.ShowErrorMessage(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the profile handler, a blank code or an unknown code leaves the old branch name in
    ''' place. Focus always continues, onto the second tab page, because payment mode lives there.
    ''' </summary>
    Private Sub geSourceBankBranch_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles geSourceBankBranch.Validating
        Try
            If Common.SQLDatabase.dbRecordID = "" Then
                Exit Sub
            End If
            Dim sqlQuery As String = ""
            Dim dt As DataTable
            Dim ErrorMessage As String = ""
            If ((geSourceBankBranch).Text <> "") Then
                sqlQuery = ""
                sqlQuery += ""
                sqlQuery += " Select BankBranchName  from BankBranch Where BankBranchCode='" & Replace(geSourceBankBranch.Text, "'", "''") & "'"
                dt = PosDataObject.PopulateWithQuery(sqlQuery, Common.servername, Common.con, Common.g_Tran(0), ErrorMessage, Nothing)
                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        ctxtSourceBankBranchName.Text = dt.Rows(0)("BankBranchName").ToString()
                    End If
                End If
            End If
            tabNORBENOSpecific.SelectedTabPage = tabPage2
            ccboPayMentMode.Focus()

        Catch ex As Exception
            Common.ShowErrorMessage(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' An unknown branch code exits before geICMSDSTCode.Focus(). The cursor is not forced onward,
    ''' but e.Cancel is never set, so leaving the field is still allowed.
    ''' </summary>
    Private Sub geSourceBranch_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles geSourceBranch.Validating
        Try
            If Common.SQLDatabase.dbRecordID = "" Then
                Exit Sub
            End If
            Dim sqlQuery As String = ""
            Dim dt As DataTable
            Dim ErrorMessage As String = ""
            If ((geSourceBranch).Text <> "") Then
                sqlQuery = ""
                sqlQuery += ""
                sqlQuery += " Select BranchName  from Branch Where BranchCode='" & Replace(geSourceBranch.Text, "'", "''") & "'"
                dt = PosDataObject.PopulateWithQuery(sqlQuery, Common.servername, Common.con, Common.g_Tran(0), ErrorMessage, Nothing)
                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        ctxtSourceBranchName.Text = dt.Rows(0)("BranchName").ToString()
                    Else
                        Exit Sub
                    End If
                End If
            End If
            geICMSDSTCode.Focus()
        Catch ex As Exception
            Common.ShowErrorMessage(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' This is the same lookup pattern against Agent. A match, or a blank code, sends the cursor to
    ''' geFranchiseeCode. An unknown code stops the chain here.
    ''' </summary>
    Private Sub geTeamLeaderAgentCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles geTeamLeaderAgentCode.Validating
        Try
            If Common.SQLDatabase.dbRecordID = "" Then
                Exit Sub
            End If
            Dim sqlQuery As String = ""
            Dim dt As DataTable
            Dim ErrorMessage As String = ""
            If ((geTeamLeaderAgentCode).Text <> "") Then
                sqlQuery = ""
                sqlQuery += ""
                sqlQuery += " Select AgentName  from Agent Where AgentCode='" & Replace(geTeamLeaderAgentCode.Text, "'", "''") & "'"
                dt = PosDataObject.PopulateWithQuery(sqlQuery, Common.servername, Common.con, Common.g_Tran(0), ErrorMessage, Nothing)
                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        ctxtTeamLeaderAgentName.Text = dt.Rows(0)("AgentName").ToString()
                    Else
                        Exit Sub
                    End If
                End If
            End If
            geFranchiseeCode.Focus()
        Catch ex As Exception
            Common.ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The team leader DST code is also looked up in the Agent table by AgentCode. It precedes
    ''' geTeamLeaderAgentCode in the entry order.
    ''' </summary>
    Private Sub geTeamLeaderDSTCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles geTeamLeaderDSTCode.Validating
        Try
            If Common.SQLDatabase.dbRecordID = "" Then
                Exit Sub
            End If
            Dim sqlQuery As String = ""
            Dim dt As DataTable
            Dim ErrorMessage As String = ""
            If ((geTeamLeaderDSTCode).Text <> "") Then
                sqlQuery = ""
                sqlQuery += ""
                sqlQuery += " Select AgentName  from Agent Where AgentCode='" & Replace(geTeamLeaderDSTCode.Text, "'", "''") & "'"
                dt = PosDataObject.PopulateWithQuery(sqlQuery, Common.servername, Common.con, Common.g_Tran(0), ErrorMessage, Nothing)
                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        ctxtTeamLeaderDSTName.Text = dt.Rows(0)("AgentName").ToString()
                    Else
                        Exit Sub
                    End If
                End If
            End If
            geTeamLeaderAgentCode.Focus()
        Catch ex As Exception
            Common.ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' When the user moves off the ProofName column of the focused row, the matching ProofCode is
    ''' written into that row. The user picks by name, and the code is filled in from the proof
    ''' table.
    ''' </summary>
    Private Sub grvwidbidocumentproof_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwidbidocumentproof.FocusedColumnChanged
        Try
            If Common.SQLDatabase.dbRecordID = "" Then
                Exit Sub
            End If
            ' DevExpress uses negative row handles for special rows such as the new-item row and
            ' group rows, so no lookup happens for them.
            If grvwidbidocumentproof.FocusedRowHandle < 0 Then Exit Sub
            Dim sqlQuery As String = ""
            Dim dt As DataTable
            Dim ErrorMessage As String = ""
            ' PrevFocusedColumn is Nothing when no column was focused before, so that case is
            ' skipped.
            If e.PrevFocusedColumn IsNot Nothing AndAlso e.PrevFocusedColumn.FieldName = "ProofName" Then
                sqlQuery = ""
                sqlQuery += ""
                ' A DBNull cell converts to an empty string, so the query then searches for an
                ' empty proof name.
                sqlQuery += " Select ProofCode from proof Where proofname='" & Replace(grvwidbidocumentproof.GetRowCellValue(grvwidbidocumentproof.FocusedRowHandle, "ProofName").ToString(), "'", "''") & "'"
                dt = PosDataObject.PopulateWithQuery(sqlQuery, Common.servername, Common.con, Common.g_Tran(0), ErrorMessage, Nothing)
                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        ' If no proof has that name, any ProofCode already in the row is kept.
                        grvwidbidocumentproof.SetRowCellValue(grvwidbidocumentproof.FocusedRowHandle, "ProofCode", dt.Rows(0)("ProofCode"))
                    End If
                End If
            End If
        Catch ex As Exception
            Common.ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A blank row is appended only when the last row is being validated and its second column has
    ''' content. This lets the grid grow one row at a time.
    ''' </summary>
    Private Sub grvwidbidocumentproof_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grvwidbidocumentproof.ValidateRow
        Try
            If Common.SQLDatabase.dbRecordID = "" Then
                Exit Sub
            End If
            If grConDocumentProof.DataSource Is Nothing Then Exit Sub
            Dim rowHandle As Integer = grvwidbidocumentproof.FocusedRowHandle
            ' Only the last row passes this check. For example, with RowCount 3, handle 2
            ' continues and handle 1 exits.
            If rowHandle < grvwidbidocumentproof.RowCount - 1 Then Exit Sub
            ' Columns(1) is the second column in the view's Columns collection, which may differ
            ' from the on-screen order.
            If grvwidbidocumentproof.GetRowCellValue(rowHandle, grvwidbidocumentproof.Columns(1).FieldName).ToString().Trim() <> "" Then
                ' AddNewRow is called late-bound through sender, which is the view raising this
                ' event.
                sender.AddNewRow()
                grvwidbidocumentproof.UpdateCurrentRow()
            End If
        Catch ex As Exception
            Common.ShowErrorMessage(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' The handlers from here to the end only chain focus. The order is payment mode, cheque
    ''' number, cheque date, amount, drawn-on bank, account number, corporate name, corporate
    ''' address, and finally the proof grid.
    ''' </summary>
    Private Sub ccboPayMentMode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ccboPayMentMode.Validating
        ctxtidbichqno.Focus()
    End Sub

    Private Sub ctxtidbichqno_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtidbichqno.Validating
        ' Each time the cheque number is validated, the cheque date is overwritten with today's
        ' date in dd/MM/yyyy form, replacing whatever was entered before.
        ddpidbichequedate.Text = Format(Now(), "dd/MM/yyyy")
        ddpidbichequedate.Focus()
    End Sub

    Private Sub ddpidbichequedate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpidbichequedate.Validating
        ntxtidbichqamount.Focus()
    End Sub

    Private Sub ntxtidbichqamount_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ntxtidbichqamount.Validating
        ctxtDrawnonBank.Focus()
    End Sub

    ''' <summary>
    ''' The account number is reached from ctxtDrawnonBank below, even though its handler appears
    ''' earlier in the file.
    ''' </summary>
    Private Sub ctxtidbiaccountno_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtidbiaccountno.Validating
        ctxtCorporateName.Focus()
    End Sub

    Private Sub ctxtDrawnonBank_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtDrawnonBank.Validating
        ctxtidbiaccountno.Focus()
    End Sub

    Private Sub ctxtCorporateName_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtCorporateName.Validating
        ctxtCorporateAddress.Focus()
    End Sub

    Private Sub ctxtCorporateAddress_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtCorporateAddress.Validating
        ' The corporate address is the last field of the chain, so focus moves into the
        ' document-proof grid.
        grConDocumentProof.Focus()
    End Sub
End Class

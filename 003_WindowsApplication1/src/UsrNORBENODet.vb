' Fills in names for the code fields on the control. Each Validating handler runs only when the
' global company name is set. It looks up the typed code through GetAnyTable, copies a name column
' from the first row into the paired text box and moves focus on, which makes chains such as ICMS
' DST to agent to dealer to access branch to team leader, and bank DST to DSA to profile. The grid
' KeyDown handler lets F2 in the vcdrtxt column pick a value from frmCommonSearch. Option Compare
' Text makes this file's string comparisons, such as the company name and field name tests,
' case-insensitive.
Option Compare Text
Imports System.ComponentModel
Partial Public Class UsrNORBENODet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Only F2, pressed while the focused column is vcdrtxt, opens the search; every other key or
    ''' column passes through without effect.
    ''' </summary>
    Private Sub grConDocumentProof_KeyDown(sender As Object, e As KeyEventArgs) Handles grConDocumentProof.KeyDown
        Try
            Dim pcfrmCommonSearch As frmCommonSearch = Nothing
            ' With no company name the handler stops before opening any dialog. The search form is
            ' created only when F2 opens the dialog.
            If gstrCompanyName = "" Then
                Exit Sub
            End If
            If grvwidbidocumentproof.FocusedColumn.FieldName = "vcdrtxt" Then
                If e.KeyCode = Keys.F2 Then
                    ' The global query name is set before the search form is constructed and
                    ' cleared as soon as the dialog closes, so it holds "Document Proofs" only
                    ' while this search runs.
                    gstrSQLQuery = "Document Proofs"
                    pcfrmCommonSearch = New frmCommonSearch
                    ' Using disposes the form only after its result string has been read.
                    Using pcfrmCommonSearch
                        Dim pcResult As DialogResult = pcfrmCommonSearch.ShowDialog(Me)
                        gstrSQLQuery = ""
                        ' An empty result string leaves the cell unchanged.
                        If pcfrmCommonSearch.pcSearchRetString <> "" Then
                            ' Only the first |-separated field is kept: a result of "A|B" writes
                            ' "A" to the focused row's vcdrtxt cell, and a result with no | is
                            ' written whole.
                            Dim pccol() As String = Split(pcfrmCommonSearch.pcSearchRetString, "|")
                            grvwidbidocumentproof.SetRowCellValue(grvwidbidocumentproof.FocusedRowHandle, "vcdrtxt", pccol(0).ToString)
                        End If
                    End Using
                End If
            End If
        Catch pcexp As Exception
            ' Errors are logged and not rethrown, so the key press ends quietly.
            CommonModule.LogException(pcexp, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The agent lookup accepts a dstcode in either the AGENT or the Auto Agent category; Cancel is
    ''' never set, so a failed lookup never keeps focus in the editor.
    ''' </summary>
    Private Sub geAgentCode_Validating(sender As Object, e As CancelEventArgs) Handles geAgentCode.Validating
        Try
            If gstrCompanyName = "" Then
                ' Returning here also skips the focus move at the end of the handler.
                Exit Sub
            End If
            Dim pcSQL As String = ""
            Dim pcMessage As String = ""
            Dim pcTable As DataTable
            If geAgentCode.Text <> "" Then
                pcSQL = ""
                pcSQL = pcSQL & " Select * from dsttable where (dstcategory = 'AGENT' or dstcategory='Auto Agent') "
                ' Single quotes in the typed code are doubled so the value stays inside the SQL
                ' string literal; for O'B the clause becomes dstcode = 'O''B'.
                pcSQL = pcSQL & " and dstcode = '" & Replace(geAgentCode.Text, "'", "''") & "'"
                ' The query runs against the first configured database name; pcMessage is passed
                ' in but not read afterwards.
                pcTable = GetAnyTable(pcSQL, gstrServerName, gstrServerPwd, gstrDatabaseName(0), pcMessage, Nothing)
                If pcTable IsNot Nothing Then
                    ' When no row matches, the agent name box keeps whatever text it held before.
                    If pcTable.Rows.Count > 0 Then
                        ctxtidbiagentname.Text = pcTable.Rows(0)("dstname").ToString
                    End If
                End If
            End If
            ' Focus moves on whether the code was blank, matched or unmatched; an exception in the
            ' lookup skips this move because control jumps to the catch.
            geDealerCode.Focus()
        Catch pcexp As Exception
            ' Lookup failures are logged and swallowed, leaving the name box untouched.
            CommonModule.LogException(pcexp, Nothing)
        End Try
    End Sub

    Private Sub geAccessBranch_Validating(sender As Object, e As CancelEventArgs) Handles geAccessBranch.Validating
        Try
            If gstrCompanyName = "" Then
                Exit Sub
            End If
            Dim pcSQL As String = ""
            Dim pcMessage As String = ""
            Dim pcTable As DataTable
            If geAccessBranch.Text <> "" Then
                pcSQL = ""
                pcSQL = pcSQL & " Select * from branchinfo "
                pcSQL = pcSQL & " where branchcode = '" & Replace(geAccessBranch.Text, "'", "''") & "'"
                pcTable = GetAnyTable(pcSQL, gstrServerName, gstrServerPwd, gstrDatabaseName(0), pcMessage, Nothing)
                If pcTable IsNot Nothing Then
                    ' Only the first row's branchname is used if several rows share the code.
                    If pcTable.Rows.Count > 0 Then ctxtAccessBranch.Text = pcTable.Rows(0)("branchname").ToString
                End If
            End If
            geTeamLeaderDSTCode.Focus()
        Catch pcexp As Exception
            CommonModule.LogException(pcexp, Nothing)
        End Try
    End Sub

    Private Sub geBankDSTCode_Validating(sender As Object, e As CancelEventArgs) Handles geBankDSTCode.Validating
        Try
            If gstrCompanyName = "" Then
                Exit Sub
            End If
            Dim pcSQL As String = ""
            Dim pcMessage As String = ""
            Dim pcTable As DataTable
            If geBankDSTCode.Text <> "" Then
                pcSQL = ""
                ' No category filter here, so any dsttable row with this dstcode supplies the
                ' name.
                pcSQL = pcSQL & " Select * from dsttable "
                pcSQL = pcSQL & " where dstcode = '" & Replace(geBankDSTCode.Text, "'", "''") & "'"
                pcTable = GetAnyTable(pcSQL, gstrServerName, gstrServerPwd, gstrDatabaseName(0), pcMessage, Nothing)
                If pcTable IsNot Nothing Then
                    If pcTable.Rows.Count > 0 Then ctxtBankDSTName.Text = pcTable.Rows(0)("dstname").ToString
                End If
            End If
            geDSACode.Focus()
        Catch pcexp As Exception
            CommonModule.LogException(pcexp, Nothing)
        End Try
    End Sub

    Private Sub geDealerCode_Validating(sender As Object, e As CancelEventArgs) Handles geDealerCode.Validating
        Try
            If gstrCompanyName = "" Then
                Exit Sub
            End If
            Dim pcSQL As String = ""
            Dim pcMessage As String = ""
            Dim pcTable As DataTable
            If geDealerCode.Text <> "" Then
                pcSQL = ""
                ' Only rows in the DEALER category count, so a code that exists only as an agent
                ' finds no name here.
                pcSQL = pcSQL & " Select * from dsttable where dstcategory = 'DEALER' "
                pcSQL = pcSQL & " and dstcode = '" & Replace(geDealerCode.Text, "'", "''") & "'"
                pcTable = GetAnyTable(pcSQL, gstrServerName, gstrServerPwd, gstrDatabaseName(0), pcMessage, Nothing)
                If pcTable IsNot Nothing Then
                    If pcTable.Rows.Count > 0 Then ctxtDealerName.Text = pcTable.Rows(0)("dstname").ToString
                End If
            End If
            geAccessBranch.Focus()
        Catch pcexp As Exception
            CommonModule.LogException(pcexp, Nothing)
        End Try
    End Sub

    Private Sub geDSACode_Validating(sender As Object, e As CancelEventArgs) Handles geDSACode.Validating
        Try
            If gstrCompanyName = "" Then
                Exit Sub
            End If
            Dim pcSQL As String = ""
            Dim pcMessage As String = ""
            Dim pcTable As DataTable
            If geDSACode.Text <> "" Then
                pcSQL = ""
                pcSQL = pcSQL & " Select * from DSTABLE where DSTCATEGORY='FDSA' "
                ' The DSA lookup matches the typed code against CustomerID, not dstcode, within
                ' the FDSA category, and reads the name from DSTNAME.
                pcSQL = pcSQL & " And CustomerID='" & Replace(geDSACode.Text, "'", "''") & "' "
                pcTable = GetAnyTable(pcSQL, gstrServerName, gstrServerPwd, gstrDatabaseName(0), pcMessage, Nothing)
                If pcTable IsNot Nothing Then
                    If pcTable.Rows.Count > 0 Then ctxtDSAName.Text = pcTable.Rows(0)("DSTNAME").ToString
                End If
            End If
            geProfileCode.Focus()
        Catch pcexp As Exception
            CommonModule.LogException(pcexp, Nothing)
        End Try
    End Sub

    Private Sub geFranchiseeCode_Validating(sender As Object, e As CancelEventArgs) Handles geFranchiseeCode.Validating
        Try
            If gstrCompanyName = "" Then
                Exit Sub
            End If
            Dim pcSQL As String = ""
            Dim pcMessage As String = ""
            Dim pcTable As DataTable
            If geFranchiseeCode.Text <> "" Then
                pcSQL = ""
                pcSQL = pcSQL & " Select * from franchisee_details "
                ' Franchisee names come from franchisee_details rather than dsttable.
                pcSQL = pcSQL & " where franchisee_code='" & Replace(geFranchiseeCode.Text, "'", "''") & "' "
                pcTable = GetAnyTable(pcSQL, gstrServerName, gstrServerPwd, gstrDatabaseName(0), pcMessage, Nothing)
                If pcTable IsNot Nothing Then
                    If pcTable.Rows.Count > 0 Then ctxtFranchiseeName.Text = pcTable.Rows(0)("franchisee_name").ToString
                End If
            End If
            ' Focus moves on to the source bank branch editor even when the lookup found nothing.
            geSourceBankBranch.Focus()
        Catch pcexp As Exception
            CommonModule.LogException(pcexp, Nothing)
        End Try
    End Sub

    Private Sub geICMSDSTCode_Validating(sender As Object, e As CancelEventArgs) Handles geICMSDSTCode.Validating
        Try
            If gstrCompanyName = "" Then
                Exit Sub
            End If
            Dim pcSQL As String = ""
            Dim pcMessage As String = ""
            Dim pcTable As DataTable
            If geICMSDSTCode.Text <> "" Then
                pcSQL = ""
                ' As with the bank DST lookup, any category matches.
                pcSQL = pcSQL & " Select * from dsttable "
                pcSQL = pcSQL & " where dstcode = '" & Replace(geICMSDSTCode.Text, "'", "''") & "'"
                pcTable = GetAnyTable(pcSQL, gstrServerName, gstrServerPwd, gstrDatabaseName(0), pcMessage, Nothing)
                If pcTable IsNot Nothing Then
                    If pcTable.Rows.Count > 0 Then ctxtICMSDSTName.Text = pcTable.Rows(0)("dstname").ToString
                End If
            End If
            ' Moving focus to the agent editor fires that editor's handler next when it loses
            ' focus, continuing the chain toward dealer and access branch.
            geAgentCode.Focus()
        Catch pcexp As Exception
            CommonModule.LogException(pcexp, Nothing)
        End Try
    End Sub

End Class

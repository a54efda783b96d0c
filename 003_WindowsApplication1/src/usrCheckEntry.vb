' Builds and drives a DevExpress grid of check entries whose fixed rows are labelled poaacctref,
' proxyacctref, margareacode and, when the scheme-code box is ticked, Scheme Code.
' SetStockHoldetails is the entry point: it loads ccmchkentry, calls SetRepoGridLookupEdit three
' times to fill the lookup editors from COMMCL and FDCCMISDRMAS, binds the grid, then adds and
' seeds the labelled rows. The grid event handlers then read flags and checkboxes on
' frmClmastModification to lock or unlock cells and to fill derived cells. Option Compare Text
' makes every string = and Select Case in this class case-insensitive, so "scheme code" matches
' "Scheme Code" and "true" matches "True".
Option Compare Text
Imports System.ComponentModel
Imports CCMSubs.DatabaseHelper
Imports DevExpress.XtraEditors.Repository
Public Class usrCheckEntry
    ''' <summary>
    ''' Used only by GetCMISDPID and GetCMISDPNAME to read the first column of a single-value query
    ''' through GetRecord.
    ''' </summary>
    Dim cls As clsValidate = New clsValidate()
    ''' <summary>
    ''' Each of the three lookup editors is created once per control and reconfigured in place by
    ''' SetRepoGridLookupEdit, so a column keeps the same editor instance when its list is reloaded.
    ''' </summary>
    Dim repluparticulars As RepositoryItemGridLookUpEdit = New RepositoryItemGridLookUpEdit()
    Dim repluparticularsFMISDP As RepositoryItemGridLookUpEdit = New RepositoryItemGridLookUpEdit()
    Dim replookupCMISDP As RepositoryItemGridLookUpEdit = New RepositoryItemGridLookUpEdit()
    ''' <summary>
    ''' Chooses one of three lookup editors by name, loads its list, and attaches it to a grid
    ''' column. An unknown name does nothing. If the query returns no rows, the editor keeps its
    ''' earlier data source and no column assignment is made.
    ''' </summary>
    Public Sub SetRepoGridLookupEdit(ByRef Repositoryname As String, ByRef lcfirmcode As String, ByRef lncomclno As Integer)
        Dim dt As DataTable
        Dim tsql = ""
        Dim errMsg As String = ""
        Dim Masters As String = ""

        Dim rowIndex As Integer = 0
        Try
            Select Case Repositoryname
                Case "bdparticulars"
                    dt = Nothing
                    tsql = ""
                    tsql &= "select distinct COMM_NAME as ""bdname"",comp_no as bdproductid,productcd as bdproductcd"
                    tsql &= " from COMMCL"
                    tsql &= " where comp_no= " & lncomclno
                    tsql &= " and firm_code = '" & lcfirmcode & "' "
                    ' The same SQL runs twice: once here to test for rows, and again through
                    ' executeSQLds to supply the editor's data source.
                    dt = DataRM.executeSQLdt(tsql, AgentCode, Constype, ConLevel(0), errMsg, Nothing)
                    If dt IsNot Nothing Then
                        If dt.Rows.Count > 0 Then
                            With repluparticulars
                                .DataSource = executeSQLds(tsql, Nothing)
                                .DisplayMember = "bdname"
                                ' The value member is the product code while the display member is
                                ' the name, so the kocamount cell stores bdproductcd and shows
                                ' bdname.
                                .ValueMember = "bdproductcd"
                                .ShowPopupShadow = False
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            ' SetStockHoldetails later also assigns this same editor to the acca
                            ' column, so both columns share one list.
                            grvwsslcheckentry.Columns("kocamount").ColumnEdit = repluparticulars
                        End If
                    End If
                Case "FMISDPparticulars"
                    dt = Nothing
                    tsql = ""
                    tsql &= "select distinct COMM_NAME as ""bdname"",comp_no as bdproductid,productcd as bdproductcd"
                    tsql &= " from COMMCL"
                    tsql &= " where comp_no= " & lncomclno
                    tsql &= " and firm_code = '" & lcfirmcode & "' "
                    dt = DataRM.executeSQLdt(tsql, AgentCode, Constype, ConLevel(0), errMsg, Nothing)
                    If dt IsNot Nothing Then
                        If dt.Rows.Count > 0 Then
                            With repluparticularsFMISDP
                                .DataSource = executeSQLds(tsql, Nothing)
                                .DisplayMember = "bdname"
                                ' Here the name is both the value and the display member, so
                                ' KocReason stores the name text itself rather than a code.
                                .ValueMember = "bdname"
                                .ShowPopupShadow = False
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            grvwsslcheckentry.Columns("KocReason").ColumnEdit = repluparticularsFMISDP
                        End If
                    End If
                Case "CMISDPmasters"
                    dt = Nothing
                    tsql = ""
                    tsql &= "Select cmisdp_mast_id,cmisdp_name,comp_no,firm_code from FDCCMISDRMAS "
                    tsql &= " where (firm_code = '" & lcfirmcode & "')"
                    tsql &= ""
                    tsql &= ""
                    tsql &= ""
                    ' At agent level the list is narrowed to the current agent code. Both branches
                    ' add the same BRANCH_CODE and CL_CODE filters, which GetCMISDPID repeats so
                    ' its id lookup searches the same set this list offers.
                    If Clientlevel = Taglevels.AGENTLEVEL Then
                        tsql &= " AND AGENT_CODE='" & AgentCode.Trim() & "' "
                        tsql &= " AND BRANCH_CODE='000'"
                        tsql &= " AND CL_CODE ='000'"
                    Else
                        tsql &= " AND BRANCH_CODE='000'"
                        tsql &= " AND CL_CODE ='000'"
                    End If
                    dt = DataRM.executeSQLdt(tsql, AgentCode, Constype, ConLevel(0), errMsg, Nothing)
                    If dt IsNot Nothing Then
                        If dt.Rows.Count > 0 Then
                            With replookupCMISDP
                                .DataSource = executeSQLds(tsql, Nothing)
                                .DisplayMember = "cmisdp_name"
                                ' The Fmisdpidno cell holds cmisdp_name. The matching id is
                                ' written to Cmisdpidno by GetCMISDPID when focus leaves that
                                ' column.
                                .ValueMember = "cmisdp_name"
                                .ShowPopupShadow = False
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            grvwsslcheckentry.Columns("Fmisdpidno").ColumnEdit = replookupCMISDP
                        End If
                    End If
            End Select
        Catch ex As Exception
            ' Any failure is only logged, so an editor may be left partly configured or
            ' unattached.
            ErrorLog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Converts a cmisdp name picked in the Fmisdpidno lookup into its cmisdp_mast_id, using the
    ''' same firm, agent, branch and client filters as the CMISDPmasters list.
    ''' </summary>
    Private Function GetCMISDPID(ByVal CmisdpName As String) As String
        Dim tsql As String = ""
        Dim response As String = ""
        tsql = ""
        tsql &= "Select cmisdp_mast_id from FDCCMISDRMAS "
        tsql &= " where (firm_code = '" & frmClmastModification.CurrentFirmNumber & "')"
        tsql &= ""
        tsql &= ""
        tsql &= ""
        If Clientlevel = Taglevels.AGENTLEVEL Then
            tsql &= " AND AGENT_CODE='" & AgentCode.Trim() & "' "
            tsql &= " AND BRANCH_CODE='000'"
            tsql &= " AND CL_CODE ='000'"
        Else
            tsql &= " AND BRANCH_CODE='000'"
            tsql &= " AND CL_CODE ='000'"
        End If
        ' Doubling single quotes keeps names with apostrophes matchable; a name like O'Neil
        ' becomes 'O''Neil' inside the literal.
        tsql &= " and (cmisdp_name='" & CmisdpName.Replace("'", "''") & "')"
        ' Index 0 asks GetRecord for the first column, the only one selected.
        response = cls.GetRecord(tsql, 0)
        Return response
    End Function
    ''' <summary>
    ''' Reverse of GetCMISDPID: maps a numeric id to its name, filtered by firm only, without the
    ''' agent, branch or client filters.
    ''' </summary>
    Private Function GetCMISDPNAME(ByVal cmisdpid As String) As String
        Dim tsql As String = ""
        Dim response As String = ""
        tsql = ""
        tsql = ""
        tsql &= "Select cmisdp_name from FDCCMISDRMAS "
        tsql &= " where (firm_code = '" & frmClmastModification.CurrentFirmNumber & "')"
        Dim mastId As Long
        ' A null or non-integer id returns the empty response without querying. For example " 42 "
        ' trims to 42 and is looked up, while "4.2" or "abc" return "".
        If cmisdpid Is Nothing OrElse Not Long.TryParse(cmisdpid.Trim(), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, mastId) Then
            Return response
        End If
        ' The id is emitted from the parsed Long in invariant culture, so the SQL gets plain
        ' digits such as 42 with no group separators.
        tsql &= " and cmisdp_mast_id=" & mastId.ToString(Globalization.CultureInfo.InvariantCulture) & ""
        tsql &= ""
        response = cls.GetRecord(tsql, 0)
        Return response
    End Function
    ''' <summary>
    ''' Entry point that fills the grid. It runs only when UserRights(16) equals "True", compared
    ''' case-insensitively.
    ''' </summary>
    Public Sub SetStockHoldetails()
        Dim dt As DataTable
        Dim errmsg As String = ""
        Dim sql As String = ""
        Dim rowi As Integer = 2
        Try
            If (UserRights(16) = "True") Then
                sql = ""
                sql &= "Select * from ccmchkentry  "
                sql &= ""
                sql &= ""
                dt = DataRM.executeSQLdt(sql, AgentCode, Constype, ConLevel(0), errmsg, Nothing)
                If (UserRights(16) = "True") Then
                    Dim repfill As String
                    repfill = "bdparticulars"
                    ' The lookup editors are loaded before the grid is bound and before column
                    ' editors are assigned below, so the columns receive editors that already hold
                    ' data.
                    SetRepoGridLookupEdit(repfill, frmClmastModification.CurrentFirmNumber, frmClmastModification.CurrentCommonClientNumber)
                    repfill = "FMISDPparticulars"
                    SetRepoGridLookupEdit(repfill, frmClmastModification.CurrentFirmNumber, frmClmastModification.CurrentCommonClientNumber)
                    repfill = "CMISDPmasters"
                    SetRepoGridLookupEdit(repfill, frmClmastModification.CurrentFirmNumber, frmClmastModification.CurrentCommonClientNumber)
                    ' The grid binds to the view of every ccmchkentry row; rows added next go into
                    ' that same table.
                    grconsslcheckentry.DataSource = dt.DefaultView
                    grvwsslcheckentry.OptionsBehavior.Editable = True
                    With grvwsslcheckentry
                        ' The acca column reuses the bdparticulars editor, so acca shows product
                        ' names from COMMCL.
                        .Columns("acca").ColumnEdit = repluparticulars
                        .Columns("KocReason").ColumnEdit = repluparticularsFMISDP
                        .Columns("Fmisdpidno").ColumnEdit = replookupCMISDP
                    End With
                    ' rowi is the last row index, not a count. The loop adds rowi + 1 rows: three
                    ' normally, or four with the scheme-code row.
                    If (frmClmastModification.chkSchemecode.Checked) Then
                        rowi = 3
                    Else
                        rowi = 2
                    End If
                    For rcfin As Integer = 0 To rowi
                        grvwsslcheckentry.AddNewRow()
                    Next
                End If
                ' Labels are written to row handles 0 to 2 (and 3), so they land on the first
                ' visible rows of the view. The focus handlers depend on these exact EntryNo
                ' strings.
                grvwsslcheckentry.SetRowCellValue(0, "EntryNo", "poaacctref")
                grvwsslcheckentry.SetRowCellValue(1, "EntryNo", "proxyacctref")
                grvwsslcheckentry.SetRowCellValue(2, "EntryNo", "margareacode")
                If (frmClmastModification.chkSchemecode.Checked) Then
                    grvwsslcheckentry.SetRowCellValue(3, "EntryNo", "Scheme Code")
                End If
                ' Every labelled row gets the same defaults: kocsslno 0, empty lookup cells, and
                ' chknewentry "F".
                For rowcount As Integer = 0 To rowi
                    grvwsslcheckentry.SetRowCellValue(rowcount, "kocsslno", 0)
                    grvwsslcheckentry.SetRowCellValue(rowcount, "kocchequeslno", "1900-01-01")
                    grvwsslcheckentry.SetRowCellValue(rowcount, "bdproductcd", "")
                    grvwsslcheckentry.SetRowCellValue(rowcount, "kocamount", "")
                    grvwsslcheckentry.SetRowCellValue(rowcount, "acca", "")
                    grvwsslcheckentry.SetRowCellValue(rowcount, "KocReason", "")
                    grvwsslcheckentry.SetRowCellValue(rowcount, "Fmisdpidno", "")
                    grvwsslcheckentry.SetRowCellValue(rowcount, "Cmisdpidno", "")
                    grvwsslcheckentry.SetRowCellValue(rowcount, "chknewentry", "F")
                Next
                grvwsslcheckentry.OptionsBehavior.Editable = True
            End If
        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Acts on the column that just lost focus. It validates the scheme-code number, or fills the
    ''' id and name cells derived from the lookups.
    ''' </summary>
    Private Sub grvwsslcheckentry_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwsslcheckentry.FocusedColumnChanged
        Dim fidex As Integer = -1
        fidex = grvwsslcheckentry.FocusedRowHandle
        Try
            ' A negative handle means no data row is focused, so there is nothing to validate.
            If (fidex < 0) Then
                Exit Sub
            End If

            If (e.PrevFocusedColumn.FieldName = "kocsslno") Then
                ' Validation applies only on the Scheme Code row while the scheme-code box is
                ' ticked. Val takes the leading number, so "12abc" is checked as 12.
                If (frmClmastModification.chkSchemecode.Checked And grvwsslcheckentry.GetRowCellValue(fidex, "EntryNo") = "Scheme Code") Then
                    If Not frmClmastModification.checkstockmarginmoneymod(frmClmastModification.lousrOtherDetails.ctxtSchemeCode.Text.Trim, frmClmastModification.CurrentFirmNumber, Val(grvwsslcheckentry.GetRowCellValue(fidex, "kocsslno"))) Then
                        grvwsslcheckentry.SetRowCellValue(fidex, "kocsslno", 0)

                        Dim rowindex = grvwsslcheckentry.GetFocusedRow()
                        ' A rejected value is reset to 0 and focus is sent back to kocsslno, so
                        ' the user stays on that cell.
                        grvwsslcheckentry.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    End If
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "Fmisdpidno" Then
                Dim lsCMISdpno As String = ""
                ' The cell holds the cmisdp name, because the lookup's value member is the name.
                ' The id found for it goes into Cmisdpidno.
                lsCMISdpno = grvwsslcheckentry.GetRowCellValue(fidex, "Fmisdpidno").ToString()
                grvwsslcheckentry.SetRowCellValue(fidex, "Cmisdpidno", GetCMISDPID(lsCMISdpno))
            ElseIf e.PrevFocusedColumn.FieldName = "kocamount" Then
                ' The kocamount value is treated as a numeric cmisdp id. Anything that does not
                ' parse as an integer writes an empty string into acca.
                grvwsslcheckentry.SetRowCellValue(fidex, "acca", GetCMISDPNAME(grvwsslcheckentry.GetRowCellValue(fidex, "kocamount").ToString()))
            End If
        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Decides whether a cell editor may open, and may prefill kocsslno with the account's
    ''' TRADINGCODE.
    ''' </summary>
    Private Sub grvwsslcheckentry_ShowingEditor(sender As Object, e As CancelEventArgs) Handles grvwsslcheckentry.ShowingEditor
        Dim rowhandlei As Integer = -1
        Dim orderrefval As String = ""
        Dim errMsg As String = ""
        Dim table As DataTable = Nothing
        Dim chkentry As Boolean = True
        rowhandlei = grvwsslcheckentry.FocusedRowHandle
        Try
            If (rowhandlei < 0) Then
                Exit Sub
            End If
            Dim lcfocusedrow As String = grvwsslcheckentry.GetRowCellValue(rowhandlei, "EntryNo").ToString().Trim()
            orderrefval = ""
            ' The ACCOUNT query runs before the row label is checked, so it is issued on every
            ' editor opening, including on rows that ignore its result.
            orderrefval &= "SELECT  * from ACCOUNT"
            orderrefval &= ""
            orderrefval &= " WHERE BRANCH_CODE = '" & frmClmastModification.CurrentBranchCode & "' AND ACCOUNT_CODE = '" & frmClmastModification.CurrentFirmNumber & "' AND"
            orderrefval &= " (FIRM_CODE='" & frmClmastModification.CurrentFirmNumber & "')"
            table = DataRM.executeSQLdt(orderrefval, AgentCode, Constype, ConLevel(0), errMsg, Nothing)
            Select Case lcfocusedrow
                Case "poaacctref"
                    ' If a POA record already exists and its check-entry flag is "F", editing is
                    ' cancelled. Otherwise, with DP details ticked, the trading code is copied in.
                    ' The proxy and margin cases below follow the same pattern with their own
                    ' flags.
                    If (frmClmastModification.poaExist And frmClmastModification.poachkentry = "F") Then
                        e.Cancel = True
                        Exit Sub
                    Else
                        If (frmClmastModification.chkDpDetails.Checked) Then
                            ' If ACCOUNT returned no rows, Rows(0) throws. The exception is
                            ' logged, and because e.Cancel stays False the editor still opens.
                            grvwsslcheckentry.SetRowCellValue(rowhandlei, "kocsslno", table.Rows(0)("TRADINGCODE").ToString().Trim())
                        End If
                    End If
                Case "proxyacctref"
                    If (frmClmastModification.proxyExist And frmClmastModification.proxychkentry = "F") Then
                        e.Cancel = True
                        Exit Sub
                    Else
                        If (frmClmastModification.chkProxyDetails.Checked) Then
                            grvwsslcheckentry.SetRowCellValue(rowhandlei, "kocsslno", table.Rows(0)("TRADINGCODE").ToString().Trim())
                        End If
                    End If
                Case "margareacode"
                    If (frmClmastModification.MarginExist And frmClmastModification.Marginchkentry = "F") Then
                        e.Cancel = True
                        Exit Sub
                    Else
                        If (frmClmastModification.chkMarginTrading.Checked) Then
                            grvwsslcheckentry.SetRowCellValue(rowhandlei, "kocsslno", table.Rows(0)("TRADINGCODE").ToString().Trim())
                        End If
                    End If
            End Select

        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Sets AllowEdit on every column according to which labelled row gets focus. These settings
    ''' and the cancellations in ShowingEditor both decide whether a cell can be edited.
    ''' </summary>
    Private Sub grvwsslcheckentry_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvwsslcheckentry.FocusedRowChanged
        Dim fidex As Integer = -1
        fidex = grvwsslcheckentry.FocusedRowHandle
        Try
            If (fidex < 0) Then
                Exit Sub
            End If
            ' A DBNull label leaves the column settings unchanged. Rows with unrecognised labels
            ' also keep whatever settings the previous row left.
            If (IsDBNull(grvwsslcheckentry.GetRowCellValue(e.FocusedRowHandle, "EntryNo"))) Then
                Exit Sub
            End If
            If (grvwsslcheckentry.GetRowCellValue(e.FocusedRowHandle, "EntryNo") = "poaacctref") Then
                If (frmClmastModification.poachkentry = "T") Then
                    ' With flag "T", every column becomes editable except kocsslno. Any other flag
                    ' value locks the whole row.
                    For i As Integer = 0 To grvwsslcheckentry.Columns.Count - 1
                        grvwsslcheckentry.Columns.Item(i).OptionsColumn.AllowEdit = True
                        ' This is repeated on every pass, but only the final state matters:
                        ' kocsslno stays read-only for this row type.
                        grvwsslcheckentry.Columns.Item("kocsslno").OptionsColumn.AllowEdit = False
                    Next
                Else
                    For i As Integer = 0 To grvwsslcheckentry.Columns.Count - 1
                        grvwsslcheckentry.Columns.Item(i).OptionsColumn.AllowEdit = False
                    Next
                End If
            ElseIf (grvwsslcheckentry.GetRowCellValue(e.FocusedRowHandle, "EntryNo") = "proxyacctref") Then
                If (frmClmastModification.proxychkentry = "T") Then
                    For i As Integer = 0 To grvwsslcheckentry.Columns.Count - 1
                        grvwsslcheckentry.Columns.Item(i).OptionsColumn.AllowEdit = True
                        grvwsslcheckentry.Columns.Item("kocsslno").OptionsColumn.AllowEdit = False
                    Next
                Else
                    For i As Integer = 0 To grvwsslcheckentry.Columns.Count - 1
                        grvwsslcheckentry.Columns.Item(i).OptionsColumn.AllowEdit = False
                    Next
                End If
            ElseIf (grvwsslcheckentry.GetRowCellValue(e.FocusedRowHandle, "EntryNo") = "margareacode") Then
                If (frmClmastModification.Marginchkentry = "T") Then
                    For i As Integer = 0 To grvwsslcheckentry.Columns.Count - 1
                        grvwsslcheckentry.Columns.Item(i).OptionsColumn.AllowEdit = True
                        grvwsslcheckentry.Columns.Item("kocsslno").OptionsColumn.AllowEdit = False
                    Next
                Else
                    For i As Integer = 0 To grvwsslcheckentry.Columns.Count - 1
                        grvwsslcheckentry.Columns.Item(i).OptionsColumn.AllowEdit = False
                    Next
                End If
            ElseIf (grvwsslcheckentry.GetRowCellValue(e.FocusedRowHandle, "EntryNo") = "Scheme Code") Then
                ' Unlike the other three rows, the Scheme Code row also unlocks kocsslno. Its
                ' value is then validated when focus leaves that column.
                If (frmClmastModification.chkSchemecode.Checked) Then
                    For i As Integer = 0 To grvwsslcheckentry.Columns.Count - 1
                        grvwsslcheckentry.Columns.Item(i).OptionsColumn.AllowEdit = True
                    Next
                Else
                    For i As Integer = 0 To grvwsslcheckentry.Columns.Count - 1
                        grvwsslcheckentry.Columns.Item(i).OptionsColumn.AllowEdit = False
                    Next
                End If
            End If

        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try
    End Sub
End Class

' Case-insensitive comparison applies to every string test in the file, so the field-name checks
' and the empty-code checks ignore letter case. The handlers fill cells of the multi-firm detail
' grid. On F2 they pick a search type and firm criteria from the focused row, show a modal common
' search dialog, and write one part of its pipe-separated result into the focused cell. The bank
' and DP firm lookups rebuild their lists on each focus from the active firms in the multi-firm
' grid. Validating the bank firm pushes the chosen firm into the bank grid and the shared client
' object.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common

Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves seven editors and chooses its search by the focused column's field name,
    ''' not by the sender, so a new column needs its own branch here.
    ''' </summary>
    Private Sub repomfdealercode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
    Handles repomfcurrdealcode.KeyDown, _
    RepoMfRelationshipCode.KeyDown, _
    repomfspancharge.KeyDown, _
    RepoMfIntroducercode.KeyDown, _
    RepoMfTeamleadercode.KeyDown, _
    RepoMfSubgroupcode.KeyDown, _
    repomfdealercode.KeyDown
        ' Created before the Try so the Finally block disposes it on every path, including the
        ' early exit below.
        Dim frm As New frmCommonSearch
        Try
            Dim rowhandle As Integer = grvwmfotherdet.FocusedRowHandle
            ' An empty code on the client object means no search is run and the grid is left
            ' unchanged.
            If objClientMaster.mcarncode = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                ' The dealer and current dealer columns share one search, filtered by the row's
                ' firm code and its upper-cased mfa_ln value.
                If grvwmfotherdet.FocusedColumn.FieldName = "mfa_dealercode" Or grvwmfotherdet.FocusedColumn.FieldName = "mfa_currdealcode" Then
                    pcSearchType = "Dealer"
                    csearchcriteria = CStr(grvwmfotherdet.GetRowCellValue(rowhandle, "mfa_firmcode"))
                    rksearchcriteria = CStr(UCase(grvwmfotherdet.GetRowCellValue(rowhandle, "mfa_ln")))
                    Dim dr As DialogResult = frm.ShowDialog(Me)
                    ' The search type is cleared once the modal dialog closes, so a later dialog
                    ' opened elsewhere does not inherit it.
                    pcSearchType = ""
                    If frm.pcSearchRetString <> "" Then
                        ' The result is split on the pipe and the second part is stored. For
                        ' example, "D01|John" writes "John". A result without a pipe makes index 1
                        ' throw, which is caught and logged, and the cell is not changed.
                        Dim lcsearch() As String = Split(frm.pcSearchRetString, "|")
                        grvwmfotherdet.SetRowCellValue(rowhandle, grvwmfotherdet.FocusedColumn.FieldName, lcsearch(1).ToString)
                    End If
                ElseIf grvwmfotherdet.FocusedColumn.FieldName = "mfa_spandealer" Then
                    ' The only branch that leaves rksearchcriteria untouched yet copies the first
                    ' part of the result rather than the second.
                    pcSearchType = "Subbrok"
                    csearchcriteria = CStr(grvwmfotherdet.GetRowCellValue(rowhandle, "mfa_firmcode"))

                    Dim dr As DialogResult = frm.ShowDialog(Me)
                    pcSearchType = ""
                    If frm.pcSearchRetString <> "" Then
                        Dim lcsearch() As String = Split(frm.pcSearchRetString, "|")
                        ' "S9|Name" stores "S9" here.
                        grvwmfotherdet.SetRowCellValue(rowhandle, grvwmfotherdet.FocusedColumn.FieldName, lcsearch(0).ToString)
                    End If
                ElseIf grvwmfotherdet.FocusedColumn.FieldName = "mfa_teamleadercode" Then
                    ' Team leader, subgroup and introducer searches set only the firm criterion
                    ' and keep whatever rksearchcriteria already holds.
                    pcSearchType = "TeamLeaderCodeMutuals"
                    csearchcriteria = CStr(grvwmfotherdet.GetRowCellValue(rowhandle, "mfa_firmcode"))

                    Dim dr As DialogResult = frm.ShowDialog(Me)
                    pcSearchType = ""
                    If frm.pcSearchRetString <> "" Then
                        Dim lcsearch() As String = Split(frm.pcSearchRetString, "|")
                        grvwmfotherdet.SetRowCellValue(rowhandle, grvwmfotherdet.FocusedColumn.FieldName, lcsearch(1).ToString)
                    End If
                ElseIf grvwmfotherdet.FocusedColumn.FieldName = "mfa_subgrpcode" Then
                    pcSearchType = "XARSubBroker1"
                    csearchcriteria = CStr(grvwmfotherdet.GetRowCellValue(rowhandle, "mfa_firmcode"))

                    Dim dr As DialogResult = frm.ShowDialog(Me)
                    pcSearchType = ""
                    If frm.pcSearchRetString <> "" Then
                        Dim lcsearch() As String = Split(frm.pcSearchRetString, "|")
                        grvwmfotherdet.SetRowCellValue(rowhandle, grvwmfotherdet.FocusedColumn.FieldName, lcsearch(1).ToString)
                    End If
                ElseIf grvwmfotherdet.FocusedColumn.FieldName = "mfa_relation" Then
                    pcSearchType = "Relationshipfund"
                    csearchcriteria = CStr(grvwmfotherdet.GetRowCellValue(rowhandle, "mfa_firmcode"))
                    rksearchcriteria = CStr(UCase(grvwmfotherdet.GetRowCellValue(rowhandle, "mfa_ln")))
                    ' The dialog result is not checked; only a non-empty return string decides
                    ' whether the cell is written.
                    frm.ShowDialog(Me)
                    pcSearchType = ""
                    If frm.pcSearchRetString <> "" Then
                        Dim lcsearch() As String = Split(frm.pcSearchRetString, "|")
                        grvwmfotherdet.SetRowCellValue(rowhandle, grvwmfotherdet.FocusedColumn.FieldName, lcsearch(1).ToString)
                    End If
                ElseIf grvwmfotherdet.FocusedColumn.FieldName = "mfa_introducercode" Then
                    pcSearchType = "Introducer"
                    csearchcriteria = CStr(grvwmfotherdet.GetRowCellValue(rowhandle, "mfa_firmcode"))

                    Dim dr As DialogResult = frm.ShowDialog(Me)
                    pcSearchType = ""
                    If frm.pcSearchRetString <> "" Then
                        Dim lcsearch() As String = Split(frm.pcSearchRetString, "|")
                        grvwmfotherdet.SetRowCellValue(rowhandle, grvwmfotherdet.FocusedColumn.FieldName, lcsearch(1).ToString)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure, such as a missing focused column, is logged instead of raised, so the
            ' key press still ends quietly.
            Commlogger.HandleErrorLogging(ex, Nothing)
        Finally
            frm.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Unlike the shared handler, this one checks the column before the key and always writes
    ''' mfa_familycode instead of the focused field.
    ''' </summary>
    Private Sub repomffamilycode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
    Handles repomffamilycode.KeyDown
        Dim frm As New frmCommonSearch
        Try
            Dim rowhandle As Integer = grvwmfotherdet.FocusedRowHandle
            If objClientMaster.mcarncode = "" Then
                Exit Sub
            End If
            If grvwmfotherdet.FocusedColumn.FieldName = "mfa_familycode" Then
                If e.KeyCode = Keys.F2 Then
                    pcSearchType = "Familyfund"
                    csearchcriteria = CStr(grvwmfotherdet.GetRowCellValue(rowhandle, "mfa_firmcode"))
                    ' The family search is filtered by firm code and the upper-cased mfa_ln value,
                    ' as the dealer search is.
                    rksearchcriteria = CStr(UCase(grvwmfotherdet.GetRowCellValue(rowhandle, "mfa_ln")))
                    frm.ShowDialog(Me)
                    pcSearchType = ""
                    If frm.pcSearchRetString <> "" Then
                        Dim lcsearch() As String = Split(frm.pcSearchRetString, "|")
                        ' "F1|Smith" stores "Smith".
                        grvwmfotherdet.SetRowCellValue(rowhandle, "mfa_familycode", lcsearch(1).ToString)
                    End If
                End If
            End If
        Catch ex As Exception
            Commlogger.HandleErrorLogging(ex, Nothing)
        Finally
            frm.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' The old list is dropped and rebuilt on every focus, so it follows edits made in the
    ''' multi-firm grid since the last visit.
    ''' </summary>
    Private Sub lemfbankfirmedit_GotFocus(sender As System.Object, e As System.EventArgs) Handles lemfbankfirmedit.GotFocus
        Try
            lemfbankfirmedit.Properties.DataSource = Nothing
            lemfbankfirmedit_HandleCreated(sender, e)
        Catch ex As Exception
            Commlogger.HandleErrorLogging(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one query that unions a firm-master select for each active firm in the multi-firm
    ''' grid, then binds the rows to the bank firm lookup.
    ''' </summary>
    Private Sub lemfbankfirmedit_HandleCreated(sender As System.Object, e As System.EventArgs) Handles lemfbankfirmedit.HandleCreated
        Try
            Dim strsource As String = ""
            Dim isValid As String = ""
            Dim dttbl As DataTable = Nothing
            Dim RowCount As Integer
            strsource = ""
            Dim grvwmfdet As GridView = grVwMultifirmDetails
            For RowCount = 0 To grvwmfdet.RowCount - 1
                ' The first blank firm code ends the scan, so rows after it are ignored even if
                ' they are filled in.
                If grvwmfdet.GetRowCellValue(RowCount, "mfa_firmcode").ToString.Trim = "" Then
                    Exit For
                End If
                ' Only rows flagged XACTIVE = 1 add a select, so inactive firms never appear in
                ' the list.
                If grvwmfdet.GetRowCellValue(RowCount, "XACTIVE") = 1 Then
                    If strsource <> "" Then
                        strsource = strsource + " Union "
                    End If
                    ' Embedded quotes are doubled before the firm code is placed in the literal.
                    ' For example, O'B becomes O''B.
                    strsource &= "select *  from pension_firmmaster where bmfb_firmcode = '" & Replace(grvwmfdet.GetRowCellValue(RowCount, "mfa_firmcode").ToString, "'", "''") & "' "
                End If
            Next
            grvwmfdet = Nothing

            If strsource <> "" Then
                ' When glpramanager is 1, the query is logged and encrypted before it runs, and
                ' the same flag is passed to ExecSql.
                If glpramanager = 1 Then
                    cspwrd = Rnd()
                    strsource = strsource + " and bmfb_firmcode='" + cspwrd
                    Logger.WriteLog(LogCategory.Security, "pretextmfbank__" + strsource)
                    strsource = CommonCryptoEngine.EncryptSql(strsource, "Retsearch")
                End If
                dttbl = dbg.ExecSql(strsource, rst_userid, rst_pword, database_connection(0), isValid, glpramanager)
                If dttbl IsNot Nothing Then
                    ' With no rows the data source stays Nothing, as the GotFocus handler left it,
                    ' so the lookup shows an empty list.
                    If dttbl.Rows.Count > 0 Then
                        With lemfbankfirmedit.Properties
                            .DataSource = dttbl.DefaultView
                            ' Display and value both use the firm code, so EditValue is the code
                            ' read later in Validated.
                            .DisplayMember = "mfa_firmcode"
                            .ValueMember = "mfa_firmcode"
                            ' Space closes the popup, and the drop-down never opens by itself.
                            ' Typing autocompletes against the list, and a null value shows as
                            ' blank.
                            .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                            .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                            .ShowPopupShadow = False
                            .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                            .NullText = ""
                        End With
                    End If
                End If
            End If
            dttbl = Nothing
        Catch ex As Exception
            Commlogger.HandleErrorLogging(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The column-change handler is detached while the bank grid is edited in code. It is
    ''' reattached after the Try, so it returns even if an exception is logged.
    ''' </summary>
    Private Sub lemfbankfirmedit_Validated(sender As System.Object, e As System.EventArgs) Handles lemfbankfirmedit.Validated
        RemoveHandler grVwMFBankDetails.FocusedColumnChanged, AddressOf grvwcl_FocusedColumnChanged
        Try
            With grVwMFBankDetails
                .OptionsBehavior.Editable = True
                ' A first row is added only when row 0 has no firm code and the grid is empty, so
                ' an existing row is reused.
                If grVwMFBankDetails.GetRowCellValue(0, "mfa_firmcode") Is Nothing Then
                    If .RowCount = 0 Then
                        objClientMaster.generateGridFooterInfo("Mutual Funds")
                        .AddNewRow()
                    End If
                End If
                ' A non-blank choice is stored on the client object and in row 0. The bank name
                ' and product lookups are then refreshed, and focus moves to the bank name.
                If lemfbankfirmedit.Text.ToString.Trim <> "" Then
                    objClientMaster.mcbankfirmcode = lemfbankfirmedit.EditValue
                    objClientMaster.SetRepoGridLookupEdit("mfb_firmcode", mfbFirmfilter)
                    .SetRowCellValue(0, "mfa_firmcode", objClientMaster.mcbankfirmcode)
                    leMFbankname_GotFocus(sender, e)
                    lemfbankproduct_GotFocus(leMFbankproduct, e)
                    Dim hasFocus As Boolean = leMFbankname.Focus
                End If
            End With
        Catch ex As Exception
            Commlogger.HandleErrorLogging(ex, Nothing)
        End Try
        AddHandler grVwMFBankDetails.FocusedColumnChanged, AddressOf grvwcl_FocusedColumnChanged
    End Sub

    ''' <summary>
    ''' Same pattern as the bank firm lookup: the DP list is cleared and rebuilt on each focus.
    ''' </summary>
    Private Sub lemfdpfirmedit_GotFocus(sender As System.Object, e As System.EventArgs) Handles lemfdpfirmedit.GotFocus
        Try
            lemfdpfirmedit.Properties.DataSource = Nothing
            lemfdpfirmedit_HandleCreated(sender, e)
        Catch ex As Exception
            Commlogger.HandleErrorLogging(ex, Nothing)
        End Try
    End Sub

End Class

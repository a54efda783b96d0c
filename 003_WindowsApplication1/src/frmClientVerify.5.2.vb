' Handles the events of the client verification grid and its filter controls. Ticking a row's
' verify box toggles its NVERIFY, CSTATUS, NREJECT and CREASON cells and keeps the running count
' in mncount, which lblRecordsVerified displays. For company codes 0002 and 0028, a row is first
' checked in TBLCLMAST for a scanned-signature flag that depends on the account type chosen in
' leAcctType. A row without that flag is forced back to unverified. The other handlers show
' scanned signatures on row click, give F2 lookups for reject reasons and makers, and check the
' typed maker. They also export the grid to Excel, enable controls by record type and date, and
' open the document upload form. Option Compare Text makes every string comparison here
' case-insensitive.
Option Compare Text

Imports System.Data
Imports DevExpress.XtraEditors

Partial Public Class frmClientVerify
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Runs on each verify tick of the focused row. vFound set to True means the required signature
    ''' flag was not found, and then the row is cleared instead of toggled. When the company code is
    ''' neither 0002 nor 0028, no query runs and the row is simply toggled.
    ''' </summary>
    Private Sub RepVerify_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RepVerify.CheckStateChanged
        Dim vCode As String
        Dim val As Integer

        Dim vsql As String = ""
        Dim vErrorMsg As String = ""
        Dim dt_Records As New DataTable
        Dim vFound As Boolean = False

        If grVwVerifyClient.FocusedRowHandle >= 0 Then
            vCode = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CCLIENTCODE").ToString
            ' Searches the first column, starting at row 0, for the client code. A negative result
            ' means no row matched, and then no cells or counts change below.
            val = grVwVerifyClient.LocateByValue(0, grVwVerifyClient.Columns(0), vCode)

            ' Account type 1 is checked only for 0002. Types 2 to 7, handled after the inner If,
            ' are checked for both company codes.
            If (gCompanyinfo(16) = "0002") Or (gCompanyinfo(16) = "0028") Then
                If gCompanyinfo(16) = "0002" Then

                    If leAcctType.EditValue = 1 Then
                        vsql = ""
                        vsql = vsql & "SELECT TBLCLMAST.CLDSIGNSCANNED FROM TBLCLMAST "
                        vsql = vsql & "WHERE TBLCLMAST.CCLIENTCODE='" & Replace(vCode, "'", "''") & "' "
                        vsql = vsql & "AND TBLCLMAST.CLDSIGNSCANNED='Y' "
                        dt_Records = LD_DataTable(vsql, gcUserId, gcUserPass, gcUserPass, vErrorMsg)
                        ' An empty result means the client has no row whose CLDSIGNSCANNED is 'Y'.
                        If dt_Records.Rows.Count = 0 Then
                            XtraMessageBox.Show("Client can not verified as Sign is not present", "ZENSATRO - " & Me.Text)
                            vFound = True
                        End If
                    End If


                End If


                ' Types 2/3 need the CDSL signature flag and types 4/5 the NSDL flag. Any other
                ' type value, including 1, matches none of these branches.
                If leAcctType.EditValue = 2 Or leAcctType.EditValue = 3 Then
                    vsql = ""
                    vsql = vsql & "SELECT TBLCLMAST.CCDSLSIGNSCANNED FROM TBLCLMAST "
                    vsql = vsql & "WHERE TBLCLMAST.CCLIENTCODE='" & Replace(vCode, "'", "''") & "' "
                    vsql = vsql & "AND TBLCLMAST.CCDSLSIGNSCANNED='Y' "
                    dt_Records = LD_DataTable(vsql, gcUserId, gcUserPass, gcUserPass, vErrorMsg)
                    If dt_Records.Rows.Count = 0 Then
                        XtraMessageBox.Show("Client can not verified as Sign is not present", "ZENSATRO - " & Me.Text)
                        vFound = True
                    End If
                ElseIf leAcctType.EditValue = 4 Or leAcctType.EditValue = 5 Then
                    vsql = ""
                    vsql = vsql & "SELECT TBLCLMAST.CNSDLSIGNSCANNED FROM TBLCLMAST "
                    vsql = vsql & "WHERE TBLCLMAST.CCLIENTCODE='" & Replace(vCode, "'", "''") & "' "
                    vsql = vsql & "AND TBLCLMAST.CNSDLSIGNSCANNED='Y' "
                    dt_Records = LD_DataTable(vsql, gcUserId, gcUserPass, gcUserPass, vErrorMsg)
                    If dt_Records.Rows.Count = 0 Then
                        XtraMessageBox.Show("Client can not verified as Sign is not present", "ZENSATRO - " & Me.Text)
                        vFound = True
                    End If
                ElseIf leAcctType.EditValue = 6 Or leAcctType.EditValue = 7 Then
                    vsql = ""
                    ' Both flags must be 'Y' in the same row, so a client with only one scanned
                    ' signature fails this check.
                    vsql = vsql & "SELECT TBLCLMAST.CCDSLSIGNSCANNED ,TBLCLMAST.CNSDLSIGNSCANNED FROM TBLCLMAST "
                    vsql = vsql & "WHERE TBLCLMAST.CCLIENTCODE='" & Replace(vCode, "'", "''") & "' "
                    vsql = vsql & "AND TBLCLMAST.CNSDLSIGNSCANNED='Y' "
                    vsql = vsql & "AND TBLCLMAST.CCDSLSIGNSCANNED='Y' "
                    dt_Records = LD_DataTable(vsql, gcUserId, gcUserPass, gcUserPass, vErrorMsg)
                    If dt_Records.Rows.Count = 0 Then
                        XtraMessageBox.Show("Client can not verified as Sign is not present", "ZENSATRO - " & Me.Text)
                        vFound = True
                    End If
                End If
            End If


            ' mncount is lowered only when the row was verified, so it stays equal to the number
            ' of rows with NVERIFY = 1. For example, a verified row with a count of 5 that fails
            ' the check drops the count to 4 and its status and reason are blanked.
            If vFound = True Then
                With grVwVerifyClient
                    If val >= 0 Then
                        If .GetRowCellValue(val, "NVERIFY") = 1 Then mncount = mncount - 1
                        .SetRowCellValue(val, "NVERIFY", 0)
                        .SetRowCellValue(val, "CSTATUS", "")
                        .SetRowCellValue(val, "NREJECT", 0)
                        .SetRowCellValue(val, "CREASON", "")

                        lblRecordsVerified.Text = mncount

                    End If
                End With
            Else
                With grVwVerifyClient
                    If val >= 0 Then
                        ' Toggles the row. A verified row is cleared and the count goes down; any
                        ' other row becomes 'V' with rejection cleared and the count goes up. For
                        ' example, 3 becomes 4 on a fresh tick and goes back to 3 on a second
                        ' tick.
                        If .GetRowCellValue(val, "NVERIFY") = 1 Then
                            .SetRowCellValue(val, "NVERIFY", 0)
                            .SetRowCellValue(val, "CSTATUS", "")
                            .SetRowCellValue(val, "NREJECT", 0)
                            .SetRowCellValue(val, "CREASON", "")
                            mncount = mncount - 1

                        Else
                            .SetRowCellValue(val, "NVERIFY", 1)
                            .SetRowCellValue(val, "CSTATUS", "V")
                            .SetRowCellValue(val, "NREJECT", 0)
                            .SetRowCellValue(val, "CREASON", "")
                            mncount = mncount + 1
                        End If

                        lblRecordsVerified.Text = mncount
                    End If
                End With
            End If
        End If

    End Sub

    ''' <summary>
    ''' Records the Excel action in the audit log before showing the grid in the spreadsheet form.
    ''' Errors from either call go to CatchOperations.
    ''' </summary>
    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        Try
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Excel, frmMenu.VerifyInfi)
            FrmSpreadSheet.ShowDocument(Me.grVwVerifyClient, Me, True, Nothing, Nothing, False, True, False)
        Catch ex As Exception
            CatchOperations(ex, Me)


        End Try
    End Sub

    Private Sub frmClientVerify_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Only a maximized window pushes the menu form's logo and motto controls behind other
        ' controls. Other window states leave them as they are.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()

            End With
        End If
    End Sub

    Private Sub grVwVerifyClient_KeyDown(sender As Object, e As KeyEventArgs) Handles grVwVerifyClient.KeyDown

    End Sub

    Private Sub grVwVerifyClient_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grVwVerifyClient.RowCellClick

        ' A negative handle means no data row is focused, so there is no client to show.
        If grVwVerifyClient.FocusedRowHandle < 0 Then
            Exit Sub
        End If
        Dim vclientcode As String = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CCLIENTCODE")
        Dim vCommonClientNo As Integer = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "NCOMMONCLIENTNUMBER")

        ' Uses the same account-type groups as the verify check. Types 2/3 show the CDSL and CDSL
        ' POA signatures, 4/5 the NSDL one, 6/7 all three, and 1 the single one for that type.
        If leAcctType.EditValue = 2 Or leAcctType.EditValue = 3 Then
            ShowscannedBosign(vclientcode, vCommonClientNo, "BoCdslSignature", "1", "", 1, "0000000")
            ShowscannedBosign(vclientcode, vCommonClientNo, "BoCdslpoaSignature", "1", "", 1, "0000000")

        ElseIf leAcctType.EditValue = 4 Or leAcctType.EditValue = 5 Then
            ShowscannedBosign(vclientcode, vCommonClientNo, "BoNsdlSignature", "1", "", 1, "0000000")
        ElseIf leAcctType.EditValue = 6 Or leAcctType.EditValue = 7 Then
            ShowscannedBosign(vclientcode, vCommonClientNo, "BoCdslSignature", "1", "", 1, "0000000")
            ShowscannedBosign(vclientcode, vCommonClientNo, "BoCdslpoaSignature", "1", "", 1, "0000000")
            ShowscannedBosign(vclientcode, vCommonClientNo, "BoNsdlSignature", "1", "", 1, "0000000")
        ElseIf leAcctType.EditValue = 1 Then
            ShowscannedBosign(vclientcode, vCommonClientNo, "BoLDSignature", "1", "", 1, "0000000")

        End If

    End Sub

    Private Sub grVwVerifyClient_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grVwVerifyClient.ShowingEditor
        ' An empty mCucat puts no limit on editing. Otherwise the reason cell can only be edited
        ' on rows marked as rejected, where NREJECT is non-zero.
        If mCucat = "" Then
        Else
            If grVwVerifyClient.FocusedColumn.FieldName = "CREASON" Then
                If grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "NREJECT") = 0 Then
                    e.Cancel = True

                Else
                    e.Cancel = False
                End If
            End If
        End If

    End Sub
   
    Private Sub rdgrprecordtype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdgrprecordtype.SelectedIndexChanged
        ' Nothing changes until an account type is chosen.
        If leAcctType.EditValue Is Nothing Then
            Exit Sub
        End If
        If leAcctType.EditValue.ToString = "" Then
            Exit Sub
        End If

        ' Index 0 ("Entered") filters by date, so the date pickers are enabled and Refresh stays
        ' off. Any other index ("Pending") turns the dates off and enables Refresh.
        If rdgrprecordtype.SelectedIndex = 0 Then
            'Entered
            Pnldate.Enabled = True
            ddpfromdt.Enabled = True
            ddptodt.Enabled = True
            cmdRefresh.Enabled = False
        Else
            'Pending
            Pnldate.Enabled = False
            ddpfromdt.Enabled = False
            ddptodt.Enabled = False
            cmdRefresh.Enabled = True
        End If
    End Sub

    Private Sub ddptodt_Validated(sender As Object, e As EventArgs) Handles ddptodt.Validated
        ' When gcVerifyoption is set, Save and Exit are disabled after the to-date is left, so a
        ' refresh has to be done before they can be used again.
        If gcVerifyoption = "" Then
        Else
            cmdRefresh.Enabled = True
            cmdExit.Enabled = False
            cmdSave.Enabled = False
        End If
    End Sub

    Private Sub repotxtreason_KeyDown(sender As Object, e As KeyEventArgs) Handles repotxtreason.KeyDown
        If grVwVerifyClient.FocusedColumn.FieldName = "CREASON" Then
            Dim SearchSQL As String
            ' The search form is created on every key press in the reason editor but is only shown
            ' for F2. It is disposed at the end either way.
            Dim RetTypeChange As frmCommonSearch = New frmCommonSearch
            Dim vArr() As String
            SearchSQL = ""
            If e.KeyCode = Keys.F2 Then
                'Help on reason 
                pHelpon = ""
                SearchSQL = ""

                SearchSQL = SearchSQL + "select tblreason.nreasoncode as ""Reason Code"",tblreason.creason as ""Description"" " & _
                            "from tblreason "

                With RetTypeChange
                    .pcSearchFormCap = "Find : Reject Reason"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = SearchSQL
                    ' Each field entry is "caption§column", and entries are separated by "¥".
                    .SearchFiledsList = "Reason Code§tblreason.nreasoncode¥Description§tblreason.creason"
                    .OrderBy = "order by  nreasoncode,creason"
                End With
                RetTypeChange.ShowDialog(Me)
                If RetTypeChange.pcSearchRetString = "" Then
                Else
                    ' The returned string is split on "¥": part 0 goes to the NREASONCODE cell and
                    ' part 1 to the reason text.
                    vArr = Split(RetTypeChange.pcSearchRetString, "¥")
                    grVwVerifyClient.SetRowCellValue(grVwVerifyClient.FocusedRowHandle, "NREASONCODE", vArr(0))
                    grVwVerifyClient.SetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CREASON", vArr(1))
                End If
            End If
            RetTypeChange.Dispose()
        End If


    End Sub

    Private Sub ctxtMaker_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtMaker.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then
                Dim RetTypeChange As frmCommonSearch = New frmCommonSearch
                Dim SearchSQL As String = ""
                Dim vArr() As String

                SearchSQL = ""
                ' Lists each operator at MAKER level once, leaving out the named database system
                ' accounts.
                SearchSQL = SearchSQL + "select distinct(tbluserlevel.coperator) as ""User Name"" from tbluserlevel "
                SearchSQL = SearchSQL + " where tbluserlevel.coperator not in ('MGMT_VIEW','SYSMAN','WMSYS','DBSNMP','TSMSYS','DIP','OUTLN','SYSTEM','SYS','ORACLE_OCM') "
                SearchSQL = SearchSQL + " and cuserlevel='MAKER'"

                pHelpon = ""
                With RetTypeChange
                    .pcSearchFormCap = "Find : Maker"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = SearchSQL
                    .SearchFiledsList = "User Name§tbluserlevel.coperator¥User Level§tbluserlevel.cuserlevel "
                    .OrderBy = " order by coperator"
                End With
                ' Turns on the filter row so that a long list of makers can be narrowed by typing.
                RetTypeChange.grvwSearch.OptionsView.ShowAutoFilterRow = True
                RetTypeChange.ShowDialog(Me)
                If RetTypeChange.pcSearchRetString <> "" Then
                    vArr = Split(RetTypeChange.pcSearchRetString, "¥")

                    ' Only the first returned field, the user name, is used, with surrounding
                    ' spaces trimmed.
                    ctxtMaker.Text = vArr(0).Trim

                End If
                RetTypeChange.Dispose()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ctxtMaker_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtMaker.Validating
        Dim sql, vReturnvalue As String
        ' An empty maker is allowed and skips the lookup.
        If ctxtMaker.Text.ToString.Trim = "" Then
            Exit Sub
        End If
        sql = "select coperator from tbluserlevel where coperator='" & Replace(ctxtMaker.Text.Trim, "'", "''") & "' and cuserlevel='MAKER'"
        Dim clsv As clsValidate = New clsValidate
        ' GetRecord returning an empty string is treated as no MAKER row with this operator name.
        vReturnvalue = clsv.GetRecord(sql)
        If vReturnvalue = "" Then
            XtraMessageBox.Show("Maker Does Not Exist , Press F2 for help", Me.Text)
            ' e.Cancel is never set, so the field is cleared and refocused rather than the
            ' validation being cancelled.
            ctxtMaker.Text = ""
            ctxtMaker.Focus()
            Exit Sub
        Else

        End If
    End Sub

    Private Sub grConVerifyClient_KeyDown(sender As Object, e As KeyEventArgs) Handles grConVerifyClient.KeyDown
        Dim clsd As New frmUploadDocuments
        ' Pressing D opens the upload form only when gckradocexport is "Y". A new
        ' frmUploadDocuments instance is created on every key press in the grid.
        If gckradocexport = "Y" Then
            If e.KeyCode = Keys.D Then

                Dim vcode As String = ""
                Dim vName As String = ""
                vcode = Convert.ToString(grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CCLIENTCODE")).Trim
                vName = Convert.ToString(grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CCLIENTNAME")).Trim

                ' Copies the focused row's trimmed client code and name, plus the account type's
                ' text and value, so that FillGridDetails can load that client's documents before
                ' the form is shown modelessly.
                clsd.ctxtClientCode.Text = vcode
                clsd.ctxtClientName.Text = vName
                clsd.leActype.Text = leAcctType.Text
                clsd.leActype.EditValue = leAcctType.EditValue
                clsd.FillGridDetails()
                clsd.Show()
            End If
        End If
    End Sub

End Class

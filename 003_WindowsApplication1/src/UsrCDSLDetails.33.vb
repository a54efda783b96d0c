' Event handlers for the CDSL details panel. Two guardian-address checkboxes copy either the
' correspondence or the permanent address from loFrmClientMaster.loUsrGenInfo into the guardian
' fields, and each unchecks the other. A handler on the UCC grid checks the value in the column
' the user has just left and prepares the lookup for the next column. Every handler does nothing
' while loFrmClientMaster.CntText is empty. Option Compare Text makes all string comparisons here
' case-insensitive, including the "NEW" mode check and the Select Case on column captions.
Option Compare Text
Imports Microsoft.VisualBasic.PowerPacks.Vs
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common
Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Copies the correspondence address into the guardian address fields when checked, and blanks
    ''' those fields when unchecked. While CntText is empty it returns at once, so check changes
    ''' made at that time leave the guardian fields alone. A guardian name is required before
    ''' anything is copied or cleared.
    ''' </summary>
    Private Sub chkCDSLGuarAddSameascor_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCDSLGuarAddSameascor.CheckedChanged
        If loFrmClientMaster.CntText = "" Then Exit Sub
        If Me.ctxtcdslguardianname.Text.Trim = "" Then
            XtraMessageBox.Show("Please Enter The Guardian Name.", "Client Master")
            Exit Sub
        End If
        Try
            If Me.chkCDSLGuarAddSameascor.CheckState = CheckState.Checked Then
                ' Unchecking the permanent-address box first runs its handler, which blanks the
                ' guardian fields. The copy below runs afterwards, so the blanked fields are
                ' refilled with the correspondence values.
                Me.chkCDSLGuarAddSameasperm.CheckState = CheckState.Unchecked
                Me.ctxtcdslguardianaddress1.Text = loFrmClientMaster.loUsrGenInfo.ctxtGencorreline1.Text
                Me.ctxtcdslguardianaddress2.Text = loFrmClientMaster.loUsrGenInfo.ctxtGencorreline2.Text
                Me.ctxtcdslguardianaddress3.Text = loFrmClientMaster.loUsrGenInfo.ctxtGencorreline3.Text
                Me.ctxtcdslguardiancity.Text = loFrmClientMaster.loUsrGenInfo.ctxtGencorrecity.Text
                ' The country lookup gets the same country string as both its EditValue and its
                ' displayed Text.
                Me.lecdslguardiancountry.EditValue = loFrmClientMaster.loUsrGenInfo.ctxtGencorrecountry.Text
                Me.lecdslguardiancountry.Text = loFrmClientMaster.loUsrGenInfo.ctxtGencorrecountry.Text
                Me.ctxtcdslguardianpincode.Text = loFrmClientMaster.loUsrGenInfo.ctxtGencorrepin.Text
                ' RTrim removes trailing spaces from the state lookup's text before it is stored.
                Me.ctxtcdslguardianstate.Text = RTrim(loFrmClientMaster.loUsrGenInfo.leGencorrestate.Text)
            Else
                Me.ctxtcdslguardianaddress1.Text = ""
                Me.ctxtcdslguardianaddress2.Text = ""
                Me.ctxtcdslguardianaddress3.Text = ""
                Me.ctxtcdslguardiancity.Text = ""
                Me.lecdslguardiancountry.Text = ""
                Me.ctxtcdslguardianpincode.Text = ""
                Me.ctxtcdslguardianstate.Text = ""
            End If
        Catch ex As Exception
            ShowErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the correspondence handler, but it copies the permanent-address controls. Its Else
    ''' branch is also what blanks the guardian fields when the correspondence box unchecks this
    ''' one.
    ''' </summary>
    Private Sub chkCDSLGuarAddSameasperm_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCDSLGuarAddSameasperm.CheckedChanged
        If loFrmClientMaster.CntText = "" Then Exit Sub
        If Me.ctxtcdslguardianname.Text.Trim = "" Then
            Dim response As DialogResult = XtraMessageBox.Show("Please Enter The Guardian Name.", "Client Master")
            Exit Sub
        End If
        Try
            If Me.chkCDSLGuarAddSameasperm.CheckState = CheckState.Checked Then
                ' Unchecking the other box runs its clearing branch before the permanent values
                ' are written below, so the permanent values win.
                Me.chkCDSLGuarAddSameascor.CheckState = CheckState.Unchecked
                Me.ctxtcdslguardianaddress1.Text = loFrmClientMaster.loUsrGenInfo.ctxtGenpermline1.Text
                Me.ctxtcdslguardianaddress2.Text = loFrmClientMaster.loUsrGenInfo.ctxtGenpermline2.Text
                Me.ctxtcdslguardianaddress3.Text = loFrmClientMaster.loUsrGenInfo.ctxtGenpermline3.Text
                Me.ctxtcdslguardiancity.Text = loFrmClientMaster.loUsrGenInfo.ctxtGenpermcity.Text
                Me.lecdslguardiancountry.EditValue = loFrmClientMaster.loUsrGenInfo.ctxtGenpermcountry.Text
                Me.lecdslguardiancountry.Text = loFrmClientMaster.loUsrGenInfo.ctxtGenpermcountry.Text
                Me.ctxtcdslguardianpincode.Text = loFrmClientMaster.loUsrGenInfo.ctxtGenpermpin.Text
                Me.ctxtcdslguardianstate.Text = RTrim(loFrmClientMaster.loUsrGenInfo.leGenpermstate.Text)

            Else
                Me.ctxtcdslguardianaddress1.Text = ""
                Me.ctxtcdslguardianaddress2.Text = ""
                Me.ctxtcdslguardianaddress3.Text = ""
                Me.ctxtcdslguardiancity.Text = ""
                Me.lecdslguardiancountry.Text = ""
                Me.ctxtcdslguardianpincode.Text = ""
                Me.ctxtcdslguardianstate.Text = ""
            End If
        Catch ex As Exception
            ShowErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs each time grid focus moves to another column. The switch is on
    ''' e.PrevFocusedColumn.Caption, so it checks the column just left. A failed check moves focus
    ''' back and exits before that case's lookup setup runs.
    ''' </summary>
    Private Sub grvwUCCDetails_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwUCCDetails.FocusedColumnChanged
        Try
            Dim ll_RowHandle As Integer
            Dim ls_Tempacctno As String
            If loFrmClientMaster.CntText = "" Then
                Exit Sub
            End If
            ll_RowHandle = grvwcdslfeesdetails.FocusedRowHandle
            ls_Tempacctno = ""
            If loFrmClientMaster.CntText = "" Then Exit Sub
            ' setCDSLGrids is called on every focus move, before any check runs.
            loFrmClientMaster.setCDSLGrids("lda_base")

            ' In NEW mode nothing is checked until row 0 has a value in its first column.
            If loFrmClientMaster.CntText = "NEW" Then
                If IsNothing(grvwUCCDetails.GetRowCellValue(0, grvwUCCDetails.Columns(0))) OrElse (grvwUCCDetails.GetRowCellValue(0, grvwUCCDetails.Columns(0)).ToString = "") Then
                    Exit Sub
                End If
            End If
            ' ls_Tempacctno holds the account number from row 0, trimmed and upper-cased. It is
            ' later stamped into the first column of other rows, and stays empty if row 0 has no
            ' value.
            If Not IsNothing(grvwUCCDetails.GetRowCellValue(0, grvwUCCDetails.Columns(0))) Then
                If grvwUCCDetails.GetRowCellValue(0, grvwUCCDetails.Columns(0)).ToString.Trim <> "" Then
                    ls_Tempacctno = grvwUCCDetails.GetRowCellValue(0, grvwUCCDetails.Columns(0)).ToString.Trim.ToUpper
                End If
            End If
            Select Case e.PrevFocusedColumn.Caption
                Case "Client Type"
                    ' The account number in column 0 of the focused row must be non-empty, at most
                    ' 10 characters, and free of every character in the listed set. For example,
                    ' "AB12345678" (10 characters) passes, while "AB-1234" fails on '-'.
                    If IsNothing(grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(0))) Then
                        Dim response As DialogResult = XtraMessageBox.Show("Demat Account Number Is Empty.", "Client Master")
                        grvwUCCDetails.FocusedColumn = grvwUCCDetails.VisibleColumns(0)
                        Exit Sub
                    Else
                        If grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(0)).ToString = "" Then
                            XtraMessageBox.Show("Demat Account Number Is Empty.", "Client Master")
                            grvwUCCDetails.FocusedColumn = grvwUCCDetails.VisibleColumns(0)
                            Exit Sub
                        End If
                        If grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(0)).ToString.Length > 10 Then
                            Dim response As DialogResult = XtraMessageBox.Show("The UCC Is More Than 10 Characters.", "Client Master")
                            grvwUCCDetails.FocusedColumn = grvwUCCDetails.VisibleColumns(0)
                            Exit Sub
                        Else
                            ' IndexOfAny returns -1 only when none of the listed characters
                            ' appear. The empty Then branch is the passing path.
                            If grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(0)).ToString.IndexOfAny((" '" + """.[]{}!@#$%^&*()-_=+~|\/?<>/*-+.,:;").ToCharArray) = -1 Then
                            Else
                                XtraMessageBox.Show("An Account Number Can't Have Special Character.", "Client Master")

                                grvwUCCDetails.FocusedColumn = grvwUCCDetails.VisibleColumns(0)
                                Exit Sub

                            End If
                        End If
                    End If
                    ' This is reached only after every account-number check passes.
                    loFrmClientMaster.SetRepoGridLookupEdit("cd_tp", "cd_tp", "cd_tp", "")
                Case "Sub.Broker"
                    ' Writes the upper-cased row-0 account number into the "Client Type" field of
                    ' row 0.
                    grvwUCCDetails.SetRowCellValue(0, "Client Type", ls_Tempacctno.ToUpper)

                    loFrmClientMaster.SetRepoGridLookupEdit("subbrok", "cd_tp", "cd_tp", "")
                Case "Occupation"
                    loFrmClientMaster.SetRepoGridLookupEdit("occ", "cd_tp", "cd_tp", "")
                ' A non-empty PAN in column 4 is looked up in client1.pan_gir_no. A match clears
                ' the cell and returns focus to that column.
                Case "Pan No."
                    Dim lds_1 As New DataTable
                    If loFrmClientMaster.CntText = "" Then Exit Sub
                    Dim aaa As String
                    If grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(4)).ToString.Trim <> "" Then
                        aaa = ""
                        aaa &= "select distinct b.pan_gir_no "
                        aaa &= "  from client1 b "
                        ' Single quotes are doubled inside the literal, so a value of O'X becomes
                        ' 'O''X' in the query text.
                        aaa &= " where b.pan_gir_no ='" & grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(4)).ToString.Trim.Replace("'", "''") & "'"
                        ' When v_pass_code is 1, a random number is appended after "--", which
                        ' makes it an SQL comment and leaves the query's meaning unchanged. The
                        ' text is logged, then passed through EncryptSql. get_rec receives the
                        ' same v_pass_code.
                        If v_pass_code = 1 Then
                            v_randm = Rnd()
                            aaa &= " --" & v_randm

                            Logger.WriteLog(LogCategory.Sql, "aaa - " & aaa)

                            aaa = CommonCryptoEngine.EncryptSql(aaa, "SQL_ENCRYPTION_KEY")

                        End If
                        Dim ls_errmsg As String
                        ' The query runs with the global credentials against the first entry of
                        ' v_dbsource. Any error text comes back through ls_errmsg.
                        lds_1 = loda_base.get_rec(aaa, v_dbuser, v_dbpassword, v_dbsource(0), ls_errmsg, v_pass_code)

                        lds_1.Dispose()

                        ' When a matching row is found the PAN cell is cleared and focus returns to the PAN
                        ' column, so the user must re-enter it.
                        If lds_1.Rows.Count > 0 Then
                            XtraMessageBox.Show("This Pan Number is already present", "Client Master")
                            grvwUCCDetails.SetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(4), "")
                            grvwUCCDetails.FocusedColumn = grvwUCCDetails.VisibleColumns(4)
                            Exit Sub
                        End If

                    End If
                ' Same duplicate check as the first PAN, but on column 5 against pan_gir_no1.
                ' Unlike that case, this one always goes on to set up the row afterwards.
                Case "2 Holder PAN No."
                    If loFrmClientMaster.CntText = "" Then Exit Sub
                    Dim aaa As String
                    Dim lds_2 As DataTable
                    If grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(5)).ToString.Trim <> "" Then

                        aaa = ""
                        aaa &= "select distinct b.pan_gir_no1   from client1 b "
                        aaa &= " where b.pan_gir_no1 ='" & grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(5)).ToString.Trim.Replace("'", "''") & "'"
                        If v_pass_code = 1 Then
                            v_randm = Rnd()
                            aaa &= " --" & v_randm

                            Logger.WriteLog(LogCategory.Sql, "aaa - " & aaa)

                            aaa = CommonCryptoEngine.EncryptSql(aaa, "SQL_ENCRYPTION_KEY")

                        End If
                        Dim ls_errmsg As String
                        lds_2 = loda_base.get_rec(aaa, v_dbuser, v_dbpassword, v_dbsource(0), ls_errmsg, v_pass_code)

                        lds_2.Dispose()

                        If lds_2.Rows.Count > 0 Then
                            Dim response As DialogResult = XtraMessageBox.Show("This Pan Number is already present", "Client Master")
                            grvwUCCDetails.SetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(5), "")
                            grvwUCCDetails.FocusedColumn = grvwUCCDetails.VisibleColumns(5)
                            Exit Sub
                        End If
                    End If
                    loFrmClientMaster.SetRepoGridLookupEdit("f_hol_pan_no", "cd_tp", "cd_tp", "")
                    ' Column 6 is set to "SI", and column 0 of the focused row gets the row-0
                    ' account number.
                    grvwUCCDetails.SetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(6), "SI")
                    grvwUCCDetails.SetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(0), ls_Tempacctno)

                    With grvwUCCDetails
                        ' A new row is added only when the last row has focus. For example, with
                        ' RowCount 3 and FocusedRowHandle 2, a row is added. The new row is
                        ' committed and stamped with the account number, and focus moves to the
                        ' new last row's second visible column.
                        If .RowCount - 1 = .FocusedRowHandle Then
                            .AddNewRow()
                            .UpdateCurrentRow()
                            grvwUCCDetails.SetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(0), ls_Tempacctno)
                            .FocusedRowHandle = .RowCount - 1
                            .FocusedColumn = .VisibleColumns(1)
                        End If
                    End With
                    ' Returning here means the Exit after End Select is reached only by the other
                    ' cases.
                    Exit Sub
            End Select

            Exit Sub

        Catch ex As Exception
            ' Exceptions are passed to ShowErrorLog and not rethrown, so a failed lookup or query
            ' leaves the grid as it was at that point.
            ShowErrorLog(ex, Nothing)
            Exit Sub
        End Try
    End Sub


End Class

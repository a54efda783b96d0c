' Wires up the client "other details" panel: it binds lookup editors to tables held in
' frmClmastModification.dst, enables or disables the layout, and checks the scheme code against
' mastsystemcodes for the current firm. The shared form frmClmastModification must have loaded its
' dataset, its moOtherDetailsDataTable row and its check-entry grid before these handlers run,
' because each handler reads them directly. A changed scheme code resets the "Zen Code Letter"
' rows in that check-entry grid. Option Compare Text makes every string "=" and InStr comparison
' here case-insensitive, so "active" matches "ACTIVE".
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class usrOtherDetails

    Private Sub leldclientstatus_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles leldclientstatus.EditValueChanging
        ' A confirmation is asked only for this exact old/new pair; any other change passes
        ' through without a prompt.
        If e.OldValue = "ACTIVE" And e.NewValue = "True" Then
            Dim dlg As DialogResult = XtraMessageBox.Show("Are you sure you want to change the status?", "Confirmation!", MessageBoxButtons.YesNo)
            ' Any answer other than Yes cancels the edit, so the editor keeps its old value.
            e.Cancel = (dlg <> DialogResult.Yes)
        End If
    End Sub

    Private Sub leldclientstatus_HandleCreated(sender As Object, e As EventArgs) Handles leldclientstatus.HandleCreated
        Dim sSQL As String = ""
        Dim spw As String = ""
        Try
            With leldclientstatus
                ' The DataSource check stops a second handle creation from adding the column again
                ' and rebinding.
                If .Properties.DataSource Is Nothing = True Then
                    .Properties.DataSource = frmClmastModification.dst.Tables("load_clientstatus")
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' The drop-down never opens, so the user picks a value only by typing, which
                    ' AutoComplete completes from the bound table.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CLIENT_STATUS", 20, "CLIENT_STATUS"))
                    ' DisplayMember and ValueMember are the same column, so EditValue holds the
                    ' displayed text itself; the status checks below rely on this.
                    .Properties.DisplayMember = "CLIENT_STATUS"
                    .Properties.ValueMember = "CLIENT_STATUS"
                End If

            End With
        Catch ex As Exception
            Common.Publish(ex, Nothing)
        End Try
    End Sub

    Private Sub leAnnuaIncome_HandleCreated(sender As Object, e As EventArgs) Handles leAnnuaIncome.HandleCreated
        Dim sSQL As String = ""
        Dim spw As String = ""

        Try
            With leAnnuaIncome
                If .Properties.DataSource Is Nothing = True Then
                    ' This binding works the same way as the status lookup, using the annual
                    ' income table and its single name column.
                    .Properties.DataSource = frmClmastModification.dst.Tables("load_annualincome")
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("annualincomename", 20, "annualincomename"))
                    .Properties.DisplayMember = "annualincomename"
                    .Properties.ValueMember = "annualincomename"
                End If

            End With
        Catch ex As Exception
            Common.Publish(ex, Nothing)
        End Try
    End Sub


    Private Sub leldauthotype_HandleCreated(sender As Object, e As EventArgs) Handles leldauthotype.HandleCreated
        Dim sSQL As String = ""
        Dim spw As String = ""

        Try
            With leldauthotype
                If .Properties.DataSource Is Nothing = True Then
                    ' This binds the same way to the clearing authorisation table; the column
                    ' shown and stored is BRANCHstatus.
                    .Properties.DataSource = frmClmastModification.dst.Tables("load_clearingAuthType")
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BRANCHstatus", 20, "BRANCHstatus"))
                    .Properties.DisplayMember = "BRANCHstatus"
                    .Properties.ValueMember = "BRANCHstatus"
                End If

            End With
        Catch ex As Exception
            Common.Publish(ex, Nothing)
        End Try
    End Sub

    Private Sub leldclientpaycategory_HandleCreated(sender As Object, e As EventArgs) Handles leldclientpaycategory.HandleCreated
        Dim sSQL As String = ""
        Dim spw As String = ""

        Try
            With leldclientpaycategory

                ' Unlike the other lookups, this one leaves the drop-down enabled. It shows one
                ' narrow column captioned "Branch Category" while storing CLTCATEGORY.
                If .Properties.DataSource Is Nothing = True Then
                    .Properties.DataSource = frmClmastModification.dst.Tables("load_subbrokerCategory")
                    .Properties.ShowPopupShadow = False
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CLTCATEGORY", 10, "Branch Category"))
                    .Properties.DisplayMember = "CLTCATEGORY"
                    .Properties.ValueMember = "CLTCATEGORY"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete

                End If

            End With
        Catch ex As Exception
            Common.Publish(ex, Nothing)
        End Try
    End Sub

    Private Sub leldclientpaycategory_EditValueChanged(sender As Object, e As EventArgs) Handles leldclientpaycategory.EditValueChanged
    End Sub

    Private Sub ctxtSchemecode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtSchemeCode.KeyDown
        Dim mySearch As frmCommonSearch = Nothing
        Try
            ' Only F2 opens the search; any other key passes through to the text box untouched.
            If e.KeyCode = Keys.F2 Then
                Using frmCommonSearchNew As New frmCommonSearch
                Dim mCucat() As String
                Dim mWhere As String
                Dim lReturn As String = ""
                mWhere = ""
                ' Single quotes in the firm number are doubled, so a value like O'K becomes O''K
                ' and cannot end the SQL literal early.
                lReturn = Replace(frmClmastModification.CurrentFirmNumber, "'", "''")
                ' The leading "1=1" lets further conditions all begin with "and". The filter keeps
                ' enabled SCHEMECODE entries for the current firm only.
                mWhere = mWhere & " where 1=1 and FLDS_CODE='SCHEMECODE' and enabled=1 and firmnumber = '" & lReturn & "'"
                With frmCommonSearchNew
                    '--------------Pass the value to the Search Form----------------

                    Common.gctxtString = ""
                    .pcSearchFormCap = "select  Owner For Approval "
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = "FLDS_DESCRIP, FLDS_disp"
                    .SearchSQL = mWhere
                    Dim SearchText As String = .ctxtSreachText.Text.ToUpper
                    Dim dlgresult As DialogResult = .ShowDialog()
                    ' A blank result means nothing was chosen. Exit Sub leaves the Using block, so
                    ' the search form is still disposed and the text box keeps its value.
                    If .ResultList.Trim = "" Then Exit Sub
                    mCucat = Split(frmCommonSearchNew.pcSearchRetString, ",")
                    ' Only the first comma-separated field of the returned string is used; for
                    ' example, "A1,Some text" puts "A1" in the box.
                    Me.ctxtSchemeCode.Text = mCucat(0)
                End With
                End Using
            End If
        Catch ex As Exception
            Common.Publish(ex, Nothing)
        End Try
    End Sub

    Private Sub usrOtherdetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The enable/disable rule applies only when CMUCode equals the saved mucontype; otherwise
        ' the group keeps its designer state.
        If CMUCode = ccmsavedinicontrol.mucontype Then
            ' Editing is allowed only when mCucat is "1" and the edit flag on the parent form is
            ' set.
            If frmClmastModification.mCucat = "1" And frmClmastModification.oneditclick Then
                Me.LayoutControlGroup1.Enabled = True
            Else
                Me.LayoutControlGroup1.Enabled = False
            End If
        End If
    End Sub

    Private Sub ctxtSchemecode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtSchemeCode.Validating
        Dim sSQL As String = "", spw As String
        Dim tempDtable As New DataTable

        sSQL &= "  select * from mastsystemcodes "
        ' The typed code and the firm number are both quote-escaped. The query matches the display
        ' value of a SCHEMECODE row whose clicode and cltype are 'NA'.
        sSQL = sSQL & "where flds_code='" & "SCHEMECODE" & "' And flds_disp='" & Replace(Me.ctxtSchemeCode.Text.Trim, "'", "''") & "' and clicode='NA' and cltype='NA' and firmnumber='" & Replace(frmClmastModification.CurrentFirmNumber, "'", "''") & "'"
        tempDtable = LouTemp.GetDataWithoutParam(sSQL, CCMUserId, UserBranchCode, wssql(0), spw, Nothing)

        ' No matching row means the typed code is unknown for this firm.
        If tempDtable.Rows.Count = 0 Then
            Dim withblankproof As DialogResult = XtraMessageBox.Show("Incorrect Zen Code, Please select correct zen code by pressing F2.", "Confirmation!")
            Dim Attach_Focus As Boolean = ctxtSchemeCode.Focus()
            ' Focus only leaves when the box is blank, so an empty scheme code is accepted but a
            ' wrong one is not.
            e.Cancel = (ctxtSchemeCode.Text.Trim <> "")
        Else
            ' The typed code is compared with the loaded record's code after trimming and
            ' upper-casing; if they match, nothing in the grid is reset.
            If ctxtSchemeCode.Text.Trim.ToUpper <> frmClmastModification.moOtherDetailsDataTable.Rows(0)("schemecode").ToString.Trim.ToUpper Then
                For sCount As Integer = 0 To frmClmastModification.lousrCheckEntry.grvwSSLcheckentry.RowCount - 1
                    ' Rows with a DBNull proof type are skipped before the string comparison below
                    ' is made.
                    If Not IsDBNull(frmClmastModification.lousrCheckEntry.grvwSSLcheckentry.GetRowCellValue(sCount, "PROOF_TYPE")) Then
                        If frmClmastModification.lousrCheckentry.grvwSSLcheckentry.GetRowCellValue(sCount, "PROOF_TYPE") = "Zen Code Letter" Then
                            ' A new scheme code voids the earlier letter, so every "Zen Code
                            ' Letter" row goes back to an unsent state: no blank letter,
                            ' intimation "No" and cleared dates and flags.
                            frmClmastModification.lousrCheckEntry.grvwSSLcheckentry.SetRowCellValue(sCount, "WITHBLANKLETTER", 0)
                            frmClmastModification.lousrCheckEntry.grvwSSLcheckentry.SetRowCellValue(sCount, "INTIMATIONSENT", "No")
                            frmClmastModification.lousrCheckEntry.grvwSSLcheckentry.SetRowCellValue(sCount, "INTIMATIONDATE", "")
                            frmClmastModification.lousrCheckEntry.grvwSSLcheckentry.SetRowCellValue(sCount, "DOCUMENTPRINTDATE", "")
                            frmClmastModification.lousrCheckEntry.grvwSSLcheckentry.SetRowCellValue(sCount, "V", "")
                            frmClmastModification.lousrCheckEntry.grvwSSLcheckentry.SetRowCellValue(sCount, "UPDATEDSIGN", "")
                            frmClmastModification.lousrCheckEntry.grvwSSLcheckentry.SetRowCellValue(sCount, "Y", "")
                            frmClmastModification.lousrCheckEntry.grvwSSLcheckentry.SetRowCellValue(sCount, "Z", "")
                            frmClmastModification.lousrCheckEntry.grvwSSLcheckentry.SetRowCellValue(sCount, "W", "")
                            frmClmastModification.lousrCheckEntry.grvwSSLcheckentry.SetRowCellValue(sCount, "PendingCheck", "")
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub leldclientstatus_Validating(sender As Object, e As CancelEventArgs) Handles leldclientstatus.Validating
        ' The text is trimmed before comparing, so " ACTIVE " also counts.
        If Me.leldclientstatus.Text.ToString.Trim = "ACTIVE" Then
            ' Both conditions must hold: the record is flagged existing, and its status remark
            ' contains "Back office" anywhere.
            If frmClmastModification.moOtherdetailsdatatable.Rows(0)("existing").ToString.Trim = "True" And InStr(frmClmastModification.moOtherdetailsdatatable.Rows(0)("clientstatusremark").ToString.Trim, "Back office") > 0 Then
                ' EditValue and Text are both set so that the stored value and the shown text
                ' agree on NORMAL.
                Me.leldclientstatus.EditValue = "NORMAL"
                Me.leldclientstatus.Text = "NORMAL"
            End If
        End If
    End Sub
End Class

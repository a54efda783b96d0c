' Handles the nominee and guardian address and birth-date inputs on this control: key, check-state
' and validation events look values up, copy them or check them. F2 in either pin-code box opens a
' common search dialog, passing the state, city and a lookup mode through fields on the main form,
' and copies the first returned field back. The four "same as" check boxes copy the member's
' address row from the contact-details control into the nominee or guardian fields, and clear them
' when unchecked. Pin, country and guardian birth-date checks query the database and report
' failures by message box and by moving focus.
Option Compare Text
Imports DevExpress.XtraEditors
Imports System.ComponentModel


Partial Public Class usrNomineeDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Helper whose GetRecord(statement, 0) runs the lookup SQL for the pin-code and country
    ''' checks; each of those handlers calls it, and an empty result counts as "not found".
    ''' </summary>
    Private moClsValidate As clsValidate

    ''' <summary>
    ''' Runs on every key in the nominee pin box, but only F2 opens the lookup, and only when the
    ''' nominee state is not the cached "NA" code for the common application.
    ''' </summary>
    Private Sub ntxtNomPinCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ntxtNomPinCode.KeyDown
        ' With Option Compare Text this test is case-insensitive; an empty mCucat ends the handler
        ' before any search form is created.
        If gObjFrmDetailMember.UsrContactDetails1.oPersonBase.mCucat = "" Then Exit Sub
        '=============================================================================================================
        'Comments:   pincode for nominee 1 
        '=============================================================================================================
        Dim goFrmCommonSearch As New frmCommonSearch
        Dim ldrReturn As DialogResult
        ' EditValue.ToString needs a non-Nothing value. The trimmed, upper-cased state is compared
        ' case-insensitively with the cached NA code, so a state of NA never opens the lookup.
        If UCase(Trim(Me.lenomstate.EditValue.ToString)) <> gObjCache.GetCacheValue( _
                                              CacheConstants.CodeForNA, AppConst.pcAppCodeId_Common) Then
            If e.KeyCode = Keys.F2 Then
                ' The search form is configured only through these main-form fields: the lookup
                ' mode plus the state and city to filter by. They must be set before ShowDialog.
                goFrmMainForm.mLoadRadio = CrCommonString.pcCityPincodeCode
                goFrmMainForm.mLookUpval2 = UCase(Me.lenomstate.Text)
                goFrmMainForm.mLookUpVal3 = UCase(Me.ctxtNomCity.Text)
                ldrReturn = goFrmCommonSearch.ShowDialog(Me)
                ' The mode is cleared right after the dialog closes, so a later search opened from
                ' elsewhere does not reuse the pin-code lookup.
                goFrmMainForm.mLoadRadio = ""
                If goFrmCommonSearch.pcSearchRetString <> "" Then
                    Dim larrValues() As String
                    ' The dialog returns one string with fields separated by Chr(15). Only field 0
                    ' goes into the box; for "A" & Chr(15) & "B" the box gets "A".
                    larrValues = Split(goFrmCommonSearch.pcSearchRetString, Chr(15), , CompareMethod.Text)
                    ntxtNomPinCode.Text = larrValues(0).ToString()

                End If



            End If
        End If
        ' The search form is created on every key press, so it is disposed here on every path, F2
        ' or not.
        goFrmCommonSearch.Dispose()
    End Sub

    ''' <summary>
    ''' Runs only when entry 16 of CurrentMember_FatherName is "Y". A state/pin pair with no cities
    ''' row shows a message and refocuses the box; e.Cancel is left unchanged.
    ''' </summary>
    Private Sub ntxtNomPinCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtNomPinCode.Validating
        Dim lcStmt As String = ""
        Dim lcRetString As String = ""
        If goFrmMainForm.CurrentMember_FatherName(16) = "Y" Then

            lcStmt = "Select ci_code from cities where ci_state = "
            ' Single quotes are doubled so the state and pin text can sit inside SQL string
            ' literals; for example O'X becomes 'O''X'.
            lcStmt = lcStmt & " '" & lenomstate.Text.Trim.Replace("'", "''") & "' and ci_pin ="
            lcStmt = lcStmt & " '" & ntxtNomPinCode.Text.Trim.Replace("'", "''") & "'"
            lcRetString = moClsValidate.GetRecord(lcStmt, 0)
            If lcRetString = "" Then
                XtraMessageBox.Show("City Code does not exist", "CCM")
                ntxtNomPinCode.Focus()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Checking copies the ad_p* columns of the first address row into the nominee fields;
    ''' unchecking blanks those same fields whatever they hold.
    ''' </summary>
    Private Sub chkSameAsPerm_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSameAsPerm.CheckStateChanged
        If chkSameAsPerm.CheckState = CheckState.Checked Then
            Dim dtcomm As DataTable
            ' If the contact-details control has no address table yet, ShowAddressContactdetails
            ' is called first, because the next line reads that table directly.
            If gObjFrmDetailMember.UsrContactDetails1.oPersonBase.moaddressconDataTable Is Nothing Then
                gObjFrmDetailMember.UsrContactDetails1.oPersonBase.ShowAddressContactdetails()
            End If
            ' Rows(0) is read with no row-count check, so at least one address row is needed here.
            dtcomm = gObjFrmDetailMember.UsrContactDetails1.oPersonBase.moaddressconDataTable
            ctxtNomAdd1.Text = dtcomm.Rows(0).Item("ad_padd1").ToString.Trim
            ctxtNomAdd2.Text = dtcomm.Rows(0).Item("ad_padd2").ToString.Trim
            ctxtNomAdd3.Text = dtcomm.Rows(0).Item("ad_padd3").ToString.Trim
            ctxtNomCountry.Text = dtcomm.Rows(0).Item("ad_pcnt").ToString.Trim
            ' EditValue and Text of the state lookup both take the same column value, so the
            ' stored value and the shown text start out equal.
            Me.lenomstate.EditValue = dtcomm.Rows(0).Item("ad_pstat").ToString.Trim
            Me.lenomstate.Text = dtcomm.Rows(0).Item("ad_pstat").ToString.Trim
            ctxtNomCity.Text = dtcomm.Rows(0).Item("ad_pcty").ToString.Trim
            Me.ntxtNomPinCode.Text = dtcomm.Rows(0).Item("ad_ppin").ToString.Trim
            dtcomm = Nothing
        Else
            ctxtNomAdd1.Text = ""
            ctxtNomAdd2.Text = ""
            ctxtNomAdd3.Text = ""
            ctxtNomCountry.Text = ""
            Me.lenomstate.EditValue = ""
            Me.lenomstate.Text = ""
            ctxtNomCity.Text = ""
            Me.ntxtNomPinCode.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Fills the nominee fields from the same ad_p* columns and lazily loaded table as the handler
    ''' above, and clears them the same way when unchecked.
    ''' </summary>
    Private Sub chkSameAsCorr_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSameAsCorr.CheckStateChanged
        If chkSameAsCorr.CheckState = CheckState.Checked Then

            Dim dtcomm As DataTable
            If gObjFrmDetailMember.UsrContactDetails1.oPersonBase.moaddressconDataTable Is Nothing Then
                gObjFrmDetailMember.UsrContactDetails1.oPersonBase.ShowAddressContactdetails()
            End If
            dtcomm = gObjFrmDetailMember.UsrContactDetails1.oPersonBase.moaddressconDataTable
            ctxtNomAdd1.Text = dtcomm.Rows(0).Item("ad_padd1").ToString.Trim
            ctxtNomAdd2.Text = dtcomm.Rows(0).Item("ad_padd2").ToString.Trim
            ctxtNomAdd3.Text = dtcomm.Rows(0).Item("ad_padd3").ToString.Trim
            ctxtNomCountry.Text = dtcomm.Rows(0).Item("ad_pcnt").ToString.Trim
            lenomstate.EditValue = dtcomm.Rows(0).Item("ad_pstat").ToString.Trim
            lenomstate.Text = dtcomm.Rows(0).Item("ad_pstat").ToString.Trim
            ctxtNomCity.Text = dtcomm.Rows(0).Item("ad_pcty").ToString.Trim
            ntxtNomPinCode.Text = dtcomm.Rows(0).Item("ad_ppin").ToString.Trim

            dtcomm = Nothing
        Else
            ctxtNomAdd1.Text = ""
            ctxtNomAdd2.Text = ""
            ctxtNomAdd3.Text = ""
            ctxtNomCountry.Text = ""
            Me.lenomstate.EditValue = ""
            Me.lenomstate.Text = ""
            ctxtNomCity.Text = ""
            Me.ntxtNomPinCode.Text = ""
        End If


    End Sub
    ''' <summary>
    ''' Guardian counterpart: it fills and clears the Guar fields and legurnomstate from the first
    ''' row's ad_p* columns.
    ''' </summary>
    Private Sub chkSameAsCorrng_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSameAsCorrng.CheckStateChanged

        If chkSameAsCorrng.CheckState = CheckState.Checked Then

            Dim dtcomm As DataTable
            If gObjFrmDetailMember.UsrContactDetails1.oPersonBase.moaddressconDataTable Is Nothing Then
                gObjFrmDetailMember.UsrContactDetails1.oPersonBase.ShowAddressContactdetails()
            End If
            dtcomm = gObjFrmDetailMember.UsrContactDetails1.oPersonBase.moaddressconDataTable

            ctxtGuarAdd1.Text = dtcomm.Rows(0).Item("ad_padd1").ToString.Trim
            ctxtGuarAdd2.Text = dtcomm.Rows(0).Item("ad_padd2").ToString.Trim
            ctxtGuarAdd3.Text = dtcomm.Rows(0).Item("ad_padd3").ToString.Trim
            ctxtGuarCountry.Text = dtcomm.Rows(0).Item("ad_pcnt").ToString.Trim
            Me.legurnomstate.EditValue = dtcomm.Rows(0).Item("ad_pstat").ToString.Trim
            Me.legurnomstate.Text = dtcomm.Rows(0).Item("ad_pstat").ToString.Trim
            ctxtGuarCity.Text = dtcomm.Rows(0).Item("ad_pcty").ToString.Trim
            Me.ntxtGuarPinCode.Text = dtcomm.Rows(0).Item("ad_ppin").ToString.Trim

            dtcomm = Nothing
        Else
            ctxtGuarAdd1.Text = ""
            ctxtGuarAdd2.Text = ""
            ctxtGuarAdd3.Text = ""
            ctxtGuarCountry.Text = ""
            Me.legurnomstate.EditValue = ""
            Me.legurnomstate.Text = ""
            ctxtGuarCity.Text = ""
            Me.ntxtGuarPinCode.Text = ""
        End If


    End Sub
    ''' <summary>
    ''' Does the same as the handler above for chkSameAsPermNg: both write the same guardian fields
    ''' from the same columns.
    ''' </summary>
    Private Sub chkSameAsPermng_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSameAsPermNg.CheckStateChanged

        If chkSameAsPermNg.CheckState = CheckState.Checked Then

            Dim dtcomm As DataTable
            If gObjFrmDetailMember.UsrContactDetails1.oPersonBase.moaddressconDataTable Is Nothing Then
                gObjFrmDetailMember.UsrContactDetails1.oPersonBase.ShowAddressContactdetails()
            End If
            dtcomm = gObjFrmDetailMember.UsrContactDetails1.oPersonBase.moaddressconDataTable

            ctxtGuarAdd1.Text = dtcomm.Rows(0).Item("ad_padd1").ToString.Trim
            ctxtGuarAdd2.Text = dtcomm.Rows(0).Item("ad_padd2").ToString.Trim
            ctxtGuarAdd3.Text = dtcomm.Rows(0).Item("ad_padd3").ToString.Trim
            ctxtGuarCountry.Text = dtcomm.Rows(0).Item("ad_pcnt").ToString.Trim
            Me.legurnomstate.EditValue = dtcomm.Rows(0).Item("ad_pstat").ToString.Trim
            Me.legurnomstate.Text = dtcomm.Rows(0).Item("ad_pstat").ToString.Trim
            ctxtGuarCity.Text = dtcomm.Rows(0).Item("ad_pcty").ToString.Trim
            Me.ntxtGuarPinCode.Text = dtcomm.Rows(0).Item("ad_ppin").ToString.Trim

            dtcomm = Nothing
        Else
            ctxtGuarAdd1.Text = ""
            ctxtGuarAdd2.Text = ""
            ctxtGuarAdd3.Text = ""
            ctxtGuarCountry.Text = ""
            Me.legurnomstate.EditValue = ""
            Me.legurnomstate.Text = ""
            ctxtGuarCity.Text = ""
            Me.ntxtGuarPinCode.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Guardian version of the F2 pin lookup, using the guardian state and city as filters; the
    ''' dialog result itself is discarded and only pcSearchRetString is used.
    ''' </summary>
    Private Sub ntxtGuarPinCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ntxtGuarPinCode.KeyDown
        If gObjFrmDetailMember.UsrContactDetails1.oPersonBase.mCucat = "" Then Exit Sub
        Dim goFrmCommonSearch As New frmCommonSearch
        If UCase(Trim(Me.legurnomstate.EditValue.ToString)) <> gObjCache.GetCacheValue( _
                                              CacheConstants.CodeForNA, AppConst.pcAppCodeId_Common) Then
            If e.KeyCode = Keys.F2 Then
                goFrmMainForm.mLoadRadio = CrCommonString.pcCityPincodeCode
                goFrmMainForm.mLookUpval2 = UCase(Me.legurnomstate.Text)
                goFrmMainForm.mLookUpVal3 = UCase(Me.ctxtGuarCity.Text)
                goFrmCommonSearch.ShowDialog(Me)
                goFrmMainForm.mLoadRadio = ""
                If goFrmCommonSearch.pcSearchRetString <> "" Then
                    Dim larrValues() As String
                    larrValues = Split(goFrmCommonSearch.pcSearchRetString, Chr(15), , CompareMethod.Text)
                    ntxtGuarPinCode.Text = larrValues(0).ToString()

                End If



            End If
        End If
        ' Disposed on every path because a new search form is created on each key press.
        goFrmCommonSearch.Dispose()
    End Sub

    ''' <summary>
    ''' Checks the guardian state and pin against the cities table under the same flag, reporting an
    ''' empty result by message and refocus only.
    ''' </summary>
    Private Sub ntxtGuarPinCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtGuarPinCode.Validating
        Dim lcStmt As String = ""
        Dim lcRetString As String = ""
        If goFrmMainForm.CurrentMember_FatherName(16) = "Y" Then

            lcStmt = "Select ci_code from cities where ci_state = "
            lcStmt = lcStmt & " '" & legurnomstate.Text.Trim.Replace("'", "''") & "' and ci_pin ="
            lcStmt = lcStmt & " '" & ntxtGuarPinCode.Text.Trim.Replace("'", "''") & "'"
            lcRetString = moClsValidate.GetRecord(lcStmt, 0)
            If lcRetString = "" Then
                Dim ans As DialogResult = XtraMessageBox.Show("City Code does not exist", "CCM")
                ntxtGuarPinCode.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' One handler serves both country boxes, so sender decides which box's text is checked and
    ''' which box gets focus back.
    ''' </summary>
    Private Sub ctxtNomCountry_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtNomCountry.Validating, ctxtGuarCountry.Validating
        Dim lcStmt As String = ""
        Dim lcRetString As String = ""
        If goFrmMainForm.CurrentMember_FatherName(16) = "Y" Then

            lcStmt = ""
            ' Text and Focus are called late-bound on sender typed as Object. The country name
            ' must match cn_name, case-insensitively only if the database comparison is.
            lcStmt = lcStmt & "select cn_code from country where cn_name = '" & CType(sender, System.Object).Text.Trim.Replace("'", "''") & "'"

            lcRetString = moClsValidate.GetRecord(lcStmt, 0)
            ' The result is trimmed here, unlike the pin checks, so an all-blank code also counts
            ' as not found.
            If lcRetString.Trim = "" Then
                Dim ans As DialogResult = XtraMessageBox.Show("Country Code does not pop roll no", "CCM")
                CType(sender, System.Object).Focus()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by the nominee and guardian name boxes; every typed character goes to
    ''' CustomValidationRule.Validate before the box accepts it.
    ''' </summary>
    Private Sub ctxtNomName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtNomName.KeyPress, ctxtGuarName.KeyPress
        Try
            Dim lClsCustomValidationRule As New clsValidate.CustomValidationRule
            Dim bln As Boolean

            ' The parent container's text goes in as context, and concatenating "" turns a Nothing
            ' Text into an empty string.
            bln = lClsCustomValidationRule.Validate(CType(sender, Control), e.KeyChar, CType(sender, System.Object).Parent.Text & "", "", False)

            If bln = False Then
                ' Setting KeyChar to Chr(0) discards the rejected character, so it never reaches
                ' the box.
                e.KeyChar = Chr(0)
                Exit Sub
            End If
        Catch Ex As Exception
            ' A failure in the rule is handed to the main form's error handler instead of escaping
            ' from the key event.
            goFrmMainForm.ProcessError(Ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the guardian birth date against the first kmpf row whose min_dt is later than the
    ''' entered date; it does nothing while mCucat is empty.
    ''' </summary>
    Private Sub ddpGuarDOB_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ddpGuarDOB.Validating
        Dim ldt As Long = 0
        Dim lnMethod As Integer = 0
        Dim lcSqlString As String
        Dim larrRow As Data.DataTable
        Dim lcWhere As String = ""
        If gObjFrmDetailMember.UsrContactDetails1.oPersonBase.mCucat = "" Then
            Exit Sub
        End If
        Try
            ' An empty date skips every check; otherwise the text must convert with CDate, and a
            ' conversion failure lands in the Catch below.
            If ddpGuarDOB.Text <> "" Then

                lcSqlString = ""
                lcSqlString = lcSqlString & "Select min_dt, mk_dt from kmpf where "
                ' The date text is compared as a quoted literal, so how it matches min_dt depends
                ' on the database's string-to-date conversion.
                lcSqlString = lcSqlString & " min_dt>'" & ddpGuarDOB.Text.Replace("'", "''") & "'"

                ' No parameters are passed, so lcWhere stays empty; a Nothing result or zero rows
                ' skips all the date checks.
                larrRow = mDbHelper.GetDataTable(lcSqlString, goFrmMainForm.mConnectionType, goFrmMainForm.mCommandType, goFrmMainForm.mDatabaseNames(0), lcWhere, Nothing)
                If larrRow IsNot Nothing Then
                    If larrRow.Rows.Count > 0 Then
                        ' If the entered date is after row 0's min_dt, the alert is shown and
                        ' e.Cancel keeps focus in the box. This is the only check here that
                        ' cancels validation.
                        If CDate(ddpGuarDOB.Text) > CDate(larrRow.Rows(0).Item("min_dt")) Then
                            Dim ans As DialogResult = XtraMessageBox.Show(CrCommonString.pcMinDateMessage, Constants.pcTitleAlert)
                            e.Cancel = True
                            ddpGuarDOB.Focus()
                            Exit Sub
                        End If

                        If Month(CDate(ddpGuarDOB.Text)) > 12 Then
                            XtraMessageBox.Show("Invalid Month.", "")
                        End If


                        ' This compares the row's mk_dt with its own min_dt, not with the entered
                        ' date. When the flag at entry 16 is "Y", it shows a message and refocuses
                        ' without cancelling.
                        If CDate(larrRow.Rows(0).Item("mk_dt")) > CDate(larrRow.Rows(0).Item("min_dt")) Then
                            If goFrmMainForm.CurrentMember_FatherName(16) = "Y" Then
                                Dim ans As DialogResult = XtraMessageBox.Show("Date of Birth cannot be less than Date of Retirement", "CCM")
                                ddpGuarDOB.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            ' Any exception in the check, such as from CDate, goes to the main form's error
            ' handler, and validation is not cancelled.
            goFrmMainForm.ProcessError(ex, Nothing)
        End Try
    End Sub

End Class

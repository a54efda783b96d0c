' Sets up the proxy-details user control: lookup editors for gender, relation and state, F2 search
' popups for city, country and pin, per-key character filtering, and checks on the contact number,
' date of birth and address fields. Most handlers do nothing while the global mCucat is empty.
' Searches pass their input to frmCommonSearch through the globals pubvar, searchStr and
' searchStr1, and read back a tilde-separated result. The pin search uses the state and city, so
' those are filled first. Option Compare Text makes every string comparison here case-insensitive,
' including the checks on mCucat and gblValues(16).
Option Compare Text
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Public Class usrProxyDetails
    ''' <summary>
    ''' Shared by the country, pin and city Validating handlers, which use its GetRecord to look up
    ''' entered values.
    ''' </summary>
    Dim objval As clsValidate = New clsValidate()
    Private Sub leproxygender_HandleCreated(sender As Object, e As System.EventArgs) Handles leproxygender.HandleCreated
        Dim fieldtext As String = ""
        Dim fieldvalue As String = ""
        Try
            With leproxygender
                ' HandleCreated can fire again if the handle is recreated. The DataSource test
                ' binds the table and adds the column only the first time, so the column is not
                ' duplicated.
                If .Properties.DataSource Is Nothing Then
                    .Properties.DataSource = dst.Tables("tblSPTBL009")
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODRED", 20, "CODE"))
                    ' Display and value use the same column, so EditValue holds the same code the
                    ' user sees.
                    .Properties.DisplayMember = "CODRED"
                    .Properties.ValueMember = "CODRED"
                End If
            End With
        Catch ex As Exception
            MessageErr(ex, Nothing)
        End Try
    End Sub

    Private Sub leProxyRelation_HandleCreated(sender As Object, e As System.EventArgs) Handles leProxyRelation.HandleCreated
        Dim fieldtext As String = ""
        Dim fieldvalue As String = ""
        Try
            With leProxyRelation
                ' Same one-time setup as the gender lookup, bound to the relation table in the
                ' shared dataset dst.
                If .Properties.DataSource Is Nothing Then
                    .Properties.DataSource = dst.Tables("tblproxyrelation")
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DOPRDSC", 20, "NAME"))
                    .Properties.DisplayMember = "DOPRDSC"
                    .Properties.ValueMember = "DOPRDSC"
                End If
            End With
        Catch ex As Exception
            MessageErr(ex, Nothing)
        End Try
    End Sub

    Private Sub leproxystate_HandleCreated(sender As Object, e As System.EventArgs) Handles leproxystate.HandleCreated
        Dim fieldtext As String = ""
        Dim fieldvalue As String = ""
        Try
            With leproxystate
                If .Properties.DataSource Is Nothing Then
                    .Properties.DataSource = dst.Tables("tblSPTBL002")
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    ' The state name is both shown and stored. The city and pin searches read it
                    ' through leproxystate.Text as their search key.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAMPRD", 20, "STATE"))

                    .Properties.DisplayMember = "NAMPRD"
                    .Properties.ValueMember = "NAMPRD"
                End If
            End With
        Catch ex As Exception
            MessageErr(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtproxycity_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtproxycity.KeyDown
        Dim objsearch As frmCommonSearch
        Try
            ' A state must be chosen before F2 opens the city search, because the state text
            ' becomes the search key.
            If mCucat = "" Then Exit Sub
            If UCase(Trim(CStr(leproxystate.EditValue))) <> "" Then
                If e.KeyCode = Keys.F2 Then
                    ' pubvar tells frmCommonSearch which table to search. It is cleared once the
                    ' modal dialog closes, so it does not leak into the next search.
                    pubvar = "MSTBL010"
                    searchStr = UCase(leproxystate.Text)
                    objsearch = New frmCommonSearch
                    objsearch.ShowDialog(Me)
                    pubvar = ""
                    If objsearch.pcSearchRetString <> "" Then
                        ' The dialog returns its columns joined by tildaseparator, and only the
                        ' first column is copied into the field. An empty return means nothing was
                        ' picked, and the field is left unchanged.
                        Dim Fields() As String = Split(objsearch.pcSearchRetString, tildaseparator)
                        ctxtproxycity.Text = Fields(0).ToString
                    End If
                    objsearch.Dispose()
                End If
            End If
        Catch ex As Exception
            MessageErr(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtproxycountry_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtproxycountry.KeyDown
        Dim objsearch As frmCommonSearch
        Try
            objsearch = New frmCommonSearch
            ' Unlike the city search, this search needs no state. The field's own current value is
            ' the search key, and the trimmed result goes back into the same field.
            If mCucat = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                pubvar = "MSTBL008"
                searchStr = UCase(sender.EditValue)
                objsearch.ShowDialog(Me)
                pubvar = ""
                If objsearch.pcSearchRetString <> "" Then
                    Dim Fields() As String = Split(objsearch.pcSearchRetString, tildaseparator)
                    sender.EditValue = Fields(0).ToString.Trim
                End If
            End If
        Catch ex As Exception
            MessageErr(ex, Nothing)

        End Try
    End Sub

    Private Sub ctxtproxycontact_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtproxycontact.Validating
        Try
            If mCucat = "" Then Exit Sub
            Dim mlibrary As New LDcommonFunctions
            ' An empty contact is allowed. A value that fails LD_MobileCheck only gets focus moved
            ' back, because e.Cancel is not set.
            If sender.Text <> "" Then
                If Not mlibrary.LD_MobileCheck(CStr(sender.EditValue)) Then
                    sender.Focus()
                    mlibrary = Nothing
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MessageErr(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtproxypan_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtproxypan.Validating
        Dim CustToleranceCtrl As New clsValidate.CustomValidationRule
        Dim blnCheck As Boolean = False
        Dim CustValidFor As String = "ProxyCNo"
        Dim CustMask As String = "0123456789" 'can be anything depending on what number we are validating

        Try
            If mCucat = "" Then Exit Sub
            ' The trimmed text must be exactly 10 characters, so the Substring calls below stay in
            ' range.
            If sender.Text.Trim.ToString.Length <> 10 Then
                XtraMessageBox.Show("Inavlid Contact No.Only numerals allowed (10 digits).", Me.Text)
                sender.Focus()
                Exit Sub
            End If
            If sender.EditValue.ToString() <> "" Then
                ' The value is checked in three slices: positions 0–4 against the digit mask, 5–8
                ' against the "ProxyCNo" rule, and 9 against the digit mask. For "9876543210" the
                ' slices are "98765", "4321" and "0". Any failure cancels validation.
                blnCheck = CustToleranceCtrl.Validate(sender, sender.EditValue.ToString.Substring(0, 5), CustMask, "Search", False)
                If blnCheck = False Then
                    XtraMessageBox.Show("Invalid Character in Proxy Contact No", "Error")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                blnCheck = CustToleranceCtrl.Validate(sender, sender.EditValue.ToString.Substring(5, 4), CustValidFor, "Search", False)
                If blnCheck = False Then
                    XtraMessageBox.Show("Invalid Character in Proxy Contact No", "Error")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                blnCheck = CustToleranceCtrl.Validate(sender, sender.EditValue.ToString.Substring(9, 1), CustMask, "Search", False)
                If blnCheck = False Then
                    XtraMessageBox.Show("Invalid Character in Proxy Contact No", "Error")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                ' Position 3 must be a digit from 2 to 9. In "9876543210" it is "6", so the value
                ' passes.
                Dim contactnofirstdgt As String = sender.EditValue.Substring(3, 1)
                If contactnofirstdgt <> "9" And contactnofirstdgt <> "8" And contactnofirstdgt <> "7" And contactnofirstdgt <> "6" And contactnofirstdgt <> "5" And contactnofirstdgt <> "4" And contactnofirstdgt <> "3" And contactnofirstdgt <> "2" And contactnofirstdgt <> "" And contactnofirstdgt <> "" Then
                    XtraMessageBox.Show("Invalid Starting Digit in Proxy Contact No", "Error")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MessageErr(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtproxypin_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtproxypin.KeyDown
        ' This handler has no Try block, so an error from the search dialog is not routed to
        ' MessageErr.
        If mCucat = "" Then Exit Sub
        Dim objsearch As frmCommonSearch
        If UCase(Trim(CStr(leproxystate.EditValue))) <> "" Then
            If e.KeyCode = Keys.F2 Then
                pubvar = "MSTBL011"
                searchStr = UCase(leproxystate.Text)
                ' The pin search is narrowed by both state and city, passed in searchStr and
                ' searchStr1.
                searchStr1 = UCase(ctxtproxycity.Text)
                objsearch = New frmCommonSearch
                objsearch.ShowDialog(Me)
                pubvar = ""
                If objsearch.pcSearchRetString <> "" Then
                    Dim Fields() As String = Split(objsearch.pcSearchRetString, tildaseparator)
                    ctxtproxypin.Text = Fields(0).ToString
                End If
                objsearch.Dispose()
            End If
        End If
    End Sub

    Private Sub ddpproxydob_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpproxydob.Validating

        Dim MaxDate As Long
        Dim intMonth As Integer = 0
        Dim ds As DataTable

        Dim sMessage As String = ""
        Dim SqlDOB As String

        If mCucat = "" Then Exit Sub
        Try
            ' An empty date skips every check.
            If ddpproxydob.Text <> "" Then
                SqlDOB = ""
                ' The age is computed on the database, and sysdate is returned as SYS_DT. Later
                ' comparisons then use the server clock, not the local one. Single quotes in the
                ' text are doubled before it is embedded in the SQL.
                SqlDOB = SqlDOB & "SELECT FLOOR(MONTHS_BETWEEN('" & Replace(ddpproxydob.Text, "'", "''") & "', sysdate)/12) as AGE, sysdate as SYS_DT FROM DUAL"
                ds = getDataTable(SqlDOB, Oraconstr, gblDataTableName, gblCommandTypes(0), sMessage, Nothing)
                If ds IsNot Nothing Then
                    If ds.Rows.Count > 0 Then
                        ' A birth date later than the server date cancels validation and returns
                        ' focus.
                        If CDate(ddpproxydob.Text) > CDate(ds.Rows(0)("SYS_DT")) Then
                            XtraMessageBox.Show("Date of Birth Cannot be greater than System Date", MsgTitle)
                            e.Cancel = True
                            Call ddpproxydob.Focus()
                            Exit Sub
                        End If
                        If 0 < Month(ddpproxydob.Text) > 12 Then
                            Dim DOBmsg As DialogResult = XtraMessageBox.Show("You Date of Birth year is in Beta Version", "Warning")
                        End If

                        ' 216 months after the birth date is the 18th birthday.
                        If DateAdd(DateInterval.Month, 216, CDate(ddpproxydob.Text)) > CDate(ds.Rows(0)("SYS_DT")) Then

                            ' The minor warning appears only when gblValues(16) is "H". It does
                            ' not cancel validation.
                            If gblValues(16) = "H" Then
                                Dim msg2 As DialogResult = XtraMessageBox.Show("Your Proxy is minor should have a guardian with valid ID proof", "Warning")
                                Call ddpproxydob.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If

            End If

        Catch ex As Exception
            MessageErr(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' One handler filters keystrokes for all nine proxy text fields.
    ''' </summary>
    Private Sub ctxt_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtproxycountry.KeyPress, ctxtproxypin.KeyPress, ctxtproxycity.KeyPress, ctxtproxyaddress3.KeyPress, ctxtproxyaddress1.KeyPress, ctxtproxyaddress2.KeyPress, ctxtproxyname.KeyPress, ctxtproxypan.KeyPress, ctxtproxycontact.KeyPress
        Try
            Dim CustToleranceCtrl As New clsValidate.CustomValidationRule
            ' Each control's Properties.Tag names its validation rule. Appending "" turns a
            ' missing Tag into an empty string.
            Dim blnCheck As Boolean = CustToleranceCtrl.Validate(sender, e.KeyChar, sender.Properties.Tag & "", "", False)
            If blnCheck = False Then
                ' Setting KeyChar to ChrW(0) drops the rejected character before it reaches the
                ' editor.
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            MessageErr(ex, Nothing)
        End Try
    End Sub

    Private Sub FldFrmMDBLOADED(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Only in Edit mode does the control decide whether the layout group can be edited. The
        ' group is enabled only for mCucat "TF" after oneditclick; in other modes its enabled
        ' state is left as it is.
        If pubFormMode = FormMode.Edit Then
            If mCucat = "TF" And oneditclick Then
                LayoutControlGroup1.Enabled = True
            Else
                LayoutControlGroup1.Enabled = False
            End If
        End If
    End Sub

    Private Sub ctxtproxycountry_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtproxycountry.Validating
        Try
            If mCucat = "" Then Exit Sub
            Dim strSql As String = ""
            Dim strResult As String = ""
            ' The country is checked only when gblValues(16) is "H". The trimmed value, with
            ' quotes doubled, is embedded in the query passed to GetRecord.
            If gblValues(16) = "H" Then
                strSql &= ""
                strSql &= ""
                strSql &= "" & Replace(CStr(sender.EditValue.Trim), "'", "''") & ""
                strResult = objval.GetRecord(strSql, 0)
                ' An empty result from GetRecord counts as not found. Focus returns to the field,
                ' but validation is not cancelled.
                If strResult = "" Then
                    XtraMessageBox.Show("", "")
                    ctxtproxycountry.Focus()
                End If
            End If
        Catch ex As Exception
            MessageErr(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtproxypin_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtproxypin.Validating
        Try
            If mCucat = "" Then Exit Sub
            Dim strSql As String = ""
            Dim strResult As String = ""
            If gblValues(16) = "H" Then
                strSql = ""
                ' The state text and pin are both embedded in one query, so the pin is checked
                ' together with the chosen state.
                strSql = strSql & "" & Replace(leproxystate.Text.Trim, "'", "''") & "" & Replace(ctxtproxypin.Text.Trim, "'", "''") & ""
                strResult = objval.GetRecord(strSql, 0)
                If strResult = "" Then
                    XtraMessageBox.Show("", "")
                    ' A pin that is not found is cleared before focus returns.
                    ctxtproxypin.Text = ""
                    ctxtproxypin.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MessageErr(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtproxycity_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtproxycity.Validating
        Try
            If mCucat = "" Then Exit Sub
            Dim strSql As String = ""
            Dim strResult As String = ""
            ' Unlike the country and pin checks, the city lookup runs whatever gblValues(16)
            ' holds.
            strSql &= ""
            strSql = strSql & "" & Replace(ctxtproxycity.Text.Trim, "'", "''") & ""
            strResult = objval.GetRecord(strSql, 0)
            If strResult = "" Then
                Dim msgResult As DialogResult = XtraMessageBox.Show("", "")
                ' A city that is not found is cleared and refocused, so the pin search and pin
                ' check that depend on it start from an empty city.
                ctxtproxycity.Text = ""
                ctxtproxycity.Focus()
            End If
        Catch ex As Exception
            MessageErr(ex, Nothing)
        End Try
    End Sub
End Class

' Client-detail form section that sets up DevExpress lookup editors from tables in
' frmClmastModification.dst and checks what the user enters. Each lookup fills its data source,
' columns and display/value fields in its HandleCreated handler, so the shared dataset must be
' loaded before the controls get their window handles. Validating and Validated handlers then act
' on those lookups and text boxes: they enable the "Others" text boxes, derive gender from the
' prefix, check the PAN and date of birth, and cancel focus changes on bad input. Option Compare
' Text makes every string "=" and "<>" here case-insensitive, so "mrs" matches "Mrs".
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Public Class usrClientDetails


    Private Sub lePrefix_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lePrefix.HandleCreated
        Dim subFormName As String = ""
        Dim functionName As String = ""
        Try
            With lePrefix
                ' The DataSource check makes the setup run once per editor, so a recreated handle
                ' does not add the CPREFIX column a second time.
                If .Properties.DataSource Is Nothing Then
                    .Properties.DataSource = frmClmastModification.dst.Tables("TBlPREFIX")
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.Columns.Add(New LookUpColumnInfo("CPREFIX", 20, "PREFIX"))
                    .Properties.DisplayMember = "CPREFIX"
                    ' Display and value use the same column, so EditValue and Text both hold the
                    ' prefix string that lePrefix_Validating compares.
                    .Properties.ValueMember = "CPREFIX"
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub leGender_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leGender.HandleCreated
        Dim subFormName As String = ""
        Dim functionName As String = ""
        Try
            With leGender
                If .Properties.DataSource Is Nothing Then
                    .Properties.DataSource = frmClmastModification.dst.Tables("TBLGENDER")
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.Columns.Add(New LookUpColumnInfo("FHGENDER", 20, "GENDER"))
                    .Properties.DisplayMember = "FHGENDER"
                    ' Value and display are both FHGENDER, so the "FEMALE", "MALE" and "OTHERS"
                    ' strings that lePrefix_Validating writes to EditValue must match FHGENDER
                    ' rows exactly.
                    .Properties.ValueMember = "FHGENDER"
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub leMaritalStatus_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leMaritalStatus.HandleCreated
        Dim subFormName As String = ""
        Dim functionName As String = ""
        Try
            With leMaritalStatus
                If .Properties.DataSource Is Nothing Then
                .Properties.DataSource = frmClmastModification.dst.Tables("TBLMARITALSTATUS")
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                ' With the drop-down never opening by itself, Space is set as the key that closes
                ' the popup.
                .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                .Properties.Columns.Add(New LookUpColumnInfo("CMARITALSTATUSCODE", 20, "Code"))
                .Properties.Columns.Add(New LookUpColumnInfo("CMARITALSTATUSDESC", 20, "Desc"))
                .Properties.DisplayMember = "CMARITALSTATUSDESC"
                ' EditValue holds the hidden code while Text shows the description, so code that
                ' reads Text sees the description, not the code.
                .Properties.ValueMember = "CMARITALSTATUSCODE"
                .Properties.Columns("CMARITALSTATUSCODE").Visible = False
                ' DisableTextEditor stops free typing, so only rows from TBLMARITALSTATUS can be
                ' chosen.
                .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub lefatherprefix_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lefatherprefix.HandleCreated
        Dim subFormName As String = ""
        Dim functionName As String = ""
        Try
            With lefatherprefix
                If .Properties.DataSource Is Nothing Then
                    .Properties.DataSource = frmClmastModification.dst.Tables("TBLFATHERSPPREFIX")
                    .Properties.Columns.Add(New LookUpColumnInfo("CPREFIX", 10, "Prefix"))
                    .Properties.DisplayMember = "CPREFIX"
                    .Properties.ValueMember = "CPREFIX"
                    .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub lefatherspouse_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lefatherspouse.HandleCreated
        Dim subFormName As String = ""
        Dim functionName As String = ""
        Try
            With lefatherspouse
                If .Properties.DataSource Is Nothing Then
                    ' Two columns are added: the flag as value and the description as display
                    ' text.
                    .Properties.DataSource = frmClmastModification.dst.Tables("TBLFATHERSPOUSE")
                    .Properties.Columns.Add(New LookUpColumnInfo("CFATHERSPOUSEFLAG", 10, "Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("CFATHERSPOUSE", 10, "Desc"))
                    .Properties.ValueMember = "CFATHERSPOUSEFLAG"
                    .Properties.DisplayMember = "CFATHERSPOUSE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Index 0 is CFATHERSPOUSEFLAG, the first column added, so only the
                    ' description shows in the list.
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub leNationality_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leNationality.HandleCreated
        Dim subFormName As String = ""
        Dim functionName As String = ""
        Try
            With leNationality
                ' This handler has no DataSource guard, so its whole setup runs each time the
                ' handle is created.
                .Properties.DataSource = frmClmastModification.dst.Tables("TBLNATIONALITY")
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                .Properties.Columns.Add(New LookUpColumnInfo("CNATIONALITYCODE", 20, "Code"))
                .Properties.Columns.Add(New LookUpColumnInfo("CNATIONALITYDESC", 20, "Desc"))
                .Properties.DisplayMember = "CNATIONALITYDESC"
                .Properties.ValueMember = "CNATIONALITYCODE"
                ' The code column stays bound as ValueMember but is hidden, so the list shows
                ' descriptions only.
                .Properties.Columns("CNATIONALITYCODE").Visible = False
                .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub leOccupation_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leOccupation.HandleCreated
        Dim subFormName As String = ""
        Dim functionName As String = ""
        Try
            With leOccupation

                .Properties.DataSource = frmClmastModification.dst.Tables("TBLOCCUPATION")
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                .Properties.Columns.Add(New LookUpColumnInfo("COCCUPATIONCODE", 20, "Code"))
                .Properties.Columns.Add(New LookUpColumnInfo("COCCUPATIONDESC", 20, "Desc"))
                .Properties.DisplayMember = "COCCUPATIONDESC"
                .Properties.ValueMember = "COCCUPATIONCODE"
                .Properties.Columns("COCCUPATIONCODE").Visible = False
                .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub leNationality_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leNationality.Validated
        ' Text is the CNATIONALITYDESC display value, so this matches a description of "Others" in
        ' any letter case. Any other choice clears and locks the free-text box.
        If leNationality.Text = "Others" Then
            ctxtNationalityOther.Enabled = True
        Else
            ctxtNationalityOther.Text = ""
            ctxtNationalityOther.Enabled = False
        End If
    End Sub

    Private Sub leOccupation_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leOccupation.Validating
        ' This runs on Validating, not Validated as nationality does. It clears and disables the
        ' free-text box unless the shown occupation description is "Others".
        If leOccupation.Text = "Others" Then
            ctxtOccupationOther.Enabled = True
        Else
            ctxtOccupationOther.Text = ""
            ctxtOccupationOther.Enabled = False
        End If
    End Sub

    Private Sub lestockkaf_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lestockkaf.HandleCreated
        Dim subFormName As String = ""
        Dim functionName As String = ""
        Try
            With lestockkaf
                ' The data source is TBLYESNO, with a one-width code column as the value and the
                ' CKAFFLAG description as the display text.
                .Properties.DataSource = frmClmastModification.dst.Tables("TBLYESNO")
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                .Properties.Columns.Add(New LookUpColumnInfo("CKRAFLAGCODE", 1, "Code"))
                .Properties.Columns.Add(New LookUpColumnInfo("CKAFFLAG", 4, "Desc"))
                .Properties.DisplayMember = "CKAFFLAG"
                .Properties.ValueMember = "CKRAFLAGCODE"
                .Properties.Columns("CKRAFLAGCODE").Visible = False
                .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub lestockkrastatus_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lestockkrastatus.HandleCreated
        Dim subFormName As String = ""
        Dim functionName As String = ""
        Try
            With lestockkrastatus
                .Properties.DataSource = frmClmastModification.dst.Tables("TBLSTOCKKRASTATUS")
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                ' A single column serves as both value and display, so EditValue is the status
                ' text itself.
                .Properties.Columns.Add(New LookUpColumnInfo("CKRASTATUS", 15, "KRASTATUS"))
                .Properties.DisplayMember = "CKRASTATUS"
                .Properties.ValueMember = "CKRASTATUS"
                .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' One handler filters keystrokes for the PAN box and all name boxes; each control's
    ''' Properties.Tag carries the rule text passed to the validator.
    ''' </summary>
    Private Sub ctxtPanNumber_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtPanNumber.KeyPress, ctxtMiddleName.KeyPress, ctxtLastName.KeyPress, ctxtMothersMaidenName.KeyPress, ctxtFatherHusbandname.KeyPress, ctxtFirstName.KeyPress
        Try
            Dim validationrules As New clsValidate.CustomValidationRule
            ' The Tag value has "|" appended before it goes to
            ' clsValidate.CustomValidationRule.Validate. A False result blanks the key character
            ' so the typed key is not accepted.
            Dim blnValidate As Boolean = validationrules.Validate(sender, e.KeyChar, CStr(sender.Properties.Tag & "|"), " Validation", False)
            If blnValidate = False Then
                e.KeyChar = ""
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtPanNumber_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtPanNumber.Validating
        Dim validationrules As New clsValidate.CustomValidationRule
        Dim bool As Boolean = False
        Dim CHARACTER_SET As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ "
        Dim number_SET As String = "1234567890"
        Dim strCategory As String
        Try
            ' An empty mCucat on the parent form skips all PAN checks.
            If frmClmastModification.mCucat = "" Then
                Exit Sub
            End If
            ' The trimmed length must be exactly 10. A shorter or longer entry shows a message and
            ' returns focus, but e.Cancel is not set here.
            If sender.text.trim.ToString.Length <> 10 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Correct PAN", Me.Text)
                sender.Focus()
                Exit Sub
            End If
            Dim LDcommonFunctions As New LDcommonFunctions

            ' Text with no "*" is a fresh, unmasked entry. Text with "*" is already masked, and
            ' its raw value was kept in AccessibleDescription on an earlier pass.
            If ctxtPanNumber.Text.IndexOf("*") < 0 Then

                If Not LDcommonFunctions.LD_PANCheck(ctxtPanNumber.Text.Trim) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Correct PAN", "ZENSATRO : PAN-Check")
                    sender.focus() : Exit Sub

                Else
                    ' The raw PAN is kept in AccessibleDescription before the box is switched to
                    ' the masked display. All later checks read the raw copy, not the visible
                    ' text.
                    ctxtPanNumber.Properties.AccessibleDescription = ctxtPanNumber.Text
                    ctxtPanNumber.Text = getmaskeddata("PAN", ctxtPanNumber.Properties.AccessibleDescription)
                End If

            End If

            If sender.Text.ToString() <> "" Then
                ' The raw value is checked in three slices: index 0–4, index 5–8, then index 9.
                ' Each slice goes to Validate with a character set, and a False result cancels
                ' focus change.
                bool = validationrules.Validate(sender, sender.Properties.AccessibleDescription.ToString().Substring(0, 5), number_SET, "PAN Validation", False)
                If bool = False Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("First 5 digits should be Characters", "ZENSATRO -  PAN Validation")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                ' Substring(5, 4) covers the sixth to ninth characters. For "ABCPE1234F" that
                ' slice is "1234".
                bool = validationrules.Validate(sender, sender.Properties.AccessibleDescription.ToString().Substring(5, 4), CHARACTER_SET, "PAN Validation", False)
                If bool = False Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Next 4 Characters from Sixth Character should be Numeric", "ZENSATRO -  PAN Validation")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                ' Substring(9, 1) needs a stored value of at least 10 characters. A shorter
                ' AccessibleDescription throws, and the exception goes to CatchOperations.
                bool = validationrules.Validate(sender, sender.Properties.AccessibleDescription.ToString().Substring(9, 1), number_SET, "PAN Validation", False)
                If bool = False Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Last digit should be Characters", "ZENSATRO -  PAN Validation")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                ' The fourth character (index 3) must be one of ten letters. For "ABCPE1234F" it
                ' is "P", which passes, and under Option Compare Text a lower-case "p" passes too.
                strCategory = sender.Properties.AccessibleDescription.Substring(3, 1)
                If strCategory <> "C" And strCategory <> "P" And strCategory <> "H" And strCategory <> "F" And strCategory <> "A" And strCategory <> "T" And strCategory <> "B" And strCategory <> "L" And strCategory <> "J" And strCategory <> "G" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Wrong 4th character enter", "ZENSATRO -  PAN Validation")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub lePrefix_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lePrefix.Validating
        If lePrefix.Text.Trim = "Mrs" Or lePrefix.Text.Trim = "Miss" Then
            ' Each branch sets the gender editor's value and text to one fixed FHGENDER string. A
            ' prefix not listed leaves the gender as it was.
            leGender.EditValue = "FEMALE"
            leGender.Text = "FEMALE"
            leGender.EditValue = "FEMALE"
            leGender.EditValue = "FEMALE"
        ElseIf lePrefix.Text.Trim = "Mr" Or lePrefix.Text.Trim = "Master" Then
            leGender.EditValue = "MALE"
            leGender.Text = "MALE"
            leGender.EditValue = "MALE"
            leGender.EditValue = "MALE"
        ElseIf lePrefix.Text.Trim = "M/S" Then
            leGender.EditValue = "OTHERS"
            leGender.Text = "OTHERS"
            leGender.EditValue = "OTHERS"
            leGender.EditValue = "OTHERS"
        End If
    End Sub

    Private Sub ddateofbirth_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ddateofbirth.Validating
        Dim lngError As Long = 0
        Dim intError As Integer = 0
        Dim strError As String = ""
        ' Date checks are skipped when the parent form's mCucat is empty.
        If frmClmastModification.mCucat = "" Then
            Exit Sub
        End If
        Try
            If ddateofbirth.Text <> "" Then
                Dim mcommand As String = ""
                ' The database returns its own current date as a dd/mm/yyyy string, plus the
                ' entered date (read as dd/mm/yyyy) moved on by 216 months, which is 18 years.
                ' Single quotes are doubled so the date text cannot break the SQL literal.
                mcommand = mcommand & "Select to_char(sysdate,'dd/mm/yyyy') as ""SYSDATE"", Add_months((to_date('" & ddateofbirth.Text.Replace("'", "''") & "' , 'dd/mm/yyyy')),216) as ""DOB"" from dual "
                ' LD_DataTable runs the query with the global user credentials and first data
                ' string. A Nothing or empty result skips every check below.
                Dim dtstep As DataTable = LD_DataTable(mcommand, gcUserId, gcUserPass, gcDataString(0), strError)
                If Not dtstep Is Nothing Then
                    If dtstep.Rows.Count > 0 Then
                        ' Server date, not the local clock, is the reference for "today". CDate
                        ' parses both sides with the local culture, so the form's date text and
                        ' the dd/mm/yyyy server string must agree with it.
                        If CDate(ddateofbirth.Text) > CDate(dtstep.Rows(0)("SYSDATE")) Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Date of Birth can not greater than today's date", "ZENSATRO -   Error")
                            e.Cancel = True
                            ddateofbirth.Focus()
                            Exit Sub
                        End If
                        ' This only shows a message; it neither cancels nor exits, so the minor
                        ' check still runs afterwards.
                        If Month(ddateofbirth.Text) > 12 Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Enter Valid DOB", "ZENSATRO -  Invalid DOB ")
                        End If
                        ' If 18 years after the birth date is still later than today, the client
                        ' is a minor. For example, born 15/06/2010 gives 15/06/2028, which is
                        ' after a server date of 01/01/2025.
                        If CDate(dtstep.Rows(0)("DOB")) > CDate(dtstep.Rows(0)("SYSDATE")) Then
                            ' The minor block applies only when gCompanyinfo(16) equals "0035";
                            ' under any other value a minor date is accepted.
                            If gCompanyinfo(16) = "0035" Then
                                DevExpress.XtraEditors.XtraMessageBox.Show("Trading Client can not be minor", "ZENSATRO - DOB validation")
                                e.Cancel = True
                                ddateofbirth.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub usrClientDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only HO logins change the layout group here. For other login types its Enabled state is
        ' left as set elsewhere.
        If gLoginType = LoginType.HO Then
            ' Editing is allowed only when mCucat is "U" and the parent's oneditclick flag is
            ' True; otherwise the whole group is disabled.
            If frmClmastModification.mCucat = "U" And frmClmastModification.oneditclick = True Then
                LayoutControlGroup1.Enabled = True
            Else
                LayoutControlGroup1.Enabled = False
            End If
        End If
    End Sub
End Class

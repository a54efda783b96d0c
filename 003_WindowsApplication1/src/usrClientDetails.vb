' Builds the lookup editors, input rules and field links of a client-details user control. The
' first time each lookup's window handle is created, it is bound to a named table in the shared
' dst data set, with its columns and members set. Keystroke and Validating handlers check name
' text, PAN format and date of birth. The prefix chosen fills in leGender, and an "OTHERS"
' nationality or occupation opens a free-text field. The shared mCucat value turns the PAN and
' date checks on or off, and with oneditclick it decides on load whether a sales executive can
' edit. Option Compare Text makes every = and Select Case string test here ignore case.
Option Compare Text

Public Class usrClientDetails

    Private Sub lePrefix_HandleCreated(sender As Object, e As EventArgs) Handles lePrefix.HandleCreated
        Dim strFromDate As String = ""
        Dim strToDate As String = ""

        Try
            With lePrefix
                ' The DataSource test runs the setup once, so a handle created again does not add
                ' the Description column a second time.
                If (.Properties.DataSource Is Nothing) Then
                    .Properties.DataSource = dst.Tables("BsfGeneralMaster")
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mas_Descp", 20, "Description"))
                    .Properties.DisplayMember = "Mas_Descp"
                    ' Display and value both use Mas_Descp, so EditValue holds the prefix text
                    ' itself, which is what lePrefix_Validating compares against.
                    .Properties.ValueMember = "Mas_Descp"
                End If
            End With
        Catch ex As Exception
            ' Errors go to the shared log and are not shown, so a failed setup leaves the editor
            ' partly configured without telling the user.
            Call rootMdiForm.LogWriter(ex, Nothing)
        End Try
    End Sub

    Private Sub leGender_HandleCreated(sender As Object, e As EventArgs) Handles leGender.HandleCreated
        Dim strFromDate As String = ""
        Dim strToDate As String = ""

        Try
            With leGender
                If (.Properties.DataSource Is Nothing) Then
                    .Properties.DataSource = dst.Tables("genderlist")
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Sex", 20, "Sex Code"))

                    ' Display and value are both Sex, so lePrefix_Validating can set EditValue to
                    ' "MALE", "FEMALE" or "OTHERS" and get the same text back.
                    .Properties.DisplayMember = "Sex"
                    .Properties.ValueMember = "Sex"
                End If
            End With
        Catch ex As Exception
            Call rootMdiForm.LogWriter(ex, Nothing)
        End Try

    End Sub
    Private Sub leMaritalStatus_HandleCreated(sender As Object, e As EventArgs) Handles leMaritalStatus.HandleCreated
        Dim strFromDate As String = ""
        Dim strToDate As String = ""

        Try
            With leMaritalStatus
                ' The data source and display options are set again each time the handle is
                ' created, and only the column adds are guarded.
                .Properties.DataSource = dst.Tables("MaritalStatus")
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                ' Mar_Sts and Mar_Dsp are added only on the first run. Item("Mar_Sts") further
                ' down finds that one column by name.
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mar_Sts", 20, "Code"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mar_Dsp", 20, "Description"))
                End If

                .Properties.DisplayMember = "Mar_Dsp"
                .Properties.ValueMember = "Mar_Sts"
                ' EditValue keeps the hidden code and the popup shows only the description. For
                ' example, picking a row with Mar_Sts "S" stores "S" and shows that row's Mar_Dsp
                ' text.
                .Properties.Columns.Item("Mar_Sts").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

            End With
        Catch ex As Exception
            Call rootMdiForm.LogWriter(ex, Nothing)
        End Try

    End Sub

    Private Sub lefatherprefix_HandleCreated(sender As Object, e As EventArgs) Handles lefatherprefix.HandleCreated
        Dim strFromDate As String = ""
        Dim strToDate As String = ""
        Try
            With lefatherprefix
                If (.Properties.DataSource Is Nothing) Then
                    .Properties.DataSource = dst.Tables("Fatherprefix")
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Mas_Descp", 10, "Description"))
                    .Properties.DisplayMember = "Mas_Descp"
                    .Properties.ValueMember = "Mas_Descp"
                    ' HideTextEditor means a value can only be picked, not typed. Unlike lePrefix,
                    ' ShowDropDown is left at its default here.
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            Call rootMdiForm.LogWriter(ex, Nothing)
        End Try
    End Sub

    Private Sub lefatherspouse_HandleCreated(sender As Object, e As EventArgs) Handles lefatherspouse.HandleCreated
        Dim strFromDate As String = ""
        Dim strToDate As String = ""
        Try
            With lefatherspouse
                If (.Properties.DataSource Is Nothing) Then
                    .Properties.DataSource = dst.Tables("FatherHusbandList")
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("mas_cd", 10, "Code"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("mas_desc", 10, "Description"))
                    .Properties.ValueMember = "mas_cd"
                    .Properties.DisplayMember = "mas_desc"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' Columns(0) is mas_cd, the first column added, so this hides the code while
                    ' ValueMember still stores it.
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            Call rootMdiForm.LogWriter(ex, Nothing)
        End Try
    End Sub

    Private Sub leNationality_HandleCreated(sender As Object, e As EventArgs) Handles leNationality.HandleCreated
        Dim strFromDate As String = ""
        Dim strToDate As String = ""

        Try
            With leNationality
                .Properties.DataSource = dst.Tables("NationalityList")
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                ' On a handle that is created again, the columns are kept and only the members and
                ' visibility are set again.
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nat_Sts", 20, "Code"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nat_Cnty", 20, "Description"))
                End If

                .Properties.DisplayMember = "Nat_Cnty"
                .Properties.ValueMember = "Nat_Sts"
                .Properties.Columns.Item("Nat_Sts").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

            End With
        Catch ex As Exception
            Call rootMdiForm.LogWriter(ex, Nothing)
        End Try
    End Sub

    Private Sub leOccupation_HandleCreated(sender As Object, e As EventArgs) Handles leOccupation.HandleCreated
        Dim strFromDate As String = ""
        Dim strToDate As String = ""

        Try
            With leOccupation
                .Properties.DataSource = dst.Tables("OccupationList")
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                ' The two columns are added without checking Columns.Count, so they are added on
                ' every run of this handler.
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Oct_Sts", 20, "Code"))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Oct_Ocpt", 20, "Description"))

                .Properties.DisplayMember = "Oct_Ocpt"
                .Properties.ValueMember = "Oct_Sts"
                .Properties.Columns.Item("Oct_Sts").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

            End With
        Catch ex As Exception
            Call rootMdiForm.LogWriter(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Validated runs only after validation has passed. "OTHERS" in any letter case enables
    ''' ctxtNationalityOther, and any other value empties and disables it, so a hidden leftover
    ''' value can't be kept.
    ''' </summary>
    Private Sub leNationality_Validated(sender As Object, e As EventArgs) Handles leNationality.Validated
        If leNationality.Text = "OTHERS" Then
            ctxtNationalityOther.Enabled = True
        Else
            ctxtNationalityOther.Text = ""
            ctxtNationalityOther.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' This does the same as the nationality rule but in Validating, and it never sets e.Cancel.
    ''' Leaving leOccupation always toggles ctxtOccupationOther.
    ''' </summary>
    Private Sub leOccupation_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leOccupation.Validating
        If leOccupation.Text = "OTHERS" Then
            ctxtOccupationOther.Enabled = True
        Else
            ctxtOccupationOther.Text = ""
            ctxtOccupationOther.Enabled = False
        End If
    End Sub
    Private Sub lestockkaf_HandleCreated(sender As Object, e As EventArgs) Handles lestockkaf.HandleCreated
        Dim strFromDate As String = ""
        Dim strToDate As String = ""

        Try
            With lestockkaf
                .Properties.DataSource = dst.Tables("stockkar")
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' Column widths 1 and 4 are set only for the code and description, and the code
                ' column is hidden three lines down.
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("stckk_cd", 1, "Code"))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("stckk_nme", 4, "Description"))
                .Properties.DisplayMember = "stckk_nme"
                .Properties.ValueMember = "stckk_cd"
                .Properties.Columns.Item("stckk_cd").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

            End With
        Catch ex As Exception
            Call rootMdiForm.LogWriter(ex, Nothing)
        End Try
    End Sub

    Private Sub lestockkrastatus_HandleCreated(sender As Object, e As EventArgs) Handles lestockkrastatus.HandleCreated
        Dim strFromDate As String = ""
        Dim strToDate As String = ""

        Try
            With lestockkrastatus
                .Properties.DataSource = dst.Tables("stockkarstatus")
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                ' This list has a single column that serves as both display and value, so
                ' EditValue is the stckkrstslng text.
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("stckkrstslng", 15, "Branch Name"))
                .Properties.DisplayMember = "stckkrstslng"
                .Properties.ValueMember = "stckkrstslng"
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

            End With
        Catch ex As Exception
            Call rootMdiForm.LogWriter(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves the name fields and ctxtPanNumber; PAN keystrokes also accept letters
    ''' and digits, other keys pass the same character rule as names.
    ''' </summary>
    Private Sub ctxtMothersMaidenName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtMothersMaidenName.KeyPress, ctxtLastName.KeyPress, ctxtFirstName.KeyPress, ctxtFatherHusbandname.KeyPress, ctxtMiddleName.KeyPress, ctxtPanNumber.KeyPress

        Try
            If sender Is ctxtPanNumber AndAlso Char.IsLetterOrDigit(e.KeyChar) Then Exit Sub
            Dim vfld As New clsValidate.CustomValidationRule
            ' The pattern is a character class of letters, whitespace, period, apostrophe, '!' and
            ' '@'. The message joins the sending control's ToolTipText, read through late binding
            ' because sender is typed Object.
            Dim resultsmaj As Boolean = vfld.Validate(sender, e.KeyChar, sender.ToolTipText & " Allows only Characters", "[!a-zA-Z@\s\.\']", False)
            If resultsmaj = False Then
                ' When Validate returns False the typed character is overwritten, so the rejected
                ' key does not reach the text.
                e.KeyChar = ""
            End If
        Catch ex As Exception
            Call rootMdiForm.LogWriter(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' PAN checks run only while mCucat is set. The order is length, then LD_PANCheck with masking,
    ''' then the position checks. Each failure shows a message, cancels the focus change and
    ''' returns.
    ''' </summary>
    Private Sub ctxtPanNumber_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtPanNumber.Validating
        Dim vfld As New clsValidate.CustomValidationRule
        Dim result As Boolean = False
        Dim str3 As String = "A"
        Dim str4 As String = "Pan Number"
        Try
            If mCucat = "" Then
                Exit Sub
            End If
            ' The length is read from the text as shown, so on a later pass it is the masked text
            ' that must be 10 characters long.
            If (Not sender.Text.ToString.Length = 10) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Pan Number Is Invalid Kindly provide Proper Pan Number", Me.Text)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            Else
                Dim lfunObj As New LDcommonFunctions
                ' A '*' marks text already masked by an earlier pass, so LD_PANCheck and masking
                ' are skipped and the stored raw value is used instead.
                If ctxtPanNumber.Text.IndexOf("*") < 0 Then
                    If Not LDcommonFunctions.LD_PANCheck(ctxtPanNumber.Text.Trim) Then
                        Dim res As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Pan Number Is Invalid Kindly provide Proper Pan Number", "Pan Number Issue")
                        e.Cancel = True
                        sender.Focus()
                        Exit Sub
                    Else
                        ctxtPanNumber.Properties.AccessibleDescription = ctxtPanNumber.Text
                        ' Masking happens before the position checks. If one of them then fails,
                        ' the field already shows masked text and the next validation goes down
                        ' the '*' path.
                        ctxtPanNumber.Text = rootMdiForm.MaskText("PAN", ctxtPanNumber.Properties.AccessibleDescription)
                    End If
                End If
                ' From here the checks read the unmasked PAN, kept in AccessibleDescription once
                ' the text is masked.
                Dim strPan As String = If(ctxtPanNumber.Text.IndexOf("*") < 0, ctxtPanNumber.Text, ctxtPanNumber.Properties.AccessibleDescription)
                If (Not strPan = "") Then
                    'check first 5 character n should be alphabet
                    result = vfld.Validate(sender, strPan.Substring(0, 5), str4, "A", False)
                    If (Not result) Then
                        Dim res As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("first 5 character should be  Alphabet", "Pan Number Issue")
                        e.Cancel = True
                        sender.Focus()
                        Exit Sub
                    Else
                        'check next 4 character n shouldbe digit
                        result = vfld.Validate(sender, strPan.Substring(5, 4), str3, "A", False)
                        If (Not result) Then
                            Dim res As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("5th to 9th Char is digit", "Pan Number Issue")
                            e.Cancel = True
                            sender.Focus()
                            Exit Sub
                        Else
                            'check next one character n should be alp
                            result = vfld.Validate(sender, strPan.Substring(9, 1), str4, "A", False)
                            If (Not result) Then
                                Dim res As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("10th Characters should be Alphabet ", "Pan Number Issue")
                                e.Cancel = True
                                sender.Focus()
                                Exit Sub
                            Else
                                ' Substring(3, 1) is the 4th character. It must be one of the ten
                                ' listed letters, and under Option Compare Text lowercase passes
                                ' too, so "ABCXE1234F" is rejected here.
                                Select Case strPan.Substring(3, 1)
                                    Case "C", "F", "B", "T", "P", "J", "G", "L", "A", "H"
                                    Case Else
                                        Dim res As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("4th Charcters is incorrect", "Pan Number Issue")
                                        e.Cancel = True
                                        sender.Focus()
                                        Exit Sub

                                End Select
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Call rootMdiForm.LogWriter(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Trimmed prefixes map to a gender, matching case-insensitively, so "mr." counts as "Mr.". Any
    ''' other prefix leaves leGender as it was.
    ''' </summary>
    Private Sub lePrefix_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles lePrefix.Validating
        If lePrefix.Text.Trim = "M/S." Or lePrefix.Text.Trim = "M/s." Then
            ' Both EditValue and Text are set. This works because leGender uses "Sex" as both
            ' display and value member.
            leGender.EditValue = "OTHERS"
            leGender.Text = "OTHERS"
            leGender.EditValue = "OTHERS"
            leGender.EditValue = "OTHERS"

        ElseIf lePrefix.Text.Trim = "Ms." Or lePrefix.Text.Trim = "MS." Then
            leGender.EditValue = "FEMALE"
            leGender.Text = "FEMALE"
            leGender.EditValue = "FEMALE"
            leGender.EditValue = "FEMALE"

        ElseIf lePrefix.Text.Trim = "Mr." Then

            leGender.EditValue = "MALE"
            leGender.Text = "MALE"
            leGender.EditValue = "MALE"
            leGender.EditValue = "MALE"
        End If
    End Sub
    ''' <summary>
    ''' The date check runs only while mCucat is set and the field is not empty. A date of birth
    ''' later than the value the query returns cancels the focus change.
    ''' </summary>
    Private Sub ddateofbirth_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddateofbirth.Validating
        Dim nbrDays As Long = 0
        Dim nbrMonths As Integer = 0
        Dim strSQL As String
        Dim dtDob As DataTable
        Dim strErrorMessage As String = ""

        If mCucat = "" Then
            Exit Sub
        End If
        Try
            If ddateofbirth.Text <> "" Then

                strSQL = ""
                strSQL = strSQL & "select '" & ddateofbirth.Text.Replace("'", "''") & "' - ddate_sp1 ddateofbirth from dual"
                dtDob = clsGeneral.getDataTable(strSQL, rootMdiForm.dbHrmDs, rootMdiForm.dbHrmSvr, rootMdiForm.dbHrmKey(0), strErrorMessage, Nothing)
                If Not dtDob Is Nothing Then
                    If dtDob.Rows.Count > 0 Then
                        ' CDate parses the field text and the returned value with the current
                        ' culture, and a date later than the result makes Compare return a
                        ' positive number.
                        If DateTime.Compare(CDate(Me.ddateofbirth.Text), CDate(dtDob.Rows(0).Item("ddateofbirth"))) > 0 Then
                            Dim res As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("DOB can't be greater than application Date", "Date of Birth Issue")
                            e.Cancel = True
                            Me.ddateofbirth.Focus()
                            Exit Sub
                        Else
                            If 0 < Month(CDate(Me.ddateofbirth.Text)) > 12 Then
                                Dim res As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Month not matching", "Date of Birth Issue")
                            End If
                        End If
                        ' The "Too old" warning appears only when user_details(16) is "15". It
                        ' returns focus but leaves e.Cancel unset, so the user can still leave the
                        ' field.
                        If DateTime.Compare(CDate(dtDob.Rows(0).Item("php_len")), CDate(dtDob.Rows(0).Item("ddateofbirth"))) > 0 Then
                            If rootMdiForm.user_details(16) = "15" Then
                                Dim res As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Customer Too old", "Date of Birth Issue")
                                Me.ddateofbirth.Focus()
                                Exit Sub
                            End If

                        End If

                    End If
                End If
            End If

        Catch ex As Exception
            Call rootMdiForm.LogWriter(ex, Nothing)
        End Try
    End Sub


    Private Sub BusinessUnitDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the Sales_Exec level is restricted. Such a user gets LayoutControlGroup1 enabled
        ' only for an "INFORCE" mCucat opened through oneditclick, and other levels keep the
        ' designer setting.
        If rootMdiForm.user_level = rootMdiForm.g_comsUserLevel.Sales_Exec Then
            If mCucat = "INFORCE" And oneditclick Then
                LayoutControlGroup1.Enabled = True
            Else
                LayoutControlGroup1.Enabled = False
            End If

        End If
    End Sub

End Class

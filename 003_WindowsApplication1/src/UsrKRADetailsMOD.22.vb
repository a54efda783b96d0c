' Event handlers for a KRA details user control: two nationality lookups fill themselves from a
' branch-specific country query the first time their window handle is created, and validation
' handlers copy, default or clear related fields. When gcFirstTimeLoading is "true", the query
' text gets a random suffix and is encrypted before gfnLOV_COM runs it with the web service
' credentials. When garrValues(16) is "16", first-holder IPV fields are mirrored into the second
' and third holder fields. When gcAccountCombinationCode is "Y", nationality and place-of-birth
' values are pushed into the FATCA control on loMainForm. Option Compare Text makes every string
' comparison here case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports CCMService.Common
Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub leshkraothernationality_HandleCreated(sender As Object, e As EventArgs) Handles leshkraothernationality.HandleCreated
        Dim loString As String = ""
        Dim Message As String = ""
        Try
            ' A handle can be created more than once. The check stops a second query and stops the
            ' two columns being added again.
            If leshkraothernationality.Properties.DataSource Is Nothing Then
                loString = "SELECT * FROM DMS_PARAM_COUNTRY_VAL "
                ' The branch code is placed straight into the SQL text, so gcBRANCH must already
                ' hold a value the database accepts as a literal.
                loString = loString & "WHERE BRANCH_CODE = " & gcBRANCH & " "
                If gcFirstTimeLoading = "true" Then
                    ' Rnd returns a Single in the range 0 to 1, for example 0.7055475. Because it
                    ' follows "--", it becomes a SQL line comment: the result set stays the same
                    ' but the query text changes on each call. The value is also kept in gnLOV_FK.
                    gnLOV_FK = Rnd()
                    loString = loString & "--" & gnLOV_FK
                    ' The plain query is logged before encryption and the encrypted form after it,
                    ' so the debug log holds both.
                    Logger.WriteLog(LogCategory.Debug, "WindowsApplication1::UsrKRADetailsMOD::kraothernationality_HandleCreated::FirstTimeLoading Query :  " & loString)
                    loString = CommonCryptoEngine.EncryptSql(loString, "gQuery")
                    Logger.WriteLog(LogCategory.Debug, "WindowsApplication1::UsrKRADetailsMOD::kraothernationality_HandleCreated::FirstTimeLoading Encrypted Query :  " & loString)
                End If

                With leshkraothernationality
                    ' The view of the returned table becomes the list source. Message and
                    ' garrResults(0) are handed to gfnLOV_COM along with the same loading flag
                    ' that decided whether the text was encrypted.
                    .Properties.DataSource = gfnLOV_COM(loString, gLOV_WebServUN, gLOV_WebServPW, garrResults(0), Message, gcFirstTimeLoading).DefaultView()
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' The popup does not open by itself while the user types, and the Space key
                    ' closes it.
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    Dim loColCOde As New LookUpColumnInfo("COUNTRY_CODE", 20, "Code")
                    Dim loColbankName As New LookUpColumnInfo("COUNTRY_NAME", 20, "Branch")
                    .Properties.Columns.Add(loColCOde)
                    .Properties.Columns.Add(loColbankName)
                    .Properties.DisplayMember = "COUNTRY_NAME"
                    .Properties.ValueMember = "COUNTRY_CODE"
                    ' COUNTRY_CODE is stored as the edit value but hidden, so the list and the
                    ' editor show only COUNTRY_NAME.
                    .Properties.Columns("COUNTRY_CODE").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ex.ManageException(Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same setup as the handler above, for the third-holder lookup. Any change to the query or
    ''' columns is needed in both.
    ''' </summary>
    Private Sub lethkraothernationality_HandleCreated(sender As Object, e As EventArgs) Handles lethkraothernationality.HandleCreated
        Dim loString As String = ""
        Dim Message As String = ""
        Try
            If lethkraothernationality.Properties.DataSource Is Nothing Then
                loString = "SELECT * FROM DMS_PARAM_COUNTRY_VAL "
                loString = loString & "WHERE BRANCH_CODE = " & gcBRANCH & " "
                If gcFirstTimeLoading = "true" Then
                    gnLOV_FK = Rnd()
                    loString = loString & "--" & gnLOV_FK
                    Logger.WriteLog(LogCategory.Debug, "WindowsApplication1::UsrKRADetailsMOD::kraothernationality_HandleCreated::FirstTimeLoading Query :  " & loString)
                    loString = CommonCryptoEngine.EncryptSql(loString, "gQuery")
                    Logger.WriteLog(LogCategory.Debug, "WindowsApplication1::UsrKRADetailsMOD::kraothernationality_HandleCreated::FirstTimeLoading Encrypted Query :  " & loString)
                End If

                With lethkraothernationality
                    .Properties.DataSource = gfnLOV_COM(loString, gLOV_WebServUN, gLOV_WebServPW, garrResults(0), Message, gcFirstTimeLoading).DefaultView()
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    Dim loColCOde As New LookUpColumnInfo("COUNTRY_CODE", 20, "Code")
                    Dim loColbankName As New LookUpColumnInfo("COUNTRY_NAME", 20, "Branch")
                    .Properties.Columns.Add(loColCOde)
                    .Properties.Columns.Add(loColbankName)
                    .Properties.DisplayMember = "COUNTRY_NAME"
                    .Properties.ValueMember = "COUNTRY_CODE"
                    .Properties.Columns("COUNTRY_CODE").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ex.ManageException(Nothing)
        End Try
    End Sub

    Private Sub ctxtfhkraoccupationother_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtfhkraoccupationother.Validating
        ' Focus is moved on every validation and e.Cancel is never set, so validation never blocks
        ' leaving this box.
        ctxtfhkraregno.Focus()
    End Sub

    Private Sub lefhkrapanexempted_Validated(sender As Object, e As EventArgs) Handles lefhkrapanexempted.Validated
        Try
            ' With no account number loaded, the PAN fields are left untouched.
            If loMainForm.gcAccountNO = "" Then Exit Sub
            ' "Y" makes the PAN ID editable and moves focus to it. Any other value sets PAN ID to
            ' "NA" and locks it, unless garrValues(16) is "16".
            If lefhkrapanexempted.EditValue = "Y" Then
                lefhkrapanID.Enabled = True
                lefhkrapanID.Focus()
            Else
                If garrValues(16) <> "16" Then
                    lefhkrapanID.EditValue = "NA"
                    lefhkrapanID.Text = "NA"
                    lefhkrapanID.Enabled = False
                End If
            End If
        Catch ex As Exception
            ex.ManageException(Nothing)
        End Try
    End Sub

    Private Sub ctxtfhkraIPVDesignation_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtfhkraIPVDesignation.Validating
        ' In the "16" case, the first-holder designation is copied to the matching sh and th
        ' fields, so the three values match after each validation.
        If garrValues(16) = "16" Then
            ctxtshkraIPVDesignation.Text = ctxtfhkraIPVDesignation.Text
            ctxtthkraIPVDesignation.Text = ctxtfhkraIPVDesignation.Text
        End If
    End Sub

    Private Sub ctxtfhkraIPVOrgname_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtfhkraIPVOrgname.Validating
        ' Same mirroring for the organisation name.
        If garrValues(16) = "16" Then
            ctxtshkraIPVOrgname.Text = ctxtfhkraIPVOrgname.Text
            ctxtthkraIPVOrgname.Text = ctxtfhkraIPVOrgname.Text
        End If
    End Sub

    Private Sub ctxtfhkraIPVPersonname_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtfhkraIPVPersonname.Validating
        ' Same mirroring for the person name.
        If garrValues(16) = "16" Then
            ctxtshkraIPVPersonname.Text = ctxtfhkraIPVPersonname.Text
            ctxtthkraIPVPersonname.Text = ctxtfhkraIPVPersonname.Text
        End If
    End Sub

    Private Sub lethkraothernationality_Validated(sender As Object, e As EventArgs) Handles lethkraothernationality.Validated, leshkraothernationality.Validated
        Try
            ' One handler serves both lookups and uses the late-bound sender.Name to decide which
            ' FATCA nationality field to fill.
            If gcAccountCombinationCode = "Y" Then
                If sender.Name = "leshkraothernationality" Then
                    ' The other nationality reaches FATCA only when that holder's main nationality
                    ' is INDIA. The value is copied as is, and the text is copied in upper case.
                    If UCase(leshkranationality.Text) = "INDIA" Then
                        loMainForm.loUsrFATCADet.lefatcaSHNationality.EditValue = leshkraothernationality.EditValue
                        loMainForm.loUsrFATCADet.lefatcaSHNationality.Text = UCase(leshkraothernationality.Text)
                    End If
                ElseIf sender.Name = "lethkraothernationality" Then
                    If UCase(lethkranationality.Text) = "INDIA" Then
                        loMainForm.loUsrFATCADet.lefatcaTHNationality.EditValue = lethkraothernationality.EditValue
                        loMainForm.loUsrFATCADet.lefatcaTHNationality.Text = UCase(lethkraothernationality.Text)
                    End If
                End If
            End If
        Catch ex As Exception
            ex.ManageException(Nothing)
        End Try
    End Sub

    Private Sub ctxtkra1PlaceofBirth_Validated(sender As Object, e As EventArgs) Handles ctxtkra1PlaceofBirth.Validated, ctxtkra3PlaceofBirth.Validated, ctxtkra2PlaceofBirth.Validated
        If gcAccountCombinationCode = "Y" Then
            ' kra1, kra2 and kra3 map to the FATCA first, SH and TH place-of-birth boxes.
            If sender.Name = "ctxtkra1PlaceofBirth" Then loMainForm.loUsrFATCADet.ctxtFatcaPlaceofBirth.Text = sender.Text
            If sender.Name = "ctxtkra2PlaceofBirth" Then loMainForm.loUsrFATCADet.ctxtFatcaSHPlaceofBirth.Text = sender.Text
            If sender.Name = "ctxtkra3PlaceofBirth" Then loMainForm.loUsrFATCADet.ctxtFatcaTHPlaceofBirth.Text = sender.Text
        End If
    End Sub

    Private Sub lefhkraoccupation_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles lefhkraoccupation.Validating
        ' Because comparison ignores case, "others" also enables the free-text box. Any other
        ' choice only clears that box and leaves its Enabled state as it was.
        If lefhkraoccupation.Text = "OTHERS" Then
            ctxtfhkraoccupationother.Enabled = True
        Else
            ctxtfhkraoccupationother.Text = ""
        End If
    End Sub

End Class

' Keeps the editors on this KRA details control in step with one another and with the
' loUsrLDDetails control of the active account form. Validated handlers do three things: they copy
' phone, fax, gender, marital status and nationality values across to loUsrLDDetails, they mirror
' a correspondence other-state text into its PFR counterpart when address proof and state agree,
' and they enable an other-state box only when "others" is chosen. HandleCreated handlers load
' each other-nationality lookup from CustomerDB, but only while it has no data source. Option
' Compare Text makes every string comparison here case-insensitive, including the "others" checks
' and sender.Name matching.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Common

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl


    ''' <summary>
    ''' Twelve editors share this handler, so Text and Name are read late-bound from the Object
    ''' sender, and every handled control must expose both.
    ''' </summary>
    Private Sub ctxtshkraoccupationother_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtshkraresno.Validated, leshkranationality.Validated, leshkramaritalstatus.Validated, ctxtshkraofficeno.Validated, ctxtshkrafax.Validated, ctxtthkraofficeno.Validated,
        ctxtthkraresidence.Validated, lethkranationality.Validated, ctxtthkrafaxno.Validated, lethkramaritalstatus.Validated, leshkragender.Validated, lethkragender.Validated

        ' Nothing is copied until an account type string is set on the active form, so edits made
        ' before that leave loUsrLDDetails untouched.
        If PublicRoutines.ActiveAccountForm.strAcType = "" Then Exit Sub
        ' A blank sender returns early, so emptying ctxtshkrafax leaves ctxtldshfax holding the
        ' old number, at least until another handled editor validates and recopies all six text
        ' fields.
        If sender.Text.Trim = "" Then Exit Sub
        Try
            ' Only EditValue 1, 3, 5 or 7 triggers syncing; any other value, or Nothing, matches
            ' no case and nothing is copied.
            Select Case PublicRoutines.ActiveAccountForm.leAcType.EditValue
                Case 1, 3, 5, 7
                    ' All six phone and fax values are copied, trimmed, on every pass, whichever
                    ' editor raised the event, so the target fields reflect the current state of
                    ' all six here.
                    PublicRoutines.ActiveAccountForm.loUsrLDDetails.ctxtldshtelephone1.Text = ctxtshkraresno.Text.Trim
                    PublicRoutines.ActiveAccountForm.loUsrLDDetails.ctxtldshfax.Text = ctxtshkrafax.Text.Trim
                    PublicRoutines.ActiveAccountForm.loUsrLDDetails.ctxtldshtelephone2.Text = ctxtshkraofficeno.Text.Trim



                    ' The th block maps the same way as the sh block: residence goes to tel1,
                    ' office to tel2, fax to fax.
                    PublicRoutines.ActiveAccountForm.loUsrLDDetails.ctxtldthtel1.Text = ctxtthkraresidence.Text.Trim
                    PublicRoutines.ActiveAccountForm.loUsrLDDetails.ctxtldthfax.Text = ctxtthkrafaxno.Text.Trim
                    PublicRoutines.ActiveAccountForm.loUsrLDDetails.ctxtldthtel2.Text = ctxtthkraofficeno.Text.Trim


                    ' Lookups copy both EditValue and Text so the target holds the same key and
                    ' displayed caption. Text-box senders match no case here, so for them only the
                    ' six text fields above change.
                    Select Case sender.Name
                        Case leshkragender.Name
                            PublicRoutines.ActiveAccountForm.loUsrLDDetails.leldshgender.EditValue = leshkragender.EditValue
                            PublicRoutines.ActiveAccountForm.loUsrLDDetails.leldshgender.Text = leshkragender.Text
                        Case lethkragender.Name
                            PublicRoutines.ActiveAccountForm.loUsrLDDetails.leldthgender.EditValue = lethkragender.EditValue
                            PublicRoutines.ActiveAccountForm.loUsrLDDetails.leldthgender.Text = lethkragender.Text
                        Case leshkramaritalstatus.Name
                            PublicRoutines.ActiveAccountForm.loUsrLDDetails.leldshmaritalstatus.EditValue = leshkramaritalstatus.EditValue
                            PublicRoutines.ActiveAccountForm.loUsrLDDetails.leldshmaritalstatus.Text = leshkramaritalstatus.Text
                        Case lethkramaritalstatus.Name
                            PublicRoutines.ActiveAccountForm.loUsrLDDetails.leldthmaritalstatus.EditValue = lethkramaritalstatus.EditValue
                            PublicRoutines.ActiveAccountForm.loUsrLDDetails.leldthmaritalstatus.Text = lethkramaritalstatus.Text
                        Case leshkranationality.Name
                            PublicRoutines.ActiveAccountForm.loUsrLDDetails.leldshnationality.EditValue = leshkranationality.EditValue
                            PublicRoutines.ActiveAccountForm.loUsrLDDetails.leldshnationality.Text = leshkranationality.Text
                        Case lethkranationality.Name
                            PublicRoutines.ActiveAccountForm.loUsrLDDetails.leldthnationality.EditValue = lethkranationality.EditValue
                            PublicRoutines.ActiveAccountForm.loUsrLDDetails.leldthnationality.Text = lethkranationality.Text
                    End Select
            End Select



        Catch ex As Exception
            ' Any failure while copying is shown through DisplayException instead of propagating,
            ' so validation of the edited field still completes.
            PublicRoutines.DisplayException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the correspondence other-state text into ctxtfhkrapfrstateother only when both the
    ''' address proofs and the states are equal.
    ''' </summary>
    Private Sub ctxtfhkracorrstateother_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtfhkracorrstateother.Validated

        ' OrElse short-circuits, so the first Nothing EditValue exits before any ToString call
        ' below could throw.
        If lefhkraPFRAddproof.EditValue Is Nothing OrElse lefhkracorraddressproof.EditValue Is Nothing OrElse lefhkrapfrstate.EditValue Is Nothing OrElse lefhkracorraddressstate.EditValue Is Nothing Then Exit Sub
        ' Values compare as trimmed strings, case-insensitively, so EditValue 5 and "5 " count as
        ' equal.
        If lefhkraPFRAddproof.EditValue.ToString.Trim = lefhkracorraddressproof.EditValue.ToString.Trim Then
            If lefhkrapfrstate.EditValue.ToString.Trim = lefhkracorraddressstate.EditValue.ToString.Trim Then
                ctxtfhkrapfrstateother.Text = ctxtfhkracorrstateother.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as ctxtfhkracorrstateother_Validated, applied to the sh editors.
    ''' </summary>
    Private Sub ctxtshkracorrstateother_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtshkracorrstateother.Validated
        If leshkrapfraddproof.EditValue Is Nothing OrElse leshkracorraddproof.EditValue Is Nothing OrElse leshkrapfrstate.EditValue Is Nothing OrElse leshkracorrstate.EditValue Is Nothing Then Exit Sub
        If leshkrapfraddproof.EditValue.ToString.Trim = leshkracorraddproof.EditValue.ToString.Trim Then
            If leshkrapfrstate.EditValue.ToString.Trim = leshkracorrstate.EditValue.ToString.Trim Then
                ctxtshkrapfrstateother.Text = ctxtshkracorrstateother.Text
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same rule as ctxtfhkracorrstateother_Validated, applied to the th editors.
    ''' </summary>
    Private Sub ctxtthkracorrstateother_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtthkracorrstateother.Validated
        If lethkrapfraddproof.EditValue Is Nothing OrElse lethkracorraddproof.EditValue Is Nothing OrElse lethkrapfrstate.EditValue Is Nothing OrElse lethkracorrstate.EditValue Is Nothing Then Exit Sub
        If lethkrapfraddproof.EditValue.ToString.Trim = lethkracorraddproof.EditValue.ToString.Trim Then
            If lethkrapfrstate.EditValue.ToString.Trim = lethkracorrstate.EditValue.ToString.Trim Then
                ctxtthkrapfrstateother.Text = ctxtthkracorrstateother.Text
            End If
        End If
    End Sub



    ''' <summary>
    ''' Enables the free-text state box only for "others". RTrim strips only trailing spaces, so
    ''' "Others  " matches but " others" does not. Disabling the box does not clear text already
    ''' typed in it.
    ''' </summary>
    Private Sub leshkrapfrstate_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leshkrapfrstate.Validated
        If RTrim(leshkrapfrstate.Text) = "others" Then
            ctxtshkrapfrstateother.Enabled = True
        Else
            ctxtshkrapfrstateother.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Same enabling rule as leshkrapfrstate_Validated, for the th state lookup and its other-state
    ''' box.
    ''' </summary>
    Private Sub lethkrapfrstate_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lethkrapfrstate.Validated
        If RTrim(lethkrapfrstate.Text) = "others" Then
            ctxtthkrapfrstateother.Enabled = True
        Else
            ctxtthkrapfrstateother.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fills lefhkraothernationality with a country list when its window handle is created.
    ''' </summary>
    Private Sub UsrKRADetails_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefhkraothernationality.HandleCreated
        Dim vCon As String = "", WhereClause As String = ""
        Try
            ' HandleCreated can fire again if the handle is recreated; this DataSource check stops
            ' a second load from adding duplicate columns.
            If lefhkraothernationality.Properties.DataSource Is Nothing Then
                ' The connection string starts as RptProvider followed by RptDataSource. When
                ' RecoveryMode equals 1, it is extended and encrypted with AppCryptoKey before
                ' being passed on together with RecoveryMode. WhereClause stays empty.
                vCon = RptProvider
                vCon = vCon & RptDataSource
                If RecoveryMode = 1.0 Then
                    strDataValue = Rnd()
                    vCon = vCon & vbCrLf & "Data Source=" & strDataValue
                    Logger.WriteLog(CCMService.Common.LogCategory.Debug, "data is--" & strDataValue)
                    vCon = CCMService.Common.CommonCryptoEngine.EncryptSql(vCon, AppCryptoKey)
                End If
                With lefhkraothernationality
                    ' The returned table must expose "COUNTRY CODE" and "DESCRIPTION" fields,
                    ' because the columns, DisplayMember and ValueMember below bind to those
                    ' names.
                    .Properties.DataSource = CustomerDB.LookUpEditDataSource(vCon, ADCode, strPassword, LoginCode(0), WhereClause, RecoveryMode).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' With the dropdown never shown and the text editor hidden, the user picks a
                    ' country by typing. AutoComplete search matches what is typed, and Space
                    ' closes the popup.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' Column 0 is the code, captioned "ID" and hidden below; column 1 is the name,
                    ' captioned "COUNTRY NAME". EditValue holds the code while the editor shows
                    ' the description.
                    Dim lao1 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("COUNTRY CODE", 20, "ID"))
                    Dim lac As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRIPTION", 20, "COUNTRY NAME"))
                    .Properties.DisplayMember = "DESCRIPTION"
                    .Properties.ValueMember = "COUNTRY CODE"
                    .Properties.Columns("COUNTRY CODE").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            PublicRoutines.DisplayException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same loading as UsrKRADetails_HandleCreated, applied to leshkraothernationality.
    ''' </summary>
    Private Sub UsrKRADetails_HandleCreated_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles leshkraothernationality.HandleCreated
        Dim vCon As String = "", WhereClause As String = ""
        Try
            If leshkraothernationality.Properties.DataSource Is Nothing Then
                vCon = RptProvider
                vCon = vCon & RptDataSource
                If RecoveryMode = 1.0 Then
                    strDataValue = Rnd()
                    vCon = vCon & vbCrLf & "Data Source=" & strDataValue
                    Logger.WriteLog(CCMService.Common.LogCategory.Debug, "data is--" & strDataValue)
                    vCon = CCMService.Common.CommonCryptoEngine.EncryptSql(vCon, AppCryptoKey)
                End If
                With leshkraothernationality
                    .Properties.DataSource = CustomerDB.LookUpEditDataSource(vCon, ADCode, strPassword, LoginCode(0), WhereClause, RecoveryMode).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Dim lao1 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("COUNTRY CODE", 20, "ID"))
                    Dim lac As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRIPTION", 20, "COUNTRY NAME"))
                    .Properties.DisplayMember = "DESCRIPTION"
                    .Properties.ValueMember = "COUNTRY CODE"
                    .Properties.Columns("COUNTRY CODE").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            PublicRoutines.DisplayException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same loading as UsrKRADetails_HandleCreated, applied to lethkraothernationality.
    ''' </summary>
    Private Sub UsrKRADetails_HandleCreated_2(ByVal sender As Object, ByVal e As System.EventArgs) Handles lethkraothernationality.HandleCreated
        Dim vCon As String = "", WhereClause As String = ""
        Try
            If lethkraothernationality.Properties.DataSource Is Nothing Then
                vCon = RptProvider
                vCon = vCon & RptDataSource
                If RecoveryMode = 1.0 Then
                    strDataValue = Rnd()
                    vCon = vCon & vbCrLf & "Data Source=" & strDataValue
                    Logger.WriteLog(CCMService.Common.LogCategory.Debug, "data is--" & strDataValue)
                    vCon = CCMService.Common.CommonCryptoEngine.EncryptSql(vCon, AppCryptoKey)
                End If
                With lethkraothernationality
                    .Properties.DataSource = CustomerDB.LookUpEditDataSource(vCon, ADCode, strPassword, LoginCode(0), WhereClause, RecoveryMode).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Dim lao1 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("COUNTRY CODE", 20, "ID"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRIPTION", 20, "COUNTRY NAME"))
                    .Properties.DisplayMember = "DESCRIPTION"
                    .Properties.ValueMember = "COUNTRY CODE"
                    .Properties.Columns("COUNTRY CODE").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            PublicRoutines.DisplayException(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Moves focus to ctxtfhkraregno each time ctxtfhkraoccupationother validates. Because e.Cancel
    ''' is never set, validation always succeeds, and the focus move is the only effect.
    ''' </summary>
    Private Sub ctxtfhkraoccupationother_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtfhkraoccupationother.Validating
        Dim bl As Boolean
        ' Focus returns False when the target cannot take focus, for example when it is disabled
        ' or hidden.
        bl = ctxtfhkraregno.Focus


    End Sub
End Class

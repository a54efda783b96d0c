' Keeps nominee and guarantor fields entered on this details control in step with the matching
' fields on goClientEntry's loUsrCDSLDetails and loUsrNSDLDetails controls, and fills the
' guarantor-relationship lookup from the service. mnAppCode selects the target: 2 and 3 write to
' the CDSL control only, 4 and 5 to the NSDL control only, and 6 and 7 to both. Other codes copy
' nothing. The copies happen inside Validating or EditValueChanged handlers, so the other controls
' are updated as the user edits. Text compare mode makes the string comparisons below
' case-insensitive.
Option Compare Text

Imports CCMService.Common

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs each time the lookup's window handle is created. The DataSource check makes it load and
    ''' add its column only once. If the service call throws, DataSource stays Nothing, so the next
    ''' handle creation tries again.
    ''' </summary>
    Private Sub leldguarRelationship_HandleCreated(sender As Object, e As EventArgs) Handles leldguarRelationship.HandleCreated

        Dim lcConditions As String = String.Empty
        Dim lcErr As String = String.Empty
        Try
            With Me.leldguarRelationship
                If .Properties.DataSource Is Nothing Then
                    ' lcConditions starts empty, so the fragment passed to the service begins with
                    ' " and" rather than a full WHERE clause. It drops rows flagged 'D'.
                    lcConditions = lcConditions & " and ccrelgur.flag  <> 'D'"
                    lcConditions = lcConditions & " order by ccrelgur.lookup_code"
                    ' Keeps at most 50 rows, taken in descending lookup_code order.
                    lcConditions = lcConditions & " desc fetch first 50 rows only "
                    ' On a cloud connection, a fresh Rnd() value (a Single from 0 up to 1, such as
                    ' "0.7055475") is appended after the fetch clause. The plain text is logged
                    ' before it is encrypted, and the encrypted string is what gets sent.
                    If mcCloudConnection = 1 Then
                        mcRandomNo = CStr(Rnd())
                        lcConditions = lcConditions & "" & mcRandomNo
                        Logger.WriteLog(LogCategory.Debug, "" & lcConditions)
                        lcConditions = CommonCryptoEngine.EncryptSql(lcConditions, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                    End If
                    ' Binds to the returned table's DefaultView. lcErr and mcCloudConnection go to
                    ' the service along with the condition.
                    .Properties.DataSource = goServiceProvider.gpGetGurantorRel(lcConditions, mcApp, mcSession, mcIsSales(0), lcErr, mcCloudConnection).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("lookup_name", 10, "Relationship"))
                    .Properties.DisplayMember = "lookup_name"
                    ' Display and value members are both lookup_name, so the editor's value is the
                    ' relationship name itself, not a code.
                    .Properties.ValueMember = "lookup_name"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ' Any failure in the load is only shown to the user. Nothing is rethrown.
            gpShowErrorInMessageBox(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Shared by both nominee UID boxes and late-bound through sender. The typed text is saved in
    ''' AccessibleDescription first, then EditValue is replaced with gpSetEncString's result. Both
    ''' UIDs are copied whichever box fired, and only when non-empty, so clearing a box here leaves
    ''' the CDSL field unchanged.
    ''' </summary>
    Private Sub ctxtldshnomuid_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldshnomuid.Validating, ctxtldthnomuid.Validating
        sender.Properties.AccessibleDescription = sender.Text
        sender.EditValue = gpSetEncString("", CStr(sender.Properties.AccessibleDescription))
        Select Case mnAppCode
            ' The branches for 2, 3 and 6, 7 are identical. Neither sets an NSDL field.
            Case 2, 3
                If ctxtldshnomuid.Text <> "" Then
                    goClientEntry.loUsrCDSLDetails.ctxtcdsl2ndnomuid.Text = ctxtldshnomuid.Text
                    goClientEntry.loUsrCDSLDetails.ctxtcdsl2ndnomuid.Properties.AccessibleDescription = ctxtldshnomuid.Properties.AccessibleDescription

                End If
                If ctxtldthnomuid.Text <> "" Then
                    goClientEntry.loUsrCDSLDetails.ctxtcdsl3rdnomuid.Text = ctxtldthnomuid.Text
                    goClientEntry.loUsrCDSLDetails.ctxtcdsl3rdnomuid.Properties.AccessibleDescription = ctxtldthnomuid.Properties.AccessibleDescription
                End If
            Case 6, 7
                If ctxtldshnomuid.Text <> "" Then
                    goClientEntry.loUsrCDSLDetails.ctxtcdsl2ndnomuid.Text = ctxtldshnomuid.Text
                    goClientEntry.loUsrCDSLDetails.ctxtcdsl2ndnomuid.Properties.AccessibleDescription = ctxtldshnomuid.Properties.AccessibleDescription

                End If
                If ctxtldthnomuid.Text <> "" Then
                    goClientEntry.loUsrCDSLDetails.ctxtcdsl3rdnomuid.Text = ctxtldthnomuid.Text
                    goClientEntry.loUsrCDSLDetails.ctxtcdsl3rdnomuid.Properties.AccessibleDescription = ctxtldthnomuid.Properties.AccessibleDescription
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Same save-then-replace order as the UID handler, but this one sets Text rather than
    ''' EditValue. Nothing is copied to other controls.
    ''' </summary>
    Private Sub ctxtldnomineetel1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldnomineetel1.Validating, ctxtldshnommobile.Validating, ctxtldthnommobile.Validating
        sender.Properties.AccessibleDescription = sender.Text
        sender.Text = gpSetEncString("", CStr(sender.Properties.AccessibleDescription))
    End Sub

    ''' <summary>
    ''' Fires on every edit and copies even an empty value, so clearing the pin also clears the
    ''' target pin fields.
    ''' </summary>
    Private Sub ctxtldshnompin_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldshnompin.EditValueChanged
        Select Case mnAppCode
            Case 2, 3
                goClientEntry.loUsrCDSLDetails.ctxtcdsl2ndnompin.Text = ctxtldshnompin.Text
            Case 4, 5
                goClientEntry.loUsrNSDLDetails.ctxtnsdl2ndnompincode.Text = ctxtldshnompin.Text
            Case 6, 7
                goClientEntry.loUsrCDSLDetails.ctxtcdsl2ndnompin.Text = ctxtldshnompin.Text
                goClientEntry.loUsrNSDLDetails.ctxtnsdl2ndnompincode.Text = ctxtldshnompin.Text
        End Select
    End Sub

    Private Sub ctxtldthnompin_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldthnompin.EditValueChanged
        Select Case mnAppCode
            Case 2, 3
                goClientEntry.loUsrCDSLDetails.ctxtcdsl3rdnompin.Text = ctxtldthnompin.Text
            Case 4, 5
                goClientEntry.loUsrNSDLDetails.ctxtnsdl3rdnompincode.Text = ctxtldthnompin.Text
            Case 6, 7
                goClientEntry.loUsrCDSLDetails.ctxtcdsl3rdnompin.Text = ctxtldthnompin.Text
                goClientEntry.loUsrNSDLDetails.ctxtnsdl3rdnompincode.Text = ctxtldthnompin.Text
        End Select
    End Sub

    ''' <summary>
    ''' The CDSL copy also carries the saved AccessibleDescription. The NSDL copy gets Text only.
    ''' </summary>
    Private Sub ctxtldshnompan_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldshnompan.EditValueChanged
        Select Case mnAppCode
            Case 2, 3
                goClientEntry.loUsrCDSLDetails.ctxtcdsl2ndnompan.Text = ctxtldshnompan.Text
                goClientEntry.loUsrCDSLDetails.ctxtcdsl2ndnompan.Properties.AccessibleDescription = ctxtldshnompan.Properties.AccessibleDescription
            Case 4, 5
                goClientEntry.loUsrNSDLDetails.ctxtnsdl2ndnompan.Text = ctxtldshnompan.Text
            Case 6, 7
                goClientEntry.loUsrCDSLDetails.ctxtcdsl2ndnompan.Text = ctxtldshnompan.Text
                goClientEntry.loUsrCDSLDetails.ctxtcdsl2ndnompan.Properties.AccessibleDescription = ctxtldshnompan.Properties.AccessibleDescription
                goClientEntry.loUsrNSDLDetails.ctxtnsdl2ndnompan.Text = ctxtldshnompan.Text
        End Select
    End Sub

    ''' <summary>
    ''' Nothing is copied until a client type code is set and the box is non-empty, so clearing the
    ''' box leaves the old copies in place.
    ''' </summary>
    Private Sub ctxtldshnomemailid_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldshnomemailid.EditValueChanged
        If goClientEntry.mcClntTypCode = "" Then Exit Sub
        If sender.EditValue = "" Then Exit Sub
        Select Case mnAppCode
            Case 2, 3
                ' The CDSL email gets gpSetEncString("@", …) of the text, while the NSDL field
                ' below receives the raw text.
                goClientEntry.loUsrCDSLDetails.ctxtcdsl2ndnomEmail.Text = gpSetEncString("@", ctxtldshnomemailid.Text)
                goClientEntry.loUsrCDSLDetails.ctxtcdsl2ndnomEmail.Properties.AccessibleDescription = ctxtldshnomemailid.Properties.AccessibleDescription
            Case 4, 5
                goClientEntry.loUsrNSDLDetails.ctxtnsdl2ndnomnemailid.Text = ctxtldshnomemailid.Text
            Case 6, 7
                goClientEntry.loUsrCDSLDetails.ctxtcdsl2ndnomEmail.Text = gpSetEncString("@", ctxtldshnomemailid.Text)
                goClientEntry.loUsrCDSLDetails.ctxtcdsl2ndnomEmail.Properties.AccessibleDescription = ctxtldshnomemailid.Properties.AccessibleDescription
                goClientEntry.loUsrNSDLDetails.ctxtnsdl2ndnomnemailid.Text = ctxtldshnomemailid.Text
        End Select
    End Sub

    ''' <summary>
    ''' Only the CDSL control has a fax field, so codes 4 and 5 copy nothing.
    ''' </summary>
    Private Sub ctxtldshnomfax_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldshnomfax.EditValueChanged
        If goClientEntry.mcClntTypCode = "" Then Exit Sub
        If sender.EditValue = "" Then Exit Sub
        Select Case mnAppCode
            Case 2, 3, 6, 7
                goClientEntry.loUsrCDSLDetails.ctxtcdsl2ndnomFax.Text = ctxtldshnomfax.Text

        End Select
    End Sub

    ''' <summary>
    ''' Third-nominee counterpart of the second-nominee fax handler, with the same guards.
    ''' </summary>
    Private Sub ctxtldthnomfax_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldthnomfax.EditValueChanged
        If goClientEntry.mcClntTypCode = "" Then Exit Sub
        If sender.EditValue = "" Then Exit Sub
        Select Case mnAppCode
            Case 2, 3, 6, 7
                goClientEntry.loUsrCDSLDetails.ctxtcdsl3rdnomFax.Text = ctxtldthnomfax.Text
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors the second-nominee email handler for the third-nominee fields.
    ''' </summary>
    Private Sub ctxtldthnomemail_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldthnomemail.EditValueChanged
        If goClientEntry.mcClntTypCode = "" Then Exit Sub
        If sender.EditValue = "" Then Exit Sub
        Select Case mnAppCode
            Case 2, 3
                goClientEntry.loUsrCDSLDetails.ctxtcdsl3rdnomEmail.Text = gpSetEncString("@", ctxtldthnomemail.Text)
                goClientEntry.loUsrCDSLDetails.ctxtcdsl3rdnomEmail.Properties.AccessibleDescription = ctxtldthnomemail.Properties.AccessibleDescription
            Case 4, 5
                goClientEntry.loUsrNSDLDetails.ctxtnsdl3rdnomnemailid.Text = ctxtldthnomemail.Text
            Case 6, 7
                goClientEntry.loUsrCDSLDetails.ctxtcdsl3rdnomEmail.Text = gpSetEncString("@", ctxtldthnomemail.Text)
                goClientEntry.loUsrCDSLDetails.ctxtcdsl3rdnomEmail.Properties.AccessibleDescription = ctxtldthnomemail.Properties.AccessibleDescription
                goClientEntry.loUsrNSDLDetails.ctxtnsdl3rdnomnemailid.Text = ctxtldthnomemail.Text
        End Select
    End Sub

    ''' <summary>
    ''' Same routing as the second-nominee PAN handler. Only the CDSL copy receives the
    ''' AccessibleDescription.
    ''' </summary>
    Private Sub ctxtldthnompan_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldthnompan.EditValueChanged
        Select Case mnAppCode
            Case 2, 3
                goClientEntry.loUsrCDSLDetails.ctxtcdsl3rdnompan.Text = ctxtldthnompan.Text
                goClientEntry.loUsrCDSLDetails.ctxtcdsl3rdnompan.Properties.AccessibleDescription = ctxtldthnompan.Properties.AccessibleDescription
            Case 4, 5
                goClientEntry.loUsrNSDLDetails.ctxtnsdl3rdnompan.Text = ctxtldthnompan.Text
            Case 6, 7
                goClientEntry.loUsrCDSLDetails.ctxtcdsl3rdnompan.Text = ctxtldthnompan.Text
                goClientEntry.loUsrCDSLDetails.ctxtcdsl3rdnompan.Properties.AccessibleDescription = ctxtldthnompan.Properties.AccessibleDescription
                goClientEntry.loUsrNSDLDetails.ctxtnsdl3rdnompan.Text = ctxtldthnompan.Text
        End Select
    End Sub

End Class

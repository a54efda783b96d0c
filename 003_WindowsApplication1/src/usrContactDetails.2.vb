' Sets up the lookup editors and field validation for a contact-details user control. When each
' lookup's window handle is created, the lookup is bound to a table in the dataset held by
' frmClmastModification. Email and mobile fields are checked and then replaced by a masked form,
' with the raw text kept in AccessibleDescription. The PAN field is checked by character position,
' and several numeric fields filter keystrokes using the pattern stored in their Tag. Most checks
' are skipped while frmClmastModification.mCucat is empty, and every exception goes to
' CatchOperations.
Option Compare Text
Imports DevExpress.XtraEditors

Public Class usrContactDetails
    Dim movalidate As New clsValidate
    Private Sub leRelationship_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leRelationship.HandleCreated
        Dim thisMethod As String = ""
        Dim strMthdNm As String = ""
        Try
            ' The DataSource test keeps this block from running a second time if the handle is
            ' re-created, so the column is not added twice. The table is read from the dataset of
            ' the default frmClmastModification instance, so that form must have filled it first.
            With Me.leRelationship

                If .Properties.DataSource Is Nothing Then
                    .Properties.DataSource = frmClmastModification.dst.Tables("TBLLDPANRELATIONSHIP")
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CRELATION", 20, "Master PAN Relation"))
                    .Properties.DisplayMember = "CRELATION"
                    .Properties.ValueMember = "CRELATION"
                End If
             End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves both the email and mobile relation lookups, so it works through the
    ''' late-bound sender rather than a named control.
    ''' </summary>
    Private Sub leEmailRelation_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leEmailRelation.HandleCreated, leMobileRelation.HandleCreated
        Dim thisMethod As String = ""
        Dim strMthdNm As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    .Properties.DataSource = frmClmastModification.dst.Tables("TBLEMAILMOBRELATION")
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CRELATION", 30, "Relation"))
                    .Properties.DisplayMember = "CRELATION"
                    ' Rows are shown by CRELATION, but the editor's value is CRELATIONNUMBER, so
                    ' code that reads EditValue gets the number rather than the text.
                    .Properties.ValueMember = "CRELATIONNUMBER"
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    Private Sub leTypeOfServices_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leTypeOfServices.HandleCreated
        Dim thisMethod As String = ""
        Dim strMthdNm As String = ""
        Try
            With Me.leTypeOfServices

                If .Properties.DataSource Is Nothing Then
                    .Properties.DataSource = frmClmastModification.dst.Tables("TBLSERVICE")
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CUCCSERVICE", 20, "UCC Service"))
                    .Properties.DisplayMember = "CUCCSERVICE"
                    .Properties.ValueMember = "CUCCSERVICE"
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtEmailId_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtEmailId.Validating
        Dim ObjLdCommon As LDcommonFunctions

        ' With no category set on the modification form, the text is neither checked nor masked.
        If frmClmastModification.mCucat = "" Then
            Exit Sub
        End If

        ' Text that contains "*" is taken as already masked and left alone. This stops a masked
        ' value from being checked and masked a second time when focus leaves again.
        If sender.Text.IndexOf("*") < 0 Then
            If sender.Text <> "" Then
                ObjLdCommon = New LDcommonFunctions
                If ObjLdCommon.LD_EmailCheck(sender.Text, True).Equals(False) Then
                    ' On a failed check, focus goes back to the field and the value stays
                    ' unmasked. e.Cancel is not set here.
                    sender.Focus()
                    ObjLdCommon = Nothing
                    Exit Sub
                End If
            End If

            ' The unmasked text is kept in AccessibleDescription before Text is replaced by its
            ' masked form. An empty value skips the email check but is still stored and masked.
            sender.Properties.AccessibleDescription = sender.Text
            sender.Text = getmaskeddata("EMAIL", sender.Properties.AccessibleDescription)
        End If
    End Sub
    Private Sub ctxtMasterPan_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtMasterPan.Validating
        Dim rule As New clsValidate.CustomValidationRule
        Dim chkflg As Boolean = False
        Dim s1 As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ "
        Dim s2 As String = "1234567890 "
        Try
            If frmClmastModification.mCucat = "" Then
                Exit Sub
            End If

            ' The length test uses the trimmed text, while the position checks below take
            ' substrings of the untrimmed text.
            If sender.text.trim.ToString.Length <> 10 Then
                XtraMessageBox.Show("Please Enter Correct PAN", Me.Text)
                e.Cancel = True
                Exit Sub
            End If

            If sender.Text.ToString <> "" Then
                ' Positions are checked in the order 1–5, 6–9, then 10. The digit set s2 is passed
                ' for the letter positions and the letter set s1 for the digit positions; how
                ' clsValidate uses that set is decided inside Validate.
                chkflg = rule.Validate(sender, sender.text.ToString.Substring(0, 5), s2, "PAN Validation", False)
                If Not chkflg Then
                    XtraMessageBox.Show("First 5 digits should be Characters", "ZENSATRO -  PAN Validation")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                chkflg = rule.Validate(sender, sender.text.ToString.Substring(5, 4), s1, "PAN Validation", False)
                If Not chkflg Then
                    XtraMessageBox.Show("Next 4 Characters from Sixth Character should be Numeric", "ZENSATRO -  PAN Validation")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                chkflg = rule.Validate(sender, sender.text.ToString.Substring(9, 1), s2, "PAN Validation", False)
                If Not chkflg Then
                    XtraMessageBox.Show("Last digit should be Characters", "ZENSATRO -  PAN Validation")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                ' Under Option Compare Text these comparisons ignore case. For "ABCPD1234F" the
                ' fourth character is "P", which is in the accepted list, so the value passes.
                Dim strFourthChar As String = sender.Text.Substring(3, 1)
                If strFourthChar <> "C" And strFourthChar <> "P" And strFourthChar <> "H" And strFourthChar <> "F" And strFourthChar <> "A" And strFourthChar <> "T" And strFourthChar <> "B" And strFourthChar <> "L" And strFourthChar <> "J" And strFourthChar <> "G" Then
                    XtraMessageBox.Show("Wrong 4th character enter", "ZENSATRO -  PAN Validation")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
            End If
            
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    Private Sub usrContactDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The group is enabled only for HO logins when the category is "U" and edit was clicked.
        ' Other login types keep whatever Enabled state the group already has.
        If gLoginType = LoginType.HO Then
            If frmClmastModification.mCucat = "U" And frmClmastModification.oneditclick = True Then
                Me.LayoutControlGroup2.Enabled = True
            Else
                Me.LayoutControlGroup2.Enabled = False
            End If
        End If
    End Sub
    Private Sub ctxtStdCode_Properties_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtStdCode.Validating
        ' Only codes made entirely of one to four zeros are rejected. For example, "0000" fails,
        ' while "00000" and "0040" pass.
        If ctxtStdCode.Text.ToString.Trim = "0" Or ctxtStdCode.Text.ToString.Trim = "00" Or ctxtStdCode.Text.ToString.Trim = "000" Or ctxtStdCode.Text.ToString.Trim = "0000" Then
            XtraMessageBox.Show("Invalid STD Code", "ZENSATRO - Validation")
            e.Cancel = True
            ctxtStdCode.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub ctxtMobile_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtMobile.KeyPress, ctxtRegNo.KeyPress, ctxtFaxNo.KeyPress, ctxtOfficeNo.KeyPress, ctxtStdCode.KeyPress
        Try
            Dim rule As New clsValidate.CustomValidationRule
            ' The field's Tag, with "|" appended, is passed as the rule for the typed character.
            ' When the rule fails, the key is replaced with the null character so it is not
            ' entered.
            Dim ok As Boolean = rule.Validate(sender, e.KeyChar, sender.Properties.Tag & "|", " Validation", False)
            If Not ok Then e.KeyChar = Convert.ToChar(0)
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtMobile_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtMobile.Validating
        Const thisMethod As String = ""
        Const strMthdNm As String = ""
        Try
            ' This mirrors the email handler: the mobile check and masking apply only to text
            ' without "*". Unlike the email handler, there is no mCucat guard.
            If sender.Text.IndexOf("*") < 0 Then
                Dim ObjLdCommon As New LDcommonFunctions

                If sender.text <> "" Then
                    If ObjLdCommon.LD_MobileCheck(sender.Text).Equals(False) Then
                        sender.Focus()
                        ObjLdCommon = Nothing
                        Exit Sub
                    End If
                End If
                
                sender.Properties.AccessibleDescription = sender.Text
                sender.Text = getmaskeddata("MOBILE", sender.Properties.AccessibleDescription)
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
End Class

' Pushes values typed into the general-info control out to the NSDL and LD panels on frmMain once
' a field is validated, choosing targets by the account type text in frmMain.leAcType or by
' cGeneratedCat(16). Option Compare Text makes every string equality test here case-insensitive,
' so "n22" matches "N22". Any exception goes to CatchException.
Option Compare Text
Imports DevExpress.XtraEditors

Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "General Phone2 to office no "
    Friend Sub ctxtGenofficeno_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtGenofficeno.Validated
        Try
            ' While frmMain.itsImportantNumScanSign is empty, nothing is copied at all.
            If frmMain.itsImportantNumScanSign = "" Then
                Exit Sub
            End If

            If frmMain.leAcType.Text.Trim = "N22" Or frmMain.leAcType.Text.Trim = "A37" Or frmMain.leAcType.Text.Trim = "A47" Or frmMain.leAcType.Text.Trim = "S22" Then

                ' The NSDL telephone is only filled when it is currently blank.
                If frmMain.loUsrNSDLDetails.ctxtnsdltelephone.Text.Trim = "" Then

                    ' With StrImpNumber "TelephoneOffice" the user confirms the copy; otherwise it
                    ' is copied silently.
                    If StrImpNumber = "TelephoneOffice" Then
                        If frmMain.loUsrNSDLDetails.ctxtnsdltelephone.Text.Trim <> sender.Text.Trim Then
                            Dim result As DialogResult = XtraMessageBox.Show("Do You Want Change nsdl telephone no?", Me.Text, MessageBoxButtons.YesNo)
                            If result = DialogResult.Yes Then
                                frmMain.loUsrNSDLDetails.ctxtnsdltelephone.Text = sender.Text.Trim
                            End If
                        End If
                    Else
                        frmMain.loUsrNSDLDetails.ctxtnsdltelephone.Text = sender.Text.Trim
                    End If
                End If
            End If

            ' N22 and A37 appear in both account-type lists, so for them both panels receive the
            ' office number.
            If frmMain.leAcType.Text.Trim = "S20" Or frmMain.leAcType.Text.Trim = "N22" Or frmMain.leAcType.Text.Trim = "A37" Or frmMain.leAcType.Text.Trim = "N27" Then
                frmMain.loUsrLDDetails.ctxtcontactinfotelephone2.Text = ctxtGenofficeno.Text.Trim
            End If

        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub
#End Region

#Region "General Middle Name to LD Individual Middle Name"
    Private Sub ctxtGenmiddlename_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtGenmiddlename.TextChanged
        ' Runs on every keystroke with "L9", while validation below uses "L1".
        Call frmMain.SetLdDetails("L9")
    End Sub

    Friend Sub ctxtGenmiddlename_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtGenmiddlename.Validated
        Try
            Call frmMain.SetLdDetails("L1")

            If frmMain.leAcType.Text.Trim = "N22" Or frmMain.leAcType.Text.Trim = "A37" Or frmMain.leAcType.Text.Trim = "A47" Or frmMain.leAcType.Text.Trim = "S22" Then
                ' The short name comes from the first name, cut to 16 characters: an 18-character
                ' name keeps its first 16, and one of exactly 16 stays whole.
                If ctxtGenfirstname.Text.Trim.Length >= 16 Then
                    frmMain.loUsrNSDLDetails.ctxtnsdlshortname.Text = ctxtGenfirstname.Text.Trim.Substring(0, 16)
                Else
                    frmMain.loUsrNSDLDetails.ctxtnsdlshortname.Text = ctxtGenfirstname.Text.Trim
                End If
            End If

            If cGeneratedCat(16) = "FSP041" Or cGeneratedCat(16) = "FSP043" Or cGeneratedCat(16) = "FSP044" Then
                frmMain.loUsrLDDetails.ctxtldindividualmiddlename.Text = ctxtGenmiddlename.Text.Trim
            End If
        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub
#End Region


End Class

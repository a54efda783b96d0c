' Mirrors guardian and nominee entries typed here into the CDSL and NSDL detail controls reached
' through UsrCDSL, picking the targets by UsrCDSL.ilCDSLIF. Values 2 and 3 feed the CDSL control,
' 4 and 5 the NSDL control, and 6 and 7 both, though several fields exist on only one side and
' skip the other. No Select Case has a Case Else, so any other value copies nothing.
' UsrCDSL.ilCDSLIF, loUsrCDSLDetails and loUsrNSDLDetails must be set before these events fire,
' because every handler reads them directly.
Option Compare Text
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Fires on Validated only, so the split runs once when focus leaves the box rather than on
    ''' every keystroke. Split on a single space keeps empty pieces, so "A  B" (two spaces) gives
    ''' three parts: first "A", middle empty, last "B". An empty box gives one empty part and so
    ''' clears all three CDSL name fields.
    ''' </summary>
    Private Sub ctxtldguardianname_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtldguardianname.Validated
        Select Case UsrCDSL.ilCDSLIF
            Case 2, 3
                Dim SplitString() As String
                SplitString = Split(ctxtldguardianname.Text, " ")
                If SplitString.Count = 1 Then
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianfirstname.Text = SplitString(0).ToString
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianmiddlename.Text = ""
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianlastname.Text = ""
                End If
                ' Two words are taken as first and last, leaving middle empty, so "A B" gives
                ' first "A" and last "B".
                If SplitString.Count = 2 Then
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianfirstname.Text = SplitString(0).ToString
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianmiddlename.Text = ""
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianlastname.Text = SplitString(1).ToString
                End If
                If SplitString.Count = 3 Then
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianfirstname.Text = SplitString(0).ToString
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianmiddlename.Text = SplitString(1).ToString
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianlastname.Text = SplitString(2).ToString
                End If
                ' The last name is the third and later words joined by a space, so "A B C D E"
                ' gives first "A", middle "B" and last "C D E".
                If SplitString.Count > 3 Then
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianfirstname.Text = SplitString(0).ToString
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianmiddlename.Text = SplitString(1).ToString
                    ' String.Join starts at index 2 and takes Count - 2 elements, which is every
                    ' remaining word.
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianlastname.Text = String.Join(Chr(32), SplitString, 2, SplitString.Count - 2)
                End If

            Case 4, 5

                UsrCDSL.loUsrNSDLDetails.ctxtnsdlnmguardianname.Text = ctxtldguardianname.Text

            Case 6, 7

                ' This branch repeats the CDSL split from the 2, 3 case, then also fills the NSDL
                ' field below.
                Dim SplitString() As String
                SplitString = Split(ctxtldguardianname.Text, " ")
                If SplitString.Count = 1 Then
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianfirstname.Text = SplitString(0).ToString
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianmiddlename.Text = ""
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianlastname.Text = ""
                End If
                If SplitString.Count = 2 Then
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianfirstname.Text = SplitString(0).ToString
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianmiddlename.Text = ""
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianlastname.Text = SplitString(1).ToString
                End If
                If SplitString.Count = 3 Then
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianfirstname.Text = SplitString(0).ToString
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianmiddlename.Text = SplitString(1).ToString
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianlastname.Text = SplitString(2).ToString
                End If
                If SplitString.Count > 3 Then
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianfirstname.Text = SplitString(0).ToString
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianmiddlename.Text = SplitString(1).ToString
                    UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianlastname.Text = String.Join(Chr(32), SplitString, 2, SplitString.Count - 2)
                End If

                ' NSDL keeps the guardian name as one unsplit field, so it receives the raw text,
                ' spaces included.
                UsrCDSL.loUsrNSDLDetails.ctxtnsdlnmguardianname.Text = ctxtldguardianname.Text

        End Select

    End Sub

    ''' <summary>
    ''' Fires on Validated only and has no NSDL target, so values 4 and 5 copy nothing.
    ''' AccessibleDescription is copied along with the text, so the CDSL field carries the same
    ''' description as the source box.
    ''' </summary>
    Private Sub ctxtldguardianpan_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtldguardianpan.Validated
        Select Case UsrCDSL.ilCDSLIF
            Case 2, 3, 6, 7
                UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianpan.Text = ctxtldguardianpan.Text
                UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianpan.Properties.AccessibleDescription = ctxtldguardianpan.Properties.AccessibleDescription
        End Select

    End Sub

    ''' <summary>
    ''' Handles both Validated and EditValueChanged, so the targets follow each edit and are set
    ''' again when focus leaves.
    ''' </summary>
    Private Sub ctxtldguardianaddr1_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldguardianaddr1.Validated, ctxtldguardianaddr1.EditValueChanged
        Select Case UsrCDSL.ilCDSLIF
            Case 2, 3
                UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianaddress1.Text = ctxtldguardianaddr1.Text

            Case 4, 5
                UsrCDSL.loUsrNSDLDetails.ctxtnsdlnmguardianaddress1.Text = ctxtldguardianaddr1.Text

            Case 6, 7
                UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianaddress1.Text = ctxtldguardianaddr1.Text
                UsrCDSL.loUsrNSDLDetails.ctxtnsdlnmguardianaddress1.Text = ctxtldguardianaddr1.Text
        End Select

    End Sub

    ''' <summary>
    ''' Same routing as the first address line: CDSL for 2 and 3, NSDL for 4 and 5, both for 6 and
    ''' 7.
    ''' </summary>
    Private Sub ctxtldguardianaddr2_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldguardianaddr2.Validated, ctxtldguardianaddr2.EditValueChanged
        Select Case UsrCDSL.ilCDSLIF
            Case 2, 3
                UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianaddress2.Text = ctxtldguardianaddr2.Text

            Case 4, 5
                UsrCDSL.loUsrNSDLDetails.ctxtnsdlnmguardianaddress2.Text = ctxtldguardianaddr2.Text

            Case 6, 7
                UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianaddress2.Text = ctxtldguardianaddr2.Text
                UsrCDSL.loUsrNSDLDetails.ctxtnsdlnmguardianaddress2.Text = ctxtldguardianaddr2.Text
        End Select
    End Sub

    ''' <summary>
    ''' Only the CDSL lookup is set, so values 4 and 5 copy nothing. The text is trimmed and
    ''' upper-cased, so " ab " becomes "AB". That value goes into both Text and EditValue, and the
    ''' lookup's selected value depends on EditValue rather than on the displayed text.
    ''' </summary>
    Private Sub ctxtdematguardiancountry_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldguardiancountry.Validated, ctxtldguardiancountry.EditValueChanged
        Select Case UsrCDSL.ilCDSLIF
            Case 2, 3
                UsrCDSL.loUsrCDSLDetails.lecdslnmguardiancountry.Text = ctxtldguardiancountry.Text.Trim.ToUpper
                UsrCDSL.loUsrCDSLDetails.lecdslnmguardiancountry.EditValue = ctxtldguardiancountry.Text.Trim.ToUpper

            Case 6, 7
                UsrCDSL.loUsrCDSLDetails.lecdslnmguardiancountry.Text = ctxtldguardiancountry.Text.Trim.ToUpper
                UsrCDSL.loUsrCDSLDetails.lecdslnmguardiancountry.EditValue = ctxtldguardiancountry.Text.Trim.ToUpper

        End Select
    End Sub

    ''' <summary>
    ''' Unlike country, state passes Text and EditValue through unchanged, with no trimming or
    ''' upper-casing, and there is no NSDL target.
    ''' </summary>
    Private Sub leldguardianstate_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leldguardianstate.Validated, leldguardianstate.EditValueChanged
        Select Case UsrCDSL.ilCDSLIF
            Case 2, 3
                UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianstate.Text = leldguardianstate.Text
                UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianstate.EditValue = leldguardianstate.EditValue

            Case 6, 7
                UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianstate.Text = leldguardianstate.Text
                UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardianstate.EditValue = leldguardianstate.EditValue

        End Select
    End Sub

    ''' <summary>
    ''' City follows the same three-way routing as the address lines.
    ''' </summary>
    Private Sub ctxtldguardiancity_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldguardiancity.Validated, ctxtldguardiancity.EditValueChanged
        Select Case UsrCDSL.ilCDSLIF
            Case 2, 3
                UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardiancity.Text = ctxtldguardiancity.Text

            Case 4, 5
                UsrCDSL.loUsrNSDLDetails.ctxtnsdlnmguardiancity.Text = ctxtldguardiancity.Text

            Case 6, 7
                UsrCDSL.loUsrCDSLDetails.ctxtcdslnmguardiancity.Text = ctxtldguardiancity.Text
                UsrCDSL.loUsrNSDLDetails.ctxtnsdlnmguardiancity.Text = ctxtldguardiancity.Text
        End Select

    End Sub

    ''' <summary>
    ''' Only Text is copied to the CDSL nominee state, not EditValue as in the guardian state
    ''' handler.
    ''' </summary>
    Private Sub leldnomineestate_EditValueChanged(sender As Object, e As EventArgs) Handles leldnomineestate.Validated, leldnomineestate.EditValueChanged
        Select Case UsrCDSL.ilCDSLIF
            Case 2, 3, 6, 7
                UsrCDSL.loUsrCDSLDetails.ctxtcdslnomineestate.Text = leldnomineestate.Text

        End Select
    End Sub


    ''' <summary>
    ''' The date of birth goes only to the NSDL control, as text, so values 2 and 3 copy nothing and
    ''' the CDSL side is never touched here.
    ''' </summary>
    Private Sub ddpldguardiandob_EditValueChanged(sender As Object, e As EventArgs) Handles ddpldguardiandob.Validated, ddpldguardiandob.EditValueChanged
        Select Case UsrCDSL.ilCDSLIF
            Case 4, 5, 6, 7
                UsrCDSL.loUsrNSDLDetails.ddpnsdlnmguardianDOB.Text = ddpldguardiandob.Text

        End Select

    End Sub


End Class

' Copies third-holder nominee details entered on this control into the matching nominee fields of
' the CDSL and NSDL detail controls reached through cmain. The target is chosen by gcint3cl: 2 or
' 3 feeds CDSL only, 4 or 5 NSDL only, and 6 or 7 both. The name is copied only on validation and
' only when gcstrform is "NEW" or "DUP"; CDSL receives it split into first, middle and last parts,
' while NSDL receives the whole text. Address, country and city are copied on every edit and on
' validation, in any form mode. Option Compare Text makes comparisons such as gcstrform = "NEW"
' and ccondform(16) = "True" case-insensitive.
Option Compare Text
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtldthnomname_Validated(sender As Object, e As EventArgs) Handles ctxtldthnomname.Validated
        ' A blank or whitespace-only name returns at once, so whatever was copied into the targets
        ' earlier stays in place.
        If ctxtldthnomname.Text.ToString.Trim = "" Then
            Exit Sub
        End If
        Select Case gcint3cl
            Case 2, 3
                If gcstrform = "NEW" Or gcstrform = "DUP" Then
                    Dim strInput As String = sender.Text
                    ' Split on a single space keeps empty entries, so "Ram  Kumar" with two spaces
                    ' gives three words, "Ram", "" and "Kumar", leaving the middle name empty and
                    ' the last name "Kumar"; a leading space likewise makes the first name empty.
                    Dim words() As String = Split(strInput, " ")
                    If words.Count = 1 Then
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Text = words(0).ToString
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnommiddlename.Text = ""
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnomlastname.Text = ""
                    End If
                    ' Two words are taken as first and last name, for example "Ram Kumar" gives
                    ' first "Ram", an empty middle and last "Kumar".
                    If words.Count = 2 Then
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Text = words(0).ToString
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnommiddlename.Text = ""
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnomlastname.Text = words(1).ToString
                    End If
                    If words.Count = 3 Then
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Text = words(0).ToString
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnommiddlename.Text = words(1).ToString
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnomlastname.Text = words(2).ToString
                    End If
                    ' Words after the second are joined back into the last name, so "A B C D"
                    ' gives first "A", middle "B" and last "C D".
                    If words.Count > 3 Then
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Text = words(0).ToString
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnommiddlename.Text = words(1).ToString
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnomlastname.Text = String.Join(" ", words, 2, words.Length - 2)
                    End If
                End If
            ' The NSDL control has a single nominee name field, so the text is copied unsplit.
            Case 4, 5
                If gcstrform = "NEW" Or gcstrform = "DUP" Then
                    cmain.loUsrNSDLDetails.ctxtnsdl3rdnomname.Text = sender.Text
                End If
            Case 6, 7
                If gcstrform = "NEW" Or gcstrform = "DUP" Then
                    Dim strInput As String = sender.Text
                    Dim words() As String = Split(strInput, " ")
                    If words.Count = 1 Then
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Text = words(0).ToString
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnommiddlename.Text = ""
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnomlastname.Text = ""
                    End If
                    If words.Count = 2 Then
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Text = words(0).ToString
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnommiddlename.Text = ""
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnomlastname.Text = words(1).ToString
                    End If
                    If words.Count = 3 Then
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Text = words(0).ToString
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnommiddlename.Text = words(1).ToString
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnomlastname.Text = words(2).ToString
                    End If
                    If words.Count > 3 Then
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Text = words(0).ToString
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnommiddlename.Text = words(1).ToString
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnomlastname.Text = String.Join(" ", words, 2, words.Length - 2)
                    End If
                    ' For 6 and 7 the CDSL split above is followed by the unsplit copy to NSDL, so
                    ' both targets are filled from one entry.
                    cmain.loUsrNSDLDetails.ctxtnsdl3rdnomname.Text = sender.Text
                End If
        End Select

        ' When this flag is "True" and the form is "DUP", the CDSL first name is overwritten with
        ' the whole text after the split has run. The middle and last names keep their split
        ' values.
        If ccondform(16) = "True" Then
            Select Case gcint3cl
                Case 2, 3
                    If gcstrform = "DUP" Then
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Text = sender.Text
                    End If
                Case 4, 5
                    If gcstrform = "DUP" Then
                        cmain.loUsrNSDLDetails.ctxtnsdl3rdnomname.Text = sender.Text
                    End If
                Case 6, 7
                    If gcstrform = "DUP" Then
                        cmain.loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Text = sender.Text
                        cmain.loUsrNSDLDetails.ctxtnsdl3rdnomname.Text = sender.Text
                    End If
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Handling both EditValueChanged and Validated keeps the targets in step on every keystroke
    ''' and again when focus leaves. Any gcint3cl outside 2 to 7 copies nothing.
    ''' </summary>
    Private Sub ctxtldthnomadd1_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldthnomadd1.Validated, ctxtldthnomadd1.EditValueChanged
        Select Case gcint3cl
            Case 2, 3
                cmain.loUsrCDSLDetails.ctxtcdsl3rdnomaddress1.Text = sender.Text
            Case 4, 5
                cmain.loUsrNSDLDetails.ctxtnsdl3rdnomaddress1.Text = sender.Text
            Case 6, 7
                cmain.loUsrCDSLDetails.ctxtcdsl3rdnomaddress1.Text = sender.Text
                cmain.loUsrNSDLDetails.ctxtnsdl3rdnomaddress1.Text = sender.Text
        End Select
    End Sub

    Private Sub ctxtldthnomadd2_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldthnomadd2.Validated, ctxtldthnomadd2.EditValueChanged
        Select Case gcint3cl
            Case 2, 3
                cmain.loUsrCDSLDetails.ctxtcdsl3rdnomaddress2.Text = sender.Text
            Case 4, 5
                cmain.loUsrNSDLDetails.ctxtnsdl3rdnomaddress2.Text = sender.Text
            Case 6, 7
                cmain.loUsrCDSLDetails.ctxtcdsl3rdnomaddress2.Text = sender.Text
                cmain.loUsrNSDLDetails.ctxtnsdl3rdnomaddress2.Text = sender.Text
        End Select
    End Sub

    Private Sub ctxtldthnomadd3_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldthnomadd3.Validated, ctxtldthnomadd3.EditValueChanged
        Select Case gcint3cl
            Case 2, 3
                cmain.loUsrCDSLDetails.ctxtcdsl3rdnomaddress3.Text = sender.Text
            Case 4, 5
                cmain.loUsrNSDLDetails.ctxtnsdl3rdnomaddress3.Text = sender.Text
            Case 6, 7
                cmain.loUsrCDSLDetails.ctxtcdsl3rdnomaddress3.Text = sender.Text
                cmain.loUsrNSDLDetails.ctxtnsdl3rdnomaddress3.Text = sender.Text
        End Select
    End Sub

    ''' <summary>
    ''' Only the CDSL control has a country field, so values 4 and 5 copy nothing here, and for 6
    ''' and 7 only CDSL is updated.
    ''' </summary>
    Private Sub ctxtldthnomcountry_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldthnomcountry.Validated, ctxtldthnomcountry.EditValueChanged
        Select Case gcint3cl
            Case 2, 3, 6, 7
                cmain.loUsrCDSLDetails.lecdsl3rdnomcountry.Text = sender.Text
        End Select
    End Sub

    ''' <summary>
    ''' On the NSDL side the city goes into the fourth address line, ctxtnsdl3rdnomaddress4.
    ''' </summary>
    Private Sub ctxtldthnomcity_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldthnomcity.Validated, ctxtldthnomcity.EditValueChanged
        Select Case gcint3cl
            Case 2, 3
                cmain.loUsrCDSLDetails.ctxtcdsl3rdnomcity.Text = sender.Text
            Case 4, 5
                cmain.loUsrNSDLDetails.ctxtnsdl3rdnomaddress4.Text = sender.Text
            Case 6, 7
                cmain.loUsrCDSLDetails.ctxtcdsl3rdnomcity.Text = sender.Text
                cmain.loUsrNSDLDetails.ctxtnsdl3rdnomaddress4.Text = sender.Text
        End Select
    End Sub

End Class

' Event handlers for the nominee details form that copy nominee 2 and guardian entries from the
' shared "ld" input controls into the matching CDSL- and NSDL-prefixed controls. The value of the
' RequestType field decides which targets get a copy: 3 fills the CDSL side, 5 fills the NSDL
' side, and 6 or 7 fill both, although some handlers cover only one side. Most handlers listen to
' both EditValueChanged and Validated, so the copies refresh on every keystroke and again when the
' control loses focus. The same-address checkboxes write into the nominee 2 address controls, and
' those writes fire the address handlers below, which carry the text on into the CDSL and NSDL
' controls. Option Compare Text makes string comparisons here, such as the sender.Name check and
' the tests against "", ignore case.
Option Compare Text

Imports System.Data.OleDb
Imports System.Data.SqlTypes
Imports System.Runtime.CompilerServices
Imports CCMService
Imports CCMService.Common.Request
Imports CDSL
Imports ChilkatDotNet4
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraSpreadsheet.DocumentFormats.OpenXml
Imports LDAccountCreation
Imports ZENSATRO_UI_BL
Imports ZENSATROModel
Imports ZENSATROUser.MFD_CCMEntity
Imports ZENSATROUserC.MFD_CCMEntity
Imports LDMFSS_UI_BL
Imports LDMFSS_UI_BL.Entity
Imports LMFCCM_BL
Imports LMFSS.Entity.MFSS
Imports NSDLL
Imports UCanAccess.JDBC
Imports MFSSRequest = LMFSS.Entity.MFSS.MFSSRequest
Imports Response = CDSL.Response


Partial Public Class frmNomineeDetails


#Region "Nominee 1 Details"

    ''' <summary>
    ''' Both same-as-permanent and same-as-correspondence checkboxes share this handler, and sender
    ''' is read late-bound, so its Name tells them apart. The address source is the form's Perm* or
    ''' Curr* values, which must already hold data when a box is ticked.
    ''' </summary>
    Private Sub chkld2nmsameaspermanan_CheckedChanged(sender As Object, e As EventArgs) Handles chkld2nmsameaspermanan.CheckedChanged, chkld2nmsameascorresp.CheckedChanged
        Try
            If sender.CheckState = CheckState.Checked Then
                ' When nominee 1 has no name, only a message is shown and nothing is copied, and
                ' the checkbox is left checked.
                If (ctxtldshnomname.Text.Trim = "") Then
                    Dim dt = XtraMessageBox.Show($"Nominee 1 Name is blank. Are you sure you want to enable for nominee 2 ?", "Info")
                    Exit Sub
                End If
                If sender.Name = "chkld2nmsameaspermanan" Then
                    ' Unchecking raises CheckedChanged again, and that nested call runs the Else
                    ' branch, which blanks every nominee 2 address field. The copy must therefore
                    ' come after this line, or it would be wiped straight away. The net effect is
                    ' that the box acts as a one-shot button.
                    chkld2nmsameaspermanan.CheckState = CheckState.Unchecked
                    ctxtldshnomadd1.Text = PermAddress1
                    ctxtldshnomadd2.Text = PermAddress2
                    ctxtldshnomadd3.Text = PermAddress3
                    ctxtldshnomcountry.Text = PermCountry
                    ' The state list is prepared before EditValue and Text are set to the stored
                    ' permanent state.
                    ASSIGNSTATE(leldshnomstate, e)
                    leldshnomstate.EditValue = PermState
                    leldshnomstate.Text = PermState
                    ' Only the city is trimmed, and the other fields are copied exactly as stored.
                    ctxtldshnomcity.Text = PermCity.Trim
                    ctxtldshnompin.Text = PermPin
                Else
                    ' This uncheck also re-enters the handler and clears the fields first, which
                    ' is why the correspondence copy follows it.
                    chkld2nmsameascorresp.CheckState = CheckState.Unchecked
                    ctxtldshnomadd1.Text = CurrAddress1
                    ctxtldshnomadd2.Text = CurrAddress2
                    ctxtldshnomadd3.Text = CurrAddress3
                    ctxtldshnomcountry.Text = CurrCountry
                    ' The checkbox itself (sender), not the state editor, is passed here, unlike
                    ' in the permanent branch.
                    ASSIGNCURENTSTATE(sender, e)
                    leldshnomstate.EditValue = CurrState
                    leldshnomstate.Text = CurrState
                    ctxtldshnomcity.Text = CurrCity.Trim
                    ctxtldshnompin.Text = CurrPin
                End If
            Else
                ' This branch also runs inside the nested call raised by either uncheck above.
                ' Only the correspondence box is unchecked here, and every nominee 2 address
                ' field, including the state's EditValue, is reset to an empty string.
                chkld2nmsameascorresp.CheckState = CheckState.Unchecked
                ctxtldshnomadd1.Text = ""
                ctxtldshnomadd2.Text = ""
                ctxtldshnomadd3.Text = ""
                ctxtldshnomcountry.Text = ""
                ctxtldshnomcity.Text = ""
                leldshnomstate.EditValue = ""
                leldshnomstate.Text = ""
                ctxtldshnompin.Text = ""


            End If
        Catch ex As Exception
            ' Errors are reported through SendMsgInMail and not rethrown, so fields already
            ' assigned before the failure keep their new values.
            SendMsgInMail(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtldguardianaddr2_Validated(sender As Object, e As EventArgs) Handles ctxtldguardianaddr2.Validated, ctxtldguardianaddr2.EditValueChanged
        Select Case RequestType
            Case 3
                ctxtcdslnmguardianaddress2.Text = ctxtldguardianaddr2.Text
            Case 5
                ctxtnsdlnmguardianaddress2.Text = ctxtldguardianaddr2.Text
            Case 6, 7
                ctxtcdslnmguardianaddress2.Text = ctxtldguardianaddr2.Text
                ctxtnsdlnmguardianaddress2.Text = ctxtldguardianaddr2.Text

        End Select
    End Sub

    ''' <summary>
    ''' The country reaches only the CDSL lookup, trimmed and upper-cased, and both its Text and
    ''' EditValue are set. Type 5 gets no copy.
    ''' </summary>
    Private Sub ctxtldguardiancountry_Validated(sender As Object, e As EventArgs) Handles ctxtldguardiancountry.Validated, ctxtldguardiancountry.EditValueChanged
        Select Case RequestType
            Case 3, 6, 7
                Me.lecdslnmguardiancountry.Text = ctxtldguardiancountry.Text.Trim.ToUpper
                Me.lecdslnmguardiancountry.EditValue = ctxtldguardiancountry.Text.Trim.ToUpper

        End Select
    End Sub


    ''' <summary>
    ''' Both Text and EditValue are copied, so the CDSL control gets the same key as well as the
    ''' display text.
    ''' </summary>
    Private Sub leldguardianstate_Validated(sender As Object, e As EventArgs) Handles leldguardianstate.Validated, leldguardianstate.EditValueChanged
        Select Case RequestType
            Case 3, 6, 7
                ctxtcdslnmguardianstate.Text = leldguardianstate.Text
                ctxtcdslnmguardianstate.EditValue = leldguardianstate.EditValue
        End Select
    End Sub

    ''' <summary>
    ''' Same routing as the guardian address: CDSL for 3, NSDL for 5, and both for 6 or 7.
    ''' </summary>
    Private Sub ctxtldguardiancity_Validated(sender As Object, e As EventArgs) Handles ctxtldguardiancity.Validated, ctxtldguardiancity.EditValueChanged
        Select Case RequestType
            Case 3
                ctxtcdslnmguardiancity.Text = ctxtldguardiancity.Text
            Case 5
                ctxtnsdlnmguardiancity.Text = ctxtldguardiancity.Text
            Case 6, 7
                ctxtcdslnmguardiancity.Text = ctxtldguardiancity.Text
                ctxtnsdlnmguardiancity.Text = ctxtldguardiancity.Text
        End Select
    End Sub

    ''' <summary>
    ''' Only the Text of the nominee state reaches the CDSL control, and only for types 3, 6 and 7.
    ''' </summary>
    Private Sub leldnomineestate_Validated(sender As Object, e As EventArgs) Handles leldnomineestate.Validated, leldnomineestate.EditValueChanged
        Select Case RequestType
            Case 3, 6, 7
                ctxtcdslnomineestate.Text = leldnomineestate.Text
        End Select

    End Sub

    ''' <summary>
    ''' The guardian date of birth is copied as text to the NSDL control alone, for types 5, 6 and
    ''' 7.
    ''' </summary>
    Private Sub ddpldguardiandob_Validated(sender As Object, e As EventArgs) Handles ddpldguardiandob.Validated, ddpldguardiandob.EditValueChanged
        Select Case RequestType
            Case 5, 6, 7
                ddpnsdlnmguardianDOB.Text = ddpldguardiandob.Text

        End Select
    End Sub

#End Region

#Region "Second Nominee "

    ''' <summary>
    ''' This handler listens only to Validated, so the split runs once focus leaves the name box,
    ''' not on each keystroke.
    ''' </summary>
    Private Sub ctxtldshnomname_Validated(sender As Object, e As EventArgs) Handles ctxtldshnomname.Validated
        If (ctxtldshnomname.Text.ToString.Trim() = "") Then

            ' A blank name returns early without clearing the CDSL or NSDL copies, so they keep
            ' whatever an earlier name put there.
            Exit Sub
        End If
        Dim txt As String
        txt = ctxtldshnomname.Text.Trim()
        Dim length As Integer
        ' Each branch below reads words(length), so the returned value must not exceed the last
        ' index of words. This handler has no Try. For "RAM KUMAR SHARMA" with length 2, first is
        ' RAM, middle is KUMAR and last is SHARMA. With length 3 and "A B C D", the middle is "B
        ' C". A value of 4 or more puts every word between the first and the last into the middle.
        length = ExtractFirstMiddleLastName(ctxtldshnomname.Text.Trim())
        ' Splitting on a single space keeps empty entries, so "RAM  KUMAR" with two spaces gives
        ' three words, the middle one empty.
        Dim words As String() = txt.Split(New Char() {" "c})

        Select Case RequestType
            Case 3

                ' Missing parts are set to a single space rather than an empty string.
                If (length = 0) Then
                    ctxtcdsl2ndnomfirstname.Text = words(0)
                    ctxtcdsl2ndnommiddlename.Text = " "
                    ctxtcdsl2ndnomlastname.Text = " "
                ElseIf (length = 1) Then
                    ctxtcdsl2ndnomfirstname.Text = words(0)
                    ctxtcdsl2ndnommiddlename.Text = " "
                    ctxtcdsl2ndnomlastname.Text = words(1)
                ElseIf (length = 2) Then
                    ctxtcdsl2ndnomfirstname.Text = words(0)
                    ctxtcdsl2ndnommiddlename.Text = words(1)
                    ctxtcdsl2ndnomlastname.Text = words(2)
                ElseIf (length = 3) Then
                    ctxtcdsl2ndnomfirstname.Text = words(0)
                    ctxtcdsl2ndnommiddlename.Text = String.Join(" ", words(1), words(2))
                    ctxtcdsl2ndnomlastname.Text = words(3)
                ElseIf (length >= 4) Then
                    ctxtcdsl2ndnomfirstname.Text = words(0)
                    ' With length 4 and "A B C D E", the join takes four words from index 1 less
                    ' one, giving the middle "B C D", and the last name is "E".
                    ctxtcdsl2ndnommiddlename.Text = String.Join(" ", words, 1, length - 1)
                    ctxtcdsl2ndnomlastname.Text = words(length)

                End If
            Case 5
                ' The NSDL side receives the untrimmed full name in one field, with no split.
                ctxtnsdl2ndnomname.Text = sender.Text
            Case 6, 7
                If (length = 0) Then
                    ctxtcdsl2ndnomfirstname.Text = words(0)
                    ctxtcdsl2ndnommiddlename.Text = " "
                    ctxtcdsl2ndnomlastname.Text = " "
                ElseIf (length = 1) Then
                    ctxtcdsl2ndnomfirstname.Text = words(0)
                    ctxtcdsl2ndnommiddlename.Text = " "
                    ctxtcdsl2ndnomlastname.Text = words(1)
                ElseIf (length = 2) Then
                    ctxtcdsl2ndnomfirstname.Text = words(0)
                    ctxtcdsl2ndnommiddlename.Text = words(1)
                    ctxtcdsl2ndnomlastname.Text = words(2)
                ElseIf (length = 3) Then
                    ctxtcdsl2ndnomfirstname.Text = words(0)
                    ctxtcdsl2ndnommiddlename.Text = String.Join(" ", words(1), words(2))
                    ctxtcdsl2ndnomlastname.Text = words(3)
                ElseIf (length >= 4) Then
                    ctxtcdsl2ndnomfirstname.Text = words(0)
                    ctxtcdsl2ndnommiddlename.Text = String.Join(" ", words, 1, length - 1)
                    ctxtcdsl2ndnomlastname.Text = words(length)

                End If
                ' For 6 and 7 the CDSL split is done first and the full name then goes to NSDL as
                ' well.
                ctxtnsdl2ndnomname.Text = sender.Text
        End Select
    End Sub

    ''' <summary>
    ''' Each address and city handler here is wired only to its own control, so sender is that
    ''' control, and its Text is read late-bound.
    ''' </summary>
    Private Sub ctxtldshnomadd1_Validated(sender As Object, e As EventArgs) Handles ctxtldshnomadd1.EditValueChanged, ctxtldshnomadd1.Validated
        Select Case RequestType
            Case 3
                ctxtcdsl2ndnomaddress1.Text = sender.Text

            Case 5
                ctxtnsdl2ndnomaddress1.Text = sender.Text
            Case 6, 7
                ctxtcdsl2ndnomaddress1.Text = sender.Text
                ctxtnsdl2ndnomaddress1.Text = sender.Text
        End Select
    End Sub

    Private Sub ctxtldshnomadd2_Validated(sender As Object, e As EventArgs) Handles ctxtldshnomadd2.Validated, ctxtldshnomadd2.EditValueChanged
        Select Case RequestType
            Case 3
                ctxtcdsl2ndnomaddress2.Text = sender.Text
            Case 5
                ctxtnsdl2ndnomaddress2.Text = sender.Text
            Case 6, 7
                ctxtcdsl2ndnomaddress2.Text = sender.Text
                ctxtnsdl2ndnomaddress2.Text = sender.Text
        End Select
    End Sub

    Private Sub ctxtldshnomadd3_Validated(sender As Object, e As EventArgs) Handles ctxtldshnomadd3.Validated, ctxtldshnomadd3.EditValueChanged
        Select Case RequestType
            Case 3
                ctxtcdsl2ndnomaddress3.Text = sender.Text
            Case 5
                ctxtnsdl2ndnomaddress3.Text = sender.Text
            Case 6, 7
                ctxtcdsl2ndnomaddress3.Text = sender.Text
                ctxtnsdl2ndnomaddress3.Text = sender.Text
        End Select
    End Sub

    Private Sub ctxtldshnomcountry_Validated(sender As Object, e As EventArgs) Handles ctxtldshnomcountry.Validated, ctxtldshnomcountry.EditValueChanged
        Select Case RequestType
            Case 3, 6, 7
                Me.lecdsl2ndnomcountry.Text = sender.Text
                Me.lecdsl2ndnomcountry.EditValue = sender.Text
        End Select
    End Sub

    ''' <summary>
    ''' The NSDL side holds the city in its fourth address field.
    ''' </summary>
    Private Sub ctxtldshnomcity_Validated(sender As Object, e As EventArgs) Handles ctxtldshnomcity.Validated, ctxtldshnomcity.EditValueChanged
        Select Case RequestType
            Case 3
                ctxtcdsl2ndnomcity.Text = sender.Text
            Case 5
                ctxtnsdl2ndnomaddress4.Text = sender.Text
            Case 6, 7
                ctxtcdsl2ndnomcity.Text = sender.Text
                ctxtnsdl2ndnomaddress4.Text = sender.Text

        End Select
    End Sub

    ''' <summary>
    ''' Types 6 and 7 fill only the CDSL phone, while type 5 fills the NSDL one.
    ''' </summary>
    Private Sub ctxtldshnomtel1_Validated(sender As Object, e As EventArgs) Handles ctxtldshnomtel1.Validated, ctxtldshnomtel1.EditValueChanged
        Select Case RequestType
            Case 3, 6, 7
                ctxtcdsl2ndnomPhone.Text = ctxtldshnomtel1.Text
            Case 5
                ctxtnsdl2ndnomntelno.Text = ctxtldshnomtel1.Text
        End Select

    End Sub

    ''' <summary>
    ''' Unlike the nominee name handler, this one has no early return for blank text. A blank
    ''' guardian name still reaches the split, where Split of an empty string yields one empty word.
    ''' There is also no Try, so an exception from the split or the indexing goes to the caller.
    ''' </summary>
    Private Sub ctxtldshguarname_Validated(sender As Object, e As EventArgs) Handles ctxtldshguarname.Validated
        Dim txt As String
        txt = ctxtldshguarname.Text.Trim()
        Dim length As Integer
        ' As above, every branch indexes words(length), so the returned count must not exceed the
        ' last index of words.
        length = ExtractFirstMiddleLastName(ctxtldshguarname.Text.Trim())
        Dim words As String() = txt.Split(New Char() {" "c})
        Select Case RequestType
            Case 3
                If (length = 0) Then
                    ctxtcdsl2ndnmguarfirstname.Text = words(0)
                    ctxtcdsl2ndnmguarmiddlename.Text = " "
                    ctxtcdsl2ndnmguarlastname.Text = " "
                ElseIf (length = 1) Then
                    ctxtcdsl2ndnmguarfirstname.Text = words(0)
                    ctxtcdsl2ndnmguarmiddlename.Text = " "
                    ctxtcdsl2ndnmguarlastname.Text = words(1)
                ElseIf (length = 2) Then
                    ctxtcdsl2ndnmguarfirstname.Text = words(0)
                    ctxtcdsl2ndnmguarmiddlename.Text = words(1)
                    ctxtcdsl2ndnmguarlastname.Text = words(2)
                ElseIf (length = 3) Then
                    ctxtcdsl2ndnmguarfirstname.Text = words(0)
                    ctxtcdsl2ndnmguarmiddlename.Text = String.Join(" ", words(1), words(2))
                    ctxtcdsl2ndnmguarlastname.Text = words(3)
                ElseIf (length >= 4) Then
                    ctxtcdsl2ndnmguarfirstname.Text = words(0)
                    ' For "P Q R S T U" with length 5, the middle becomes "Q R S T" and the last
                    ' name becomes "U".
                    ctxtcdsl2ndnmguarmiddlename.Text = String.Join(" ", words, 1, length - 1)
                    ctxtcdsl2ndnmguarlastname.Text = words(length)

                End If
            Case 5
                ' As with the nominee name, the NSDL guardian name is the whole untrimmed text.
                ctxtnsdl2ndnomguarname.Text = sender.Text
            Case 6, 7
                If (length = 0) Then
                    ctxtcdsl2ndnmguarfirstname.Text = words(0)
                    ctxtcdsl2ndnmguarmiddlename.Text = " "
                    ctxtcdsl2ndnmguarlastname.Text = " "
                ElseIf (length = 1) Then
                    ctxtcdsl2ndnmguarfirstname.Text = words(0)
                    ctxtcdsl2ndnmguarmiddlename.Text = " "
                    ctxtcdsl2ndnmguarlastname.Text = words(1)
                ElseIf (length = 2) Then
                    ctxtcdsl2ndnmguarfirstname.Text = words(0)
                    ctxtcdsl2ndnmguarmiddlename.Text = words(1)
                    ctxtcdsl2ndnmguarlastname.Text = words(2)
                ElseIf (length = 3) Then
                    ctxtcdsl2ndnmguarfirstname.Text = words(0)
                    ctxtcdsl2ndnmguarmiddlename.Text = String.Join(" ", words(1), words(2))
                    ctxtcdsl2ndnmguarlastname.Text = words(3)
                ElseIf (length >= 4) Then
                    ctxtcdsl2ndnmguarfirstname.Text = words(0)
                    ctxtcdsl2ndnmguarmiddlename.Text = String.Join(" ", words, 1, length - 1)
                    ctxtcdsl2ndnmguarlastname.Text = words(length)

                End If
                ' Types 6 and 7 fill the CDSL split fields and then copy the whole guardian name
                ' to NSDL.
                ctxtnsdl2ndnomguarname.Text = sender.Text
        End Select

    End Sub


#End Region


End Class

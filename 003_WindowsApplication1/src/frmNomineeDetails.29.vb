' Mirrors what the user types for nominees into mode-specific copies of the same fields, and
' validates nominee and guardian dates of birth. The private mode field picks the targets: modes 2
' and 3 write to the cdsl-prefixed controls, modes 4 and 5 to the nsdl-prefixed ones, and modes 6
' and 7 to both. Date handlers parse the text with CDate, pass it with a type tag to ValidDOB, and
' cancel the Validating event when it returns False. Clearing a date unchecks that nominee's minor
' box, whose CheckedChanged handler then disables the matching guardian group. Option Compare Text
' makes every string comparison here case-insensitive, so "minor" or "MINOR" also match "Minor".
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Entity
Imports CCMService.Authentication
Imports TORVEDOR.General
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Chooses which mirror controls receive copies; a value outside 2 to 7 matches no Case, so
    ''' nothing is copied.
    ''' </summary>
    Private mode As Integer                     'Form mode
    ''' <summary>
    ''' Each validation and minor-box handler compares this with "" first; in VB a Nothing string
    ''' also equals "", so the checks stay off until it holds text.
    ''' </summary>
    Private pgblnAgeValidation As String        'Validation flag

    ''' <summary>
    ''' Receives focus once the second nominee's date of birth has been checked.
    ''' </summary>
    Friend WithEvents ctxtldshnompan As DevExpress.XtraEditors.TextEdit

    ''' <summary>
    ''' Validated fires only when Validating was not cancelled, so a date that ValidDOB rejected is
    ''' not copied to the mirror fields.
    ''' </summary>
    Private Sub ddpldshnomdob_Validated(sender As Object, e As EventArgs) Handles ddpldshnomdob.Validated
        Select Case mode
            Case 2, 3
                ddpcdsl2ndnomdob.Text = ddpldshnomdob.Text
            Case 4, 5
                ddpnsdl2ndminornomdob.Text = ddpldshnomdob.Text
            Case 6, 7
                ddpcdsl2ndnomdob.Text = ddpldshnomdob.Text
                ddpnsdl2ndminornomdob.Text = ddpldshnomdob.Text
        End Select
    End Sub

#Region "Date of birth Validation"
    Private Sub ddpldshnomdob_Validating(sender As Object, e As CancelEventArgs) Handles ddpldshnomdob.Validating

        'Check Validation Flag
        If pgblnAgeValidation = "" Then Exit Sub

        'For  Second  Nominees
        If sender.text.Trim = "" Then
            ' Unchecking here runs chkldshnomineeminor_CheckedChanged, which disables the second
            ' guardian group.
            Me.chkldshnomineeminor.Checked = False
        Else
            ' The text "Minor" is accepted as it is and never parsed as a date.
            If sender.text.Trim = "Minor" Then
                Exit Sub
            End If
            Dim ldtmpDate As Date
            Dim lstrDateType As String

            ' CDate reads the text with the current culture; text it cannot read as a date raises
            ' InvalidCastException instead of setting e.Cancel.
            ldtmpDate = CDate(Me.ddpldshnomdob.Text)
            lstrDateType = gcstrSecond

            ' Setting e.Cancel keeps focus in the date box under WinForms validation; ValidDOB
            ' decides from the date together with its type tag.
            If ValidDOB(ldtmpDate, lstrDateType) = False Then
                e.Cancel = True
            End If
            ctxtldshnompan.Focus()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all three nominee dates; Tag tells which nominee raised the event, and
    ''' any other Tag is treated as the first nominee. Each branch reads the date from its named
    ''' control rather than from sender.
    ''' </summary>
    Private Sub ddpldnomineedob_Validating(sender As Object, e As CancelEventArgs) Handles ddpldnomineedob.Validating,
        ddpldshnomdob.Validating, ddpldthnomdob.Validating


        'Check Validation Flag
        If pgblnAgeValidation = "" Then Exit Sub

        'First, Second & Third Nominees
        If sender.text.Trim = "" Then

            ' The Tag comparison is text-based and case-insensitive under Option Compare Text.
            If sender.Tag = gcstrSecond Then
                Me.chkldshnomineeminor.Checked = False
            ElseIf sender.Tag = gcstrTherd Then
                Me.chkldthnomineeminor.Checked = False
            Else
                Me.chkldnomineeminor.Checked = False
            End If

        Else
            If sender.text.Trim = "Minor" Then
                Exit Sub
            End If

            Dim lstrDateType As String

            If sender.Tag = gcstrSecond Then
                Dim ldtmpDate As Date

                ldtmpDate = CDate(Me.ddpldshnomdob.Text)
                lstrDateType = gcstrSecond

                If ValidDOB(ldtmpDate, lstrDateType) = False Then
                    e.Cancel = True
                End If

                Me.ctxtldshnompan.Focus()

            ElseIf sender.Tag = gcstrTherd Then
                Dim ldtmpDate As Date

                ldtmpDate = CDate(Me.ddpldthnomdob.Text)
                lstrDateType = gcstrTherd

                If ValidDOB(ldtmpDate, lstrDateType) = False Then
                    e.Cancel = True
                End If

                Me.ctxtldthnompan.Focus()

            Else
                Dim ldtmpDate As Date

                ldtmpDate = CDate(Me.ddpldnomineedob.Text)
                ' The first nominee is checked with gcstrMINORDOB as its type, while the second
                ' and third use their own tags.
                lstrDateType = gcstrMINORDOB

                If ValidDOB(ldtmpDate, lstrDateType) = False Then
                    e.Cancel = True
                End If

                Me.ctxtldnomineepan.Focus()
            End If

        End If
    End Sub
#End Region

    Private Sub ctxtldnomineepager_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldnomineepager.Validating
        If pgblnAgeValidation = "" Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Guardian dates pass the sender's Tag directly to ValidDOB as the date type; an empty box is
    ''' accepted without any check.
    ''' </summary>
    Private Sub ddpldguardiandob_Validating(sender As Object, e As CancelEventArgs) Handles ddpldguardiandob.Validating, ddpshguardob.Validating, ddpldthguardob.Validating
        If pgblnAgeValidation = "" Then
            Exit Sub
        End If
        If sender.Text.Trim <> "" Then
            If ValidDOB(CDate(sender.Text), sender.Tag) = False Then
                e.Cancel = True
            End If
        End If
    End Sub

#Region "Minor Flag Handling"
    Private Sub chkldnomineeminor_CheckedChanged(sender As Object, e As EventArgs) Handles chkldnomineeminor.CheckedChanged
        If pgblnAgeValidation = "" Then
            Exit Sub
        End If
        ' Only CheckState.Checked enables the guardian group, so the Indeterminate state also
        ' leaves it disabled.
        If chkldnomineeminor.CheckState = CheckState.Checked Then
            grpldguardiandetails.Enabled = True

        Else
            grpldguardiandetails.Enabled = False

        End If
    End Sub

    Private Sub chkldshnomineeminor_CheckedChanged(sender As Object, e As EventArgs) Handles chkldshnomineeminor.CheckedChanged
        If pgblnAgeValidation = "" Then
            Exit Sub
        End If
        ' Same rule as the first nominee, applied to the second guardian group.
        If chkldshnomineeminor.CheckState = CheckState.Checked Then
            grpldshguardiandetails.Enabled = True

        Else
            grpldshguardiandetails.Enabled = False


        End If
    End Sub

#End Region

    ''' <summary>
    ''' Splits the third nominee's full name into first, middle and last for the cdsl-prefixed
    ''' fields, and copies it whole to the nsdl field; an empty box leaves every target unchanged.
    ''' </summary>
    Private Sub ctxtldthnomname_Validated(sender As Object, e As EventArgs) Handles ctxtldthnomname.Validated
        If Me.ctxtldthnomname.Text.ToString().Trim() = "" Then

            Exit Sub

        End If

        Dim lstrRequestMessage As String
        Dim larrSpliKYCName As String()
        Dim llngSpCount As Integer

        lstrRequestMessage = Me.ctxtldthnomname.Text.Trim
        ' The count from FindNameSpCount picks the branch and also the index of the last name,
        ' while Split breaks the text at each single space.
        llngSpCount = FindNameSpCount(Me.ctxtldthnomname.Text.Trim)


        larrSpliKYCName = lstrRequestMessage.Split(Chr(32))

        Select Case mode

            Case 2, 3

                ' Example: "A B C D" has count 3, giving first "A", middle "B C", last "D". Counts
                ' of 4 or more put every part between the first and the last into the middle name.
                If llngSpCount = 0 Then 'Only First Name Not even a space are there

                    ctxtcdsl3rdnomfirstname.Text = larrSpliKYCName(0)
                    ' A missing middle name is stored as a single space, and a missing last name
                    ' as an empty string.
                    ctxtcdsl3rdnommiddlename.Text = " "
                    ctxtcdsl3rdnomlastname.Text = ""

                ElseIf llngSpCount = 1 Then 'Only First name and Last name are there

                    ctxtcdsl3rdnomfirstname.Text = larrSpliKYCName(0)
                    ctxtcdsl3rdnommiddlename.Text = " "
                    ctxtcdsl3rdnomlastname.Text = larrSpliKYCName(1)

                ElseIf llngSpCount = 2 Then 'First name Middle Name and Last name are there

                    ctxtcdsl3rdnomfirstname.Text = larrSpliKYCName(0)
                    ctxtcdsl3rdnommiddlename.Text = larrSpliKYCName(1)
                    ctxtcdsl3rdnomlastname.Text = larrSpliKYCName(2)

                ElseIf llngSpCount = 3 Then

                    ctxtcdsl3rdnomfirstname.Text = larrSpliKYCName(0)
                    ctxtcdsl3rdnommiddlename.Text = String.Join(" ", larrSpliKYCName(1), larrSpliKYCName(2))
                    ctxtcdsl3rdnomlastname.Text = larrSpliKYCName(3)

                ElseIf llngSpCount >= 4 Then

                    ctxtcdsl3rdnomfirstname.Text = larrSpliKYCName(0)
                    ' For "A B C D E F" with count 5, the join starts at index 1 and takes 4
                    ' parts, giving "B C D E", and index 5 supplies the last name "F".
                    ctxtcdsl3rdnommiddlename.Text = String.Join(" ", larrSpliKYCName, 1, llngSpCount - 1)
                    ctxtcdsl3rdnomlastname.Text = larrSpliKYCName(llngSpCount)

                End If
            Case 4, 5
                ' In these modes the name stays unsplit in a single field.
                ctxtnsdl3rdnomname.Text = sender.Text
            Case 6, 7
                ' Uses the same split as modes 2 and 3, then also copies the whole name to the
                ' nsdl field.
                If llngSpCount = 0 Then 'Only First Name Not even a space are there

                    ctxtcdsl3rdnomfirstname.Text = larrSpliKYCName(0)
                    ctxtcdsl3rdnommiddlename.Text = " "
                    ctxtcdsl3rdnomlastname.Text = ""

                ElseIf llngSpCount = 1 Then 'Only First name and Last name are there

                    ctxtcdsl3rdnomfirstname.Text = larrSpliKYCName(0)
                    ctxtcdsl3rdnommiddlename.Text = " "
                    ctxtcdsl3rdnomlastname.Text = larrSpliKYCName(1)

                ElseIf llngSpCount = 2 Then 'First name Middle Name and Last name are there

                    ctxtcdsl3rdnomfirstname.Text = larrSpliKYCName(0)
                    ctxtcdsl3rdnommiddlename.Text = larrSpliKYCName(1)
                    ctxtcdsl3rdnomlastname.Text = larrSpliKYCName(2)

                ElseIf llngSpCount = 3 Then

                    ctxtcdsl3rdnomfirstname.Text = larrSpliKYCName(0)
                    ctxtcdsl3rdnommiddlename.Text = String.Join(" ", larrSpliKYCName(1), larrSpliKYCName(2))
                    ctxtcdsl3rdnomlastname.Text = larrSpliKYCName(3)

                ElseIf llngSpCount >= 4 Then

                    ctxtcdsl3rdnomfirstname.Text = larrSpliKYCName(0)
                    ctxtcdsl3rdnommiddlename.Text = String.Join(" ", larrSpliKYCName, 1, llngSpCount - 1)
                    ctxtcdsl3rdnomlastname.Text = larrSpliKYCName(llngSpCount)

                End If

                ctxtnsdl3rdnomname.Text = sender.Text
        End Select
    End Sub

    ''' <summary>
    ''' Because it runs on every edit and again on Validated, the mirror follows each change; the
    ''' other two address lines and the city work the same way.
    ''' </summary>
    Private Sub ctxtldthnomadd1_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldthnomadd1.Validated, ctxtldthnomadd1.EditValueChanged
        Select Case mode
            Case 2, 3
                ctxtcdsl3rdnomaddress1.Text = sender.Text
            Case 4, 5
                ctxtnsdl3rdnomaddress1.Text = sender.Text
            Case 6, 7
                ctxtcdsl3rdnomaddress1.Text = sender.Text
                ctxtnsdl3rdnomaddress1.Text = sender.Text
        End Select
    End Sub

    Private Sub ctxtldthnomadd2_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldthnomadd2.Validated, ctxtldthnomadd2.EditValueChanged
        Select Case mode
            Case 2, 3
                ctxtcdsl3rdnomaddress2.Text = sender.Text
            Case 4, 5
                ctxtnsdl3rdnomaddress2.Text = sender.Text
            Case 6, 7
                ctxtcdsl3rdnomaddress2.Text = sender.Text
                ctxtnsdl3rdnomaddress2.Text = sender.Text
        End Select
    End Sub

    Private Sub ctxtldthnomadd3_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldthnomadd3.Validated, ctxtldthnomadd3.EditValueChanged
        Select Case mode
            Case 2, 3
                ctxtcdsl3rdnomaddress3.Text = sender.Text
            Case 4, 5
                ctxtnsdl3rdnomaddress3.Text = sender.Text
            Case 6, 7
                ctxtcdsl3rdnomaddress3.Text = sender.Text
                ctxtnsdl3rdnomaddress3.Text = sender.Text
        End Select
    End Sub

    ''' <summary>
    ''' The country is mirrored only in modes that have cdsl controls, and both Text and EditValue
    ''' are set on the target.
    ''' </summary>
    Private Sub ctxtldthnomcountry_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldthnomcountry.Validated, ctxtldthnomcountry.EditValueChanged
        Select Case mode
            Case 2, 3, 6, 7
                lecdsl3rdnomcountry.Text = sender.Text
                lecdsl3rdnomcountry.EditValue = sender.Text
        End Select
    End Sub

    ''' <summary>
    ''' In nsdl modes the city is written into the fourth address line.
    ''' </summary>
    Private Sub ctxtldthnomcity_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldthnomcity.Validated, ctxtldthnomcity.EditValueChanged
        Select Case mode
            Case 2, 3
                ctxtcdsl3rdnomcity.Text = sender.Text
            Case 4, 5
                ctxtnsdl3rdnomaddress4.Text = sender.Text
            Case 6, 7
                ctxtcdsl3rdnomcity.Text = sender.Text
                ctxtnsdl3rdnomaddress4.Text = sender.Text
        End Select
    End Sub
End Class

' Validates the ID-proof numbers typed for three nominees and copies the accepted number into the
' per-proof boxes for that nominee, and fills or clears guardian address boxes for the second and
' third nominee from check boxes. Each Validating handler branches on the proof type chosen in a
' lookup edit: "Pan" gets a pattern check, "UIDAI" gets a length check, and "Passport" or "Driving
' Licence" values are copied according to the class-level ClientCode. The check-box handlers copy
' class-level address strings and work in pairs, each unchecking its partner before writing.
' Option Compare Text makes every `=` string comparison below case-insensitive, so "pan" would
' match "Pan".
Option Compare Text

Imports System.ComponentModel
Imports CCMDAO
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraSpreadsheet.Model
Imports DevExpress.XtraSpreadsheet.Utils
Imports Microsoft.VisualBasic.PowerPacks
Imports CCMService.Entity
Imports CCMService.Common
Imports System.Text.RegularExpressions

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm
#Region " Instances "
#End Region
    ''' <summary>
    ''' Runs when the third nominee's proof-type lookup loses focus, and moves a number between the
    ''' type-specific boxes and ctxtidproof3. A Nothing EditValue compares equal to "", so it
    ''' matches none of the four names and nothing is copied. e.Cancel is never set, so focus still
    ''' leaves even after a message; the Focus calls are the only pushback.
    ''' </summary>
    Private Sub leldthnomproof_Validating(sender As Object, e As CancelEventArgs) Handles leldthnomproof.Validating
        ctxtidproof3.Enabled = True
        If leldthnomproof.EditValue = "Pan" Then
            ' With no PAN stored, both ctxtidproof3 and the PAN box end up holding the "NA"
            ' placeholder. On a later pass the PAN box is non-blank, so the Else branch runs and
            ' copies "NA" back into ctxtidproof3.
            If ctxtldthnompan.Text = "" Then
                ctxtidproof3.Text = "NA"
                XtraMessageBox.Show("Kindly Select Proper ID")
                ctxtldthnompan.Focus()
                ctxtldthnompan.Text = ctxtidproof3.Text
            Else
                ctxtidproof3.Text = ctxtldthnompan.Text
            End If
        ElseIf leldthnomproof.EditValue = "UIDAI" Then
            ' A UID box holding the "NA" placeholder counts as empty here, as does a blank one.
            If ctxtldthnomuid.Text = "" Or ctxtldthnomuid.Text = "NA" Then
                ctxtidproof3.Text = "NA"
                Dim uidai As DialogResult = XtraMessageBox.Show("Invalid Entry:Kindly Select Proper ID")
                ctxtldthnomuid.Focus()
            Else
                ctxtidproof3.Text = ctxtldthnomuid.Text
            End If
        ElseIf leldthnomproof.EditValue = "Passport" Then
            ctxtidproof3.Enabled = True
            ' Clears a number left over from a Pan or UIDAI choice so it is not reused as a
            ' passport number. For example, if ctxtidproof3 and the PAN box both hold
            ' "ABCDE1234F", ctxtidproof3 becomes "NA". A blank ctxtidproof3 next to a blank PAN or
            ' UID box also counts as equal and becomes "NA".
            If ctxtidproof3.Text.Trim() = ctxtldthnompan.Text.Trim() Or ctxtidproof3.Text.Trim() = ctxtldthnomuid.Text.Trim() Then
                ctxtidproof3.Text = "NA"
            End If
            ' Because of the replacement above, this prompt appears only when ctxtidproof3 is
            ' blank while both the PAN and UID boxes are non-blank.
            If ctxtidproof3.Text.Trim() = "" Then
                Dim passport As DialogResult = XtraMessageBox.Show("Please Enter Other ID Number")
                ctxtidproof3.Focus()
            End If
            ' ClientCode picks the target boxes: 3 writes only the cdsl-named box, 5 writes only
            ' the nsdl-named box, and 6 or 7 writes both. Any other code copies nothing.
            Select Case ClientCode
                Case 3
                    ctxtcdsl3rdnmpassport.Text = ctxtidproof3.Text
                Case 5
                    ctxtnsdl3rdnmpassportno.Text = ctxtidproof3.Text
                Case 6, 7
                    ctxtcdsl3rdnmpassport.Text = ctxtidproof3.Text
                    ctxtnsdl3rdnmpassportno.Text = ctxtidproof3.Text
            End Select
        ElseIf leldthnomproof.EditValue = "Driving Licence" Then
            ctxtidproof3.Enabled = True
            ' Same leftover-number replacement as the Passport branch, so a PAN or UID value never
            ' becomes the licence number.
            If ctxtidproof3.Text.Trim() = ctxtldthnompan.Text.Trim() Or ctxtidproof3.Text.Trim() = ctxtldthnomuid.Text.Trim() Then
                ctxtidproof3.Text = "NA"
            End If
            If ctxtidproof3.Text.Trim() = "" Then
                Dim DRLIC As DialogResult = XtraMessageBox.Show("Please Enter Other ID Number")
                ctxtidproof3.Focus()
            End If
            ' Uses the same ClientCode mapping as the Passport branch, but targets the
            ' driving-licence boxes.
            Select Case ClientCode
                Case 3
                    ctxtcdsl3rdnmDrivinglic.Text = ctxtidproof3.Text
                Case 5
                    ctxtnsdl3rdnmDrivinglic.Text = ctxtidproof3.Text
                Case 6, 7
                    ctxtcdsl3rdnmDrivinglic.Text = ctxtidproof3.Text
                    ctxtnsdl3rdnmDrivinglic.Text = ctxtidproof3.Text
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Checks the first nominee's typed ID number against the selected proof type and copies it
    ''' into the matching per-type box when it passes. Like the other Validating handlers, it
    ''' reports problems by message and Focus only, and never cancels.
    ''' </summary>
    Private Sub ctxtidproofno_Validating(sender As Object, e As CancelEventArgs) Handles ctxtidproofno.Validating
        If leldnomidproof.EditValue = "Pan" Then
            ' The pattern check and copy happen only while the PAN box is still empty. Once a PAN
            ' is stored, a new number typed here is neither checked nor copied.
            If ctxtldnomineepan.Text.Trim = "" Then
                ' Five capital letters, four digits, then one capital letter, e.g. "ABCDE1234F".
                ' RegexOptions.None keeps this case-sensitive regardless of Option Compare Text,
                ' so "abcde1234f" fails.
                Dim pattern As String = "[A-Z]{5}\d{4}[A-Z]" 'PAN CARD

                Dim subjectString As String = ctxtidproofno.Text.Trim
                ' The two-second limit makes IsMatch throw RegexMatchTimeoutException instead of
                ' running without bound.
                Dim matchTimeout As TimeSpan = TimeSpan.FromSeconds(2)

                Try
                    Dim m As Boolean = Regex.IsMatch(subjectString, pattern,
                                    RegexOptions.None, matchTimeout)

                    If Not m Then
                        XtraMessageBox.Show("Kindly Enter Proper PAN Number")
                        ctxtidproofno.Focus()
                    Else
                        ctxtldnomineepan.Text = ctxtidproofno.Text
                    End If
                Catch ex As RegexMatchTimeoutException
                    Dim uidai As DialogResult = XtraMessageBox.Show("Kindly Enter Proper PAN Number")
                End Try
            End If
        ElseIf leldnomidproof.EditValue = "UIDAI" Then
            ' Only the trimmed length is tested, and it must be exactly 12. "123456789012" passes,
            ' while "1234 5678 9012" (14 characters) and "" are rejected. Once the input is
            ' trimmed, the empty test is covered by the length tests.
            If ctxtidproofno.Text.Trim = "" Or ctxtidproofno.Text.Trim.Length > 12 Or ctxtidproofno.Text.Trim.Length < 12 Then
                XtraMessageBox.Show("Kindly Enter UIDAI Number")
                ctxtidproofno.Focus()
            Else
                ctxtldnomuid.Text = ctxtidproofno.Text
            End If
        ElseIf leldnomidproof.EditValue = "Passport" Then
            ' Passport and Driving Licence numbers are copied without any format check. ClientCode
            ' 3, 5 and 6/7 choose the cdsl-named box, the nsdl-named box, or both.
            Select Case ClientCode
                Case 3
                    ctxtcdslnomineePassport.Text = ctxtidproofno.Text
                Case 5
                    ctxtnsdlnmpassport.Text = ctxtidproofno.Text
                Case 6, 7
                    ctxtcdslnomineePassport.Text = ctxtidproofno.Text
                    ctxtnsdlnmpassport.Text = ctxtidproofno.Text
            End Select
        ElseIf leldnomidproof.EditValue = "Driving Licence" Then
            Select Case ClientCode
                Case 3
                    ctxtcdslnomineeDriving.Text = ctxtidproofno.Text
                Case 5
                    ctxtnsdlnmdrivinglic.Text = ctxtidproofno.Text
                Case 6, 7
                    ctxtcdslnomineeDriving.Text = ctxtidproofno.Text
                    ctxtnsdlnmdrivinglic.Text = ctxtidproofno.Text
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Second-nominee counterpart of ctxtidproofno_Validating. It runs the same PAN pattern and
    ''' timeout, the same exact-12 UIDAI length, and the same ClientCode mapping, but writes to the
    ''' ctxtldsh* and 2nd-nominee boxes.
    ''' </summary>
    Private Sub ctxtidprof2_Validating(sender As Object, e As CancelEventArgs) Handles ctxtidprof2.Validating
        If leldshnomidproof.EditValue = "Pan" Then
            ' As for the first nominee, a PAN already present in ctxtldshnompan skips both the
            ' check and the copy.
            If ctxtldshnompan.Text.Trim = "" Then
                Dim secondnompan As String = "[A-Z]{5}\d{4}[A-Z]"

                Dim secondnompanstring As String = ctxtidprof2.Text.Trim
                Dim matchTimeout As TimeSpan = TimeSpan.FromSeconds(2)

                Try
                    Dim m As Boolean = Regex.IsMatch(secondnompanstring, secondnompan,
                                    RegexOptions.None, matchTimeout)

                    If Not m Then
                        Dim uidai As DialogResult = XtraMessageBox.Show("Kindly Enter Proper PAN Number")
                        ctxtidprof2.Focus()
                    Else
                        ctxtldshnompan.Text = ctxtidprof2.Text
                    End If
                Catch ex As RegexMatchTimeoutException
                    Dim uidai As DialogResult = XtraMessageBox.Show("Kindly Enter Proper PAN Number")
                End Try
            End If
        ElseIf leldshnomidproof.EditValue = "UIDAI" Then
            If ctxtidprof2.Text.Trim = "" Or ctxtidprof2.Text.Trim.Length > 12 Or ctxtidprof2.Text.Trim.Length < 12 Then
                XtraMessageBox.Show("Kindly Enter UIDAI Number")
                ctxtidprof2.Focus()
            Else
                ctxtldshnomuid.Text = ctxtidprof2.Text
            End If
        ElseIf leldshnomidproof.EditValue = "Passport" Then
            ' Codes other than 3, 5, 6 and 7 leave both passport boxes untouched.
            Select Case ClientCode
                Case 3
                    ctxtcdsl2ndnmpassport.Text = ctxtidprof2.Text
                Case 5
                    ctxtnsdl2ndnmpassportno.Text = ctxtidprof2.Text
                Case 6, 7
                    ctxtcdsl2ndnmpassport.Text = ctxtidprof2.Text
                    ctxtnsdl2ndnmpassportno.Text = ctxtidprof2.Text
            End Select
        ElseIf leldshnomidproof.EditValue = "Driving Licence" Then
            Select Case ClientCode
                Case 3
                    ctxtcdsl2ndnmDriving.Text = ctxtidprof2.Text
                Case 5
                    ctxtnsdl2ndnmdrivinglic.Text = ctxtidprof2.Text
                Case 6, 7
                    ctxtcdsl2ndnmDriving.Text = ctxtidprof2.Text
                    ctxtnsdl2ndnmdrivinglic.Text = ctxtidprof2.Text
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Third-nominee counterpart, validating ctxtidproof3 itself. It works alongside
    ''' leldthnomproof_Validating, which may already have put "NA" or a copied number in this box
    ''' when the type was chosen.
    ''' </summary>
    Private Sub ctxtidproof3_Validating(sender As Object, e As CancelEventArgs) Handles ctxtidproof3.Validating
        If leldthnomproof.EditValue = "Pan" Then
            ' If the type handler has already put "NA" in ctxtldthnompan, this branch is skipped.
            ' The placeholder then stays in place and no pattern check runs.
            If ctxtldthnompan.Text.Trim = "" Then
                Dim thirdnompan As String = "[A-Z]{5}\d{4}[A-Z]"
                Dim thirdnompanstring As String = ctxtidproof3.Text.Trim
                Dim matchTimeout As TimeSpan = TimeSpan.FromSeconds(2)
                Try
                    Dim m As Boolean = Regex.IsMatch(thirdnompanstring, thirdnompan,
                                    RegexOptions.None, matchTimeout)

                    If Not m Then
                        Dim uidai As DialogResult = XtraMessageBox.Show("Kindly Enter Proper PAN Number")
                        ctxtidproof3.Focus()
                    Else
                        ctxtldthnompan.Text = ctxtidproof3.Text
                    End If
                Catch ex As RegexMatchTimeoutException
                    Dim uidai As DialogResult = XtraMessageBox.Show("Kindly Enter Proper PAN Number")
                End Try
            End If
        ElseIf leldthnomproof.EditValue = "UIDAI" Then
            If leldthnomproof.EditValue = "" And (ctxtidproof3.Text.Trim() = "" Or ctxtidproof3.Text.Trim.Length > 12 Or ctxtidproof3.Text.Trim.Length < 12) Then
                ' Each Focus call moves focus in turn, so after these three calls ctxtldthnomuid
                ' is the control left focused when the message appears.
                leldthnomproof.Focus()
                ctxtidproof3.Focus()
                ctxtldthnomuid.Focus()
                XtraMessageBox.Show("Kindly Enter UIDAI Number")
            Else
                ctxtldthnomuid.Text = ctxtidproof3.Text
            End If
        ElseIf leldthnomproof.EditValue = "Passport" Then
            ' Writes the same passport boxes as the Passport branch of leldthnomproof_Validating,
            ' so whichever control validates last decides the value.
            Select Case ClientCode
                Case 3
                    ctxtcdsl3rdnmpassport.Text = ctxtidproof3.Text
                Case 5
                    ctxtnsdl3rdnmpassportno.Text = ctxtidproof3.Text
                Case 6, 7
                    ctxtcdsl3rdnmpassport.Text = ctxtidproof3.Text
                    ctxtnsdl3rdnmpassportno.Text = ctxtidproof3.Text
            End Select
        ElseIf leldthnomproof.EditValue = "Driving Licence" Then
            Select Case ClientCode
                Case 3
                    ctxtcdsl3rdnmDrivinglic.Text = ctxtidproof3.Text
                Case 5
                    ctxtnsdl3rdnmDrivinglic.Text = ctxtidproof3.Text
                Case 6, 7
                    ctxtcdsl3rdnmDrivinglic.Text = ctxtidproof3.Text
                    ctxtnsdl3rdnmDrivinglic.Text = ctxtidproof3.Text
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Copies the class-level permanent-address fields into the second nominee's guardian address
    ''' boxes when checked, and clears them when unchecked. Any exception is passed to
    ''' WriteExceptionError instead of propagating.
    ''' </summary>
    Private Sub chknsdlshnmguaraddrasperm_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlshnmguaraddrasperm.CheckedChanged
        Try
            If chknsdlshnmguaraddrasperm.CheckState = CheckState.Checked Then
                ' With a blank nominee name, the box stays checked but the address boxes keep
                ' their current contents.
                If ctxtnsdl2ndnomname.Text.Trim = "" Then
                    XtraMessageBox.Show("Kindly Select Proper Name", "Error")
                    Exit Sub
                Else
                    ' The partner box is unchecked before the fields are written, and that fires
                    ' its CheckedChanged. If the partner was checked, its Else branch clears these
                    ' same five boxes. Writing the address afterwards means the cleared boxes are
                    ' refilled; writing first would leave them blank.
                    chknsdlshnmguaraddrascorre.CheckState = CheckState.Unchecked
                    ctxtnsdl2ndguaraddress1.Text = addprmadd1
                    ctxtnsdl2ndguaraddress2.Text = addprmadd2
                    ctxtnsdl2ndguaraddress3.Text = addprmadd3
                    ctxtnsdl2ndguaraddress4.Text = addprmadd4
                    ctxtnsdl2ndguarpincode.Text = addprmpin
                End If
            Else
                ' Unchecking clears all five boxes even if the text came from the other check box
                ' or was typed by hand.
                ctxtnsdl2ndguaraddress1.Text = ""
                ctxtnsdl2ndguaraddress2.Text = ""
                ctxtnsdl2ndguaraddress3.Text = ""
                ctxtnsdl2ndguaraddress4.Text = ""
                ctxtnsdl2ndguarpincode.Text = ""
            End If
        Catch ex As Exception
            WriteExceptionError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Correspondence-address partner of the handler above, for the same second-nominee guardian
    ''' boxes. It fills them from adfrctcrdn, addrctstate and adcrtpin.
    ''' </summary>
    Private Sub chknsdlshnmguaraddrascorre_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlshnmguaraddrascorre.CheckedChanged
        Try
            If chknsdlshnmguaraddrascorre.CheckState = CheckState.Checked Then
                If ctxtnsdl2ndnomname.Text.Trim = "" Then
                    Dim names As DialogResult = XtraMessageBox.Show("Kindly Select Proper Name", "Error")
                    Exit Sub
                Else
                    ' Same ordering as the permanent-address handler: the partner's clearing
                    ' happens first, then these values are written.
                    chknsdlshnmguaraddrasperm.CheckState = CheckState.Unchecked
                    ctxtnsdl2ndguaraddress1.Text = adfrctcrdn
                    ctxtnsdl2ndguaraddress2.Text = adfrctcrdn
                    ctxtnsdl2ndguaraddress3.Text = adfrctcrdn
                    ctxtnsdl2ndguaraddress4.Text = addrctstate
                    ctxtnsdl2ndguarpincode.Text = adcrtpin
                End If
            Else
                ctxtnsdl2ndguaraddress1.Text = ""
                ctxtnsdl2ndguaraddress2.Text = ""
                ctxtnsdl2ndguaraddress3.Text = ""
                ctxtnsdl2ndguaraddress4.Text = ""
                ctxtnsdl2ndguarpincode.Text = ""
            End If
        Catch ex As Exception
            WriteExceptionError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Fills or clears the third nominee's guardian address boxes from the correspondence fields.
    ''' The guard reads ctxtnsdl2ndnomname, so the fill depends on that box being non-blank.
    ''' </summary>
    Private Sub chknsdlthnmguaraddrascorre_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlthnmguaraddrascorre.CheckedChanged
        Try
            If chknsdlthnmguaraddrascorre.CheckState = CheckState.Checked Then
                If ctxtnsdl2ndnomname.Text.Trim = "" Then
                    Dim names As DialogResult = XtraMessageBox.Show("Kindly Select Proper Name", "Error")
                    Exit Sub
                Else
                    ' The partner is unchecked first so that its clearing Else branch runs before
                    ' the new values land.
                    chknsdlthnmguaraddrasperm.CheckState = CheckState.Unchecked
                    ctxtnsdl3rdguaraddress1.Text = adfrctcrdn
                    ctxtnsdl3rdguaraddress2.Text = adfrctcrdn
                    ctxtnsdl3rdguaraddress3.Text = adfrctcrdn
                    ctxtnsdl3rdguaraddress4.Text = addrctstate
                    ctxtnsdl3rdguarpincode.Text = adcrtpin
                End If
            Else
                ctxtnsdl3rdguaraddress1.Text = ""
                ctxtnsdl3rdguaraddress2.Text = ""
                ctxtnsdl3rdguaraddress3.Text = ""
                ctxtnsdl3rdguaraddress4.Text = ""
                ctxtnsdl3rdguarpincode.Text = ""
            End If
        Catch ex As Exception
            WriteExceptionError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Permanent-address partner for the third nominee's guardian boxes. It fills from addprmadd1,
    ''' addprmadd4 and addprmpin under the same ctxtnsdl2ndnomname guard.
    ''' </summary>
    Private Sub chknsdlthnmguaraddrasperm_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlthnmguaraddrasperm.CheckedChanged
        Try
            If chknsdlthnmguaraddrasperm.CheckState = CheckState.Checked Then
                If ctxtnsdl2ndnomname.Text.Trim = "" Then
                    XtraMessageBox.Show("Kindly Select Proper Name", "Error")
                    Exit Sub
                Else
                    ' The order matches the other three handlers: uncheck the partner (which may
                    ' clear the boxes), then fill.
                    chknsdlthnmguaraddrascorre.CheckState = CheckState.Unchecked
                    ctxtnsdl3rdguaraddress1.Text = addprmadd1
                    ctxtnsdl3rdguaraddress2.Text = addprmadd1
                    ctxtnsdl3rdguaraddress3.Text = addprmadd1
                    ctxtnsdl3rdguaraddress4.Text = addprmadd4
                    ctxtnsdl3rdguarpincode.Text = addprmpin
                End If
            Else
                ' Clearing on uncheck empties all five third-nominee guardian boxes, whatever
                ' their source.
                ctxtnsdl3rdguaraddress1.Text = ""
                ctxtnsdl3rdguaraddress2.Text = ""
                ctxtnsdl3rdguaraddress3.Text = ""
                ctxtnsdl3rdguaraddress4.Text = ""
                ctxtnsdl3rdguarpincode.Text = ""
            End If
        Catch ex As Exception
            WriteExceptionError(ex, Nothing)
        End Try
    End Sub
End Class

' Fills the address fields of the third nominee, the second and third nominees' guardians and two
' further nominee blocks from the stored correspondence or permanent address when a "same as"
' checkbox is ticked, and blanks them when it is unticked. Each block has a pair of boxes kept
' mutually exclusive: ticking one sets its partner to Unchecked, which raises the partner's own
' handler before any copying happens. Every handler reads the shared CorrespondenceXxx and
' PermanentXxx values, which must already be loaded. Option Compare Text makes every string
' comparison here case-insensitive, including the blank-name checks and the "Minor" caption test.
Option Compare Text

Imports Renci.SshNet
Imports Renci.SshNet.Sftp
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet
Imports System.Security.Permissions
Imports LdSchil

Partial Public Class frmNomineeDetails
Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Copies the correspondence address into the third nominee's fields when ticked and blanks
    ''' those fields when unticked.
    ''' </summary>
    Private Sub chkcdsl3rdnomcorreadd_CheckedChanged(sender As Object, e As EventArgs) Handles chkcdsl3rdnomcorreadd.CheckedChanged

        Try
            ' With no nominee id loaded, nothing changes, so ticking before a record is open
            ' leaves the fields untouched.
            If pub_NomineeId = "" Then Exit Sub
            ' A blank first name shows an alert and exits, but the checkbox keeps its new state
            ' while the fields stay as they were.
            If ctxtcdsl3rdnomfirstname.Text.Trim = "" Then XtraMessageBox.Show(pub_Alert_001, pub_Alert_025) : Exit Sub
            If chkcdsl3rdnomcorreadd.CheckState = CheckState.Checked Then
                ' The partner box is unchecked before the copy. If the partner was ticked, its
                ' handler runs now and blanks the fields, and the assignments below then overwrite
                ' them. Copying first would let that handler wipe the values just written.
                chkcdsl3rdnomperadd.CheckState = CheckState.Unchecked
                ctxtcdsl3rdnomaddress1.Text = CorrespondenceAddress1
                ctxtcdsl3rdnomaddress2.Text = CorrespondenceAddress2
                ctxtcdsl3rdnomaddress3.Text = CorrespondenceAddress3
                ctxtcdsl3rdnomcity.Text = CorrespondenceCity
                ctxtcdsl3rdnompin.Text = CorrespondencePin
                lecdsl3rdnomcountry.Text = CorrespondenceCountry
                ' The state editor gets both EditValue and Text so that its stored value and its
                ' displayed text agree.
                ctxtcdsl3rdnomstate.EditValue = CorrespondenceState
                ctxtcdsl3rdnomstate.Text = CorrespondenceState
            Else
                ' Reached when the user unticks this box or when the permanent-address handler
                ' unchecks it. In the second case the permanent handler fills the fields right
                ' after this clearing.
                ctxtcdsl3rdnomaddress1.Text = ""
                ctxtcdsl3rdnomaddress2.Text = ""
                ctxtcdsl3rdnomaddress3.Text = ""
                ctxtcdsl3rdnomcity.Text = ""
                ctxtcdsl3rdnompin.Text = ""
                lecdsl3rdnomcountry.Text = ""
                ctxtcdsl3rdnomstate.EditValue = ""
                ctxtcdsl3rdnomstate.Text = ""
            End If

        Catch ex As Exception
            ' Any exception is only logged, so a failure part-way through can leave some fields
            ' copied and others not.
            AppLog.Error(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Mirror of the correspondence handler for the third nominee, using the permanent address. It
    ''' shares the same guards and the same order of unchecking the partner before copying.
    ''' </summary>
    Private Sub chkcdsl3rdnomperadd_CheckedChanged(sender As Object, e As EventArgs) Handles chkcdsl3rdnomperadd.CheckedChanged
        Try
            If pub_NomineeId = "" Then Exit Sub
            If ctxtcdsl3rdnomfirstname.Text.Trim = "" Then XtraMessageBox.Show(pub_Alert_001, pub_Alert_025) : Exit Sub
            If chkcdsl3rdnomperadd.CheckState = CheckState.Checked Then
                ' Unchecking the correspondence box fires its handler, which blanks the fields
                ' before the permanent values below are written.
                chkcdsl3rdnomcorreadd.CheckState = CheckState.Unchecked
                ctxtcdsl3rdnomaddress1.Text = PermanentAddress1
                ctxtcdsl3rdnomaddress2.Text = PermanentAddress2
                ctxtcdsl3rdnomaddress3.Text = PermanentAddress3
                ctxtcdsl3rdnomcity.Text = PermanentCity
                ctxtcdsl3rdnompin.Text = PermanentPin
                lecdsl3rdnomcountry.Text = PermanentCountry
                ctxtcdsl3rdnomstate.EditValue = PermanentState
                ctxtcdsl3rdnomstate.Text = PermanentState
            Else
                ctxtcdsl3rdnomaddress1.Text = ""
                ctxtcdsl3rdnomaddress2.Text = ""
                ctxtcdsl3rdnomaddress3.Text = ""
                ctxtcdsl3rdnomcity.Text = ""
                ctxtcdsl3rdnompin.Text = ""
                lecdsl3rdnomcountry.Text = ""
                ctxtcdsl3rdnomstate.EditValue = ""
                ctxtcdsl3rdnomstate.Text = ""

            End If
        Catch ex As Exception
            AppLog.Error(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the correspondence address into the second nominee's guardian fields. This pair
    ''' checks the guardian's first name and shows a different alert text from the nominee handlers.
    ''' </summary>
    Private Sub chk2ndnmguardiancorreadd_CheckedChanged(sender As Object, e As EventArgs) Handles chk2ndnmguardiancorreadd.CheckedChanged

        Try
            If pub_NomineeId = "" Then Exit Sub
            ' A blank guardian first name stops the copy after the alert, and the box stays
            ' ticked.
            If ctxtcdsl2ndnmguarfirstname.Text.Trim = "" Then XtraMessageBox.Show(pub_Alert_011, pub_Alert_025) : Exit Sub

            If chk2ndnmguardiancorreadd.CheckState = CheckState.Checked Then
                chk2ndnmguardianpermeadd.CheckState = CheckState.Unchecked
                ctxtcdsl2ndnmguaraddress1.Text = CorrespondenceAddress1
                ctxtcdsl2ndnmguaraddress2.Text = CorrespondenceAddress2
                ctxtcdsl2ndnmguaraddress3.Text = CorrespondenceAddress3
                ctxtcdsl2ndnmguarcity.Text = CorrespondenceCity
                ctxtcdsl2ndnmguarpin.Text = CorrespondencePin
                ' In this guardian block the state gets only Text, while the country lookup gets
                ' both EditValue and Text. The third-nominee and third-guardian blocks do the
                ' reverse.
                ctxtcdsl2ndnmguardianstate.Text = CorrespondenceState
                lecdsl2ndnmguarcountry.EditValue = CorrespondenceCountry
                lecdsl2ndnmguarcountry.Text = CorrespondenceCountry
            Else
                ctxtcdsl2ndnmguaraddress1.Text = ""
                ctxtcdsl2ndnmguaraddress2.Text = ""
                ctxtcdsl2ndnmguaraddress3.Text = ""
                ctxtcdsl2ndnmguarcity.Text = ""
                ctxtcdsl2ndnmguarpin.Text = ""
                ctxtcdsl2ndnmguardianstate.Text = ""
                lecdsl2ndnmguarcountry.EditValue = ""
                lecdsl2ndnmguarcountry.Text = ""
            End If
        Catch ex As Exception
            AppLog.Error(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Permanent-address counterpart for the second nominee's guardian. Ticking it first unchecks
    ''' the correspondence box, whose handler clears the fields, and then writes the permanent
    ''' values.
    ''' </summary>
    Private Sub chk2ndnmguardianpermeadd_CheckedChanged(sender As Object, e As EventArgs) Handles chk2ndnmguardianpermeadd.CheckedChanged
        Try
            If pub_NomineeId = "" Then Exit Sub
            If ctxtcdsl2ndnmguarfirstname.Text.Trim = "" Then XtraMessageBox.Show(pub_Alert_011, pub_Alert_025) : Exit Sub

            If chk2ndnmguardianpermeadd.CheckState = CheckState.Checked Then
                chk2ndnmguardiancorreadd.CheckState = CheckState.Unchecked
                ctxtcdsl2ndnmguaraddress1.Text = PermanentAddress1
                ctxtcdsl2ndnmguaraddress2.Text = PermanentAddress2
                ctxtcdsl2ndnmguaraddress3.Text = PermanentAddress3
                ctxtcdsl2ndnmguarcity.Text = PermanentCity
                ctxtcdsl2ndnmguarpin.Text = PermanentPin
                ctxtcdsl2ndnmguardianstate.Text = PermanentState
                lecdsl2ndnmguarcountry.EditValue = PermanentCountry
                lecdsl2ndnmguarcountry.Text = PermanentCountry
            Else
                ctxtcdsl2ndnmguaraddress1.Text = ""
                ctxtcdsl2ndnmguaraddress2.Text = ""
                ctxtcdsl2ndnmguaraddress3.Text = ""
                ctxtcdsl2ndnmguarcity.Text = ""
                ctxtcdsl2ndnmguarpin.Text = ""
                ctxtcdsl2ndnmguardianstate.Text = ""
                lecdsl2ndnmguarcountry.EditValue = ""
                lecdsl2ndnmguarcountry.Text = ""
            End If
        Catch ex As Exception
            AppLog.Error(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the correspondence address into the third nominee's guardian fields, guarded by the
    ''' guardian's first name.
    ''' </summary>
    Private Sub chk3rdnmguardiancorreadd_CheckedChanged(sender As Object, e As EventArgs) Handles chk3rdnmguardiancorreadd.CheckedChanged
        Try
            If pub_NomineeId = "" Then Exit Sub
            If ctxtcdsl3rdnmguarfirstname.Text.Trim = "" Then XtraMessageBox.Show(pub_Alert_011, pub_Alert_025) : Exit Sub

            If chk3rdnmguardiancorreadd.CheckState = CheckState.Checked Then
                chk3rdnmguardianpermeadd.CheckState = CheckState.Unchecked
                ctxtcdsl3rdnmguaraddress1.Text = CorrespondenceAddress1
                ctxtcdsl3rdnmguaraddress2.Text = CorrespondenceAddress2
                ctxtcdsl3rdnmguaraddress3.Text = CorrespondenceAddress3
                ctxtcdsl3rdnmguarcity.Text = CorrespondenceCity
                ctxtcdsl3rdnmguarpin.Text = CorrespondencePin
                lecdsl3rdnmguarcountry.Text = CorrespondenceCountry
                ctxtcdsl3rdnmguardianstate.EditValue = CorrespondenceState
                ctxtcdsl3rdnmguardianstate.Text = CorrespondenceState
            Else
                ctxtcdsl3rdnmguaraddress1.Text = ""
                ctxtcdsl3rdnmguaraddress2.Text = ""
                ctxtcdsl3rdnmguaraddress3.Text = ""
                ctxtcdsl3rdnmguarcity.Text = ""
                ctxtcdsl3rdnmguarpin.Text = ""
                lecdsl3rdnmguarcountry.Text = ""
                ctxtcdsl3rdnmguardianstate.EditValue = ""
                ctxtcdsl3rdnmguardianstate.Text = ""
            End If
        Catch ex As Exception
            AppLog.Error(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Permanent-address counterpart for the third nominee's guardian, with the same
    ''' partner-unchecking order as the other pairs.
    ''' </summary>
    Private Sub chk3rdnmguardianpermeadd_CheckedChanged(sender As Object, e As EventArgs) Handles chk3rdnmguardianpermeadd.CheckedChanged
        Try
            If pub_NomineeId = "" Then Exit Sub
            If ctxtcdsl3rdnmguarfirstname.Text.Trim = "" Then XtraMessageBox.Show(pub_Alert_011, pub_Alert_025) : Exit Sub

            If chk3rdnmguardianpermeadd.CheckState = CheckState.Checked Then
                chk3rdnmguardiancorreadd.CheckState = CheckState.Unchecked
                ctxtcdsl3rdnmguaraddress1.Text = PermanentAddress1
                ctxtcdsl3rdnmguaraddress2.Text = PermanentAddress2
                ctxtcdsl3rdnmguaraddress3.Text = PermanentAddress3
                ctxtcdsl3rdnmguarcity.Text = PermanentCity
                ctxtcdsl3rdnmguarpin.Text = PermanentPin
                lecdsl3rdnmguarcountry.Text = PermanentCountry
                ctxtcdsl3rdnmguardianstate.EditValue = PermanentState
                ctxtcdsl3rdnmguardianstate.Text = PermanentState
            Else
                ctxtcdsl3rdnmguaraddress1.Text = ""
                ctxtcdsl3rdnmguaraddress2.Text = ""
                ctxtcdsl3rdnmguaraddress3.Text = ""
                ctxtcdsl3rdnmguarcity.Text = ""
                ctxtcdsl3rdnmguarpin.Text = ""
                lecdsl3rdnmguarcountry.Text = ""
                ctxtcdsl3rdnmguardianstate.EditValue = ""
                ctxtcdsl3rdnmguardianstate.Text = ""
            End If
        Catch ex As Exception
            AppLog.Error(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the correspondence box for the nominee block that uses ctxtldnomineename. The name
    ''' check and the copy sit inside the Checked test, so unticking this box changes no fields
    ''' here.
    ''' </summary>
    Private Sub chkldnmsameascorresp_CheckedChanged(sender As Object, e As EventArgs) Handles chkldnmsameascorresp.CheckedChanged
        Try
            If pub_NomineeId = "" Then Exit Sub
            If chkldnmsameascorresp.CheckState = CheckState.Checked Then
                ' The name is required only when ticking. If it is blank, the alert shows and the
                ' box stays ticked with no fields filled.
                If ctxtldnomineename.Text.Trim = "" Then XtraMessageBox.Show(pub_Alert_029, pub_Alert_025) : Exit Sub
                If chkldnmsameascorresp.CheckState = CheckState.Checked Then
                    ' Unchecking the permanent box raises its handler, which blanks this block's
                    ' fields before the correspondence values are assigned.
                    chkldnmsameaspermanan.CheckState = CheckState.Unchecked
                    ctxtldnomineeaddress1.Text = CorrespondenceAddress1
                    ctxtldnomineeaddress2.Text = CorrespondenceAddress2
                    ctxtldnomineeaddress3.Text = CorrespondenceAddress3
                    ctxtldnomineecountry.Text = CorrespondenceCountry
                    ' The country editor's button-click handler runs after the country text is set
                    ' and before the state is assigned. Whatever it does to the state editor
                    ' therefore happens first, and the state values written next are the ones that
                    ' remain.
                    leldnomineecountry_ButtonClick(sender, e)
                    leldnomineestate.EditValue = CorrespondenceState
                    leldnomineestate.Text = CorrespondenceState
                    ctxtldnomineecity.Text = CorrespondenceCity.Trim
                    ctxtldnomineepin.Text = CorrespondencePin
                Else
                    ctxtldnomineeaddress1.Text = ""
                    ctxtldnomineeaddress2.Text = ""
                    ctxtldnomineeaddress3.Text = ""
                    ctxtldnomineecountry.Text = ""
                    ctxtldnomineecity.Text = ""
                    leldnomineestate.EditValue = ""
                    leldnomineestate.Text = ""
                    ctxtldnomineepin.Text = ""
                End If
            End If
        Catch ex As Exception
            AppLog.Error(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Permanent-address handler for the same nominee block. Unlike its correspondence partner, it
    ''' checks the name on both tick and untick, so unticking with a blank name shows the alert and
    ''' leaves the fields filled.
    ''' </summary>
    Private Sub chkldnmsameaspermanan_CheckedChanged(sender As Object, e As EventArgs) Handles chkldnmsameaspermanan.CheckedChanged
        Try
            If pub_NomineeId = "" Then Exit Sub
            ' This check also runs when the correspondence handler unchecks this box. With a blank
            ' name, however, the correspondence handler would already have exited at its own
            ' check.
            If ctxtldnomineename.Text.Trim = "" Then XtraMessageBox.Show(pub_Alert_029, pub_Alert_025) : Exit Sub
            If chkldnmsameaspermanan.CheckState = CheckState.Checked Then
                chkldnmsameascorresp.CheckState = CheckState.Unchecked
                ctxtldnomineeaddress1.Text = PermanentAddress1
                ctxtldnomineeaddress2.Text = PermanentAddress2
                ctxtldnomineeaddress3.Text = PermanentAddress3
                ctxtldnomineecountry.Text = PermanentCountry
                ' The button-click handler runs at the same point as in the correspondence
                ' handler: after the country is set and before the state.
                leldnomineecountry_ButtonClick(sender, e)
                leldnomineestate.EditValue = PermanentState
                leldnomineestate.Text = PermanentState
                ctxtldnomineecity.Text = PermanentCity
                ctxtldnomineepin.Text = PermanentPin
            Else
                ctxtldnomineeaddress1.Text = ""
                ctxtldnomineeaddress2.Text = ""
                ctxtldnomineeaddress3.Text = ""
                ctxtldnomineecountry.Text = ""
                ctxtldnomineecity.Text = ""
                leldnomineestate.EditValue = ""
                leldnomineestate.Text = ""
                ctxtldnomineepin.Text = ""
            End If
        Catch ex As Exception
            AppLog.Error(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A single handler serves both boxes of this nominee block. Option Strict is off, so sender's
    ''' CheckState and Text are resolved at run time from whichever checkbox raised the event.
    ''' Unlike the other handlers, it has no nominee-id guard.
    ''' </summary>
    Private Sub chkld3nmsameas_CheckedChanged(sender As Object, e As EventArgs) Handles chkld3nmsameaspermanan.CheckedChanged, chkld3nmsameascorresp.CheckedChanged
        Try
            ' Any untick of either box, including the one caused when the partner is ticked, falls
            ' to the Else branch and blanks the shared fields.
            If sender.CheckState = CheckState.Checked Then
                If ctxtldthnomname.Text.Trim = "" Then XtraMessageBox.Show(pub_Alert_029, pub_Alert_025) : Exit Sub
                ' The boxes are told apart by caption. "Minor" in any letter case selects the
                ' correspondence address, and any other caption selects the permanent one.
                ' Renaming either caption changes which address is copied.
                If sender.Text = "Minor" Then
                    chkld3nmsameaspermanan.CheckState = CheckState.Unchecked
                    ctxtldthnomadd1.Text = CorrespondenceAddress1
                    ctxtldthnomadd2.Text = CorrespondenceAddress2
                    ctxtldthnomadd3.Text = CorrespondenceAddress3
                    ctxtldthnomcountry.Text = CorrespondenceCountry
                    ' The state editor's button-click handler is called with the editor itself as
                    ' sender, before the state EditValue and Text are set.
                    leldthnomstate_ButtonClick(leldthnomstate, e)
                    leldthnomstate.EditValue = CorrespondenceState
                    leldthnomstate.Text = CorrespondenceState
                    ctxtldthnomcity.Text = CorrespondenceCity.Trim
                    ctxtldthnompin.Text = CorrespondencePin
                Else
                    chkld3nmsameascorresp.CheckState = CheckState.Unchecked
                    ctxtldthnomadd1.Text = PermanentAddress1
                    ctxtldthnomadd2.Text = PermanentAddress2
                    ctxtldthnomadd3.Text = PermanentAddress3
                    ctxtldthnomcountry.Text = PermanentCountry
                    leldthnomstate_ButtonClick(leldthnomstate, e)
                    leldthnomstate.EditValue = PermanentState
                    leldthnomstate.Text = PermanentState
                    ctxtldthnomcity.Text = PermanentCity.Trim
                    ctxtldthnompin.Text = PermanentPin
                End If
            Else
                ' Blanking clears all eight fields of this block, whichever of the two boxes was
                ' unticked.
                ctxtldthnomadd1.Text = ""
                ctxtldthnomadd2.Text = ""
                ctxtldthnomadd3.Text = ""
                ctxtldthnomcountry.Text = ""
                ctxtldthnomcity.Text = ""
                leldthnomstate.EditValue = ""
                leldthnomstate.Text = ""
                ctxtldthnompin.Text = ""
            End If
        Catch ex As Exception
            AppLog.Error(ex, Nothing)
        End Try
    End Sub

End Class

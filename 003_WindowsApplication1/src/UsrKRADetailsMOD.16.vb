' Keeps related KRA fields consistent when the user leaves an editor. PAN-copy answers set the
' exemption fields, residential status sets the matching proof field, and the first holder's
' occupation is copied into the CDSL and NSDL detail controls. Every handler first reads the
' client PAN number from the shared client master object in clsCommon and does nothing while it is
' empty, so these rules only apply once a PAN has been entered. The account type on that same
' object decides which depository controls receive the occupation. Option Compare Text makes every
' string comparison below case-insensitive, so "y" or "ri" match too.
Option Compare Text

Imports TORVEDOR
Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' An attached PAN copy forces the exemption flag to the opposite answer. For example, "Y"
    ''' gives exempted "N" with the category locked, while any other text, including empty, gives
    ''' exempted "Y" and unlocks the category.
    ''' </summary>
    Private Sub lethkrapancopyattached_Validated(sender As Object, e As EventArgs) Handles lethkrapancopyattached.Validated
        Try
            If clsCommon.loUsrClientMaster.lsClientPanno = "" Then
                Exit Sub
            Else
                If sender.Text = "Y" Then
                    ' Both EditValue and Text are set so the lookup's stored value and its shown
                    ' text agree; the same pairing is used throughout this file.
                    lethkrapanexempted.EditValue = "N"
                    lethkrapanexempted.Text = "N"
                    lethkrapanexmpcateg.Enabled = False
                Else
                    lethkrapanexempted.EditValue = "Y"
                    lethkrapanexempted.Text = "Y"
                    lethkrapanexmpcateg.Enabled = True
                End If
            End If
        Catch ex As Exception

            ' Failures are reported through the common error dialog instead of escaping the
            ' Validated event.
            clsCommon.vDisplayErrorMsgDialog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The chosen occupation label is translated into each depository's own code list, so the same
    ''' label gets different codes. For example, "Service" becomes 3 for CDSL and 5 for NSDL.
    ''' </summary>
    Private Sub lefhkraoccupation_Validated(sender As Object, e As EventArgs) Handles lefhkraoccupation.Validated
        If clsCommon.loUsrClientMaster.lsClientPanno = "" Then
            Exit Sub
        Else
            ' Account types 2, 3, 6 and 7 feed the CDSL control. Types 6 and 7 also pass the NSDL
            ' test below, so both controls are updated for them. An occupation not listed in this
            ' chain leaves the CDSL value unchanged.
            If clsCommon.loUsrClientMaster.lnAccounttype = 2 Or clsCommon.loUsrClientMaster.lnAccounttype = 3 Or clsCommon.loUsrClientMaster.lnAccounttype = 6 Or clsCommon.loUsrClientMaster.lnAccounttype = 7 Then
                ' Trimming stops trailing spaces from the editor defeating the exact label
                ' matches.
                Dim lsFHoccupation As String = sender.Text.ToString.Trim
                If lsFHoccupation = "Service" Then

                    ' Writes straight into the occupation editor of the CDSL details control held
                    ' by the client master, so the change appears on that tab.
                    clsCommon.loUsrClientMaster.loUsrCDSLDetails.lecdsloccupation.EditValue = 3
                    clsCommon.loUsrClientMaster.loUsrCDSLDetails.lecdsloccupation.Text = "Service"

                ElseIf lsFHoccupation = "Political/Government/Defence" Then

                    clsCommon.loUsrClientMaster.loUsrCDSLDetails.lecdsloccupation.EditValue = 11
                    clsCommon.loUsrClientMaster.loUsrCDSLDetails.lecdsloccupation.Text = "Govt Service"

                ElseIf lsFHoccupation = "Professional" Then

                    clsCommon.loUsrClientMaster.loUsrCDSLDetails.lecdsloccupation.EditValue = 9
                    clsCommon.loUsrClientMaster.loUsrCDSLDetails.lecdsloccupation.Text = "Professional"

                ElseIf lsFHoccupation = "Students" Then

                    clsCommon.loUsrClientMaster.loUsrCDSLDetails.lecdsloccupation.EditValue = 8
                    clsCommon.loUsrClientMaster.loUsrCDSLDetails.lecdsloccupation.Text = "Student"

                ElseIf lsFHoccupation = "Others" Then

                    clsCommon.loUsrClientMaster.loUsrCDSLDetails.lecdsloccupation.EditValue = 6
                    clsCommon.loUsrClientMaster.loUsrCDSLDetails.lecdsloccupation.Text = "Others"

                ElseIf lsFHoccupation = "Retired" Then

                    clsCommon.loUsrClientMaster.loUsrCDSLDetails.lecdsloccupation.EditValue = 7
                    clsCommon.loUsrClientMaster.loUsrCDSLDetails.lecdsloccupation.Text = "Retired"

                ElseIf lsFHoccupation = "Agriculturalist" Then

                    clsCommon.loUsrClientMaster.loUsrCDSLDetails.lecdsloccupation.EditValue = 2
                    clsCommon.loUsrClientMaster.loUsrCDSLDetails.lecdsloccupation.Text = "Agriculturalist"

                ElseIf lsFHoccupation = "Force" Then

                    clsCommon.loUsrClientMaster.loUsrCDSLDetails.lecdsloccupation.EditValue = 4
                    clsCommon.loUsrClientMaster.loUsrCDSLDetails.lecdsloccupation.Text = "Force"

                ElseIf lsFHoccupation = "Business" Then

                    clsCommon.loUsrClientMaster.loUsrCDSLDetails.lecdsloccupation.EditValue = 5
                    clsCommon.loUsrClientMaster.loUsrCDSLDetails.lecdsloccupation.Text = "Business"

                ElseIf lsFHoccupation = "Writer/Journalist" Then

                    clsCommon.loUsrClientMaster.loUsrCDSLDetails.lecdsloccupation.EditValue = 10
                    clsCommon.loUsrClientMaster.loUsrCDSLDetails.lecdsloccupation.Text = "Writer"

                End If
            End If
            ' Account types 4, 5, 6 and 7 feed the NSDL control. Unlike the CDSL chain this one
            ' ends in an Else, so any unmatched text, such as Business, Writer/Journalist or an
            ' empty entry, sets code 8 "Retired".
            If clsCommon.loUsrClientMaster.lnAccounttype = 4 Or clsCommon.loUsrClientMaster.lnAccounttype = 5 Or clsCommon.loUsrClientMaster.lnAccounttype = 6 Or clsCommon.loUsrClientMaster.lnAccounttype = 7 Then
                Dim lsFHoccupation As String = sender.Text.ToString.Trim
                If lsFHoccupation = "Service" Then


                    clsCommon.loUsrClientMaster.loUsrNSDLDetails.lensdloccupation.EditValue = 5
                    clsCommon.loUsrClientMaster.loUsrNSDLDetails.lensdloccupation.Text = "Service"

                ElseIf lsFHoccupation = "Political/Government/Defence" Then

                    clsCommon.loUsrClientMaster.loUsrNSDLDetails.lensdloccupation.EditValue = 1
                    clsCommon.loUsrClientMaster.loUsrNSDLDetails.lensdloccupation.Text = "Government"

                ElseIf lsFHoccupation = "Professional" Then

                    clsCommon.loUsrClientMaster.loUsrNSDLDetails.lensdloccupation.EditValue = 1
                    clsCommon.loUsrClientMaster.loUsrNSDLDetails.lensdloccupation.Text = "Government"

                ElseIf lsFHoccupation = "Students" Then

                    clsCommon.loUsrClientMaster.loUsrNSDLDetails.lensdloccupation.EditValue = 7
                    clsCommon.loUsrClientMaster.loUsrNSDLDetails.lensdloccupation.Text = "Student"

                ElseIf lsFHoccupation = "Others" Then

                    clsCommon.loUsrClientMaster.loUsrNSDLDetails.lensdloccupation.EditValue = 3
                    clsCommon.loUsrClientMaster.loUsrNSDLDetails.lensdloccupation.Text = "Others"

                ElseIf lsFHoccupation = "Retired" Then

                    clsCommon.loUsrClientMaster.loUsrNSDLDetails.lensdloccupation.EditValue = 8
                    clsCommon.loUsrClientMaster.loUsrNSDLDetails.lensdloccupation.Text = "Retired"

                ElseIf lsFHoccupation = "Agriculturalist" Then

                    clsCommon.loUsrClientMaster.loUsrNSDLDetails.lensdloccupation.EditValue = 6
                    clsCommon.loUsrClientMaster.loUsrNSDLDetails.lensdloccupation.Text = "Agriculturalist"

                ElseIf lsFHoccupation = "Force" Then

                    clsCommon.loUsrClientMaster.loUsrNSDLDetails.lensdloccupation.EditValue = 2
                    clsCommon.loUsrClientMaster.loUsrNSDLDetails.lensdloccupation.Text = "Force"

                Else
                    clsCommon.loUsrClientMaster.loUsrNSDLDetails.lensdloccupation.EditValue = 8
                    clsCommon.loUsrClientMaster.loUsrNSDLDetails.lensdloccupation.Text = "Retired"
                End If
            End If
            ' The free-text occupation box is usable only while "Others" is selected. This check
            ' runs for every account type once a PAN exists, even types that update neither
            ' depository control.
            If lefhkraoccupation.Text = "Others" Then
                ctxtfhkraoccupationother.Enabled = True
            Else
                ctxtfhkraoccupationother.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves the first, second and third holder status editors. It tells them apart by
    ''' the sender's Name, so each status only touches its own proof editor.
    ''' </summary>
    Private Sub lethkraresstatus_Validated(sender As Object, e As EventArgs) Handles lefhkraresstatus.Validated, leshkraresstatus.Validated, lethkraresstatus.Validated


        If clsCommon.loUsrClientMaster.lsClientPanno = "" Then
            Exit Sub
        Else
            ' sender is used late-bound, so errors from its Name or Text calls are caught here and
            ' shown in the common dialog.
            Try
                ' Status "RI" fills the proof with "XX" and locks it. Any other status only
                ' re-enables the proof editor and keeps whatever value it already held, including
                ' an earlier "XX".
                If sender.Text.Trim = "RI" Then
                    If sender.Name = "lefhkraresstatus" Then
                        Me.lefhkraresproof.EditValue = "XX"
                        Me.lefhkraresproof.Text = "XX"
                        Me.lefhkraresproof.Enabled = False
                    ElseIf sender.Name = "leshkraresstatus" Then
                        Me.leshkraresproof.EditValue = "XX"
                        Me.leshkraresproof.Text = "XX"
                        Me.leshkraresproof.Enabled = False
                    ElseIf sender.Name = "lethkraresstatus" Then
                        Me.lethkraresproof.EditValue = "XX"
                        Me.lethkraresproof.Text = "XX"
                        Me.lethkraresproof.Enabled = False
                    End If
                Else
                    If sender.Name = "lefhkraresstatus" Then
                        Me.lefhkraresproof.Enabled = True
                    ElseIf sender.Name = "leshkraresstatus" Then
                        Me.leshkraresproof.Enabled = True
                    ElseIf sender.Name = "lethkraresstatus" Then
                        Me.lethkraresproof.Enabled = True
                    End If
                End If
            Catch ex As Exception
                clsCommon.vDisplayErrorMsgDialog(ex, Nothing)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Once a PAN is present, leaving the country editor always moves focus to the company status
    ''' editor. With no PAN, focus follows the normal tab order.
    ''' </summary>
    Private Sub lefhkrapfrcountry_Validated(sender As Object, e As EventArgs) Handles lefhkrapfrcountry.Validated
        If clsCommon.loUsrClientMaster.lsClientPanno = "" Then
            Exit Sub
        Else
            lefhkracompanystatus.Focus()
        End If
    End Sub
End Class

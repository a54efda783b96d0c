' Validates the first address line when it loses focus, rejecting entries that break
' client-specific rules chosen by the value in parrCustomSetting(16). A rejected entry shows a
' message, sets e.Cancel so focus stays on the field, and returns early. For one client code and
' some branch IDs, the accepted text is then copied into a CDSL details control. Last, it warns
' without blocking if the address repeats the owner's name. Option Compare Text makes the "=" and
' range comparisons below case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports System.Net.Mail
Imports DevExpress.Charts.Model
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList.Design
Imports CCMService.Common

Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtGencorreline1_Validating(sender As Object, e As CancelEventArgs) Handles ctxtGencorreline1.Validating

        Try

            Dim sAddress As String = String.Empty
            Dim sOwner As String = String.Empty

            'alphanumeric validation start

            'address
            If (parrCustomSetting(16) = "985802" Or parrCustomSetting(16) = "1383428" Or parrCustomSetting(16) = "1186813") Then
                ' Blank input skips every check below, including the owner-name warning. It also
                ' means the Substring(0, 1) calls below always have a character to read.
                If sender.Text = "" Then Exit Sub
                If sender.Text.ToString().Length <= 5 Then
                    If sender.Text = "." Then
                        Dim Result = XtraMessageBox.Show("Invalid Address", "ABE Validation")
                        e.Cancel = True
                        sender.Focus()
                        Return
                    End If
                End If
                'address starts with '.' or a space
                If sender.Text.ToString().Substring(0, 1) = "." Or sender.Text.ToString().Substring(0, 1) = " " Then
                    Dim Result = XtraMessageBox.Show("Invalid Address", "ABE Validation")
                    e.Cancel = True
                    sender.Focus()
                    Return
                Else
                    'alphabetic validation in address
                    Dim count As Integer = 0
                    ' Counts letters but stops once five are found, so only the minimum matters.
                    ' For example, "12 Main St" reaches five letters at the "S" and passes.
                    For Index As Integer = 0 To sender.Text.ToString().Length - 1
                        If count >= 5 Then
                            Exit For
                        End If
                        sAddress = sender.Text.ToString().Substring(Index, 1)
                        If sAddress <> "." And sAddress <> " " Then
                            If (sAddress >= "A" And sAddress <= "Z") Or (sAddress >= "a" And sAddress <= "z") Then
                                count = count + 1
                            End If
                        End If
                    Next
                    If count < 5 Then
                        Dim Result = XtraMessageBox.Show("Invalid Address", "ABE Validation")
                        e.Cancel = True
                        sender.Focus()
                        Return
                    Else
                        'count numeric in address
                        If IsNumeric(sender.Text.ToString().Trim.Replace(" ", "")) Then
                            Dim Result = XtraMessageBox.Show("Invalid Address", "ABE Validation")
                            e.Cancel = True
                            sender.Focus()
                            Return
                        End If

                    End If
                End If
            End If

            If parrCustomSetting(16) = "1186813" Then
                If ctxtGencorreline1.Text.Trim().ToUpper() = ctxtGencorreline2.Text.Trim().ToUpper() Then
                    Dim Result = XtraMessageBox.Show("Address Line 1 and Address Line 2 should not be same", "ABE Validation")
                    ctxtGencorreline1.Text = ""
                    ctxtGencorreline1.Focus()
                    Return
                End If
            End If

            If (parrCustomSetting(16) = "1186813") Then

                If sender.Text = "" Then Exit Sub
                ' This is the same pattern as the check above, but with an eight-letter minimum.
                ' "12 Main St" has only six letters, so it is rejected for this client code.
                If sender.Text.ToString().Length <= 7 Then
                    If sender.Text = "." Then
                        Dim Result = XtraMessageBox.Show("Invalid Address Line 1", "ABE Validation")
                        e.Cancel = True
                        sender.Focus()
                        Return
                    End If
                End If
                'address starts with '.' or a space
                If sender.Text.ToString().Substring(0, 1) = "." Or sender.Text.ToString().Substring(0, 1) = " " Then
                    Dim Result = XtraMessageBox.Show("Invalid Address Line 1", "ABE Validation")
                    e.Cancel = True
                    sender.Focus()
                    Return
                Else
                    'alphabetic validation in address
                    Dim count As Integer = 0
                    For Index As Integer = 0 To sender.Text.ToString().Length - 1
                        If count >= 8 Then
                            Exit For
                        End If
                        sAddress = sender.Text.ToString().Substring(Index, 1)
                        If sAddress <> "." And sAddress <> " " Then
                            If (sAddress >= "A" And sAddress <= "Z") Or (sAddress >= "a" And sAddress <= "z") Then
                                count = count + 1
                            End If
                        End If
                    Next
                    If count < 8 Then
                        Dim Result = XtraMessageBox.Show("Invalid Address Line 1", "ABE Validation")
                        e.Cancel = True
                        sender.Focus()
                        Return

                    End If
                End If
            End If

            'alphanumeric validation end

            If pobjZENSATROCustomSetting.LDCCMCLICODE = "7100" Then
                ' Keeps the CDSL correspondence field in step with the trimmed address, but only
                ' for these branch IDs under client code "7100".
                If plngBranchID = 2 Or plngBranchID = 3 Or plngBranchID = 6 Or plngBranchID = 7 Then
                    pobjZENSATROCustomSetting.loUsrCDSLDetails.ctxtcdslcorraddress1.Text = ctxtGencorreline1.Text.ToString().Trim()
                End If
            End If

            ' Joins first, middle and last names with single spaces and skips empty parts, so
            ' "Ann" and "Lee" give "Ann Lee".
            If ctxtGenfirstname.Text <> "" Then
                sOwner = ctxtGenfirstname.Text
            End If
            If ctxtGenmiddlename.Text <> "" Then
                sOwner = sOwner + " " + ctxtGenmiddlename.Text
            End If
            If ctxtGenlastname.Text <> "" Then
                sOwner = sOwner + " " + ctxtGenlastname.Text
            End If

            ' The warning only runs when a first name exists. Without that guard, a missing first
            ' name with a middle name set would give a name that starts with a space.
            If ctxtGenfirstname.Text <> "" Then
                ' logic 1 :if the address contains part of the owner's name then ask agent reconfirm otherwise move ahead
                If ctxtGencorreline1.Text.Contains(sOwner) Or (ctxtGencorreline1.Text = ctxtGenfirstname.Text) Then
                    ' This only warns and moves focus. e.Cancel is not set, so the user may keep
                    ' the address.
                    Dim Result = XtraMessageBox.Show("Please Check! Owner Name is updated in Address field", "ABE Validation")
                    ctxtGencorreline1.Focus()
                End If
            End If

        Catch ex As Exception
            ' Any exception, such as one from the late-bound sender calls, goes to the shared
            ' handler and is not passed on to the control.
            ExceptionHandler(ex, Nothing)
        End Try
    End Sub

End Class

' Event handlers for the permanent address, PIN and country fields of a holder's
' general-information control. Each handler first checks that the owner form loFrmCdslHolderMove
' has an account id, then copies the typed value into the matching fields of the CDSL, NSDL or KRA
' detail controls that the form holds, chosen by its lnAccounttype. The handlers then check the
' input, show a message box and clear the field when the value fails. With Option Compare Text,
' every string equality and ordering test in this file ignores case.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Controls

Imports CCMService.Authentication
Imports CCMService.Entity
Imports CCMService

Imports CCMService.Common

Partial Public Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private loValidate As clsValidate

    Private Sub ctxtGenpermline3_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGenpermline3.Validating

        Try

            If loFrmCdslHolderMove.pcAccountId = "" Then Exit Sub

            ' The CDSL permanent line is overwritten only while the same-as-correspondence flag is
            ' unchecked, so a ticked flag keeps its own value.
            If loFrmCdslHolderMove.loUsrCDSLDetails.chksameascorreaddrflag.CheckState = CheckState.Unchecked Then

                loFrmCdslHolderMove.loUsrCDSLDetails.ctxtcdslpermanentaddr3.Text = ctxtGenpermline3.Text

            End If

            ' Account types 4 to 7 also carry an NSDL record, and this set recurs in the PIN
            ' handler.
            If (loFrmCdslHolderMove.lnAccounttype = 4 Or loFrmCdslHolderMove.lnAccounttype = 5 Or loFrmCdslHolderMove.lnAccounttype = 6 Or loFrmCdslHolderMove.lnAccounttype = 7) Then
                loFrmCdslHolderMove.loUsrNSDLDetails.ctxtnsdladdress3.Text = ctxtGenpermline3.Text
            End If

            ' For the odd account types 1, 3, 5 and 7, a third line that repeats a non-blank
            ' second line is rejected and cleared, and the handler exits before the length checks
            ' below run.
            If loFrmCdslHolderMove.lnAccounttype = 1 Or loFrmCdslHolderMove.lnAccounttype = 3 Or loFrmCdslHolderMove.lnAccounttype = 5 Or loFrmCdslHolderMove.lnAccounttype = 7 Then

                If ctxtGenpermline2.Text.Trim <> "" Then

                    If ctxtGenpermline2.Text.Trim = ctxtGenpermline3.Text.Trim Then
                        Dim _xtramessage As DialogResult = XtraMessageBox.Show(phMsg1386198, phMsg1386291)
                        ctxtGenpermline3.Text = ""
                        Exit Sub
                    End If

                End If
            End If

            Dim lckookey As String = ""
            ' The content rules apply only in one screen mode, which is read from slot 16 of
            ' gaScreenInfo.
            If gaScreenInfo(16) = phMsg1385718 Then

                ' An empty field is allowed, and it exits here before Substring(0, 1) below could
                ' fail on a zero-length string.
                If sender.Text.Trim = "" Then Exit Sub

                ' Text of seven characters or fewer that consists only of the excluded value is
                ' rejected outright.
                If Not (sender.Text.Trim.ToString.Length > 7) Then
                    If sender.Text.Trim = phMsg70626 Then
                        Dim _xtramessage As DialogResult = XtraMessageBox.Show(phMsg1385727, phMsg1385571)
                        e.Cancel = True
                        sender.Clear()
                        Exit Sub
                    End If
                End If

                ' The first character may not be either of the two excluded values.
                If sender.Text.Trim.ToString.Substring(0, 1) = phMsg70626 Or sender.Text.Trim.ToString.Substring(0, 1) = phMsg5403 Then
                    Dim _xtramessage As DialogResult = XtraMessageBox.Show(phMsg1385727, phMsg1385571)
                    e.Cancel = True
                    sender.Clear()
                    Exit Sub
                End If

                Dim leng As Integer = 0
                ' Counts characters that are neither excluded value and that pass the range test,
                ' and stops once eight are counted. For example, a trimmed line with 10 qualifying
                ' characters stops the count at 8 and passes, while one with 6 fails at the check
                ' below.
                For lnI As Integer = 0 To sender.Text.Trim.ToString.Length - 1
                    If Not (leng < 8) Then Exit For
                    lckookey = sender.Text.Trim.ToString.Substring(lnI, 1)
                    If lckookey <> phMsg70626 And lckookey <> phMsg5403 Then
                        If lckookey < phMsg1142727 Or lckookey > phMsg1143016 Or lckookey >= phMsg38878 Or lckookey <= phMsg1233758 Then
                            leng = leng + 1
                        End If
                    End If
                Next

                If leng < 8 Then
                    Dim _xtramessage As DialogResult = XtraMessageBox.Show(phMsg1385727, phMsg1385571)
                    e.Cancel = True
                    sender.Clear()
                    Exit Sub
                End If

            End If

        Catch ex As Exception
            ' Errors are reported and not rethrown, so an exception leaves e.Cancel unset and
            ' focus free to move.
            GenShowError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' F2 opens the common search dialog to pick a PIN. The dialog form is created on every key
    ''' press and disposed in the Finally block on every exit path.
    ''' </summary>
    Private Sub ctxtGenpermpin_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtGenpermpin.KeyDown

        Dim frmGCommsrch As frmCommonSearch = New frmCommonSearch
        Try

            If loFrmCdslHolderMove.pcAccountId = "" Then Exit Sub

            If gaScreenInfo(16) = phMsg1186813 Then

                ' When the selected state equals the given value, no search is offered in this
                ' mode.
                If UCase(Trim(leGenpermstate.EditValue.ToString)) = phMsg1248416 Then

                    Exit Sub

                Else

                    If e.KeyCode = Keys.F2 Then

                        ' The search screen key, state and city are passed through pcSearch
                        ' variables before the dialog opens. The screen key is cleared afterwards
                        ' so it does not carry over to a later search.
                        pcSearchScreen = phMsg1206684
                        pcSearchstate = UCase(leGenpermstate.Text)
                        pcSearchdists = UCase(ctxtGenpermcity.Text)

                        Dim pcResult As DialogResult = frmGCommsrch.ShowDialog(Me)
                        pcSearchScreen = ""

                        If frmGCommsrch.pcSearchRetString <> "" Then

                            Dim kookey() As String
                            ' The search returns one delimited string, and only its first field is
                            ' taken as the PIN.
                            kookey = Split(frmGCommsrch.pcSearchRetString, phMsg5304)
                            ctxtGenpermpin.Text = kookey(0).ToString

                        End If

                    End If

                End If

            Else

                If e.KeyCode = Keys.F2 Then

                    pcSearchScreen = phMsg1205459
                    Dim pcResult As DialogResult = frmGCommsrch.ShowDialog(Me)

                    If frmGCommsrch.pcSearchRetString <> "" Then

                        Dim kookey() As String
                        kookey = Split(frmGCommsrch.pcSearchRetString, phMsg5304)
                        ctxtGenpermpin.Text = kookey(0).ToString.Trim


                    End If

                ElseIf e.KeyCode = Keys.Space Then

                    ' Outside that screen mode, spaces cannot be typed into the PIN.
                    e.SuppressKeyPress = True

                End If

            End If

        Catch ex As Exception
            GenShowError(ex, Nothing)
        Finally
            frmGCommsrch.Dispose()
        End Try

    End Sub

    Private Sub ctxtGenpermpin_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGenpermpin.Validating

        If loFrmCdslHolderMove.pcAccountId = "" Then
            Exit Sub
        End If

        Dim strKeyName As String = ""
        Dim pcoaid As String = ""

        Try

            If loFrmCdslHolderMove.loUsrCDSLDetails.chksameascorreaddrflag.CheckState = CheckState.Unchecked Then

                loFrmCdslHolderMove.loUsrCDSLDetails.ctxtcdslpermanentpin.Text = ctxtGenpermpin.Text

            End If

            If (loFrmCdslHolderMove.lnAccounttype = 4 Or loFrmCdslHolderMove.lnAccounttype = 5 Or loFrmCdslHolderMove.lnAccounttype = 6 Or loFrmCdslHolderMove.lnAccounttype = 7) Then

                loFrmCdslHolderMove.loUsrNSDLDetails.ctxtnsdlpin.Text = ctxtGenpermpin.Text

            End If

            If gaScreenInfo(16) = phMsg1186813 Then

                strKeyName = (phMsg1386314)
                ' Apostrophes in the state and PIN are doubled so the values stay inside quoted
                ' literals in the key string.
                strKeyName = strKeyName & phMsg1386419 & leGenpermstate.Text.Trim.Replace("'", "''") & (phMsg2943840) & ctxtGenpermpin.Text.Trim.Replace("'", "''") & (phMsg4414)

                ' In one data-entry setting the key gets a random suffix and is encrypted. It is
                ' logged before and after encryption.
                If lcdataent = phMsg38015 Then
                    lckookey = Rnd


                    strKeyName = strKeyName & phMsg38018 & lckookey

                    Logger.WriteLog(LogCategory.Exception, phMsg38023 & strKeyName)

                    strKeyName = CCMService.Common.CommonCryptoEngine.EncryptSql(strKeyName, phMsg38056)
                    Logger.WriteLog(LogCategory.Exception, phMsg38089 & strKeyName)

                End If

                ' lcdataent is passed as a number, so it must convert with CInt. A conversion
                ' failure is caught below.
                pcoaid = loValidate.GetRecord(strKeyName, CInt(lcdataent))

                If pcoaid = "" Then
                    Dim _xtramessage As DialogResult = XtraMessageBox.Show(phMsg1386516, phMsg1386589)
                End If


            End If

        Catch ex As Exception
            GenShowError(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Runs after the country passes Validating. For the given country it fills the KRA country of
    ''' birth and locks it, and for any other value it unlocks it again.
    ''' </summary>
    Private Sub ctxtGenpermcountry_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtGenpermcountry.Validated

        If loFrmCdslHolderMove.pcAccountId = "" Then Exit Sub

        Dim lcChk As Boolean

        ' When ValidateEntry rejects the value, none of the KRA fields are changed.
        lcChk = loFrmCdslHolderMove.ValidateEntry(phMsg968932, sender.Text.Trim, sender.Name, "", "")

        If lcChk = False Then
            Exit Sub
        End If

        If sender.Text.Trim = phMsg1112890 Then

            loFrmCdslHolderMove.loUsrKRADetails.lefhkrapfrcountry.EditValue = phMsg1382025

            loFrmCdslHolderMove.loUsrKRADetails.lefhkrapfrcountry.Text = (phMsg1386618)

            loFrmCdslHolderMove.loUsrKRADetails.lefhkrapfrcountry.Enabled = False

            ' The mobile number's AccessibleDescription is used as a stored value. Longer than 10
            ' characters, it is cleared along with the text, and the nationality step is skipped.
            If Me.ctxtGenmobileno.Properties.AccessibleDescription.Trim.Length > 10 Then
                XtraMessageBox.Show(phMsg1386679, phMsg1672872)

                Me.ctxtGenmobileno.Text = ""
                Me.ctxtGenmobileno.Properties.AccessibleDescription = ""
                Exit Sub
            Else
                ' Nationality is set only for non-institution clients.
                If chkInstitutionClient.Checked = False Then

                    loFrmCdslHolderMove.loUsrKRADetails.lefhkranationality.EditValue = phMsg70285
                    loFrmCdslHolderMove.loUsrKRADetails.lefhkranationality.Text = phMsg1248429

                End If
            End If

        Else
            loFrmCdslHolderMove.loUsrKRADetails.lefhkrapfrcountry.Enabled = True

        End If
    End Sub

End Class

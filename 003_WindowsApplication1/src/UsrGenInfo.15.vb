' Event handlers for the third permanent-address line and the permanent PIN box on a
' client-details user control. Typed values are copied into matching fields on frmClientDetails's
' CDSL and NSDL controls. The PIN box gets an F2 search dialog and a database look-up, run through
' loUsrGenDAL, that checks state and PIN together. Each handler returns at once while
' frmClientDetails.vmClientCode is empty. Option Compare Text makes every = and < on strings below
' case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports CCMService.Common.DiscpsLoggerSingleTon

Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Its GetRecord method runs the query text built in ctxtGenpermpin_Validating.
    ''' </summary>
    Dim loUsrGenDAL As clsValidate

#Region "Events"

    Private Sub ctxtGenpermline3_Validating(sender As Object, e As CancelEventArgs) Handles ctxtGenpermline3.Validating

        Try
            If frmClientDetails.vmClientCode = "" Then
                Exit Sub
            End If
            If frmClientDetails.loUsrCDSLDetails.chksameascorreaddrflag.CheckState = CheckState.Unchecked Then
                frmClientDetails.loUsrCDSLDetails.ctxtcdslpermanentaddr3.Text = ctxtGenpermline3.Text
            End If

            If frmClientDetails.leAcType.EditValue = 4 Or frmClientDetails.leAcType.EditValue = 5 Or frmClientDetails.leAcType.EditValue = 6 Or frmClientDetails.leAcType.EditValue = 7 Then
                frmClientDetails.loUsrNSDLDetails.ctxtnsdladdress3.Text = ctxtGenpermline3.Text
            End If

            If gsExhcngCode = 1 Or gsExhcngCode = 3 Or gsExhcngCode = 5 Or gsExhcngCode = 7 Then
                If Not (ctxtGenpermline2.Text.Trim = "") Then
                    If (ctxtGenpermline2.Text.Trim = ctxtGenpermline3.Text.Trim) Then
                        XtraMessageBox.Show(ClientDetailMsg.msg1386198, ClientDetailMsg.msg1386291)
                        ctxtGenpermline3.Text = ""
                        Exit Sub
                    End If
                End If
            End If

            Dim lcchar As String = String.Empty

            ' CallByName reads a property of sender, then a property of that result, by name at
            ' run time; the same value is read again at every use below.
            If gaBoolean_flag(16) = ClientDetailMsg.msg1385718 Then
                If CallByName(CallByName(sender, ClientDetailMsg.msg67369, CallType.Get), ClientDetailMsg.msg1366179, CallType.Get) = "" Then
                    Exit Sub
                Else
                    ' A value of seven characters or fewer that equals msg70626 is rejected
                    ' outright.
                    If Not (CallByName(CallByName(sender, ClientDetailMsg.msg67369, CallType.Get), ClientDetailMsg.msg1366179, CallType.Get).ToString.Length > 7) Then
                        If CallByName(CallByName(sender, ClientDetailMsg.msg67369, CallType.Get), ClientDetailMsg.msg1366179, CallType.Get) = ClientDetailMsg.msg70626 Then
                            XtraMessageBox.Show(ClientDetailMsg.msg1385727, ClientDetailMsg.msg1385571)
                            e.Cancel = True
                            CallByName(sender, ClientDetailMsg.msg1385608, CallType.Method)
                            Exit Sub
                        End If
                    End If
                End If

                ' The value cannot be empty here because the empty case exited above, so
                ' Substring(0, 1) always has a character to return.
                If CallByName(CallByName(sender, ClientDetailMsg.msg67369, CallType.Get), ClientDetailMsg.msg1366179, CallType.Get).ToString.Substring(0, 1) = ClientDetailMsg.msg70626 Or CallByName(CallByName(sender, ClientDetailMsg.msg67369, CallType.Get), ClientDetailMsg.msg1366179, CallType.Get).ToString.Substring(0, 1) = ClientDetailMsg.msg5403 Then
                    Dim ans As DialogResult = XtraMessageBox.Show(ClientDetailMsg.msg1385727, ClientDetailMsg.msg1385571)
                    e.Cancel = True
                    CallByName(sender, ClientDetailMsg.msg1385608, CallType.Method)
                    Exit Sub
                Else
                    Dim incre As Integer = 0
                    ' Counts characters that are neither msg70626 nor msg5403 and meet the range
                    ' test, using text comparison. Counting stops at 8 because only "at least
                    ' eight" matters. For example, a value with five such characters leaves incre
                    ' at 5 and is rejected.
                    For i As Integer = 0 To CallByName(CallByName(sender, ClientDetailMsg.msg67369, CallType.Get), ClientDetailMsg.msg1366179, CallType.Get).ToString.Length - 1
                        If (incre >= 8) Then
                            Exit For
                        Else
                            lcchar = CallByName(CallByName(sender, ClientDetailMsg.msg67369, CallType.Get), ClientDetailMsg.msg1366179, CallType.Get).ToString.Substring(i, 1)
                            If lcchar = ClientDetailMsg.msg70626 Or lcchar = ClientDetailMsg.msg5403 Then
                            ElseIf lcchar < ClientDetailMsg.msg1142727 Or lcchar > ClientDetailMsg.msg1143016 Or lcchar >= ClientDetailMsg.msg38878 Or lcchar <= ClientDetailMsg.msg1233758 Then
                                incre = incre + 1
                            End If
                        End If
                    Next
                    If incre < 8 Then
                        XtraMessageBox.Show(ClientDetailMsg.msg1385727, ClientDetailMsg.msg1385571)
                        e.Cancel = True
                        ' After the message, the method named by msg1385608 is called on sender,
                        ' and e.Cancel keeps focus in the box.
                        Dim retval = CallByName(sender, ClientDetailMsg.msg1385608, CallType.Method)
                        Exit Sub
                    End If
                End If

            End If

        Catch ex As Exception
            ' An exception is only published, so validation succeeds and focus moves on.
            ExceptionPublish(ex, Nothing)
        End Try

    End Sub

    Private Sub ctxtGenpermpin_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtGenpermpin.KeyDown

        ' A new dialog is created on every key press, and the Finally block disposes it. In VB,
        ' Exit Sub inside Try still runs Finally.
        Dim loCommonSearch As New frmCommonSearch
        Try

            If frmClientDetails.vmClientCode = "" Then
                Exit Sub
            End If
            If gaBoolean_flag(16) = ClientDetailMsg.msg1186813 Then
                ' If leGenpermstate.EditValue is Nothing, ToString throws and the Catch block
                ' handles it, so F2 does nothing.
                If UCase(Trim(leGenpermstate.EditValue.ToString)) <> ClientDetailMsg.msg1248416 Then
                    If e.KeyCode = Keys.F2 Then
                        ' The pub* globals are set just before ShowDialog. In this branch
                        ' pubPopupCall is cleared again once the dialog closes.
                        pubPopupCall = ClientDetailMsg.msg1206684
                        pubPopupIdentity = UCase(leGenpermstate.Text)
                        pubPopupIdentity2 = UCase(ctxtGenpermcity.Text)
                        loCommonSearch.ShowDialog(Me)
                        pubPopupCall = ""
                        If loCommonSearch.pcSearchRetString <> "" Then
                            ' The result is split on msg5304, and only the first field becomes the
                            ' PIN. Split of a non-empty string always returns at least one
                            ' element.
                            Dim lsarray() As String = Split(loCommonSearch.pcSearchRetString, ClientDetailMsg.msg5304, , CompareMethod.Text)
                            ctxtGenpermpin.Text = lsarray(0).ToString
                        End If
                    End If

                End If
            Else
                If e.KeyCode = Keys.F2 Then
                    pubPopupCall = ClientDetailMsg.msg1205459
                    Dim ans As DialogResult = loCommonSearch.ShowDialog(Me)
                    If loCommonSearch.pcSearchRetString <> "" Then
                        Dim lsarray() As String = Split(loCommonSearch.pcSearchRetString, ClientDetailMsg.msg5304, , CompareMethod.Text)
                        ctxtGenpermpin.Text = lsarray(0).ToString.Trim
                    End If
                ElseIf e.KeyCode = Keys.Space Then
                    ' In this branch, spaces are swallowed so they never reach the PIN box.
                    e.SuppressKeyPress = True
                End If
            End If
        Catch ex As Exception
            ExceptionPublish(ex, Nothing)
        Finally
            loCommonSearch.Dispose()
        End Try

    End Sub

    Private Sub ctxtGenpermpin_Validated(sender As Object, e As EventArgs) Handles ctxtGenpermpin.Validated
        ' Runs only after validation succeeds: it opens the LD basic-details tab and moves focus
        ' to the firm-name box.
        frmClientDetails.loUsrLDDetails.tabpageLD.SelectedTabPage = frmClientDetails.loUsrLDDetails.tabldbasicdetailsI
        Dim retval = frmClientDetails.loUsrLDDetails.leldfirmname.Focus
    End Sub

    Private Sub ctxtGenpermpin_Validating(sender As Object, e As CancelEventArgs) Handles ctxtGenpermpin.Validating

        If frmClientDetails.vmClientCode = "" Then
            Exit Sub
        End If

        Dim lcmsg As String = String.Empty
        Dim lsResultValue As String = String.Empty
        Try
            If frmClientDetails.loUsrCDSLDetails.chksameascorreaddrflag.CheckState = CheckState.Unchecked Then
                frmClientDetails.loUsrCDSLDetails.ctxtcdslpermanentpin.Text = ctxtGenpermpin.Text
            End If

            If frmClientDetails.leAcType.EditValue = 4 Or frmClientDetails.leAcType.EditValue = 5 Or frmClientDetails.leAcType.EditValue = 6 Or frmClientDetails.leAcType.EditValue = 7 Then
                frmClientDetails.loUsrNSDLDetails.ctxtnsdlpin.Text = ctxtGenpermpin.Text
            End If

            ' The same tab switch and focus are also done here, before the look-up runs.
            frmClientDetails.loUsrLDDetails.tabpageLD.SelectedTabPage = frmClientDetails.loUsrLDDetails.tabldbasicdetailsI
            Dim retval = frmClientDetails.loUsrLDDetails.leldfirmname.Focus

            If gaBoolean_flag(16) = ClientDetailMsg.msg1186813 Then

                lcmsg = ClientDetailMsg.msg1386314
                ' Each apostrophe is doubled so that state and PIN stay inside the quoted literals
                ' of the query text.
                lcmsg = lcmsg + ClientDetailMsg.msg1386419 & leGenpermstate.Text.Trim.Replace("'", "''") & ClientDetailMsg.msg1386470
                lcmsg = lcmsg + ClientDetailMsg.msg1386477 & ctxtGenpermpin.Text.Trim.Replace("'", "''") & ClientDetailMsg.msg4414


                ' When pubDBCnt is 1, a random number from Rnd is appended and the query is logged
                ' before encryption. The encrypted text, not the plain text, then goes to
                ' GetRecord.
                If pubDBCnt = 1 Then

                    gsTempKbat = Rnd()

                    lcmsg = lcmsg & ClientDetailMsg.msg38018 & gsTempKbat


                    Logger.WriteLog(LogCategory.Information, ClientDetailMsg.msg38023 & lcmsg)

                    lcmsg = CommonCryptoEngine.EncryptSql(lcmsg, ClientDetailMsg.msg38056)

                End If


                lsResultValue = loUsrGenDAL.GetRecord(lcmsg, pubDBCnt)

                ' An empty result only shows a warning; e.Cancel is never set, so an unmatched PIN
                ' still leaves the box.
                If lsResultValue = "" Then
                    Dim ans As DialogResult = XtraMessageBox.Show(ClientDetailMsg.msg1386516, ClientDetailMsg.msg1386589)
                End If
            End If
        Catch ex As Exception
            ExceptionPublish(ex, Nothing)
        End Try
    End Sub


#End Region

End Class

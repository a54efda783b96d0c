' Keeps two of the permanent-address editors in step with the rest of the holder form. The
' checkbox handler copies the correspondence address into the permanent fields, or clears them. It
' then pushes that change to the KRA, NSDL and CDSL panels held by gfrmcdslholdermove. The line-2
' Validating handler mirrors the typed text to those panels first and then runs client-specific
' checks on it. Option Compare Text makes every string comparison here case-insensitive, including
' the character-range tests.
Option Compare Text
Imports DevExpress.XtraEditors

Imports System.Data.OleDb
Imports System.ComponentModel
Partial Public Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Unchecking blanks the permanent fields rather than restoring what was typed before, so a
    ''' check-then-uncheck cycle loses the earlier permanent address.
    ''' </summary>
    Private Sub chkGenSameasCorresp_CheckedChanged(sender As Object, e As EventArgs) Handles chkGenSameasCorresp.CheckedChanged
        Try
            If chkGenSameasCorresp.Checked = True Then
                ctxtGenpermline1.Text = ctxtGencorreline1.Text
                ctxtGenpermline2.Text = ctxtGencorreline2.Text
                ctxtGenpermline3.Text = ctxtGencorreline3.Text
                ' The state is cut to its first 25 characters when longer and is then left
                ' untrimmed, while shorter values are trimmed. For example, a 30-character state
                ' keeps characters 1 to 25 exactly as they are.
                If leGencorrestate.Text.Length > 25 Then
                    leGenpermstate.Text = leGencorrestate.Text.Substring(0, 25)

                Else
                    leGenpermstate.Text = leGencorrestate.Text.Trim
                End If
                ctxtGenpermcity.Text = ctxtGencorrecity.Text
                ' RTrim removes only trailing spaces, so leading spaces in the country still carry
                ' over.
                ctxtGenpermcountry.Text = RTrim(ctxtGencorrecountry.Text)
                ctxtGenpermpin.Text = ctxtGencorrepin.Text


                ' These helpers run after the copy, so they read the freshly filled permanent
                ' fields.
                setPermAddrDetails(sender, e)
                gfrmcdslholdermove.loUsrKRADetails.setAddrFieldsOnESRSchange(sender, e)
                gfrmcdslholdermove.loUsrKRADetails.setCorrAddrFieldsOnESRSchange(sender, e)
                ' The two KRA state updates are skipped for institution clients and otherwise run
                ' in this order.
                If chkInstitutionClient.Checked = False Then
                    gfrmcdslholdermove.setkrastate(CdslMessages.Item(1373611))
                    gfrmcdslholdermove.setkrastate(CdslMessages.Item(1373397))
                End If
            Else
                ctxtGenpermline1.Text = ""
                ctxtGenpermline2.Text = ""
                ctxtGenpermline3.Text = ""
                ctxtGenpermcity.Text = ""
                ctxtGenpermcountry.Text = ""
                ctxtGenpermpin.Text = ""
                leGenpermstate.Text = ""

            End If
            ' NSDL address fields are filled only for this client flag, for account types 4 to 7,
            ' and only while checked. Unchecking does not clear them.
            If CurrentClient(16) = CdslMessages.Item(970840) Then
                If gfrmcdslholdermove.lnAccounttype = 4 Or gfrmcdslholdermove.lnAccounttype = 5 Or gfrmcdslholdermove.lnAccounttype = 6 Or gfrmcdslholdermove.lnAccounttype = 7 Then
                    If chkGenSameasCorresp.Checked = True Then
                        gfrmcdslholdermove.loUsrNSDLDetails.ctxtnsdladdress1.Text = ctxtGencorreline1.Text
                        gfrmcdslholdermove.loUsrNSDLDetails.ctxtnsdladdress2.Text = ctxtGencorreline2.Text
                        gfrmcdslholdermove.loUsrNSDLDetails.ctxtnsdladdress3.Text = ctxtGencorreline3.Text
                        gfrmcdslholdermove.loUsrNSDLDetails.ctxtnsdlcity.Text = ctxtGencorrecity.Text
                        gfrmcdslholdermove.loUsrNSDLDetails.ctxtnsdlpin.Text = ctxtGencorrepin.Text
                    End If
                End If
            End If
            ' The modification flags are refreshed on both check and uncheck.
            gfrmcdslholdermove.loUsrCDSLDetails.BSEAOCModificationFlag(sender, e)
            gfrmcdslholdermove.loUsrCDSLDetails.ParentaddrModiFlag(sender, e)
        Catch ex As Exception
            CDSLExceptionHandler(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtGenpermline2_Validating1(sender As Object, e As CancelEventArgs) Handles ctxtGenpermline2.Validating
        Try
            ' When cdslstate is empty, nothing is mirrored and no check runs.
            If gfrmcdslholdermove.cdslstate = "" Then Exit Sub
            ' The CDSL panel copy is skipped when that panel's own same-as-correspondence box is
            ' ticked.
            If gfrmcdslholdermove.loUsrCDSLDetails.chksameascorreaddrflag.CheckState = CheckState.Unchecked Then
                gfrmcdslholdermove.loUsrCDSLDetails.ctxtcdslpermanentaddr2.Text = ctxtGenpermline2.Text
            End If
            If gfrmcdslholdermove.lnAccounttype = 4 Or gfrmcdslholdermove.lnAccounttype = 5 Or gfrmcdslholdermove.lnAccounttype = 6 Or gfrmcdslholdermove.lnAccounttype = 7 Then
                gfrmcdslholdermove.loUsrNSDLDetails.ctxtnsdladdress2.Text = ctxtGenpermline2.Text
            End If
            Dim chrUnape As String = ""
            If CurrentClient(16) = CdslMessages.Item(1385718) Then
                ' The checked value is read through two late-bound property gets on sender, with
                ' names taken from CdslMessages. An empty value leaves without any check.
                If CallByName(CallByName(sender, CdslMessages.Item(67369), CallType.Get), CdslMessages.Item(1366179), CallType.Get) = "" Then Exit Sub
                If CallByName(CallByName(sender, CdslMessages.Item(67369), CallType.Get), CdslMessages.Item(1366179), CallType.Get).ToString.Length <= 7 Then
                    If CallByName(CallByName(sender, CdslMessages.Item(67369), CallType.Get), CdslMessages.Item(1366179), CallType.Get) = CdslMessages.Item(70626) Then
                        Dim DlgMessage As DialogResult
                        DlgMessage = XtraMessageBox.Show(CdslMessages.Item(1385727), CdslMessages.Item(1385571))
                        e.Cancel = True
                        CallByName(sender, CdslMessages.Item(1385608), CallType.Method)
                        Exit Sub
                    End If
                End If
                ' Substring(0, 1) cannot fail here because the empty case has already exited.
                If CallByName(CallByName(sender, CdslMessages.Item(67369), CallType.Get), CdslMessages.Item(1366179), CallType.Get).ToString.Substring(0, 1) = CdslMessages.Item(70626) Or CallByName(CallByName(sender, CdslMessages.Item(67369), CallType.Get), CdslMessages.Item(1366179), CallType.Get).ToString.Substring(0, 1) = CdslMessages.Item(5403) Then
                    Dim DlgMessage As DialogResult
                    DlgMessage = XtraMessageBox.Show(CdslMessages.Item(1385727), CdslMessages.Item(1385571))
                    e.Cancel = True
                    CallByName(sender, CdslMessages.Item(1385608), CallType.Method)
                    Exit Sub
                End If

                ' The loop counts characters that are neither excluded value and that pass any of
                ' the four range tests. It stops once 8 are found.
                Dim cntchr As Integer = 0
                Dim sth As Integer
                For sth = 0 To CallByName(CallByName(sender, CdslMessages.Item(67369), CallType.Get), CdslMessages.Item(1366179), CallType.Get).ToString.Length - 1
                    If cntchr >= 8 Then Exit For
                    chrUnape = CallByName(CallByName(sender, CdslMessages.Item(67369), CallType.Get), CdslMessages.Item(1366179), CallType.Get).ToString.Substring(sth, 1)
                    If chrUnape <> CdslMessages.Item(70626) And chrUnape <> CdslMessages.Item(5403) Then
                        If chrUnape < CdslMessages.Item(1142727) Or chrUnape > CdslMessages.Item(1143016) Or chrUnape >= CdslMessages.Item(38878) Or chrUnape <= CdslMessages.Item(1233758) Then
                            cntchr += 1
                        End If
                    End If
                Next
                ' A value shorter than 8 characters can never reach 8 counted characters, so for
                ' example any 7-character value is rejected here.
                If cntchr < 8 Then
                    Dim DlgMessage As DialogResult
                    DlgMessage = XtraMessageBox.Show(CdslMessages.Item(1385727), CdslMessages.Item(1385571))
                    ' Setting e.Cancel keeps focus in the control, and the method is then invoked
                    ' on sender by name.
                    e.Cancel = True
                    CallByName(sender, CdslMessages.Item(1385608), CallType.Method)

                    Exit Sub
                End If
            End If
            If CurrentClient(16) = CdslMessages.Item(1186813) Then
                If ctxtGenpermline1.Text.Trim.ToUpper = ctxtGenpermline2.Text.Trim.ToUpper Then
                    Dim DlgMessage As DialogResult
                    DlgMessage = XtraMessageBox.Show(CdslMessages.Item(1385619), CdslMessages.Item(1385571))
                    ctxtGenpermline2.Text = ""
                    ctxtGenpermline2.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' An exception is routed to the shared handler and leaves the validation uncancelled.
            CDSLExceptionHandler(ex, Nothing)
        End Try
    End Sub
End Class

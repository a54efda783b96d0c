' Runs checks and lookups on the second and third permanent-address lines and the permanent PIN
' box when they lose focus, and opens a search dialog to fill the PIN. Every handler returns at
' once while ptype2 is empty. The value of docType2(16) picks which rule set applies. The address
' checks read the sender's text by name through nested late-bound CallByName calls rather than
' through the typed controls. Option Compare Text makes each string =, < and > below
' case-insensitive, so the character range tests depend on text sort order.
Option Compare Text

Imports DevExpress.XtraEditors
Imports TORVEDOR

Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' While this is empty, all four handlers return without checking anything.
    ''' </summary>
    Dim ptype2 As String
    ''' <summary>
    ''' Used only by the PIN check, to fetch a record for the query string that ccm builds.
    ''' </summary>
    Dim ctrlval As clsValidate
    Dim ccm As TORVEDOR.clsMasterother

#Region "Address Validation"

    Private Sub ctxtGenpermline2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGenpermline2.Validating
        Try
            If ptype2 = "" Then
                Exit Sub
            End If
            Dim t As String = ""
            ' Under this docType2 value, an empty text is accepted. A short text equal to one
            ' lookup string is rejected. A text whose first character is either of two lookup
            ' strings is rejected. After that, at least 8 counted characters are needed.
            If docType2(16) = sptype2(1385718) Then
                If CallByName(CallByName(sender, sptype2(67369), CallType.Get), sptype2(1366179), CallType.Get) = "" Then Exit Sub
                If Not (CallByName(CallByName(sender, sptype2(67369), CallType.Get), sptype2(1366179), CallType.Get).ToString.Length > 7) Then
                    If CallByName(CallByName(sender, sptype2(67369), CallType.Get), sptype2(1366179), CallType.Get) = sptype2(70626) Then
                        Dim rval As DialogResult
                        rval = XtraMessageBox.Show(sptype2(1385727), sptype2(1385571))
                        ' Setting Cancel keeps focus in the box, and the method invoked by name on
                        ' the sender runs before leaving.
                        e.Cancel = True
                        CallByName(sender, sptype2(1385608), CallType.Method)
                        Exit Sub
                    End If
                End If
                If CallByName(CallByName(sender, sptype2(67369), CallType.Get), sptype2(1366179), CallType.Get).ToString.Substring(0, 1) = sptype2(70626) Or CallByName(CallByName(sender, sptype2(67369), CallType.Get), sptype2(1366179), CallType.Get).ToString.Substring(0, 1) = sptype2(5403) Then
                    Dim rval As DialogResult
                    rval = XtraMessageBox.Show(sptype2(1385727), sptype2(1385571))
                    e.Cancel = True
                    CallByName(sender, sptype2(1385608), CallType.Method)
                    Exit Sub
                End If
                ' i counts characters that are not the two skipped strings and that meet the range
                ' test; the loop stops as soon as 8 are counted.
                Dim i As Integer = 0
                For k As Integer = 0 To CallByName(CallByName(sender, sptype2(67369), CallType.Get), sptype2(1366179), CallType.Get).ToString.Length - 1
                    If i >= 8 Then
                        Exit For
                    Else
                        t = CallByName(CallByName(sender, sptype2(67369), CallType.Get), sptype2(1366179), CallType.Get).ToString.Substring(k, 1)
                        If t = sptype2(70626) Or t = sptype2(5403) Then
                            Continue For
                        Else
                            ' The count grows when any one of the four comparisons holds. Example:
                            ' a 9-character text with two skipped characters can reach at most 7,
                            ' so it is always rejected below.
                            If t < sptype2(1142727) Or t > sptype2(1143016) Or t >= sptype2(38878) Or t <= sptype2(1233758) Then
                                i += 1
                            End If
                        End If
                    End If
                Next
                If i < 8 Then
                    Dim rval As DialogResult
                    rval = XtraMessageBox.Show(sptype2(1385727), sptype2(1385571))
                    e.Cancel = True
                    CallByName(sender, sptype2(1385608), CallType.Method)
                    Exit Sub
                End If
            End If
            If docType2(16) = sptype2(1186813) Then
                If ctxtGenpermline2.Text.Trim <> "" AndAlso ctxtGenpermline1.Text.Trim.ToUpper = ctxtGenpermline2.Text.Trim.ToUpper Then
                    XtraMessageBox.Show(sptype2(1385619), sptype2(1385571))
                    ctxtGenpermline2.Text = ""
                    ctxtGenpermline2.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' On any exception the message goes to ErrorMsg. Cancel stays false unless a branch
            ' set it first, so the value is kept.
            ErrorMsg(ex, Nothing)
        End Try
    End Sub
#End Region

    Private Sub ctxtGenpermline3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGenpermline3.Validating
        Try
            If ptype2 = "" Then
                Exit Sub
            End If
            If J = 1 Or J = 3 Or J = 5 Or J = 7 Then
                If ctxtGenpermline2.Text.Trim <> "" Then
                    If ctxtGenpermline2.Text.Trim = ctxtGenpermline3.Text.Trim Then
                        Dim rval As DialogResult
                        rval = XtraMessageBox.Show(sptype2(1386198), sptype2(1386291))
                        ctxtGenpermline3.Text = ""
                        Exit Sub
                    End If
                End If
            End If

            Dim AddressValidate As String = ""
            Dim i As Integer = 0

            If docType2(16) = sptype2(1385718) Then
                If CallByName(CallByName(sender, sptype2(67369), CallType.Get), sptype2(1366179), CallType.Get) = "" Then Exit Sub
                If Not (CallByName(CallByName(sender, sptype2(67369), CallType.Get), sptype2(1366179), CallType.Get).ToString.Length > 7) Then
                    If CallByName(CallByName(sender, sptype2(67369), CallType.Get), sptype2(1366179), CallType.Get) = sptype2(70626) Then
                        Dim rval As DialogResult
                        rval = XtraMessageBox.Show(sptype2(1385727), sptype2(1385571))
                        e.Cancel = True
                        CallByName(sender, sptype2(1385608), CallType.Method)
                        Exit Sub
                    End If
                End If
                If CallByName(CallByName(sender, sptype2(67369), CallType.Get), sptype2(1366179), CallType.Get).ToString.Substring(0, 1) = sptype2(70626) Or CallByName(CallByName(sender, sptype2(67369), CallType.Get), sptype2(1366179), CallType.Get).ToString.Substring(0, 1) = sptype2(5403) Then
                    Dim rval As DialogResult
                    rval = XtraMessageBox.Show(sptype2(1385727), sptype2(1385571))
                    e.Cancel = True
                    CallByName(sender, sptype2(1385608), CallType.Method)
                    Exit Sub
                End If
                For k As Integer = 0 To CallByName(CallByName(sender, sptype2(67369), CallType.Get), sptype2(1366179), CallType.Get).ToString.Length - 1
                    If i >= 8 Then
                        Exit For
                    Else
                        AddressValidate = CallByName(CallByName(sender, sptype2(67369), CallType.Get), sptype2(1366179), CallType.Get).ToString.Substring(k, 1)
                        If AddressValidate = sptype2(70626) Or AddressValidate = sptype2(5403) Then
                            Continue For
                        Else
                            If AddressValidate < sptype2(1142727) Or AddressValidate > sptype2(1143016) Or AddressValidate >= sptype2(38878) Or AddressValidate <= sptype2(1233758) Then
                                i += 1
                            End If
                        End If
                    End If

                Next
                If i < 8 Then
                    Dim rval As DialogResult
                    rval = XtraMessageBox.Show(sptype2(1385727), sptype2(1385571))
                    e.Cancel = True
                    CallByName(sender, sptype2(1385608), CallType.Method)
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            ErrorMsg(ex, Nothing)
        End Try
    End Sub

    'Address 
    Private Sub ctxtGenpermpin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtGenpermpin.KeyDown

        ' Created before the Try so that the Finally disposes it on every path, including the
        ' early exit.
        Dim frmObj As New frmCommonSearch
        Try
            If ptype2 = "" Then
                Exit Sub
            End If
            If docType2(16) = sptype2(1186813) Then
                ' F2 opens the search only when the correspondence state value differs from one
                ' lookup string. State and city are passed to the dialog through scm and slocal,
                ' upper-cased.
                If UCase(Trim(leGencorrestate.EditValue.ToString)) <> sptype2(1248416) Then
                    If e.KeyCode = Keys.F2 Then
                        pcSearchString = sptype2(1206684)
                        scm = UCase(leGenpermstate.Text)
                        slocal = UCase(ctxtGenpermcity.Text)
                        frmObj.ShowDialog(Me)
                        ' Reset after the dialog closes so that later searches do not reuse this
                        ' mode.
                        pcSearchString = ""
                        If frmObj.pcSearchRetString <> "" Then
                            Dim strarray As String()
                            ' The returned string is split on a lookup separator, and only its
                            ' first field goes into the PIN box.
                            strarray = Split(frmObj.pcSearchRetString, sptype2(5304))
                            ctxtGenpermpin.Text = strarray(0).ToString
                        End If
                    End If
                End If
            Else
                If e.KeyCode = Keys.F2 Then
                    ' This branch does not reset pcSearchString after the dialog, and it trims the
                    ' first field before using it.
                    pcSearchString = sptype2(1205459)
                    Dim q As DialogResult = frmObj.ShowDialog(Me)
                    If frmObj.pcSearchRetString <> "" Then
                        Dim strarray As String()
                        strarray = Split(frmObj.pcSearchRetString, sptype2(5304))
                        ctxtGenpermpin.Text = strarray(0).ToString.Trim
                    End If
                ElseIf e.KeyCode = Keys.Space Then
                    ' Suppressing the key stops a space from reaching the PIN box.
                    e.SuppressKeyPress = True
                End If
            End If
        Catch ex As Exception
            ErrorMsg(ex, Nothing)
        Finally
            frmObj.Dispose()
        End Try
    End Sub

    Private Sub ctxtGenpermpin_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGenpermpin.Validating
        ' This check sits outside the Try, so nothing here can throw before it.
        If ptype2 = "" Then
            Exit Sub
        End If
        Dim X1 As String = ""
        Dim retstr As String = ""
        Try
            ' The trimmed PIN must be exactly 6 characters. Otherwise a message is shown and focus
            ' is requested, but Cancel is not set.
            If ctxtGenpermpin.Text.Trim.ToString.Length <> 6 Then
                Dim q As DialogResult = XtraMessageBox.Show(sptype2(3804196), sptype2(1386589))
                ctxtGenpermpin.Focus()
                Exit Sub
            End If

            If docType2(16) = sptype2(1186813) Then
                ' The request uses code 29 with the permanent state, the PIN and the login branch.
                ' The branch is also converted with CInt for GetRecord, so a non-numeric branch
                ' ends in the Catch.
                X1 = ccm.getInstitutionalClientMast(cmempcode, 29, "", "", "", "", "", leGenpermstate.Text.Trim, ctxtGenpermpin.Text.Trim, "", "", "", "", gstrLoginBranch)
                retstr = ctrlval.GetRecord(X1, CInt(gstrLoginBranch))
                ' An empty result only shows a message; the PIN stays as typed.
                If retstr = "" Then
                    Dim q As DialogResult = XtraMessageBox.Show(sptype2(1386516), sptype2(1386589))
                End If
            End If
        Catch ex As Exception
            ErrorMsg(ex, Nothing)
        End Try
    End Sub

End Class

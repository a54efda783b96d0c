Option Compare Text
Imports LdSchil
Imports System.Data.OleDb
Imports DevExpress.Utils.About
Imports System
Imports System.Runtime.InteropServices
Imports DevExpress.XtraEditors
Imports System.Runtime.CompilerServices
Imports DevExpress.XtraEditors.Mask.Design
Imports System.ComponentModel
Imports reference = System.Runtime.InteropServices
Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtGenpermline1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGenpermline1.Validating
        Dim sf As String
        Dim sg As String = String.Empty
        Try
            ' When glset is empty the handler returns before copying anything, so the mirrored
            ' CDSL and NSDL fields keep their old text.
            If CEULA.glset = "" Then
                Exit Sub
            Else
                ' The CDSL permanent address is overwritten only while the same-as-correspondence
                ' flag is unchecked. When it is checked, that field is left untouched.
                If CEULA.loUsrCDSLDetails.chksameascorreaddrflag.CheckState = CheckState.Unchecked Then
                    CEULA.loUsrCDSLDetails.ctxtcdslpermanentaddr1.Text = ctxtGenpermline1.Text
                End If
                'copy to address 1 for nsdl
                If ((CEULA.leAcType.EditValue = 4) Or (CEULA.leAcType.EditValue = 5) Or (CEULA.leAcType.EditValue = 6) Or (CEULA.leAcType.EditValue = 7)) Then
                    CEULA.loUsrNSDLDetails.ctxtnsdladdress1.Text = ctxtGenpermline1.Text
                End If
                'end
                sf = String.Empty
                ' Both of these gArrGenInfo(16) values share the same character-count rule with a
                ' threshold of five.
                If gArrGenInfo(16) = "1383428" Or gArrGenInfo(16) = "1186813" Then
                    ' Empty text passes. Because Exit Sub leaves the whole handler, it also skips
                    ' the line-2 and holder-name checks below.
                    If sender.Text.Trim = "" Then
                        Exit Sub
                    Else
                        If Not (sender.Text.Trim.ToString.Length > 5) Then
                            If sender.Text.Trim = "70626" Then
                                XtraMessageBox.Show("Please enter a valid permanent address line 1.", "Information")
                                ' Setting e.Cancel keeps focus in the control until the text is
                                ' changed and validation passes.
                                e.Cancel = True
                                sender.Focus()
                                Exit Sub
                            End If
                        End If
                        If sender.Text.Trim.ToString.Substring(0, 1) = "70626" Or sender.Text.Trim.ToString.Substring(0, 1) = "5403" Then
                            Dim result As DialogResult = XtraMessageBox.Show("Please enter a valid permanent address line 1.", "Information")
                            e.Cancel = True
                            sender.Focus()
                            Exit Sub
                        Else
                            ' iddd counts characters that pass both tests and stops scanning once
                            ' it reaches five. For example, a 4-character entry can count at most
                            ' 4, so it is always rejected here.
                            Dim iddd As Integer = 0
                            For strr As Integer = 0 To sender.Text.Trim.ToString.Length - 1
                                If iddd >= 5 Then
                                    Exit For
                                End If
                                sf = sender.Text.Trim.ToString.Substring(strr, 1)
                                If sf <> "70626" And sf <> "5403" Then
                                    ' With Option Compare Text these ordering comparisons ignore
                                    ' case.
                                    If sf < "1142727" Or sf > "1143016" Or sf >= "38878" Or sf <= "1233758" Then
                                        iddd = iddd + 1
                                    End If
                                End If
                            Next
                            If iddd < 5 Then
                                XtraMessageBox.Show("Please enter a valid permanent address line 1.", "Information")
                                e.Cancel = True
                                sender.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                    ' This rejection shows the message and sets e.Cancel.
                    If IsNumeric(sender.EditValue.ToString.Trim.Replace("5403", "")) Then
                        XtraMessageBox.Show("Please enter a valid permanent address line 1.", "Information")
                        e.Cancel = True
                        sender.Focus()
                        Exit Sub
                    End If
                End If
                'end
                If gArrGenInfo(16) = "1186813" Then
                    If ctxtGenpermline1.Text.Trim.ToUpper = ctxtGenpermline2.Text.Trim.ToUpper Then
                        XtraMessageBox.Show("Permanent address line 1 and line 2 cannot be the same.", "Information")
                        ctxtGenpermline1.Text = ""
                        ctxtGenpermline1.Focus()
                        Exit Sub
                    End If
                End If
                'end

                If gArrGenInfo(16) = "1385718" Then
                    If sender.Text.Trim = "" Then
                        Exit Sub
                    Else
                        If Not (sender.Text.Trim.ToString.Length > 7) Then
                            If sender.Text.Trim = "70626" Then
                                XtraMessageBox.Show("Please enter a valid permanent address line 1 of at least 8 characters.", "Information")
                                e.Cancel = True
                                sender.Focus()
                                Exit Sub
                            End If
                        End If
                        If sender.Text.Trim.ToString.Substring(0, 1) = "70626" Or sender.Text.Trim.ToString.Substring(0, 1) = "5403" Then
                            Dim result As DialogResult = XtraMessageBox.Show("Please enter a valid permanent address line 1 of at least 8 characters.", "Information")
                            e.Cancel = True
                            sender.Focus()
                            Exit Sub
                        Else
                            ' Scanning stops at eight counted characters. For example, a
                            ' 7-character entry counts at most 7 and is rejected.
                            Dim iddd As Integer = 0
                            For strfr As Integer = 0 To sender.Text.Trim.ToString.Length - 1
                                If iddd >= 8 Then
                                    Exit For
                                End If
                                sf = sender.Text.Trim.ToString.Substring(strfr, 1)
                                If sf <> "70626" And sf <> "5403" Then
                                    If sf < "1142727" Or sf > "1143016" Or sf >= "38878" Or sf <= "1233758" Then
                                        iddd = iddd + 1
                                    End If
                                End If
                            Next
                            If iddd < 8 Then
                                Dim result As DialogResult = XtraMessageBox.Show("Please enter a valid permanent address line 1 of at least 8 characters.", "Information")
                                e.Cancel = True
                                sender.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                'To check the for Holder name in Permanent Address1
                If ctxtGenfirstname.Text <> "" Then
                    ' sg becomes the full name, with non-empty middle and last names appended
                    ' after a separator literal. The check below only uses it when the first name
                    ' is present, so sg never starts with the separator there.
                    sg = ctxtGenfirstname.Text
                End If
                If ctxtGenmiddlename.Text <> "" Then
                    sg = sg & "5403" & ctxtGenmiddlename.Text
                End If
                If ctxtGenlastname.Text <> "" Then
                    sg = sg & "5403" & ctxtGenlastname.Text
                End If
                If ctxtGenfirstname.Text <> "" Then
                    ' String.Contains compares ordinally and ignores Option Compare Text, so the
                    ' name match is case-sensitive. The = comparison on the permanent line is
                    ' not.
                    If ctxtGenpermline1.Text.Contains(sg) Or ctxtGenpermline1.Text = ctxtGenfirstname.Text Then
                        Dim result As DialogResult = XtraMessageBox.Show("Permanent address line 1 cannot contain the holder name.", "Information")
                        ctxtGenpermline1.Focus()
                        Exit Sub
                    End If
                End If
                'End

            End If
        Catch ex As Exception
            ' Any exception, such as a late-bound member missing on sender or a bad gArrGenInfo
            ' index, is passed to wpbtnexception. e.Cancel keeps whatever value it had before the
            ' throw.
            wpbtnexception(ex, Nothing)
        End Try
    End Sub

End Class

' Validating handlers for the permanent and correspondence address fields of the address change
' form; each does nothing while PassString is empty. The two city checks build a CITY_CODE WHERE
' clause, rewrite it through CommonCryptoEngine.EncryptSql when gsCompany is gcOPTCIRCLE, and
' clear the field when objValidate.GetRecord returns an empty string. The line3 checks depend on
' btnFlag, and the line1 check depends on gCompanyParams(16). Option Compare Text makes the string
' comparisons below case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System
Imports System.Math
Imports System.ComponentModel
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid.Views.Card
Imports CCMService.Common

Partial Public Class frmAddressChangeMaster : Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Used by both city handlers to look up the built WHERE clause for gsCompany.
    ''' </summary>
    Dim objValidate As clsValidate
    ''' <summary>
    ''' An empty value turns off every handler in this file.
    ''' </summary>
    Dim PassString As String
    Dim btnFlag As Integer

    Private Sub ctxtGenpermcity_Validating(sender As Object, e As CancelEventArgs) Handles ctxtGenpermcity.Validating
        If PassString = "" Then Exit Sub
        Try
            Dim s_Where As String = ""
            Dim ds_str As String = ""

            'Checking Permanent city 
            s_Where = s_Where + " CITY_CODE"
            ' Quotes are doubled so the code stays one SQL literal: " O'NEIL " becomes
            ' CITY_CODE='O''NEIL'.
            s_Where = s_Where & "='" & ctxtGenpermcity.Text.Trim.Replace("'", "''") & "'"
            If gsCompany = gcOPTCIRCLE Then
                ' Rnd returns a Single in [0, 1), which is appended as a ROWID bound before the
                ' clause is logged, passed through EncryptSql with "1=1" and logged again.
                rnd_id = Rnd()
                s_Where = s_Where + " and ROWID> " & rnd_id
                Logger.WriteLog(LogCategory.Debug, "s_Where - " & s_Where)
                s_Where = CommonCryptoEngine.EncryptSql(s_Where, "1=1")
                Logger.WriteLog(LogCategory.Debug, "NEctxtGenStateCoCode.text - " & s_Where)
            End If
            ds_str = objValidate.GetRecord(s_Where, gsCompany)
            ' An empty result counts as not found. The field is cleared but e.Cancel is left
            ' unset, so focus can still leave the control.
            If ds_str = "" Then
                Dim result As DialogResult = XtraMessageBox.Show("State or City Code Does not Exists:", "State And City")
                ctxtGenpermcity.Text = ""
                Exit Sub
            End If


        Catch ex As Exception
            ' Exceptions are only logged, and the field then passes validation.
            WriteExceptionLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup as the permanent city handler, applied to the correspondence city.
    ''' </summary>
    Private Sub ctxtGencorrecity_Validating(sender As Object, e As CancelEventArgs) Handles ctxtGencorrecity.Validating
        Try
            If PassString = "" Then Exit Sub

            Dim s_Where As String = ""
            Dim result_Str As String = ""
            s_Where = s_Where + " CITY_CODE"
            s_Where = s_Where & "='" & ctxtGencorrecity.Text.Trim.Replace("'", "''") & "'"

            If gsCompany = gcOPTCIRCLE Then
                rnd_id = Rnd()
                s_Where = s_Where + " and ROWID> " & rnd_id
                Logger.WriteLog(LogCategory.Debug, "s_Where - " & s_Where)
                s_Where = CommonCryptoEngine.EncryptSql(s_Where, "1=1")
                Logger.WriteLog(LogCategory.Debug, "NEctxtGenStateCoCode.text - " & s_Where)
            End If

            result_Str = objValidate.GetRecord(s_Where, gsCompany)
            If result_Str = "" Then
                Dim result As DialogResult = XtraMessageBox.Show("State or City Code Does not Exists:", "State And City")
                ctxtGencorrecity.Text = ""

                Exit Sub
            End If
        Catch ex As Exception
            WriteExceptionLog(ex, Nothing)
        End Try

    End Sub

    Private Sub ctxtGencorreline3_Validating(sender As Object, e As CancelEventArgs) Handles ctxtGencorreline3.Validating
        If PassString = "" Then Exit Sub
        ' Only btnFlag values 1, 3, 5 and 7 trigger the check. Any other value accepts line3
        ' unchecked.
        If btnFlag = 1 Or
           btnFlag = 3 Or
           btnFlag = 5 Or
           btnFlag = 7 Then

            ' The comparison ignores case, so "MG Road" equals "mg road". Two blank lines also
            ' count as equal.
            If ctxtGencorreline2.Text.Trim() = ctxtGencorreline3.Text.Trim() Then
                Dim result As DialogResult = XtraMessageBox.Show("Please Enter Different Value in line2,line3", "Hi")
                ctxtGencorreline3.Text = ""
                Exit Sub
            End If
        End If
    End Sub

    Private Sub ctxtGenpermline3_Validating(sender As Object, e As CancelEventArgs) Handles ctxtGenpermline3.Validating
        Try
            If PassString = "" Then Exit Sub
            ' Same rule as the correspondence line3 handler, applied to the permanent lines.
            If btnFlag = 1 Or btnFlag = 3 Or btnFlag = 5 Or btnFlag = 7 Then
                If ctxtGenpermline2.Text.Trim() = ctxtGenpermline3.Text.Trim() Then
                    Dim result As DialogResult = XtraMessageBox.Show("Line2,Line3 adress Cannot be same please enter different value", "Hi")
                    ctxtGenpermline3.Text = ""
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            WriteExceptionLog(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtGenpermline1_Validating(sender As Object, e As CancelEventArgs) Handles ctxtGenpermline1.Validating
        Try
            If PassString = "" Then Exit Sub
            Dim s As String = ""
            ' The content check runs only when company parameter 16 is "Y". A blank line1 is
            ' accepted.
            If gCompanyParams(16) = "Y" Then
                If sender.Text.Trim = "" Then
                    Exit Sub
                End If
                If Not sender.Text.Trim.ToString.Length > 5 Then
                    If sender.Text.Trim = " " Then
                        Dim result As DialogResult = XtraMessageBox.Show("Blank space enterded in address", "Address")
                        ' Setting e.Cancel and refocusing keeps the user in line1 until the text
                        ' passes.
                        e.Cancel = True
                        sender.Focus()
                        Exit Sub
                    End If
                End If
                ' After Trim, this test can only match a leading hyphen, for example "-12 Main".
                If sender.Text.Trim.ToString.Substring(0, 1) = " " Or sender.Text.Trim.ToString.Substring(0, 1) = "-" Then
                    Dim result As DialogResult = XtraMessageBox.Show("Blank space enterded in address", "Address")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                ' Counts characters other than space and hyphen and stops at five. The comparison
                ' on the next line admits every such character, digits and punctuation included.
                Dim n As Integer = 0
                For i As Integer = 0 To sender.Text.Trim.ToString.Length - 1
                    If n < 5 Then
                        s = sender.Text.Trim.ToString.Substring(i, 1)
                        If s <> " " And s <> "-" Then
                            If s < "a" Or s > "z" Or s >= "0" Or s <= "9" Then
                                n = n + 1
                            End If
                        End If
                    Else
                        Exit For
                    End If
                Next i
                ' Fewer than five counted characters rejects the text. "A-1 B" counts 3 and is
                ' rejected, while "12 ABC" reaches 5 and is accepted.
                If n < 5 Then
                    XtraMessageBox.Show("Blank space enterded in address", "Address")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' An exception is logged without cancelling, so the text is accepted.
            WriteExceptionLog(ex, Nothing)
        End Try
    End Sub

End Class

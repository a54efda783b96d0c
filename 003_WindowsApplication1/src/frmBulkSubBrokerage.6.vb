' Manages the client-code and brokerage-rate rows of a bulk sub-brokerage form, where each row is
' numbered 1 to 4. Validating a row's client code either unlocks its jobbing, options, futures,
' delivery and SLBM rate boxes or zeroes and locks them. Validating a jobbing rate copies it into
' the sibling rates still at zero. F2 on a client-code box opens a search over delivery contracts
' for the selected party and writes the chosen code back into that box. Each handler reports
' exceptions through jerrclass.ErrorReport instead of letting them escape the event. Option
' Compare Text makes the string tests below, such as the "ORACLE" check, case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmBulkSubBrokerage
    ''' <summary>
    ''' Row 2's code box decides whether its rate boxes can be edited. A non-empty code enables them
    ''' and moves focus to jobbing, so entry continues there. An empty code resets every rate to 0
    ''' before disabling the boxes, so stale rates are not left behind for a row with no client.
    ''' </summary>
    Private Sub ctxtsubcode2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtsubcode2.Validated
        Try
            If sender.Text <> "" Then
                ntxtjobbing2.Enabled = True
                ntxtoptions2.Enabled = True
                ntxtfutures2.Enabled = True
                ntxtdelivery2.Enabled = True
                ntxtslbm2.Enabled = True
                ctxtvolbrokerage1.Enabled = True
                ntxtjobbing2.Focus()
            Else
                ' Assigning the numeric 0 to Text relies on VB's implicit conversion, which stores
                ' the string "0".
                ntxtjobbing2.Text = 0
                ntxtoptions2.Text = 0
                ntxtfutures2.Text = 0
                ntxtdelivery2.Text = 0
                ntxtslbm2.Text = 0
                ntxtslbm2.Enabled = False
                ntxtjobbing2.Enabled = False
                ntxtoptions2.Enabled = False
                ntxtfutures2.Enabled = False
                ntxtdelivery2.Enabled = False
                ctxtvolbrokerage1.Enabled = False
            End If
        Catch ex As Exception
            Call jerrclass.ErrorReport(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Row 3 follows the same enable-or-reset pattern as row 2, using the row 3 boxes and
    ''' ctxtvolbrokerage2.
    ''' </summary>
    Private Sub ctxtsubcode3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldsubcode3.Validated
        Try
            If sender.Text <> "" Then
                ntxtjobbing3.Enabled = True
                ntxtoptions3.Enabled = True
                ntxtfutures3.Enabled = True
                ntxtdelivery3.Enabled = True
                ctxtvolbrokerage2.Enabled = True
                ntxtslbm3.Enabled = True
                ntxtjobbing3.Focus()
            Else
                ntxtjobbing3.Text = 0
                ntxtoptions3.Text = 0
                ntxtfutures3.Text = 0
                ntxtdelivery3.Text = 0
                ntxtslbm3.Text = 0
                ntxtslbm3.Enabled = False
                ntxtjobbing3.Enabled = False
                ntxtoptions3.Enabled = False
                ntxtfutures3.Enabled = False
                ntxtdelivery3.Enabled = False
                ctxtvolbrokerage2.Enabled = False
            End If
        Catch ex As Exception
            Call jerrclass.ErrorReport(ex, Nothing)
        End Try
    End Sub
 
    ''' <summary>
    ''' F2 opens a lookup for the row 3 and row 4 code boxes, and sender is whichever box raised the
    ''' key. Any other key passes through untouched.
    ''' </summary>
    Private Sub ctxtsubcode4_keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ctxtldsubcode4.KeyDown, ctxtldsubcode3.KeyDown
        Try
            Dim SearchSQL As String = ""
            Dim aArray() As String
            Dim querystr As String = ""
            Dim aarr() As String
            If e.KeyCode = Keys.F2 Then

                querystr = ""

                querystr = "SELECT PARTYNAME," & vbCrLf
                querystr = querystr & "LDSUBCODE," & vbCrLf
                querystr = querystr & "LDSUBNAME," & vbCrLf
                querystr = querystr & "TRADECODE," & vbCrLf
                querystr = querystr & "GROUPCALC," & vbCrLf
                querystr = querystr & "TRADENAME," & vbCrLf
                querystr = querystr & "FNAME," & vbCrLf
                querystr = querystr & "FORMULA," & vbCrLf
                querystr = querystr & "GRPTRADE," & vbCrLf
                querystr = querystr & "LGRPCODE, " & vbCrLf
                querystr = querystr & "TRADEDATE, " & vbCrLf
                querystr = querystr & "INSTNAME " & vbCrLf
                querystr = querystr & "FROM   VW_DELIVERYCONTRACT  " & vbCrLf
                ' The party code comes from the leldfirmname editor, and single quotes are doubled
                ' so the value stays inside the SQL literal. Example: O'NEIL becomes O''NEIL.
                querystr = querystr & "WHERE  PARTYCODE = '" & leldfirmname.EditValue.ToString.Trim.Replace("'", "''") & "' " & vbCrLf
                querystr = querystr & " ORDER BY TRADECODE,ldsubcode "
                ' On Oracle, a random token is stored in the shared pubSqlToken and appended after
                ' a pipe. The query is then encrypted, with debug logs before and after.
                If pubServerType = "ORACLE" Then
                    pubSqlToken = CStr(Rnd())
                    querystr = querystr & "|" & pubSqlToken

                    Logger.WriteLog(LogCategory.Debug, "Before Encrypt SQL:" & querystr)

                    querystr = CommonCryptoEngine.EncryptSql(querystr, "<SQL_ENCRYPT_KEY>")

                    Logger.WriteLog(LogCategory.Debug, "After Encrypt SQL:" & querystr)
                End If
                ' After DecryptSql, splitting on "|" and taking element 0 keeps only the text
                ' before the first pipe. This drops the appended token when the decrypted text
                ' carries it.
                If pubServerType = "ORACLE" Then
                    querystr = CommonCryptoEngine.DecryptSql(querystr, "<SQL_DECRYPT_KEY>")
                    aarr = Split(querystr, "|")
                    querystr = aarr(0)

                End If
                Using search As New frmCommonSearch
                With search
                    ' The shared pubSearchValue is cleared before the dialog opens, so a value
                    ' left from an earlier search is not read as this one's result.
                    pubSearchValue = ""
                    .pcSearchFormCap = "Group Code List"
                    .StartPosition = FormStartPosition.CenterParent
                    ' The pipe-separated field list sets the column order that the dialog's return
                    ' string is split on below.
                    .SearchFiledsList = "PARTYNAME|LDSUBCODE|LDSUBNAME| TRADECODE| GROUPCALC| TRADENAME| FNAME| FORMULA| GRPTRADE| LGRPCODE| TRADEDATE|INSTNAME"
                    .SearchSQL = querystr
                    Dim searchText As String = .ctxtSreachText.Text.ToUpper
                    .OrderBy = "TESTENTRYRECDT"
                    Dim val As DialogResult = .ShowDialog()

                    ' A blank ResultList, for example when the dialog is closed without a pick,
                    ' leaves the code box unchanged.
                    If .ResultList.Trim = "" Then
                        Exit Sub
                    End If

                    aArray = Split(search.pcSearchRetString, "|")

                    ' Index 1 matches LDSUBCODE's place as the second entry in the field list.
                    ' This sub-code becomes the box's EditValue, which in turn drives that box's
                    ' Validated handler.
                    sender.EditValue = aArray(1).ToString()
                End With
                End Using

            End If

        Catch ex As Exception
            Call jerrclass.ErrorReport(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Row 4 follows the same enable-or-reset pattern, using ctxtvolbrokerage4. Its inner handler
    ''' reports errors from the body, and the outer handler covers anything raised while reporting.
    ''' </summary>
    Private Sub ctxtsubcode4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtldsubcode4.Validated
        Try
            Try
                If sender.Text <> "" Then
                    ntxtjobbing4.Enabled = True
                    ntxtoptions4.Enabled = True
                    ntxtfutures4.Enabled = True
                    ntxtdelivery4.Enabled = True
                    ctxtvolbrokerage4.Enabled = True
                    ntxtslbm4.Enabled = True
                    ntxtjobbing4.Focus()
                Else
                    ntxtjobbing4.Text = 0
                    ntxtoptions4.Text = 0
                    ntxtfutures4.Text = 0
                    ntxtdelivery4.Text = 0
                    ntxtslbm4.Text = 0
                    ntxtslbm4.Enabled = False
                    ntxtjobbing4.Enabled = False
                    ctxtvolbrokerage4.Enabled = False
                    ntxtoptions4.Enabled = False
                    ntxtfutures4.Enabled = False
                    ntxtdelivery4.Enabled = False
                End If
            Catch ex As Exception
                Call jerrclass.ErrorReport(ex, Nothing)
            End Try
        Catch ex As Exception
            Call jerrclass.ErrorReport(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Row 1's jobbing rate fills in the other four rates when they have not been set. Val returns
    ''' 0 for blank or non-numeric text, so those fields count as unset. Example: jobbing "0.05"
    ''' with delivery "" and options "0.10" sets delivery to "0.05" and leaves options at "0.10".
    ''' The unit labels are then set to "%".
    ''' </summary>
    Private Sub ntxtjobbing1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ntxtjobbing1.Validated
        Try
            ' An empty jobbing box leaves the sibling rates and labels as they are.
            If sender.Text = "" Then Exit Sub
            If ntxtjobbing1.Text <> "" Then
                If Val(ntxtdelivery1.Text.Trim) = 0 Then ntxtdelivery1.Text = ntxtjobbing1.Text
                If Val(ntxtoptions1.Text.Trim) = 0 Then ntxtoptions1.Text = ntxtjobbing1.Text
                If Val(ntxtfutures1.Text.Trim) = 0 Then ntxtfutures1.Text = ntxtjobbing1.Text
                If Val(ntxtslbm1.Text.Trim) = 0 Then ntxtslbm1.Text = ntxtjobbing1.Text
                lejobbing1per.Text = "%"
                leoptions1per.Text = "%"
                lefutures1per.Text = "%"
                ledelivery1per.Text = "%"
                leslbm1per.Text = "%"
            End If
        Catch ex As Exception
            Call jerrclass.ErrorReport(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Row 2 applies the same default-copy rule, overwriting only the rates that Val reads as 0.
    ''' </summary>
    Private Sub ntxtjobbing2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ntxtjobbing2.Validated
        Try
            If sender.Text = "" Then Exit Sub
            If ntxtjobbing2.Text <> "" Then
                If Val(ntxtdelivery2.Text.Trim) = 0 Then ntxtdelivery2.Text = ntxtjobbing2.Text
                If Val(ntxtoptions2.Text.Trim) = 0 Then ntxtoptions2.Text = ntxtjobbing2.Text
                If Val(ntxtfutures2.Text.Trim) = 0 Then ntxtfutures2.Text = ntxtjobbing2.Text
                If Val(ntxtslbm2.Text.Trim) = 0 Then ntxtslbm2.Text = ntxtjobbing2.Text
                lejobbing2per.Text = "%"
                leoptions2per.Text = "%"
                lefutures2per.Text = "%"
                ledelivery2per.Text = "%"
                leslbm2per.Text = "%"
            End If
        Catch ex As Exception
            Call jerrclass.ErrorReport(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Row 3 applies the same default-copy rule to its own boxes and labels.
    ''' </summary>
    Private Sub ntxtjobbing3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ntxtjobbing3.Validated
        Try
            If sender.Text = "" Then Exit Sub
            If ntxtjobbing3.Text <> "" Then
                If Val(ntxtdelivery3.Text.Trim) = 0 Then ntxtdelivery3.Text = ntxtjobbing3.Text
                If Val(ntxtoptions3.Text.Trim) = 0 Then ntxtoptions3.Text = ntxtjobbing3.Text
                If Val(ntxtfutures3.Text.Trim) = 0 Then ntxtfutures3.Text = ntxtjobbing3.Text
                If Val(ntxtslbm3.Text.Trim) = 0 Then ntxtslbm3.Text = ntxtjobbing3.Text

                lejobbing3per.Text = "%"
                leoptions3per.Text = "%"
                lefutures3per.Text = "%"
                ledelivery3per.Text = "%"
                leslbm3per.Text = "%"

            End If
        Catch ex As Exception
            Call jerrclass.ErrorReport(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Row 4 applies the same default-copy rule. A rate entered beforehand as a non-zero value is
    ''' never replaced.
    ''' </summary>
    Private Sub ntxtjobbing4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ntxtjobbing4.Validated
        Try
            If sender.Text = "" Then Exit Sub
            If ntxtjobbing4.Text <> "" Then
                If Val(ntxtdelivery4.Text.Trim) = 0 Then ntxtdelivery4.Text = ntxtjobbing4.Text
                If Val(ntxtoptions4.Text.Trim) = 0 Then ntxtoptions4.Text = ntxtjobbing4.Text
                If Val(ntxtfutures4.Text.Trim) = 0 Then ntxtfutures4.Text = ntxtjobbing4.Text
                If Val(ntxtslbm4.Text.Trim) = 0 Then ntxtslbm4.Text = ntxtjobbing4.Text
                lejobbing4per.Text = "%"
                leoptions4per.Text = "%"
                lefutures4per.Text = "%"
                ledelivery4per.Text = "%"
                leslbm4per.Text = "%"
            End If
        Catch ex As Exception
            Call jerrclass.ErrorReport(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Each row 1 rate box is guarded by ctxtsubcode1. With no client code, the user is warned, the
    ''' typed rate is cleared and focus returns to the code box. e.Cancel is not set, so the focus
    ''' change comes from the explicit Focus call.
    ''' </summary>
    Private Sub ntxtjobbing_valdating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtoptions1.Validating, ntxtfutures1.Validating, ntxtdelivery1.Validating, ntxtjobbing1.Validating, ntxtslbm1.Validating
        Try
            If ctxtsubcode1.Text.Trim = "" Then
                Dim dr As DialogResult = XtraMessageBox.Show("Please Select Clients...", "lERR")
                sender.Text = ""
                ctxtsubcode1.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            Call jerrclass.ErrorReport(ex, Nothing)
        End Try
    End Sub

End Class

' Provides the lookups and checks for a bulk sub-broker brokerage entry form. Pressing F2 in a
' family-code or sub-broker-code box opens the common search dialog with a query limited to the
' chosen branch and firm, and the picked code is written back into the box that raised the key.
' Validation handlers query the broker table for the family codes, enable or zero the first row's
' rate boxes, and check sub-broker codes through validatecontrol. In "HR" mode each query gets "+"
' and a random suffix and passes through the crypto engine first. Option Compare Text makes string
' comparisons in this file ignore case, so "all" matches "ALL".
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmBulkSubBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Read by both family-code Validated handlers: when True, an empty family-code box is left
    ''' without the warning or the focus move.
    ''' </summary>
    Private exitunload As Boolean

    ''' <summary>
    ''' Shared by the From and To boxes, so sender is whichever box got F2 and receives the chosen
    ''' code; any other key does nothing beyond creating and disposing the dialog.
    ''' </summary>
    Private Sub ctxtFamilyCodeFrom_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtFamilyCodeTo.KeyDown, ctxtFamilyCodeFrom.KeyDown
        Dim search As frmCommonSearch = Nothing
        Try
            '*********************************************************************************************
            '*  Purpose: Search Family code for entry
            '*********************************************************************************************
            GC.Collect()
            search = New frmCommonSearch
            Dim wsplit As String = ""
            Dim swrdar() As String
            Dim strsql1 As String = ""

            If e.KeyCode = Keys.F2 Then
                strsql1 = ""
                strsql1 = strsql1 & "SELECT TRIM(A.FAMILY_CODE) AS FAMILY_CODE,TRIM(A.CLI_NAME) AS CLI_NAME,B.sub_code "
                ' The join ties each client to its broker-table row by branch and trimmed name,
                ' and only rows tagged TAG_SB='Y' with remark C or N and a family code other than
                ' '*' are offered.
                strsql1 = strsql1 & " FROM KNOWYOURCLIENT A,BROKERTABLE B WHERE A.BRANCH_CD=B.BRANCH_CD AND TRIM(A.CLI_NAME)=TRIM(B.SUB_NAME) AND A.REMARK in ('C','N') AND A.FAMILY_CODE !='*' and TAG_SB='Y' AND A.BRANCH_CD='" & ccboBranch.Text.Replace("'", "''") & "'"
                ' The firm edit value is a prefix filter: "AB" gives LIKE 'AB%'. Doubling
                ' apostrophes keeps a value such as O'Neil inside the literal as O''Neil.
                strsql1 &= " and a.FAMILY_CODE like '" & Replace("" & Me.leldfirmname.EditValue, "'", "''") & "%'"

                ' Appends "+" and a random number before encrypting, so the same query yields
                ' different encrypted text each time.
                If pSqlMode = "HR" Then
                    pSqlRandom = CStr(Rnd())
                    strsql1 = strsql1 & "+" & pSqlRandom
                    Logger.WriteLog(LogCategory.INFO, "HR pass2=" & strsql1)
                    strsql1 = CommonCryptoEngine.EncryptSql(strsql1, "<SQL_ENCRYPT_KEY>")
                    Logger.WriteLog(LogCategory.INFO, "EncryptPassword = " & strsql1)
                End If

                ' Decrypts again and keeps the text before the first "+", so the search dialog
                ' gets the plain query: "SELECT ...+0.70554" gives back "SELECT ...".
                If pSqlMode = "HR" Then
                    Dim swrdar1() As String
                    strsql1 = CommonCryptoEngine.DecryptSql(strsql1, "<SQL_DECRYPT_KEY>")
                    swrdar1 = Split(strsql1, "+")
                    strsql1 = "" & swrdar1(0) & ""
                End If

                With search
                    pSearchValue = ""
                    .pcSearchFormCap = "Family Code"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = "FAMILY_CODE ,CLI_NAME "
                    .SearchSQL = strsql1
                    Dim count1 As String = .ctxtSreachText.Text.ToUpper
                    .OrderBy = "FAMILY_CODE"
                    Dim dr As DialogResult = .ShowDialog()
                    ' An empty result means the user picked nothing, so the box keeps its value;
                    ' Exit Try still runs the Finally block.
                    If .ResultList.Trim = "" Then Exit Try

                    ' The return string is "|"-separated and its second field is the code, so it
                    ' must hold at least two fields or the index raises an error that goes to
                    ' ProcessErr.
                    swrdar = Split(search.pcSearchRetString, "|")

                    sender.EditValue = swrdar(1).ToString
                End With

            End If
        Catch ex As Exception
            ProcessErr(ex, Me)
        Finally
            ' Runs on every path, including an early exit or an error, so each F2 press releases
            ' its dialog.
            If search IsNot Nothing Then search.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Runs only when a firm is chosen. An empty From box warns and sends focus back to the branch
    ''' combo unless exitunload is set.
    ''' </summary>
    Private Sub ctxtFamilyCodeFrom_Validated(sender As Object, e As EventArgs) Handles ctxtFamilyCodeFrom.Validated
        Dim strsq2 As String = ""
        Dim dt2 As DataTable
        Dim strerrmsg2 As String = ""
        If Me.leldfirmname.EditValue = "" Then Exit Sub

        If ctxtFamilyCodeFrom.Text.Trim = "" Then
            If exitunload = True Then Exit Sub
            Dim dr As DialogResult = XtraMessageBox.Show("Entered firm name does not exist. Please Try Again.                                                                                  ", "" + Me.Text)
            Dim f As Boolean
            f = ccboBranch.Focus()
            Exit Sub
        End If
        Try
            strsq2 = ""
            strsq2 = strsq2 & "SELECT sub_code FROM BROKERTABLE "
            ' The inner MAX picks the alphabetically greatest SUB_NAME among rows matching family
            ' code, branch and firm. The outer query returns sub_code for every broker row with
            ' that name.
            strsq2 = strsq2 & " WHERE SUB_NAME IN (SELECT MAX(SUB_NAME) FROM BROKERTABLE WHERE FAMILY_CODE='" & ctxtFamilyCodeFrom.Text.Replace("'", "''") & "' AND BRANCH_CD='" & ccboBranch.Text.Replace("'", "''") & "' AND FIRMNAME='" & Me.leldfirmname.EditValue.ToString().Trim().Replace("'", "''") & "')"

            ' Unlike the search handlers, this query stays encrypted and goes to RunSelect along
            ' with pSqlMode.
            If pSqlMode = "HR" Then
                pSqlRandom = CStr(Rnd())
                strsq2 = strsq2 & "+" & pSqlRandom
                Logger.WriteLog(LogCategory.INFO, "HR pass2=" & strsq2)
                strsq2 = CommonCryptoEngine.EncryptSql(strsq2, "<SQL_ENCRYPT_KEY>")
                Logger.WriteLog(LogCategory.INFO, "EncryptPassword = " & strsq2)
            End If

            ' Runs against the first configured server with the session's database credentials.
            dt2 = RunSelect(strsq2, pDbUser, pDbPassword, pDbServers(0), strerrmsg2, pSqlMode)
            dt2 = Nothing
        Catch ex As Exception
            ProcessErr(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the From handler for the To box, with the same firm check, empty-box warning and
    ''' broker-table query.
    ''' </summary>
    Private Sub ctxtFamilyCodeTo_Validated(sender As Object, e As EventArgs) Handles ctxtFamilyCodeTo.Validated
        Dim strsq2 As String = ""
        Dim dt2 As DataTable
        Dim strerrmsg2 As String = ""
        If Me.leldfirmname.EditValue = "" Then Exit Sub

        If ctxtFamilyCodeTo.Text.Trim = "" Then
            If exitunload = True Then Exit Sub
            Dim dr As DialogResult = XtraMessageBox.Show("Entered firm name does not exist. Please Try Again.                                                                                  ", "" + Me.Text)
            Dim f As Boolean
            f = ccboBranch.Focus()
            Exit Sub
        End If
        Try
            strsq2 = ""
            strsq2 = strsq2 & "SELECT sub_code FROM BROKERTABLE "
            strsq2 = strsq2 & " WHERE SUB_NAME IN (SELECT MAX(SUB_NAME) FROM BROKERTABLE WHERE FAMILY_CODE='" & ctxtFamilyCodeTo.Text.Replace("'", "''") & "' AND BRANCH_CD='" & ccboBranch.Text.Replace("'", "''") & "' AND FIRMNAME='" & Me.leldfirmname.EditValue.ToString().Trim().Replace("'", "''") & "')"

            If pSqlMode = "HR" Then
                pSqlRandom = CStr(Rnd())
                strsq2 = strsq2 & "+" & pSqlRandom
                Logger.WriteLog(LogCategory.INFO, "HR pass2=" & strsq2)
                strsq2 = CommonCryptoEngine.EncryptSql(strsq2, "<SQL_ENCRYPT_KEY>")
                Logger.WriteLog(LogCategory.INFO, "EncryptPassword = " & strsq2)
            End If

            dt2 = RunSelect(strsq2, pDbUser, pDbPassword, pDbServers(0), strerrmsg2, pSqlMode)
            dt2 = Nothing
        Catch ex As Exception
            ProcessErr(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Shared by both sub-broker code boxes. The list combines KYC client codes with broker-table
    ''' entries whose ADD1 is 'NOT IN UCC' or empty, filtered afterwards by firm and branch.
    ''' </summary>
    Private Sub ctxtsubcode1_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtsubcode1.KeyDown, ctxtsubcode2.KeyDown
        Dim search As frmCommonSearch = Nothing
        Try
            search = New frmCommonSearch
            Dim wsplit As String = ""
            Dim swrdar() As String
            Dim strsql1 As String = ""

            If e.KeyCode = Keys.F2 Then
                strsql1 = ""
                ' The UNION is wrapped in a subquery so the firm, branch and code filters apply to
                ' both sources at once.
                strsql1 = "SELECT SUB_CODE,CLI_NAME FROM (SELECT sub_cd as SUB_CODE,CLI_NAME,FIRMNAME,BRANCH_CD from knowyourclient "
                strsql1 &= " Where REMARK in ('C','N') and FAMILY_CODE !='*' "
                strsql1 &= " UNION "
                strsql1 &= "SELECT SUB_CODE,SUB_NAME as CLI_NAME,FIRMNAME,BRANCH_CD FROM BROKERTABLE "
                strsql1 &= " Where ADD1 IN ('NOT IN UCC','')) "
                strsql1 = strsql1 & " Where FIRMNAME ='" & Me.leldfirmname.EditValue.ToString().Trim().Replace("'", "''") & "' "
                strsql1 = strsql1 & " AND BRANCH_CD='" & ccboBranch.Text.Replace("'", "''") & "'"
                ' The codes '*', '**' and '***' are the group codes that the Validating handler
                ' maps from ALL, RE ALL and EX ALL, so they are left out of the pick list.
                strsql1 &= " AND SUB_CODE !='*' "
                strsql1 &= " AND SUB_CODE !='**' "
                strsql1 &= " AND SUB_CODE !='***' "

                If pSqlMode = "HR" Then
                    pSqlRandom = CStr(Rnd())
                    strsql1 = strsql1 & "+" & pSqlRandom
                    Logger.WriteLog(LogCategory.INFO, "HR pass2=" & strsql1)
                    strsql1 = CommonCryptoEngine.EncryptSql(strsql1, "<SQL_ENCRYPT_KEY>")
                    Logger.WriteLog(LogCategory.INFO, "EncryptPassword = " & strsql1)
                End If

                If pSqlMode = "HR" Then
                    Dim swrdar1() As String
                    strsql1 = CommonCryptoEngine.DecryptSql(strsql1, "<SQL_DECRYPT_KEY>")
                    swrdar1 = Split(strsql1, "+")
                    strsql1 = "" & swrdar1(0) & ""
                End If

                With search
                    pSearchValue = ""
                    .pcSearchFormCap = "Sub-Brokers Code"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = "SUB_CODE,CLI_NAME"
                    .SearchSQL = strsql1
                    Dim count1 As String = .ctxtSreachText.Text.ToUpper
                    .OrderBy = "SUB_CODE"
                    Dim dr As DialogResult = .ShowDialog()
                    If .ResultList.Trim = "" Then Exit Try

                    swrdar = Split(search.pcSearchRetString, "|")

                    sender.EditValue = swrdar(1).ToString
                End With

            End If
        Catch ex As Exception
            ' Errors here are reported with no owner form, unlike the family-code search, which
            ' passes Me.
            ProcessErr(ex, Nothing)
        Finally
            If search IsNot Nothing Then search.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Handles only the first sub-broker box. A code enables that row's rate boxes and moves focus
    ''' to jobbing. A blank code zeroes and disables them, but the volume brokerage box is only
    ''' disabled and keeps its text.
    ''' </summary>
    Private Sub ctxtsubcode1_Validated(sender As Object, e As EventArgs) Handles ctxtsubcode1.Validated
        Try
            If sender.Text <> "" Then
                Me.ntxtjobbing1.Enabled = True
                Me.ntxtoptions1.Enabled = True
                Me.ntxtfutures1.Enabled = True
                Me.ntxtdelivery1.Enabled = True
                Me.ctxtvolbrokerage1.Enabled = True
                Me.ntxtslbm1.Enabled = True
                Dim dr As Boolean = Me.ntxtjobbing1.Focus()
            Else
                Me.ntxtjobbing1.Text = 0
                Me.ntxtslbm1.Text = 0
                Me.ntxtoptions1.Text = 0
                Me.ntxtfutures1.Text = 0
                Me.ntxtdelivery1.Text = 0
                Me.ntxtjobbing1.Enabled = False
                Me.ntxtslbm1.Enabled = False
                Me.ntxtoptions1.Enabled = False
                Me.ntxtfutures1.Enabled = False
                Me.ntxtdelivery1.Enabled = False
                Me.ctxtvolbrokerage1.Enabled = False
            End If
        Catch ex As Exception
            ProcessErr(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by four sub-broker boxes; a blank box passes with no check.
    ''' </summary>
    Private Sub ctxtsubcode1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldsubcode4.Validating, ctxtldsubcode3.Validating, ctxtsubcode1.Validating, ctxtsubcode2.Validating
        Try
            Dim valstr As String = ""
            If sender.Text.Trim = "" Then
                Exit Sub
            Else
                ' Maps the special edit values to an extra filter: ALL to code '*', RE ALL to
                ' '**', EX ALL to '***'. SB adds conditions against all three group codes, and any
                ' other value sends an empty filter.
                If sender.EditValue = "ALL" Then
                    valstr = "AND SUB_CODE='*'"
                ElseIf sender.EditValue = "RE ALL" Then
                    valstr = "AND SUB_CODE='**'"
                ElseIf sender.EditValue = "EX ALL" Then
                    valstr = "AND SUB_CODE='***'"
                ElseIf sender.EditValue = "SB" Then
                    valstr = "AND SUB_cD!='**' AND SUB_CODE!='***' AND SUB_CODE!='*'"
                End If
            End If

            ' A failed check sets e.Cancel, which keeps focus in the box until a valid code is
            ' entered.
            If validatecontrol("SubBroker", sender.Text, valstr, "") = False Then
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            ProcessErr(ex, Nothing)
        End Try
    End Sub


End Class

' Validates district master entries as the user leaves the code and name fields, and opens context
' help on F1. The mode in lc_Page_Function decides which checks run: code checks only while
' adding, name checks while adding or editing, and lb_skip_leave turns both off. The code check
' ends in DSTCodeExist, which queries idbidstmast. When token generation is on, it appends a
' random token clause and encrypts the SQL before running it. Option Compare Text makes the string
' comparisons here case-insensitive, including the mode tests and the help Tag cases.
Option Compare Text

Imports System.Security.Cryptography
Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class frmidbidstmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Form mode; only "ADD" and "EDIT" are tested here, and they match regardless of case.
    ''' </summary>
    Dim lc_Page_Function As String
    ''' <summary>
    ''' When True, both Leave handlers return at once without validating or moving focus.
    ''' </summary>
    Dim lb_skip_leave As Boolean

    ''' <summary>
    ''' On F1, picks a help topic by the sending control's Tag; a Tag with no matching case, or any
    ''' other key, does nothing. Failures go to ErrMsgBox rather than escaping the key event.
    ''' </summary>
    Private Sub ControlKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtDSTCode.KeyDown, ctxtDSTName.KeyDown, leCityMast.KeyDown, leRegionCode.KeyDown, leStateMast.KeyDown, ctxtAddress1.KeyDown, ctxtAddress2.KeyDown, ctxtAddress3.KeyDown, ctxtCountry.KeyDown, ctxtPinCode.KeyDown, ctxtPhonenumber.KeyDown, ctxtFaxnumber.KeyDown, ctxtContactPerson.KeyDown, ctxtMobileNumber.KeyDown, ctxtEmailID.KeyDown, chkSendSMS.KeyDown, leBranchCode.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Select Case sender.Tag
                    Case "TXT_DSTCODE" : Help.ShowHelp(Me, Application.StartupPath & gs_CCMHelppathname, HelpNavigator.TopicId, "66366")
                    Case "TXT_DSTNAME" : Help.ShowHelp(Me, Application.StartupPath & gs_CCMHelppathname, HelpNavigator.TopicId, "65694")
                    Case "LE_CITY_CODE" : Help.ShowHelp(Me, Application.StartupPath & gs_CCMHelppathname, HelpNavigator.TopicId, "65729")
                    Case "LE_STATE_CODE" : Help.ShowHelp(Me, Application.StartupPath & gs_CCMHelppathname, HelpNavigator.TopicId, "65738")
                    ' All three address lines share one topic.
                    Case "TXT_ADDRESSLINE1", "TXT_ADDRESSLINE2", "TXT_ADDRESSLINE3" : Help.ShowHelp(Me, Application.StartupPath & gs_CCMHelppathname, HelpNavigator.TopicId, "65703")
                    Case "TXT_COUNTRY" : Help.ShowHelp(Me, Application.StartupPath & gs_CCMHelppathname, HelpNavigator.TopicId, "66050")
                    Case "TXT_PINCODE" : Help.ShowHelp(Me, Application.StartupPath & gs_CCMHelppathname, HelpNavigator.TopicId, "66059")
                    Case "TXT_PHONE1" : Help.ShowHelp(Me, Application.StartupPath & gs_CCMHelppathname, HelpNavigator.TopicId, "65759")
                    Case "TXT_FAXNUMBER" : Help.ShowHelp(Me, Application.StartupPath & gs_CCMHelppathname, HelpNavigator.TopicId, "65750")
                    Case "TXT_CONTACTPERSON" : Help.ShowHelp(Me, Application.StartupPath & gs_CCMHelppathname, HelpNavigator.TopicId, "65967")
                    Case "TXT_MOBNO" : Help.ShowHelp(Me, Application.StartupPath & gs_CCMHelppathname, HelpNavigator.TopicId, "65984")
                    Case "TXT_EMAILID" : Help.ShowHelp(Me, Application.StartupPath & gs_CCMHelppathname, HelpNavigator.TopicId, "65999")
                    Case "CHK_SENDSMS" : Help.ShowHelp(Me, Application.StartupPath & gs_CCMHelppathname, HelpNavigator.TopicId, "66012")
                    Case "LE_BRANCH_CODE" : Help.ShowHelp(Me, Application.StartupPath & gs_CCMHelppathname, HelpNavigator.TopicId, "65775")
                    Case "LE_REGION_CODE" : Help.ShowHelp(Me, Application.StartupPath & gs_CCMHelppathname, HelpNavigator.TopicId, "65784")
                End Select
            End If
        Catch ex As Exception
            ErrMsgBox(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the checks in order, stops at the first failure and sends focus back to the code box.
    ''' DSTCodeExist shows its own message, so none is shown here for a duplicate.
    ''' </summary>
    Private Sub ctxtDSTCode_Leave(sender As Object, e As EventArgs) Handles ctxtDSTCode.Leave
        If lb_skip_leave Then
            Exit Sub
        End If
        If lc_Page_Function = "ADD" Then
            If ctxtDSTCode.Text.ToString().Trim() = "" Then
                Dim dialog As DialogResult = XtraMessageBox.Show("Please Enter District Code", "CCM" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDSTCode.Focus()
            ElseIf SpecialCharExist(ctxtDSTCode.Text) Then
                Dim dialog As DialogResult = XtraMessageBox.Show("District Code should not have special characters", "CCM" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDSTCode.Focus()
            ElseIf Not DSTCodeExist(ctxtDSTCode.Text) Then
                ctxtDSTCode.Focus()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns True only when no row matches, meaning the code is free. A query error, a missing
    ''' table or a match shows a message, refocuses the code box and returns False.
    ''' </summary>
    Public Function DSTCodeExist(ByVal cDSTCode As String) As Boolean
        Dim mytable As DataTable
        Dim lc_SQL As Object
        Dim ls_Error As String = ""
        lc_SQL = ""
        lc_SQL = lc_SQL & " select distinct dst_code from idbidstmast "
        ' Trims the code and doubles apostrophes, so a code like O'K becomes 'O''K' inside the
        ' literal.
        lc_SQL = lc_SQL & (" where dst_code='" & cDSTCode.Trim.Replace("'", "''") & "' ")
        ' With token generation on, a fresh token is appended as an OR clause. The plain SQL is
        ' logged, then encrypted and logged again, and the same flag is passed to f_FillTable.
        If ce_token_generate = "Y" Then
            _token = CStr(NextTokenValue())
            lc_SQL = lc_SQL & (" or _token_ = '" & _token & "' ")
            CCMService.Common.Logger.WriteLog(Category:=LogCategory.DebugInfo, Message:="lc_SQL " & lc_SQL)
            lc_SQL = CCMService.Common.CommonCryptoEngine.EncryptSql(SQL:=lc_SQL, salt:="SQL_SALT_PLACEHOLDER")
            CCMService.Common.Logger.WriteLog(Category:=LogCategory.DebugInfo, Message:="lc_SQL " & lc_SQL)
        End If
        mytable = f_FillTable(lc_SQL, ce_ConnectionStr, ce_DataSource, ce_DBParams(0), ls_Error, ce_token_generate)
        If ls_Error <> "" OrElse mytable Is Nothing Then
            Dim errDialog As DialogResult = XtraMessageBox.Show(ls_Error, "CCM" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.ctxtDSTCode.Focus()
            Return False
        End If
        If mytable.Rows.Count > 0 Then
            Dim dialog As DialogResult = XtraMessageBox.Show("District Name Already Exists", "CCM" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.ctxtDSTCode.Focus()
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Takes four random bytes, keeps the top 24 bits of the UInt32 and divides by 2^24, giving a
    ''' value in [0, 1). For example, 0x80000000 shifted right by 8 is 8388608, and 8388608 /
    ''' 16777216 = 0.5.
    ''' </summary>
    Private Shared Function NextTokenValue() As Single
        Dim buffer(3) As Byte
        Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
            rng.GetBytes(buffer)
        End Using
        Return CSng((BitConverter.ToUInt32(buffer, 0) >> 8) / 16777216.0R)
    End Function


    Private Sub ctxtDSTName_Leave(sender As Object, e As EventArgs) Handles ctxtDSTName.Leave
        If lb_skip_leave Then
            Exit Sub
        End If

        If (lc_Page_Function = "ADD") Or (lc_Page_Function = "EDIT") Then
            ' The empty test must come first, since Substring(0, 1) below would throw on an empty
            ' trimmed string.
            If ctxtDSTName.Text.Trim() = "" Then
                Dim dialog As DialogResult = XtraMessageBox.Show("Please Enter District Name", "CCM" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtDSTName.Focus()
            ElseIf (IsNumeric(ctxtDSTName.Text.Trim.Substring(0, 1))) Then
                Dim dialog As DialogResult = XtraMessageBox.Show("District Name cannot start with number", "CCM" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtDSTName.Focus()
            ElseIf SpecialCharExist(ctxtDSTName.Text) Then
                Dim dialog As DialogResult = XtraMessageBox.Show("District Name should not have special characters", "CCM" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtDSTName.Focus()
            End If

        End If
    End Sub
End Class

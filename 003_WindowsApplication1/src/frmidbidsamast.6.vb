' Validates the DSA master entry form as the user leaves the code and name boxes, and opens topics
' in the help file when F1 is pressed. The two Leave handlers read the shared fields strTransType
' and blnValid to decide whether to check at all. The code handler calls DSACodeExist, which
' queries CCM_CORP_M_DSA and shows its own error when the code is found. Option Compare Text makes
' every string comparison here case-insensitive, so "u" matches "U" and a Tag of "tag04" matches
' "TAG04".
Option Compare Text
Imports DevExpress.XtraEditors
Imports CCMService.Common
Partial Public Class frmidbidsamast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Transaction mode, compared here only with "U" and "A": the code check runs only for "U",
    ''' while the name check runs for either.
    ''' </summary>
    Private strTransType As String
    ''' <summary>
    ''' When True, both Leave handlers return at once and skip all validation.
    ''' </summary>
    Private blnValid As Boolean

    Private Sub frmidbidsamast_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtContactPerson.KeyDown, ctxtFaxnumber.KeyDown,
        ctxtPhonenumber.KeyDown, ctxtPinCode.KeyDown, ctxtCountry.KeyDown, ctxtAddress3.KeyDown, ctxtAddress2.KeyDown, ctxtAddress1.KeyDown,
        ctxtDSAName.KeyDown, ctxtDSACode.KeyDown, ctxtEmailID.KeyDown, ctxtMobileNumber.KeyDown, chkSendSMS.KeyDown, leRegionCode.KeyDown,
        leBranchCode.KeyDown, leCityMast.KeyDown, leStateMast.KeyDown

        Try
            If e.KeyCode = Keys.F1 Then
                ' Tag is read late-bound from the sending control. A tag that matches no case, or
                ' a control with no tag, does nothing. TAG05A, TAG05B and TAG05C all open the same
                ' topic.
                Select Case sender.Tag
                    Case "CODECRE"
                        Help.ShowHelp(Me, Application.StartupPath & "\LDCCMHELP.CHM", HelpNavigator.TopicId, "idhlmnu_dsacreginfo")
                    Case "DSA"
                        Help.ShowHelp(Me, Application.StartupPath & "\LDCCMHELP.CHM", HelpNavigator.TopicId, "idhlmnu_dsacontperson")
                    Case "ADD"
                        Help.ShowHelp(Me, Application.StartupPath & "\LDCCMHELP.CHM", HelpNavigator.TopicId, "idhlmnu_dsaaddress")
                    Case "TAG04"
                        Help.ShowHelp(Me, Application.StartupPath & "\LDCCMHELP.CHM", HelpNavigator.TopicId, "idhlmnu_topic04")
                    Case "TAG05A", "TAG05B", "TAG05C"
                        Help.ShowHelp(Me, Application.StartupPath & "\LDCCMHELP.CHM", HelpNavigator.TopicId, "idhlmnu_topic05")
                    Case "TAG06"
                        Help.ShowHelp(Me, Application.StartupPath & "\LDCCMHELP.CHM", HelpNavigator.TopicId, "idhlmnu_topic06")
                    Case "TAG07"
                        Help.ShowHelp(Me, Application.StartupPath & "\LDCCMHELP.CHM", HelpNavigator.TopicId, "idhlmnu_topic07")
                    Case "TAG08"
                        Help.ShowHelp(Me, Application.StartupPath & "\LDCCMHELP.CHM", HelpNavigator.TopicId, "idhlmnu_topic08")
                    Case "TAG09"
                        Help.ShowHelp(Me, Application.StartupPath & "\LDCCMHELP.CHM", HelpNavigator.TopicId, "idhlmnu_topic09")
                    Case "TAG10"
                        Help.ShowHelp(Me, Application.StartupPath & "\LDCCMHELP.CHM", HelpNavigator.TopicId, "idhlmnu_topic10")
                    Case "TAG11"
                        Help.ShowHelp(Me, Application.StartupPath & "\LDCCMHELP.CHM", HelpNavigator.TopicId, "idhlmnu_topic11")
                    Case "TAG12"
                        Help.ShowHelp(Me, Application.StartupPath & "\LDCCMHELP.CHM", HelpNavigator.TopicId, "idhlmnu_topic12")
                    Case "TAG13"
                        Help.ShowHelp(Me, Application.StartupPath & "\LDCCMHELP.CHM", HelpNavigator.TopicId, "idhlmnu_topic13")
                    Case "TAG14"
                        Help.ShowHelp(Me, Application.StartupPath & "\LDCCMHELP.CHM", HelpNavigator.TopicId, "idhlmnu_topic14")
                    Case "TAG15"
                        Help.ShowHelp(Me, Application.StartupPath & "\LDCCMHELP.CHM", HelpNavigator.TopicId, "idhlmnu_topic15")
                End Select
            End If
        Catch Exception As Exception
            ' Any exception from opening the help file is passed to DisplayErrMsg, so F1 never
            ' ends the handler with an unhandled error.
            DisplayErrMsg(Exception, Me)
        End Try
    End Sub

    Private Sub ctxtDSACode_Leave(sender As Object, e As EventArgs) Handles ctxtDSACode.Leave
        If blnValid Then
            Exit Sub
        End If
        If strTransType = "U" Then
            ' An empty or all-blank code shows an error and returns focus, without running the
            ' special-character or duplicate checks.
            If ctxtDSACode.Text.ToString.Trim = "" Then
                Dim varResult As DialogResult
                varResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please enter the DSA Code..", "DSA Master - Record Addition - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDSACode.Focus()
            Else
                If ChkSpecChar(ctxtDSACode.Text) Then
                    Dim m_varResult As DialogResult
                    m_varResult = DevExpress.XtraEditors.XtraMessageBox.Show("Special Characters are not allowed in DSA Code...", "DSA Master - Record Addition - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtDSACode.Focus()
                    Exit Sub
                End If
                ' DSACodeExist returns True when no row is found, so a new code exits here. When
                ' the code is found, it has already shown "already exist" and set focus, and focus
                ' is set again below.
                If DSACodeExist(ctxtDSACode.Text) Then Exit Sub
                ctxtDSACode.Focus()
            End If
        End If
    End Sub

    Public Function DSACodeExist(cProfileID As String) As Boolean
        'Checking the Profile ID is already available
        'if yes,
        'set the focus
        Dim dtrDSACode As DataTable
        Dim strORAConnection As String = ""
        ' Declared As Object, but each & concatenation yields a String, so it holds plain SQL text
        ' until encryption.
        Dim STRSQL As Object = ""
        STRSQL = STRSQL & "select DSACODE From CCM_CORP_M_DSA"
        ' The code is trimmed and each single quote is doubled so it stays inside the literal. For
        ' example, O'Neil becomes 'O''Neil'.
        STRSQL = STRSQL & " where DSACODE = '" & cProfileID.Trim.Replace("'", "''") & "'"

        ' Only when the flag is "N", a random value from Rnd is appended after "--", so the
        ' database reads it as a comment. The plain text is logged, then replaced by the output of
        ' EncryptSql, and the encrypted form is logged.
        If gstrSecurityFlag = "N" Then
            gGSTRSTART = Rnd()
            STRSQL = STRSQL & (" --" & gGSTRSTART)
            Logger.WriteLog(LogCategory.Information, "Print : " & STRSQL)
            STRSQL = CommonCryptoEngine.EncryptSql(STRSQL, "N")
            Logger.WriteLog(LogCategory.Information, "Encrypt : " & STRSQL)
        End If

        ' The same flag is passed to the executor along with an empty Oracle connection string. A
        ' returned row count above zero means the code is already stored.
        dtrDSACode = ClsCommFunc.ExecSareaderMM(STRSQL, strConnection, gstrProvider, gstrDbConnectionTypess(0), strORAConnection, gstrSecurityFlag)
        If dtrDSACode.Rows.Count > 0 Then
            XtraMessageBox.Show("DSA Code already exist", "DSA Master - Record Addition - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtDSACode.Focus()
            Return False
        End If
        Return True

    End Function

    Private Sub ctxtDSAName_Leave(sender As Object, e As EventArgs) Handles ctxtDSAName.Leave
        If blnValid Then
            Exit Sub
        End If
        If strTransType = "U" Or strTransType = "A" Then
            If ctxtDSAName.Text.Trim = "" Then
                Dim varResult As DialogResult
                varResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please enter the DSA Name ..", "DSA Master - Record Addition - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDSAName.Focus()
            ElseIf IsNumeric(ctxtDSAName.Text.Trim.Substring(0, 1)) Then
                Dim varResult As DialogResult
                varResult = DevExpress.XtraEditors.XtraMessageBox.Show("DSA Name should not start with number..", "DSA Master - Record Addition - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtDSAName.Focus()
            Else
                ' Special characters are checked only after the blank and leading-digit checks
                ' pass, so only one message is shown per leave.
                If ChkSpecChar(ctxtDSAName.Text) Then
                    Dim m_varResult As DialogResult
                    m_varResult = DevExpress.XtraEditors.XtraMessageBox.Show("Special Characters are not allowed in DSA Name...", "DSA Master - Record Addition - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtDSAName.Focus()
                    Exit Sub
                End If
            End If

        End If

    End Sub

End Class

' Gives F1 help for the team leader agent master form's fields and checks a new team leader agent
' code when the user leaves that box. CTX_KeyDown picks a help topic from the focused control's
' Tag. The Leave handler runs only when sOperation is "ADD" and bExitScreen is False. It rejects a
' blank code or one that the numeric check flags, then calls TeamLeaderAgentCodeExist, which
' queries saTleadermast through oLDConnection. Option Compare Text makes every string comparison
' here case-insensitive, including the Select Case on Tag and the "ADD" and "TRUE" checks.
Option Compare Text

Imports System.Text.RegularExpressions

Imports DevExpress.XtraEditors
Imports DevExpress.XtraTabbedMdi
Imports DevExpress.XtraReports.Parameters
Imports Oracle.ManagedDataAccess.Client
Imports System.Drawing.Printing
Imports DevExpress.Utils
Imports CCMService.Common
Imports CCMService.Entity.Registration
Imports CCMService.CCMWcfService

Partial Public Class frmidbiteamleaderagentmast
    Inherits DevExpress.XtraEditors.XtraForm

#Region "DECLARATION"

    ''' <summary>
    ''' Runs the lookup query in TeamLeaderAgentCodeExist, so it must already be set when the code
    ''' box is left in ADD mode, or the call fails.
    ''' </summary>
    Dim oLDConnection As LDconnection
    ''' <summary>
    ''' Compared with "ADD" in the Leave handler; any other value skips all code checks.
    ''' </summary>
    Dim sOperation As String
    ''' <summary>
    ''' When True, the Leave handler exits at once, so closing the form does not trigger the code
    ''' checks.
    ''' </summary>
    Dim bExitScreen As Boolean

#End Region
    Private Sub CTX_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _
        ctxtPinCode.KeyDown, ctxtCountry.KeyDown, ctxtAddress3.KeyDown, ctxtAddress2.KeyDown,
        ctxtAddress1.KeyDown, leBranchCode.KeyDown, leCityCode.KeyDown, ctxtTeamleaderagentcode.KeyDown,
        leAgentCode.KeyDown, ctxtPanNumber.KeyDown, leRegionCode.KeyDown, ctxtBranchName.KeyDown,
        ctxtAccountNumber.KeyDown, ctxtBankName.KeyDown, ctxtMICRCode.KeyDown, chkEmployee.KeyDown,
        chkSendSMS.KeyDown, ctxtEmailID.KeyDown, ctxtMobileNumber.KeyDown, ctxtContactPerson.KeyDown,
        ctxtFaxnumber.KeyDown, ctxtPhonenumber.KeyDown, leCityMast.KeyDown, leStateMast.KeyDown
        ' Stays 0 in the error message when no line number can be read from the stack trace.
        Dim linenumber As Integer
        Try

            ' Only F1 is handled; every other key passes through untouched.
            If e.KeyCode = Keys.F1 Then

                ' Each control's Tag names its help topic, and a Tag with no matching case does
                ' nothing.
                Select Case CType(sender, Object).Tag
                    Case "TLAGENTCODE"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "TLAGENTCODE")
                    Case "TLAGENTNAME"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "TLAGENTNAME")
                    Case "TLREGIONCODE"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "TLREGIONCODE")
                    Case "AGENTCODE"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "AGENTCODE")
                    Case "LOCATIONCODE"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "LOCATIONCODE")
                    Case "CITYCODE"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "CITYCODE")
                    ' All three address lines open the same ADDRESS1 topic.
                    Case "ADDRESS1", "ADDRESS2", "ADDRESS3"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "ADDRESS1")
                    Case "COUNTRY"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "COUNTRY")
                    Case "PINCODE"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "PINCODE")
                    Case "PHONE"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "PHONE")
                    Case "FAX"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "FAX")
                    Case "PEMAILID"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "PEMAILID")
                    Case "MOBILE"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "MOBILE")
                    Case "DOB"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "DOB")
                    Case "DOJ"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "DOJ")
                    Case "PANNO"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "PANNO")
                    Case "CONTACT"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "CONTACT")
                    Case "BANKCODE"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "BANKCODE")
                    Case "BRANCHCODE"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "BRANCHCODE")
                    Case "ACCNO"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "ACCNO")
                    Case "SMSFALG"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "SMSFALG")
                    Case "EMPFLAG"
                        Help.ShowHelp(Me, Application.StartupPath & "\ldmobile.chm", HelpNavigator.TopicId, "EMPFLAG")


                End Select

            End If

        Catch ex As Exception
            If Regex.IsMatch(ex.StackTrace, "on line\s") Then
                If Val(Regex.Match(ex.StackTrace, "on line\s").Index) > 0 Then
                    linenumber = Val(Regex.Match(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "on line\s").Index + 6), "\d+").Value)
                End If

            End If

            ' GetCurrentMethod names this handler, so the message shows CTX_KeyDown together with
            ' the parsed line number.
            Dim sMessage As DialogResult = XtraMessageBox.Show(Me, "Error : " & ex.Message & vbCrLf & "At : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " => Line No. : " & linenumber, "ERROR")
        Finally

        End Try
    End Sub

    Private Sub ctxtTeamleaderagentcode_LostFocus(sender As Object, e As System.EventArgs) Handles ctxtTeamleaderagentcode.Leave
        ' Skipping here avoids blocking the exit with messages and refocusing.
        If bExitScreen = True Then Exit Sub

        If sOperation = "ADD" Then
            If ctxtTeamleaderagentcode.Text.ToString.Trim = "" Then
                Dim sMessage As DialogResult = XtraMessageBox.Show("Tlagentcode should not be blank ......!", "INFORMATION - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Putting the focus back keeps the user in the box until a valid code is entered.
                ctxtTeamleaderagentcode.Focus()
                Exit Sub
            ElseIf TeamLeaderAgentCodeNumericPresent(ctxtTeamleaderagentcode.Text) = True Then
                Dim sMessage As DialogResult = XtraMessageBox.Show("Tlagentcode cannot contain numeric....!", "INFORMATION - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtTeamleaderagentcode.Focus()
                Exit Sub
            Else
                ' TeamLeaderAgentCodeExist returns False when the code is already taken. It has
                ' already shown its own message and refocused the box, so this Focus repeats that
                ' step.
                If TeamLeaderAgentCodeExist(ctxtTeamleaderagentcode.Text) = False Then
                    ctxtTeamleaderagentcode.Focus()
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when no saTleadermast row has a trimmed TLAGENTCODE equal to the trimmed input,
    ''' and False (after a message and refocus) when one does.
    ''' </summary>
    Function TeamLeaderAgentCodeExist(cProfileID As String) As Boolean

        Dim sTempSql As String = ""
        Dim odtrDataReadingReader As OracleDataReader
        Dim ssql As Object

        ssql = ""

        ssql = ssql & "SELECT ROWID,TLAGENTCODE "
        ssql = ssql & " FROM saTleadermast"
        ' Single quotes in the input are doubled so they stay inside the SQL string literal, and
        ' both sides are trimmed so padded codes still match.
        ssql = ssql & " WHERE Trim(TLAGENTCODE) = '" & cProfileID.Trim.Replace("'", "''") & "' "

        ' When the flag is set, a value from Rnd is stored in pub_sKey_Value and appended before
        ' the query is encrypted. The query is logged before and after encryption, and the same
        ' flag is passed to LD_DataReader.
        If pub_sEncryptDecryptSql = "TRUE" Then
            pub_sKey_Value = Rnd()
            ssql = ssql & " AND '" & pub_sKey_Value
            Logger.WriteLog(LogCategory.Debug, "Query formed: " & ssql)
            ssql = CommonCryptoEngine.EncryptSql(ssql, "YOUR_SQL_ENCRYPTION_KEY")
            Logger.WriteLog(LogCategory.Debug, "Encrypted Query: " & ssql)
        End If
        odtrDataReadingReader = oLDConnection.LD_DataReader(ssql, LD_Connection, LD_Read_Only, LD_Tablename(0), sTempSql, Nothing, pub_sEncryptDecryptSql)
        ' Any returned row counts as a duplicate, and no row data is read.
        If odtrDataReadingReader.HasRows = True Then
            Dim sMessage As DialogResult = XtraMessageBox.Show("Tlagentcode Already Exists....!", "INFORMATION - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The reader is closed on both return paths before leaving the function.
            odtrDataReadingReader.Close()
            ctxtTeamleaderagentcode.Focus()
            Return False
        End If
        odtrDataReadingReader.Close()
        Return True
    End Function

End Class

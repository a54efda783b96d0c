' Fills seven DevExpress lookup editors with query results for region, branch, team leader,
' franchisee, agent, city and state, and validates the lookups and the pin code as focus leaves
' them. For one user type, loadall adds a fresh random value to each query text and encrypts it
' before handing it to Con1.DisplayData. The LostFocus handlers copy the chosen row's name column
' into a read-only text box. The Leave handlers read the shared fst mode and the newflg bypass,
' and they return focus to an editor that fails its check. Option Compare Text makes every string
' equality here, such as fst = "a" against "A", case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports CCMService.Common

Partial Public Class frmidbidealermast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Mode flag read by the Leave validators: the blank and pin checks only run while it equals
    ''' "A" or "U", and the pin check exits at once when it is empty.
    ''' </summary>
    Dim fst As String
    ''' <summary>
    ''' When True, every Leave validator below skips its check and falls through to its quitt2
    ''' label.
    ''' </summary>
    Dim newflg As Boolean

    ''' <summary>
    ''' Returns a Single in [0, 1) built from four cryptographic random bytes instead of the shared
    ''' Rnd generator; loadall uses it as a per-query random value.
    ''' </summary>
    Private Shared Function SecureRnd() As Single
        Dim bytes(3) As Byte
        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            rng.GetBytes(bytes)
        End Using
        ' Shifting the 32-bit value right by 8 keeps its top 24 bits, 0 to 16777215, and dividing
        ' by 2^24 maps that onto [0, 1): all bytes 0xFF gives 16777215 / 16777216 = 0.99999994, so
        ' 1.0 is never returned.
        Return CSng((BitConverter.ToUInt32(bytes, 0) >> 8) / 16777216.0)
    End Function

    ''' <summary>
    ''' Each of the seven blocks follows the same order: build the query text, optionally randomise
    ''' and encrypt it, then bind it to its editor. The lookup editors must be loaded this way
    ''' before the LostFocus handlers can read their columns.
    ''' </summary>
    Private Sub loadall()
        Dim strwcode As String = ""
        strwcode = strwcode & "<region query part 1>"
        strwcode = strwcode & "<region query part 2>"
        ' Only this user type gets the random suffix and encryption; for others the plain query
        ' text goes straight to DisplayData.
        If Con1.gstrUserType = "<encrypted user type>" Then
            ' Con1.gstrRandom is shared state, overwritten by each of the seven blocks, so after
            ' loadall it holds the value from the state query.
            Con1.gstrRandom = CStr(SecureRnd())
            strwcode = strwcode & "<random separator>" & Con1.gstrRandom
            Logger.WriteLog(LogCategory.Debug, "<plain query log prefix>" & strwcode)
            ' The random suffix is appended before encryption, so two runs of the same query
            ' produce different encrypted text.
            strwcode = CommonCryptoEngine.EncryptSql(strwcode, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "<encrypted query log prefix>" & strwcode)
        End If
        ' DisplayData receives the target editor, the possibly encrypted query, the id and name
        ' settings from Con1, the first connection in Con1.gConnections, and the user type, which
        ' tells it how the query text was prepared.
        Dim co As String = Con1.DisplayData(leRegionCode, strwcode, Con1.gstrID, Con1.gstrNAME, Con1.gConnections(0), Nothing, Con1.gstrUserType)
        ' The buffer is reset before each new query; without this the next query would be appended
        ' to the previous one.
        strwcode = ""
        strwcode = strwcode & "<branch query part 1>"
        strwcode = strwcode & "<branch query part 2>"
        If Con1.gstrUserType = "<encrypted user type>" Then
            Con1.gstrRandom = CStr(SecureRnd())
            strwcode = strwcode & "<random separator>" & Con1.gstrRandom
            Logger.WriteLog(LogCategory.Debug, "<plain query log prefix>" & strwcode)
            strwcode = CommonCryptoEngine.EncryptSql(strwcode, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "<encrypted query log prefix>" & strwcode)
        End If
        co = Con1.DisplayData(leBranchCode, strwcode, Con1.gstrID, Con1.gstrNAME, Con1.gConnections(0), Nothing, Con1.gstrUserType)
        strwcode = ""
        strwcode = strwcode & "<team leader query part 1>"
        strwcode = strwcode & "<team leader query part 2>"
        If Con1.gstrUserType = "<encrypted user type>" Then
            Con1.gstrRandom = CStr(SecureRnd())
            strwcode = strwcode & "<random separator>" & Con1.gstrRandom
            Logger.WriteLog(LogCategory.Debug, "<plain query log prefix>" & strwcode)
            strwcode = CommonCryptoEngine.EncryptSql(strwcode, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "<encrypted query log prefix>" & strwcode)
        End If
        co = Con1.DisplayData(leTeamLeaderId, strwcode, Con1.gstrID, Con1.gstrNAME, Con1.gConnections(0), Nothing, Con1.gstrUserType)
        strwcode = ""
        strwcode = strwcode & "<franchisee query part 1>"
        strwcode = strwcode & "<franchisee query part 2>"
        If Con1.gstrUserType = "<encrypted user type>" Then
            Con1.gstrRandom = CStr(SecureRnd())
            strwcode = strwcode & "<random separator>" & Con1.gstrRandom
            Logger.WriteLog(LogCategory.Debug, "<plain query log prefix>" & strwcode)
            strwcode = CommonCryptoEngine.EncryptSql(strwcode, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "<encrypted query log prefix>" & strwcode)
        End If
        co = Con1.DisplayData(leFranchiseeID, strwcode, Con1.gstrID, Con1.gstrNAME, Con1.gConnections(0), Nothing, Con1.gstrUserType)
        strwcode = ""
        strwcode = strwcode & "<agent query part 1>"
        strwcode = strwcode & "<agent query part 2>"
        If Con1.gstrUserType = "<encrypted user type>" Then
            Con1.gstrRandom = CStr(SecureRnd())
            strwcode = strwcode & "<random separator>" & Con1.gstrRandom
            Logger.WriteLog(LogCategory.Debug, "<plain query log prefix>" & strwcode)
            strwcode = CommonCryptoEngine.EncryptSql(strwcode, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "<encrypted query log prefix>" & strwcode)
        End If
        co = Con1.DisplayData(leAgentCode, strwcode, Con1.gstrID, Con1.gstrNAME, Con1.gConnections(0), Nothing, Con1.gstrUserType)
        strwcode = ""
        strwcode = strwcode & "<city query part 1>"
        strwcode = strwcode & "<city query part 2>"
        If Con1.gstrUserType = "<encrypted user type>" Then
            Con1.gstrRandom = CStr(SecureRnd())
            strwcode = strwcode & "<random separator>" & Con1.gstrRandom
            Logger.WriteLog(LogCategory.Debug, "<plain query log prefix>" & strwcode)
            strwcode = CommonCryptoEngine.EncryptSql(strwcode, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "<encrypted query log prefix>" & strwcode)
        End If
        co = Con1.DisplayData(leCityMast, strwcode, Con1.gstrID, Con1.gstrNAME, Con1.gConnections(0), Nothing, Con1.gstrUserType)
        strwcode = ""
        strwcode = strwcode & "<state query part 1>"
        strwcode = strwcode & "<state query part 2>"
        If Con1.gstrUserType = "<encrypted user type>" Then
            Con1.gstrRandom = CStr(SecureRnd())
            strwcode = strwcode & "<random separator>" & Con1.gstrRandom
            Logger.WriteLog(LogCategory.Debug, "<plain query log prefix>" & strwcode)
            strwcode = CommonCryptoEngine.EncryptSql(strwcode, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "<encrypted query log prefix>" & strwcode)
        End If
        co = Con1.DisplayData(leStateMast, strwcode, Con1.gstrID, Con1.gstrNAME, Con1.gConnections(0), Nothing, Con1.gstrUserType)
    End Sub
    ''' <summary>
    ''' Copies REGIONNAME from the selected lookup row into the name box and disables the box, so
    ''' the name follows the code and is not typed by hand. The next four handlers do the same for
    ''' their own editors.
    ''' </summary>
    Private Sub leRegionCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leRegionCode.LostFocus
        ctxtNORBENORegionName.Text = leRegionCode.GetColumnValue("REGIONNAME")
        ctxtNORBENORegionName.Enabled = False
    End Sub
    Private Sub leBranchCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leBranchCode.LostFocus
        ctxtNORBENOBranchName.Text = leBranchCode.GetColumnValue("BRANCHNAME")
        ctxtNORBENOBranchName.Enabled = False
    End Sub
    Private Sub leTeamLeaderId_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leTeamLeaderId.LostFocus
        ctxtNORBENOTeamLeaderName.Text = leTeamLeaderId.GetColumnValue("TEAM_LEADER")
        ctxtNORBENOTeamLeaderName.Enabled = False
    End Sub
    Private Sub leFranchiseeID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leFranchiseeID.LostFocus
        ctxtFranchiseeName.Text = leFranchiseeID.GetColumnValue("NAME")
        ctxtFranchiseeName.Enabled = False
    End Sub
    Private Sub leAgentCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAgentCode.LostFocus
        ctxtNORBENOAgentname.Text = leAgentCode.GetColumnValue("AGENTNAME")
        ctxtNORBENOAgentname.Enabled = False
    End Sub
    ''' <summary>
    ''' In add ("A") or update ("U") mode, a blank region code shows an error and returns focus, so
    ''' the user cannot leave the field empty unless newflg is set.
    ''' </summary>
    Private Sub leRegionCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leRegionCode.Leave
        If newflg = True Then
            GoTo quitt2
        End If
        ' Text is trimmed first, so a value of only spaces counts as blank; VB's And and Or here
        ' evaluate every operand.
        If leRegionCode.Text.Trim() = "" And (fst = "A" Or fst = "U") Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Region Code cannot be left blank", "Message from CCM - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Returning focus to the editor keeps the user on the field until a code is entered;
            ' in other modes a blank passes silently.
            leRegionCode.Focus()
            Return
        End If
quitt2:
    End Sub
    ''' <summary>
    ''' Applies the same blank check to the franchisee lookup; the dialog result is stored but only
    ''' OK can be pressed.
    ''' </summary>
    Private Sub leFranchiseeID_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leFranchiseeID.Leave
        If newflg = True Then
            GoTo quitt2
        End If
        If leFranchiseeID.Text.Trim() = "" And (fst = "A" Or fst = "U") Then
            Dim dr As DialogResult
            dr = DevExpress.XtraEditors.XtraMessageBox.Show("Franchisee cannot be left blank. Please fill Franchisee details", "Message from CCM - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            leFranchiseeID.Focus()
            Return
        End If
quitt2:
    End Sub

    ''' <summary>
    ''' Same blank check for the branch code, skipped when newflg is True or the mode is neither "A"
    ''' nor "U".
    ''' </summary>
    Private Sub leBranchCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leBranchCode.Leave
        If newflg = True Then
            GoTo quitt2
        End If
        If leBranchCode.Text.Trim() = "" And (fst = "A" Or fst = "U") Then
            Dim dr As DialogResult
            dr = DevExpress.XtraEditors.XtraMessageBox.Show("Branch Code cannot be left blank", "Message from CCM - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            leBranchCode.Focus()
            Return
        End If
quitt2:
    End Sub
    ''' <summary>
    ''' Same blank check for the team leader code, which also returns focus to its editor when the
    ''' field is empty.
    ''' </summary>
    Private Sub leTeamLeaderId_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leTeamLeaderId.Leave
        If newflg = True Then
            GoTo quitt2
        End If
        If leTeamLeaderId.Text.Trim() = "" And (fst = "A" Or fst = "U") Then
            Dim dr As DialogResult
            dr = DevExpress.XtraEditors.XtraMessageBox.Show("Team Leader Code cannot be left blank", "Message from CCM - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            leTeamLeaderId.Focus()
            Return
        End If
quitt2:
    End Sub
    ''' <summary>
    ''' Same blank check for the agent code; its message text names the agent rather than the code.
    ''' </summary>
    Private Sub leAgentCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAgentCode.Leave
        If newflg = True Then
            GoTo quitt2
        End If
        If leAgentCode.Text.Trim() = "" And (fst = "A" Or fst = "U") Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Agent Name cannot be left blank", "Message from CCM - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            leAgentCode.Focus()
            Return
        End If
quitt2:
    End Sub

    ''' <summary>
    ''' Checks the pin code on leave; unlike the lookup validators, it does not check for a blank
    ''' value.
    ''' </summary>
    Private Sub ctxtPinCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtPinCode.Leave
        ' An empty mode exits before the newflg test.
        If fst = "" Then
            Exit Sub
        End If
        If newflg = True Then
            GoTo quitt2
        End If
        ' The pin check, like the lookup checks, applies only in "A" and "U" modes.
        If fst = "A" Or fst = "U" Then
            ' When Con1.IsPinAlpha returns True for the entered text, an error is shown and focus
            ' goes back to the pin box; any other result lets focus leave.
            If Con1.IsPinAlpha(ctxtPinCode.Text) Then
                Dim dr As DialogResult
                dr = DevExpress.XtraEditors.XtraMessageBox.Show("The Pin Code should be Numeric. Please enter a correct Pin Code.", "Message from CCM - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtPinCode.Focus()
                Return
            End If

        End If
quitt2:
    End Sub

End Class

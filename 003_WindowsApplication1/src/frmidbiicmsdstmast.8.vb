' Fills seven lookup editors from master tables, copies the chosen code's name into a disabled
' text box when a lookup loses focus, and checks required fields as the user leaves them.
' fillAllLookUpEdit builds each query from the shared clsCCMS filter helpers. In encryption mode
' it tags each query with a fresh value from fnSecureRandom and then encrypts it. The Leave
' handlers read gStrFormAction and gBlnSetReadOnly, so both must be set before the user can tab
' through the controls. Option Compare Text makes every = string comparison here case-insensitive,
' including the connection-string check and the empty-text tests.
Option Compare Text

Imports System.Security.Cryptography
Imports DevExpress.XtraEditors

Partial Public Class frmidbiicmsdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Current form mode. The Leave checks run only when it equals the add or modify member of
    ''' clsCCMS.enmFormAction.
    ''' </summary>
    Private gStrFormAction As String
    ''' <summary>
    ''' When True, all six Leave handlers return at once, so a read-only view never raises
    ''' required-field or pin code messages.
    ''' </summary>
    Private gBlnSetReadOnly As Boolean

    ''' <summary>
    ''' Loads region, city, branch, team leader, agent category, DES city and DES state lookups one
    ''' after another. Each uses the same recipe: an active-records clause, a user-branch clause,
    ''' optional encryption, then fnLookUpEditAddData with the shared value member, display member
    ''' and first column width.
    ''' </summary>
    Private Sub fillAllLookUpEdit()

        Dim strsql As String = ""
        ' The lead-query arguments make the active-records piece open with Where and join the
        ' branch piece with And_, so swapping the two lines would change which clause opens the
        ' filter.
        strsql = strsql & clsCCMS.fnAllowActiveRecords(clsCCMService.enmCCMSTables.IDBIREGIONMAST, clsCCMService.enmLeadQuery.Where)
        strsql = strsql & clsCCMS.fnAllowUserBranch("IDBIREGIONMAST", clsCCMService.enmLeadQuery.And_)
        ' Only when the connection string equals the encryption-mode value is the query tagged and
        ' encrypted; otherwise the filter text goes to fnLookUpEditAddData as built.
        If gStrConnectionString = "<ENCRYPTION_MODE>" Then
            ' The key lives in the shared field clsCCMS.gStrRandomKey and is replaced for every
            ' lookup, so after this method returns it holds only the DES state query's key.
            clsCCMS.gStrRandomKey = CStr(fnSecureRandom())
            ' The key is appended before encryption, so it travels inside the encrypted text
            ' rather than beside it.
            strsql = strsql & "<KEY_SEPARATOR>" & clsCCMS.gStrRandomKey
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "<LOG_PLAIN_SQL>" & strsql)
            ' The plain text is logged first and the encrypted text after, so both forms show up
            ' in the debug log for each lookup.
            strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "<LOG_ENCRYPTED_SQL>" & strsql)
        End If
        ' Each later call overwrites strResult, and the method does not check it between lookups.
        Dim strResult As String = clsCCMS.fnLookUpEditAddData(leRegionCode, strsql, clsCCMS.gStrLookUpValueMember, clsCCMS.gStrLookUpDisplayMember, clsCCMS.gArrLookUpColumnWidth(0), Nothing, gStrConnectionString)

        ' strsql is cleared so the city filter does not carry on from the region text.
        strsql = ""
        strsql = strsql & clsCCMS.fnAllowActiveRecords(clsCCMService.enmCCMSTables.IDBICITYMAST, clsCCMService.enmLeadQuery.Where)
        strsql = strsql & clsCCMS.fnAllowUserBranch("IDBICITYMAST", clsCCMService.enmLeadQuery.And_)
        If gStrConnectionString = "<ENCRYPTION_MODE>" Then
            clsCCMS.gStrRandomKey = CStr(fnSecureRandom())
            strsql = strsql & "<KEY_SEPARATOR>" & clsCCMS.gStrRandomKey
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "<LOG_PLAIN_SQL>" & strsql)
            strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "<LOG_ENCRYPTED_SQL>" & strsql)
        End If
        strResult = clsCCMS.fnLookUpEditAddData(leCityCode, strsql, clsCCMS.gStrLookUpValueMember, clsCCMS.gStrLookUpDisplayMember, clsCCMS.gArrLookUpColumnWidth(0), Nothing, gStrConnectionString)

        ' Branch lookup, built the same way with a new random key.
        strsql = ""
        strsql = strsql & clsCCMS.fnAllowActiveRecords(clsCCMService.enmCCMSTables.IDBIBRANCHMAST, clsCCMService.enmLeadQuery.Where)
        strsql = strsql & clsCCMS.fnAllowUserBranch("IDBIBRANCHMAST", clsCCMService.enmLeadQuery.And_)
        If gStrConnectionString = "<ENCRYPTION_MODE>" Then
            clsCCMS.gStrRandomKey = CStr(fnSecureRandom())
            strsql = strsql & "<KEY_SEPARATOR>" & clsCCMS.gStrRandomKey
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "<LOG_PLAIN_SQL>" & strsql)
            strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "<LOG_ENCRYPTED_SQL>" & strsql)
        End If
        strResult = clsCCMS.fnLookUpEditAddData(leBranchCode, strsql, clsCCMS.gStrLookUpValueMember, clsCCMS.gStrLookUpDisplayMember, clsCCMS.gArrLookUpColumnWidth(0), Nothing, gStrConnectionString)

        ' Team leader lookup. The name box filled in leTeamLeaderDSTCode_LostFocus reads
        ' TEAMLEADERNAME from the rows loaded here.
        strsql = ""
        strsql = strsql & clsCCMS.fnAllowActiveRecords(clsCCMService.enmCCMSTables.CCMSDESTEAMLEADERMAST, clsCCMService.enmLeadQuery.Where)
        strsql = strsql & clsCCMS.fnAllowUserBranch("CCMSDESTEAMLEADERMAST", clsCCMService.enmLeadQuery.And_)
        If gStrConnectionString = "<ENCRYPTION_MODE>" Then
            clsCCMS.gStrRandomKey = CStr(fnSecureRandom())
            strsql = strsql & "<KEY_SEPARATOR>" & clsCCMS.gStrRandomKey
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "<LOG_PLAIN_SQL>" & strsql)
            strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "<LOG_ENCRYPTED_SQL>" & strsql)
        End If
        strResult = clsCCMS.fnLookUpEditAddData(leTeamLeaderDSTCode, strsql, clsCCMS.gStrLookUpValueMember, clsCCMS.gStrLookUpDisplayMember, clsCCMS.gArrLookUpColumnWidth(0), Nothing, gStrConnectionString)

        ' Agent category lookup, same recipe.
        strsql = ""
        strsql = strsql & clsCCMS.fnAllowActiveRecords(clsCCMService.enmCCMSTables.CCMSDESAGENTCATEGORYMAST, clsCCMService.enmLeadQuery.Where)
        strsql = strsql & clsCCMS.fnAllowUserBranch("CCMSDESAGENTCATEGORYMAST", clsCCMService.enmLeadQuery.And_)
        If gStrConnectionString = "<ENCRYPTION_MODE>" Then
            clsCCMS.gStrRandomKey = CStr(fnSecureRandom())
            strsql = strsql & "<KEY_SEPARATOR>" & clsCCMS.gStrRandomKey
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "<LOG_PLAIN_SQL>" & strsql)
            strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "<LOG_ENCRYPTED_SQL>" & strsql)
        End If
        strResult = clsCCMS.fnLookUpEditAddData(leAgentCategoryCode, strsql, clsCCMS.gStrLookUpValueMember, clsCCMS.gStrLookUpDisplayMember, clsCCMS.gArrLookUpColumnWidth(0), Nothing, gStrConnectionString)

        ' DES city lookup. It fills leCityMast, a different control from leCityCode above.
        strsql = ""
        strsql = strsql & clsCCMS.fnAllowActiveRecords(clsCCMService.enmCCMSTables.DESCITYMAST, clsCCMService.enmLeadQuery.Where)
        strsql = strsql & clsCCMS.fnAllowUserBranch("DESCITYMAST", clsCCMService.enmLeadQuery.And_)
        If gStrConnectionString = "<ENCRYPTION_MODE>" Then
            clsCCMS.gStrRandomKey = CStr(fnSecureRandom())
            strsql = strsql & "<KEY_SEPARATOR>" & clsCCMS.gStrRandomKey
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "<LOG_PLAIN_SQL>" & strsql)
            strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "<LOG_ENCRYPTED_SQL>" & strsql)
        End If
        strResult = clsCCMS.fnLookUpEditAddData(leCityMast, strsql, clsCCMS.gStrLookUpValueMember, clsCCMS.gStrLookUpDisplayMember, clsCCMS.gArrLookUpColumnWidth(0), Nothing, gStrConnectionString)

        ' DES state lookup, the last one, so its key is the one left in clsCCMS.gStrRandomKey.
        strsql = ""
        strsql = strsql & clsCCMS.fnAllowActiveRecords(clsCCMService.enmCCMSTables.DESSTATEMAST, clsCCMService.enmLeadQuery.Where)
        strsql = strsql & clsCCMS.fnAllowUserBranch("DESSTATEMAST", clsCCMService.enmLeadQuery.And_)
        If gStrConnectionString = "<ENCRYPTION_MODE>" Then
            clsCCMS.gStrRandomKey = CStr(fnSecureRandom())
            strsql = strsql & "<KEY_SEPARATOR>" & clsCCMS.gStrRandomKey
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "<LOG_PLAIN_SQL>" & strsql)
            strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "<LOG_ENCRYPTED_SQL>" & strsql)
        End If
        strResult = clsCCMS.fnLookUpEditAddData(leStateMast, strsql, clsCCMS.gStrLookUpValueMember, clsCCMS.gStrLookUpDisplayMember, clsCCMS.gArrLookUpColumnWidth(0), Nothing, gStrConnectionString)

    End Sub

    ''' <summary>
    ''' Returns a value in [0, 1) drawn from four cryptographic random bytes. Callers turn it into
    ''' text with CStr.
    ''' </summary>
    Private Function fnSecureRandom() As Single
        Dim bytRandom(3) As Byte
        ' The generator is disposed as soon as the four bytes are filled.
        Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
            rng.GetBytes(bytRandom)
        End Using
        ' Shifting right by 8 keeps the top 24 bits (0 to 16777215). Dividing by 2^24 fits them
        ' exactly in a Single's 24-bit mantissa. For example, bytes giving 0xFFFFFFFF become
        ' 16777215 / 16777216 ≈ 0.99999994, and 0x00000100 becomes 1 / 16777216.
        Return CSng((BitConverter.ToUInt32(bytRandom, 0) >> 8) / 16777216.0)
    End Function

    ''' <summary>
    ''' Copies the region name column of the chosen row into the name box and disables it so the
    ''' name can only change through the code lookup. In WinForms, Leave fires before LostFocus, so
    ''' the empty check in leRegionCode_Leave runs before this fill.
    ''' </summary>
    Private Sub leRegionCode_LostFocus(sender As Object, e As EventArgs) Handles leRegionCode.LostFocus
        ctxtNORBENORegionName.Text = leRegionCode.GetColumnValue(clsCCMService.enmTableColumn.IDBIREGIONMAST.REGIONNAME)
        ctxtNORBENORegionName.Enabled = False
    End Sub

    ''' <summary>
    ''' Same pattern for the city name.
    ''' </summary>
    Private Sub leCityCode_LostFocus(sender As Object, e As EventArgs) Handles leCityCode.LostFocus
        ctxtNORBENOCityName.Text = leCityCode.GetColumnValue(clsCCMService.enmTableColumn.IDBICITYMAST.CITYNAME)
        ctxtNORBENOCityName.Enabled = False
    End Sub

    ''' <summary>
    ''' Same pattern for the branch name, written into ctxtNORBENOBarnchName.
    ''' </summary>
    Private Sub leBranchCode_LostFocus(sender As Object, e As EventArgs) Handles leBranchCode.LostFocus
        ctxtNORBENOBarnchName.Text = leBranchCode.GetColumnValue(clsCCMService.enmTableColumn.IDBIBRANCHMAST.BRANCHNAME)
        ctxtNORBENOBarnchName.Enabled = False
    End Sub

    ''' <summary>
    ''' Same pattern for the team leader name.
    ''' </summary>
    Private Sub leTeamLeaderDSTCode_LostFocus(sender As Object, e As EventArgs) Handles leTeamLeaderDSTCode.LostFocus
        ctxtTeamLeaderDSTName.Text = leTeamLeaderDSTCode.GetColumnValue(clsCCMService.enmTableColumn.CCMSDESTEAMLEADERMAST.TEAMLEADERNAME)
        ctxtTeamLeaderDSTName.Enabled = False
    End Sub

    ''' <summary>
    ''' Same pattern for the agent category name.
    ''' </summary>
    Private Sub leAgentCategoryCode_LostFocus(sender As Object, e As EventArgs) Handles leAgentCategoryCode.LostFocus
        ctxtAgentCategoryName.Text = leAgentCategoryCode.GetColumnValue(clsCCMService.enmTableColumn.CCMSDESAGENTCATEGORYMAST.AGENTCATEGORYNAME)
        ctxtAgentCategoryName.Enabled = False
    End Sub

    ''' <summary>
    ''' Required-field check for the team leader code, shared in shape with the other lookup Leave
    ''' handlers; each uses its own message code from LanguageRes.
    ''' </summary>
    Private Sub leTeamLeaderDSTCode_Leave(sender As Object, e As EventArgs) Handles leTeamLeaderDSTCode.Leave
        If gBlnSetReadOnly = True Then
            Exit Sub
        End If
        ' And (not AndAlso) evaluates both sides, so the form-action test runs even when the text
        ' is filled. A whitespace-only entry counts as empty because of Trim.
        If leTeamLeaderDSTCode.Text.Trim = "" And (gStrFormAction = clsCCMS.enmFormAction.enmAdd Or gStrFormAction = clsCCMS.enmFormAction.enmModify) Then
            Dim dlgResult As DialogResult = XtraMessageBox.Show(CCMService.Common.LanguageRes.GetMessage("101102"), "CCMS:" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Focus is sent back to the empty lookup so the user has to fill it before moving on.
            leTeamLeaderDSTCode.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub leRegionCode_Leave(sender As Object, e As EventArgs) Handles leRegionCode.Leave
        If gBlnSetReadOnly = True Then
            Exit Sub
        End If
        ' Region check, with message 101103.
        If leRegionCode.Text.Trim = "" And (gStrFormAction = clsCCMS.enmFormAction.enmAdd Or gStrFormAction = clsCCMS.enmFormAction.enmModify) Then
            XtraMessageBox.Show(CCMService.Common.LanguageRes.GetMessage("101103"), "CCMS:" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            leRegionCode.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub leCityCode_Leave(sender As Object, e As EventArgs) Handles leCityCode.Leave
        If gBlnSetReadOnly = True Then
            Exit Sub
        End If
        ' City check, with message 101104. The return value of Focus is kept but not used.
        If leCityCode.Text.Trim = "" And (gStrFormAction = clsCCMS.enmFormAction.enmAdd Or gStrFormAction = clsCCMS.enmFormAction.enmModify) Then
            Dim dlgResult As DialogResult = XtraMessageBox.Show(CCMService.Common.LanguageRes.GetMessage("101104"), "CCMS:" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim blnFocused As Boolean = leCityCode.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub leBranchCode_Leave(sender As Object, e As EventArgs) Handles leBranchCode.Leave
        If gBlnSetReadOnly = True Then
            Exit Sub
        End If
        ' Branch check, with message 101098.
        If leBranchCode.Text.Trim = "" And (gStrFormAction = clsCCMS.enmFormAction.enmAdd Or gStrFormAction = clsCCMS.enmFormAction.enmModify) Then
            Dim dlgResult As DialogResult = XtraMessageBox.Show(CCMService.Common.LanguageRes.GetMessage("101098"), "CCMS:" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim blnFocused As Boolean = leBranchCode.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub leAgentCategoryCode_Leave(sender As Object, e As EventArgs) Handles leAgentCategoryCode.Leave
        If gBlnSetReadOnly = True Then
            Exit Sub
        End If
        ' Agent category check, with message 101125.
        If leAgentCategoryCode.Text.Trim = "" And (gStrFormAction = clsCCMS.enmFormAction.enmAdd Or gStrFormAction = clsCCMS.enmFormAction.enmModify) Then
            Dim dlgResult As DialogResult = XtraMessageBox.Show(CCMService.Common.LanguageRes.GetMessage("101125"), "CCMS:" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim blnFocused As Boolean = leAgentCategoryCode.Focus()
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Pin code check on leave. It does nothing in read-only mode or when the form is neither
    ''' adding nor modifying.
    ''' </summary>
    Private Sub ctxtPinCode_Leave(sender As Object, e As EventArgs) Handles ctxtPinCode.Leave
        If gBlnSetReadOnly = True Then
            Exit Sub
        End If
        If (gStrFormAction = clsCCMS.enmFormAction.enmAdd Or gStrFormAction = clsCCMS.enmFormAction.enmModify) Then
            ' An error is shown and focus is returned whenever fnValidateNumeric returns True for
            ' the current text. There is no Exit Sub because nothing follows in the handler.
            If clsCCMS.fnValidateNumeric(ctxtPinCode.Text) Then
                Dim dlgResult As DialogResult = XtraMessageBox.Show(CCMService.Common.LanguageRes.GetMessage("100317"), "CCMS:" & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Dim blnFocused As Boolean = ctxtPinCode.Focus()
            End If
        End If
    End Sub


End Class

' Fills the DevExpress grid lookup editors on the multi-firm user control's grid views with code
' lists read from Oracle tables, picking the list from a repository name. SetRepoGridLookupEdit
' matches that name against GridViewColumn member names, builds SQL for the chosen branch and runs
' it through getDataTable. When gstrEncryptSql is 1, each query is first tagged, logged and
' encrypted. The resulting DefaultView is bound to a form-level repository item, which is then set
' as a column's editor. QuoteFirmNo turns the firm-number argument into a SQL string literal.
' Option Compare Text makes string comparisons case-insensitive, including the Select Case match
' on the repository name.
Option Compare Text

#Region "Imports"
Imports CCMService.Common
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraLayout
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports TORVEDOR
Imports TORVEDOR.CCMApp
Imports Oracle.ManagedDataAccess.Client
Imports CCMService
#End Region

Partial Public Class FrmClientMaster_New
    Inherits XtraForm
#Region "Common Functions"

    ''' <summary>
    ''' The Below Function is Used To Set the Repository Grid Look Up Edit in the GridView Columns ...
    ''' </summary>
    Public Sub SetRepoGridLookupEdit(ByVal Repositoryname As String, ByVal lfirmnumber As String)
        ' One table variable is reused by every branch, and each branch disposes it and sets it
        ' back to Nothing once its editor is bound.
        Dim dtTemp As DataTable
        Dim lstrQuery As String = ""

        ' Stays empty and is passed to every getDataTable call as the condition argument.
        Dim lstrCondition As String = ""

        Dim lstrIsExists As String = ""
        Dim lmmer As Integer = 0

        ' Runs before the Try on every call, whatever the repository name. Space closes the popup,
        ' and with the text editor disabled a cell can only take a value picked from the list.
        repTxtBankBranchDetails.CloseUpKey = New KeyShortcut(Keys.Space)
        repTxtBankBranchDetails.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor

        Try


            ' A name that matches no Case leaves every editor as it was. Because of Option Compare
            ' Text, a name that differs from an enum name only in case still matches.
            Select Case Repositoryname
#Region "RepoBankDetails"
                Case GridViewColumn.BankDetails.ToString
                    ' This branch filters on UserFirmCode, which is concatenated without quotes,
                    ' and does not use the lfirmnumber argument.
                    lstrQuery = "SELECT SD_BANK_CODE,SD_BANK_NAME FROM S_DTLS WHERE SD_STATUS='A' AND SD_FIRM_NO=" & UserFirmCode & " ORDER BY SD_BANK_CODE"
                    ' With encryption on, a random Rnd() value (a Single between 0 and 1) is
                    ' appended as a trailing SQL comment, so the text differs on every call. The
                    ' plain query is logged under category 5 before being encrypted, and
                    ' getDataTable receives the same flag. gstrQueryToken is shared state, and
                    ' each query overwrites it.
                    If gstrEncryptSql = 1 Then
                        gstrQueryToken = CStr(Rnd())
                        lstrQuery = lstrQuery & " --" & gstrQueryToken
                        Logger.WriteLog(CType(5, LogCategory), "Query : " & lstrQuery)
                        lstrQuery = CommonCryptoEngine.EncryptSql(lstrQuery, "<SQL-ENCRYPTION-KEY>")
                    End If
                    dtTemp = getDataTable(lstrQuery, strConnectionString, gCommandType, gobjParameters(0), lstrCondition, gstrEncryptSql)

                    ' When the query returns nothing or no rows, the lookup is not rebound and the
                    ' column keeps whatever editor it had before.
                    If dtTemp IsNot Nothing Then
                        If dtTemp.Rows.Count > 0 Then
                            With repRGLEBankDetails
                                ' The data source is cleared before the new view is assigned, so
                                ' the editor rebinds even if the view is the same.
                                .DataSource = Nothing
                                .DataSource = dtTemp.DefaultView
                                ' Display and value are both the bank code, so the cell stores and
                                ' shows the code only.
                                .DisplayMember = "SD_BANK_CODE"
                                .ValueMember = "SD_BANK_CODE"
                                .NullText = ""
                                .AutoHeight = False
                                .AutoComplete = True
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                            End With
                            loUsrMultiFirm.grVwMFBankDetails.Columns("SD_BANK_CODE").ColumnEdit = repRGLEBankDetails
                        End If
                        dtTemp.Dispose()
                    End If
                    ' Set whether or not the bank query returned rows, so the name column always
                    ' uses the non-editable text editor configured above.
                    loUsrMultiFirm.grVwMFBankDetails.Columns("SD_BANK_NAME").ColumnEdit = repTxtBankBranchDetails
                    dtTemp = Nothing
#End Region

#Region "RepoBankBranches"
                Case GridViewColumn.MFBankBranch.ToString

                    dtTemp = Nothing

                    ' Uses the firm number passed in, quoted by QuoteFirmNo. DISTINCT lists each
                    ' branch name once even when several banks share it.
                    lstrQuery = "SELECT DISTINCT SD_BANK_BRANCH FROM S_DTLS WHERE SD_STATUS='A' AND SD_FIRM_NO=" & QuoteFirmNo(lfirmnumber)

                    If gstrEncryptSql = 1 Then
                        gstrQueryToken = CStr(Rnd())
                        lstrQuery = lstrQuery & " --" & gstrQueryToken
                        Logger.WriteLog(CType(5, LogCategory), "Query : " & lstrQuery)
                        lstrQuery = CommonCryptoEngine.EncryptSql(lstrQuery, "<SQL-ENCRYPTION-KEY>")
                    End If
                    dtTemp = getDataTable(lstrQuery, strConnectionString, gCommandType, gobjParameters(0), lstrCondition, gstrEncryptSql)

                    If dtTemp IsNot Nothing Then
                        If dtTemp.Rows.Count > 0 Then
                            With repGrdLkUpBankBranchDetails
                                .DataSource = dtTemp.DefaultView
                                .DisplayMember = "SD_BANK_BRANCH"
                                .ValueMember = "SD_BANK_BRANCH"
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                                .NullText = ""
                            End With
                            ' One repository item serves the branch column in both the bank and DP
                            ' grids, so rebinding it for a firm changes the list in both.
                            loUsrMultiFirm.grVwMFBankDetails.Columns("SD_BANK_BRANCH").ColumnEdit = repGrdLkUpBankBranchDetails
                            loUsrMultiFirm.grVwMFDpDetails.Columns("SD_BANK_BRANCH").ColumnEdit = repGrdLkUpBankBranchDetails
                        End If
                        dtTemp.Dispose()
                    End If
                    dtTemp = Nothing

#End Region

                ' This case binds five lookups in turn: jobbing, delivery, turn, extra and carry.
                ' Each reads active codes from CMN_TABLES joined to CCM_COMPANY_TABLES on broker
                ' code equal to company code for the given firm. An exception in any of them goes
                ' to the Catch, so the lookups after it stay unbound.
                Case GridViewColumn.Brokerages.ToString

#Region "RepoJobbings"
                    dtTemp = Nothing
                    lstrQuery = "SELECT JOB_CODE, JOB_DESC FROM CMN_TABLES, CCM_COMPANY_TABLES WHERE JOB_STATUS = 'A' AND CPT_FIRM_NO=" & QuoteFirmNo(lfirmnumber) & " AND JOB_BROKER_CODE=CPT_COMPANY_CODE"
                    If gstrEncryptSql = 1 Then
                        gstrQueryToken = CStr(Rnd())
                        lstrQuery = lstrQuery & " --" & gstrQueryToken
                        Logger.WriteLog(CType(5, LogCategory), "Query : " & lstrQuery)
                        lstrQuery = CommonCryptoEngine.EncryptSql(lstrQuery, "<SQL-ENCRYPTION-KEY>")
                    End If
                    dtTemp = getDataTable(lstrQuery, strConnectionString, gCommandType, gobjParameters(0), lstrCondition, gstrEncryptSql)

                    If dtTemp IsNot Nothing Then
                        If dtTemp.Rows.Count > 0 Then
                            With repGrdLkUpJobbing
                                .ValueMember = RTrim("JOB_CODE")
                                .DisplayMember = RTrim("JOB_CODE")
                                ' The data source is set after the members, so the view binds with
                                ' its display and value columns already named.
                                .DataSource = dtTemp.DefaultView
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                                .NullText = ""
                            End With
                            ' The column is addressed by index 2 rather than by name, so this
                            ' relies on the column order of grVwMFJobbing. The delivery, turn,
                            ' extra and carry grids below rely on it the same way.
                            loUsrMultiFirm.grVwMFJobbing.Columns(2).ColumnEdit = repGrdLkUpJobbing
                        End If
                        dtTemp.Dispose()
                    End If
                    dtTemp = Nothing
#End Region

#Region "RepoDelivery"
                    ' Same query shape as the jobbing block, but reading DLV_ columns. Only the
                    ' selected code is stored in the cell.
                    lstrQuery = "SELECT DLV_CODE, DLV_DESC FROM CMN_TABLES, CCM_COMPANY_TABLES WHERE DLV_STATUS = 'A' AND CPT_FIRM_NO=" & QuoteFirmNo(lfirmnumber) & " AND DLV_BROKER_CODE=CPT_COMPANY_CODE"
                    If gstrEncryptSql = 1 Then
                        gstrQueryToken = CStr(Rnd())
                        lstrQuery = lstrQuery & " --" & gstrQueryToken
                        Logger.WriteLog(CType(5, LogCategory), "Query : " & lstrQuery)
                        lstrQuery = CommonCryptoEngine.EncryptSql(lstrQuery, "<SQL-ENCRYPTION-KEY>")
                    End If
                    dtTemp = getDataTable(lstrQuery, strConnectionString, gCommandType, gobjParameters(0), lstrCondition, gstrEncryptSql)

                    If dtTemp IsNot Nothing Then
                        If dtTemp.Rows.Count > 0 Then
                            With repGrdLkUpDelivery
                                .ValueMember = RTrim("DLV_CODE")
                                .DisplayMember = RTrim("DLV_CODE")
                                .DataSource = dtTemp.DefaultView
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                                .NullText = ""
                            End With
                            loUsrMultiFirm.grVwMFDelivery.Columns(2).ColumnEdit = repGrdLkUpDelivery
                        End If
                        dtTemp.Dispose()
                    End If
                    dtTemp = Nothing
#End Region

#Region "RepoTurn"
                    ' Turn codes for the same firm, filtered on TRN_STATUS = 'A'.
                    lstrQuery = "SELECT TRN_CODE, TRN_DESC FROM CMN_TABLES, CCM_COMPANY_TABLES WHERE TRN_STATUS = 'A' AND CPT_FIRM_NO=" & QuoteFirmNo(lfirmnumber) & " AND TRN_BROKER_CODE=CPT_COMPANY_CODE"
                    If gstrEncryptSql = 1 Then
                        gstrQueryToken = CStr(Rnd())
                        lstrQuery = lstrQuery & " --" & gstrQueryToken
                        Logger.WriteLog(CType(5, LogCategory), "Query : " & lstrQuery)
                        lstrQuery = CommonCryptoEngine.EncryptSql(lstrQuery, "<SQL-ENCRYPTION-KEY>")
                    End If
                    dtTemp = getDataTable(lstrQuery, strConnectionString, gCommandType, gobjParameters(0), lstrCondition, gstrEncryptSql)

                    If dtTemp IsNot Nothing Then
                        If dtTemp.Rows.Count > 0 Then
                            With repGrdLkUpTurn
                                .DisplayMember = RTrim("TRN_CODE")
                                .ValueMember = RTrim("TRN_CODE")
                                .DataSource = dtTemp.DefaultView
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                                .NullText = ""
                            End With
                            loUsrMultiFirm.grVwMFTurn.Columns(2).ColumnEdit = repGrdLkUpTurn
                        End If
                        dtTemp.Dispose()
                    End If
                    dtTemp = Nothing
#End Region

#Region "RepoExtra"
                    ' Extra codes for the same firm, filtered on EXT_STATUS = 'A'.
                    lstrQuery = "SELECT EXT_CODE, EXT_DESC FROM CMN_TABLES, CCM_COMPANY_TABLES WHERE EXT_STATUS = 'A' AND CPT_FIRM_NO=" & QuoteFirmNo(lfirmnumber) & " AND EXT_BROKER_CODE=CPT_COMPANY_CODE"
                    If gstrEncryptSql = 1 Then
                        gstrQueryToken = CStr(Rnd())
                        lstrQuery = lstrQuery & " --" & gstrQueryToken
                        Logger.WriteLog(CType(5, LogCategory), "Query : " & lstrQuery)
                        lstrQuery = CommonCryptoEngine.EncryptSql(lstrQuery, "<SQL-ENCRYPTION-KEY>")
                    End If
                    dtTemp = getDataTable(lstrQuery, strConnectionString, gCommandType, gobjParameters(0), lstrCondition, gstrEncryptSql)

                    If dtTemp IsNot Nothing Then
                        If dtTemp.Rows.Count > 0 Then
                            With repGrdLkUpExtra
                                .DisplayMember = RTrim("EXT_CODE")
                                .ValueMember = RTrim("EXT_CODE")
                                .DataSource = dtTemp.DefaultView
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                                .NullText = ""
                            End With
                            loUsrMultiFirm.grVwMFExtra.Columns(2).ColumnEdit = repGrdLkUpExtra
                        End If
                        dtTemp.Dispose()
                    End If
                    dtTemp = Nothing
#End Region

#Region "RepoCarry"
                    ' Carry codes for the same firm. These member names are plain literals, unlike
                    ' the RTrim-wrapped ones in the sibling blocks.
                    lstrQuery = "SELECT CRY_CODE, CRY_DESC FROM CMN_TABLES, CCM_COMPANY_TABLES WHERE CRY_STATUS = 'A' AND CPT_FIRM_NO=" & QuoteFirmNo(lfirmnumber) & " AND CRY_BROKER_CODE=CPT_COMPANY_CODE"
                    If gstrEncryptSql = 1 Then
                        gstrQueryToken = CStr(Rnd())
                        lstrQuery = lstrQuery & " --" & gstrQueryToken
                        Logger.WriteLog(CType(5, LogCategory), "Query : " & lstrQuery)
                        lstrQuery = CommonCryptoEngine.EncryptSql(lstrQuery, "<SQL-ENCRYPTION-KEY>")
                    End If
                    dtTemp = getDataTable(lstrQuery, strConnectionString, gCommandType, gobjParameters(0), lstrCondition, gstrEncryptSql)

                    If dtTemp IsNot Nothing Then
                        If dtTemp.Rows.Count > 0 Then
                            With repGrdLkUpCarry
                                .DisplayMember = "CRY_CODE"
                                .ValueMember = "CRY_CODE"
                                .DataSource = dtTemp.DefaultView
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                                .NullText = ""
                            End With
                            loUsrMultiFirm.grVwMFCarry.Columns(2).ColumnEdit = repGrdLkUpCarry
                        End If
                        dtTemp.Dispose()
                    End If
                    dtTemp = Nothing
#End Region

#Region "RepoMultifirmdetails"
                ' Builds the list from rows already in grVwMultifirmDetails rather than from a
                ' table, so that grid must be populated before this is called. Each row flagged
                ' "esist" = 1 adds a SELECT of its firm number from dual, joined by UNION. For
                ' example, flagged rows 10 and 20 give "select '10' firm_no from dual UNION select
                ' '20' firm_no from dual", and UNION drops repeated firm numbers.
                Case GridViewColumn.RepoMultiFirmDetail.ToString

                    dtTemp = Nothing
                    lstrQuery = String.Empty
                    With loUsrMultiFirm.grVwMultifirmDetails()
                        For i As Integer = 0 To .RowCount - 1
                            ' The loop stops at the first row with a blank firm number, and any
                            ' rows after it are ignored even if flagged. A DBNull cell converts to
                            ' an empty string and also stops the loop.
                            If .GetRowCellValue(i, "CPT_FIRM_NO").ToString.Trim = "" Then Exit For
                            ' The cell value is an Object, so this uses Visual Basic's late-bound
                            ' comparison with 1 rather than a typed one.
                            If .GetRowCellValue(i, "esist") = 1 Then
                                If lstrQuery <> "" Then
                                    lstrQuery &= " UNION "
                                End If
                                ' Single quotes in the firm number are doubled so the value stays
                                ' one SQL string literal.
                                lstrQuery &= "select '" & .GetRowCellValue(i, "CPT_FIRM_NO").ToString.Replace("'", "''") & "' firm_no from dual"
                            End If
                        Next
                    End With
                    ' When no row is flagged, no query runs and both CPT_FIRM_NO editors keep
                    ' their previous binding.
                    If lstrQuery <> "" Then
                        If gstrEncryptSql = 1 Then
                            gstrQueryToken = CStr(Rnd())
                            lstrQuery = lstrQuery & " --" & gstrQueryToken
                            Logger.WriteLog(CType(5, LogCategory), "Query : " & lstrQuery)
                            lstrQuery = CommonCryptoEngine.EncryptSql(lstrQuery, "<SQL-ENCRYPTION-KEY>")
                        End If
                        dtTemp = getDataTable(lstrQuery, strConnectionString, gCommandType, gobjParameters(0), lstrCondition, gstrEncryptSql)

                        If dtTemp IsNot Nothing Then
                            If dtTemp.Rows.Count > 0 Then
                                With ripGridlookup
                                    .DataSource = dtTemp.DefaultView
                                    ' Oracle upper-cases the unquoted alias firm_no, so the result
                                    ' column is named FIRM_NO.
                                    .DisplayMember = "FIRM_NO"
                                    .ValueMember = "FIRM_NO"
                                    .CloseUpKey = New KeyShortcut(Keys.Space)
                                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                                    .NullText = ""
                                End With
                                ' The bank and DP grids share this repository item for the firm
                                ' column.
                                loUsrMultiFirm.grVwMFBankDetails.Columns("CPT_FIRM_NO").ColumnEdit = ripGridlookup
                                loUsrMultiFirm.grVwMFDpDetails.Columns("CPT_FIRM_NO").ColumnEdit = ripGridlookup

                            End If
                            dtTemp.Dispose()
                        End If
                    End If
                    dtTemp = Nothing

#End Region

#Region "RepoFMSTN25"
                ' Lists every firm number in ccm_group_firms at group level 'F', whatever firm was
                ' passed in. TO_CHAR turns each number into text, and a correlated subquery
                ' supplies the DESCRIPTION whose VALUE equals FM_NO.
                Case GridViewColumn.RepoFMSTN25.ToString

                    ' "Select" remains the prompt only if the query returns no rows. When rows
                    ' come back, NullText is reset to an empty string below.
                    repGridlookupFMSTN25.NullText = "Select"
                    dtTemp = Nothing

                    lstrQuery = String.Empty

                    lstrQuery = lstrQuery & "SELECT TO_CHAR(fm_no)fmno, (SELECT IBM_ENC_KEY_VALUES.DESCRIPTION FROM IBM_ENC_KEY_VALUES"
                    lstrQuery = lstrQuery & " WHERE IBM_ENC_KEY_VALUES.VALUE = FM_NO) description FROM CMN_FIRM, ccm_group_firms"
                    lstrQuery = lstrQuery & " WHERE fm_no = GF_FIRM_NO and GF_GROUP_LEVEL ='F'"

                    If gstrEncryptSql = 1 Then
                        gstrQueryToken = CStr(Rnd())
                        lstrQuery = lstrQuery & " --" & gstrQueryToken
                        Logger.WriteLog(CType(5, LogCategory), "Query : " & lstrQuery)
                        lstrQuery = CommonCryptoEngine.EncryptSql(lstrQuery, "<SQL-ENCRYPTION-KEY>")
                    End If
                    dtTemp = getDataTable(lstrQuery, strConnectionString, gCommandType, gobjParameters(0), lstrCondition, gstrEncryptSql)

                    If dtTemp IsNot Nothing Then
                        If dtTemp.Rows.Count > 0 Then
                            With repGridlookupFMSTN25
                                ' c_strFMSTN25FirmNo must name both a column of this query's
                                ' result and a column of grVwMFBankDetails, or the binding and the
                                ' column lookup will not line up.
                                .DisplayMember = c_strFMSTN25FirmNo
                                .ValueMember = c_strFMSTN25FirmNo
                                .NullText = ""
                                .DataSource = dtTemp.DefaultView
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                            End With
                            loUsrMultiFirm.grVwMFBankDetails.Columns(c_strFMSTN25FirmNo).ColumnEdit = repGridlookupFMSTN25
                        End If
                        dtTemp.Dispose()
                    End If
                    dtTemp = Nothing

#End Region

            End Select

        Catch ex As Exception
            ' Every exception from the branches goes to pfnAllExceptionParse with no further
            ' handling here. This method does not rethrow, so a failed query leaves the affected
            ' editors unchanged.
            pfnAllExceptionParse(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Nothing is treated as an empty string. Embedded single quotes are doubled and the result is
    ''' wrapped in quotes, so "12" becomes '12' and "A'B" becomes 'A''B'.
    ''' </summary>
    Private Shared Function QuoteFirmNo(ByVal value As String) As String
        Return "'" & If(value, "").Replace("'", "''") & "'"
    End Function

#End Region


End Class

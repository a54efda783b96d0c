' Loads the exchange, branch and client lookup lists and the client grid for the registration
' form. Each query is built by joining constant SQL fragments with condition helpers. When
' gConEncryptionLogicOn is 1, ConstWhere and an Rnd() value are appended to the query, the plain
' text is logged, and the result is encrypted before FillDataTable runs it. OnRefresh checks the
' chosen bulk option and check boxes. It then loads rows either by calling a stored procedure
' (modified data with a listed option) or by running GetRefreshQuery, binds the grid, updates the
' selected count and calls OnExport(False). Option Compare Text makes the = and <> string tests
' below case-insensitive.
Option Compare Text

Imports CCMService.Common

Partial Public Class FrmRalsaRioRegistration
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' lcresult receives the status text from GetDataSet in OnRefresh, and LnRetval keeps a copy so
    ''' its first two characters can be checked.
    ''' </summary>
    Private lcresult As String
    Private LnRetval As String
    ''' <summary>
    ''' RandomNum holds the last Rnd() value appended to an encrypted query; the Single from Rnd is
    ''' stored as text.
    ''' </summary>
    Private RandomNum As String

    ''' <summary>
    ''' OnRefresh reads this editor's EditValue as the client status list sent to the stored
    ''' procedure.
    ''' </summary>
    Friend WithEvents leldatuthoclientstatus As DevExpress.XtraEditors.CheckedComboBoxEdit

#Region "Form method"
    '--------------------------------------------------------------------------
    Private Sub FillExchangeCode()
        Dim ldttemp As DataTable = Nothing
        Try
            ' The query is the select part, then the firm condition, then the exchange fetch part,
            ' joined in that order.
            Dim lcSql As String = ConstSelectSQL
            lcSql = lcSql & GetFirmCondn(ConstSelectField)
            lcSql = lcSql & ConstExchangeFetch
            ' The same flag is passed to FillDataTable, so the query text and the way it is run
            ' stay matched.
            If gConEncryptionLogicOn = 1 Then
                RandomNum = Rnd()
                lcSql = lcSql & ConstWhere & RandomNum
                Logger.WriteLog(LogCategory.DebugInfo, ConstLcArrayListValue & lcSql)
                lcSql = CommonCryptoEngine.EncryptSql(lcSql, ConstRefSecretKey)
            End If
            ldttemp = FillDataTable(lcSql, gConEncryptionLogicOn)
            leExchange.Properties.DataSource = ldttemp
        Catch ex As Exception
            ShowException(ex, Me)
        Finally
            If ldttemp IsNot Nothing Then
                ldttemp.Dispose()
                ldttemp = Nothing
            End If
        End Try
    End Sub
    Private Sub FillBranchCode()
        Dim ldttemp As DataTable = Nothing
        Try
            Dim lcSql As String = ConstBranchSelectSQL
            Dim lcfirmterm As String = GetFirmCondn(ConstSelectField1)
            ' Here, unlike FillExchangeCode, the firm condition is added only when the helper
            ' returns text.
            If Not String.IsNullOrEmpty(lcfirmterm) Then
                lcSql = lcSql & lcfirmterm
            End If

            lcSql = lcSql & ConstBranchFetch
            If gConEncryptionLogicOn = 1 Then
                RandomNum = Rnd()
                lcSql = lcSql & ConstWhere & RandomNum
                Logger.WriteLog(LogCategory.DebugInfo, ConstLcArrayListValue & lcSql)
                lcSql = CommonCryptoEngine.EncryptSql(lcSql, ConstRefSecretKey)
            End If
            ldttemp = FillDataTable(lcSql, gConEncryptionLogicOn)
            leBranch.Properties.DataSource = ldttemp
        Catch ex As Exception
            ShowException(ex, Me)
        Finally
            If ldttemp IsNot Nothing Then
                ldttemp.Dispose()
                ldttemp = Nothing
            End If
        End Try
    End Sub

    Private Sub FillClientCode()
        Dim ldttemp As DataTable = Nothing
        Try
            Dim lcSql As String = ConstClientSelectSQL
            ' The modified-data, date-type, firm and branch conditions are appended as raw text,
            ' in this order, before the fetch part.
            lcSql = lcSql & GetModifiedDataClient() & GetDateTypeCodn() & GetFirmCondn(ConstSelectField5) & GetBranchCondn(ConstSelectField6) & ConstClientFetch

            If gConEncryptionLogicOn = 1 Then
                RandomNum = Rnd()
                lcSql = lcSql & ConstWhere & RandomNum
                Logger.WriteLog(LogCategory.DebugInfo, ConstLcArrayListValue & lcSql)
                lcSql = CommonCryptoEngine.EncryptSql(lcSql, ConstRefSecretKey)
            End If
            ldttemp = FillDataTable(lcSql, gConEncryptionLogicOn)
            leClient.Properties.DataSource = ldttemp
        Catch ex As Exception
            ShowException(ex, Me)
        Finally
            If ldttemp IsNot Nothing Then
                ldttemp.Dispose()
                ldttemp = Nothing
            End If
        End Try

    End Sub

    Private Sub SetBatchNo(pcOperationCode As String)
        ' A batch number is requested only when an exchange condition exists; otherwise
        ' ntxtBatchno keeps its current text.
        Dim lcExchangeCode As String = GetExchangeCondn(ConstSelectField2)
        If Not String.IsNullOrEmpty(lcExchangeCode) Then
            Dim lcarraylist As New ArrayList()
            lcarraylist.Add(ConstLoginId)
            lcarraylist.Add(ConstOperationCode & pcOperationCode)
            lcarraylist.Add(ConstBatchNoExchange)
            Dim lnBatchRetval As Object = ObjclsGeneral.GetDataString(ConstUpdGetBatchNumber, lcarraylist, gConConnectionString, gConEncryptionKey, gConServerNames(0), 1)
            Logger.WriteLog(LogCategory.DebugInfo, CStr(lnBatchRetval))
            ' A reply that begins with ConstCustomCL is not written to the box. StartsWith is a
            ' .NET call, so Option Compare Text does not affect it.
            If Not lnBatchRetval.ToString.StartsWith(ConstCustomCL) Then
                ntxtBatchno.Text = lnBatchRetval.ToString.Trim()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Appends six "name&amp;value" entries to the caller's list: the branch and client flags and
    ''' codes, the batch number and the ignore-status flag.
    ''' </summary>
    Private Sub AddRemainingParameter(ByRef pArraylst As ArrayList)
        Dim lcBranchCode As String = GetDelimitedText(leBranch.Text)
        ' Drops the last character of the delimited text, so GetDelimitedText must return at least
        ' one character or Substring throws.
        lcBranchCode = lcBranchCode.Substring(0, lcBranchCode.Length - 1)
        Dim lcClientCode As String = GetDelimitedText(leClient.Text)
        lcClientCode = lcClientCode.Substring(0, lcClientCode.Length - 1)

        ' Each check box becomes 1 when checked and 0 when not.
        pArraylst.Add(ConstEditEntireBranch & IIf(chkEditEntireBranch.Checked, 1, 0))
        pArraylst.Add(ConstBranchCode & lcBranchCode)

        pArraylst.Add(ConstEditEntireClient & IIf(chkEditEntireClient.Checked, 1, 0))
        pArraylst.Add(ConstClientCode & lcClientCode)
        pArraylst.Add(ConstBatchNo & ntxtBatchno.Text)
        pArraylst.Add(ConstIgnoreClientStatus & IIf(chkignoreinactivecl.Checked, 1, 0))
    End Sub

#End Region
#Region "Base form control"

    Private Sub OnRefresh()
        GC.Collect()
        mCucat = ConstProcessBar
        ' A non-empty option other than these three is refused unless chkmodifieddata is checked.
        If Not (CmbBulkUccOption.EditValue = "Actvt-LTP-Deactivated" Or CmbBulkUccOption.EditValue = "Actvt-LTP-PROXY-Deactivated" Or CmbBulkUccOption.EditValue = "Deactivate-LTP") Then
            If CmbBulkUccOption.EditValue <> "" And Not chkmodifieddata.CheckState = CheckState.Checked Then

                ShowMessage(ConstEnableModifyCheck, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Exit Sub
            End If
        End If

        ' Deactivate-LTP is allowed only when the selected exchange code is "23".
        If CmbBulkUccOption.EditValue = "Deactivate-LTP" And leExchange.SelectedCode <> "23" Then
            ShowMessage("Only board members can be generated for NSI", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Exit Sub
        End If


        Dim ldttemp As DataTable

        If Not ValidateOnRefresh() Then
            Exit Sub
        End If

        ' Clears all three grids and shows the client tab before loading, so results from the last
        ' run are not left on screen.
        grconClientList.DataSource = Nothing
        grConRejection.DataSource = Nothing
        grConExportDetail.DataSource = Nothing
        tabCtrlGrid.SelectedTabPage = tabpgClDetail

        Dim lcarraylist As New ArrayList()
        Dim ldt As New DataTable()

        ' With modified data checked and one of these options chosen, rows come from the stored
        ' procedure; any other case uses GetRefreshQuery.
        If chkmodifieddata.Checked And (CmbBulkUccOption.Text = "Activate-Client" Or CmbBulkUccOption.Text = "Activate-LTP" Or CmbBulkUccOption.Text = "Activate-LTP-PROXY" Or CmbBulkUccOption.Text = "Activate-Client-others" Or CmbBulkUccOption.Text = "Actvt-LTP-PROXY-Deactivated" Or CmbBulkUccOption.Text = "deactivate-member-client" Or CmbBulkUccOption.Text = "TDL" Or CmbBulkUccOption.Text = ConstBulkUccOption8 Or CmbBulkUccOption.Text = ConstBulkUccOption9 Or CmbBulkUccOption.Text = ConstBulkUccOption10) Then

            Dim lcFirmcode As String = ConstVBSemiColon & leFirmname(ConstFieldDelimiter, ConstReplaceDelimiter) & ConstVBSemiColon
            Dim lcExchange As String = ConstVBSemiColon & leExchange(ConstFieldDelimiter, ConstReplaceDelimiter) & ConstVBSemiColon
            ' Each list is wrapped in ConstVBSemiColon, and ConstFieldDelimiter is replaced with
            ' ConstReplaceDelimiter.
            Dim lcClientstatus As String = ConstVBSemiColon & Replace(leldatuthoclientstatus.EditValue, ConstFieldDelimiter, ConstReplaceDelimiter) & ConstVBSemiColon

            Dim lcArrParam As New ArrayList
            lcArrParam.Add(ConstprocessBulkUccRegCode)
            lcArrParam.Add(ConstBulkOperationCode & CmbBulkUccOption.Text)
            lcArrParam.Add(ConstFirmCode & lcFirmcode)
            lcArrParam.Add(ConstExchangeCode & lcExchange)
            lcArrParam.Add(ConstclientStatus & lcClientstatus)
            ' In this path the entire-branch flag is always 1, and ConstBranchCode is sent with no
            ' value.
            lcArrParam.Add(ConstEditEntireBranch & 1)
            lcArrParam.Add(ConstBranchCode)
            lcArrParam.Add(ConstIgnoreClientStatus & IIf(chkignoreinactivecl.Checked, 1, 0))
            lcArrParam.Add(ConstStartDate & dteditStartOpening.Text)
            lcArrParam.Add(ConstEndDate & dteditEndOpening.Text)
            lcArrParam.Add(ConstRefreshYN & "Y")

            Dim strSql As String
            strSql = ConstprcBulkUccReg
            lcarraylist.Add(strSql)

            ' Only the SQL text in lcarraylist(0) is encrypted; the parameter list lcArrParam is
            ' sent as built.
            If gConEncryptionLogicOn = "1" Then
                RandomNum = Rnd()
                lcarraylist(0) &= ConstWhere & RandomNum
                Logger.WriteLog(LogCategory.DebugInfo, ConstLcArrayListValue & lcarraylist(0))
                lcarraylist(0) = CommonCryptoEngine.EncryptSql(lcarraylist(0), ConstRefSecretKey)
                Logger.WriteLog(LogCategory.DebugInfo, ConstLcEncryptedArrayListValue & lcarraylist(0))
            End If

            lodataset = ObjclsGeneral.GetDataSet(ConstCallStoredstoredProcBulkReg, lcArrParam, 3, lcarraylist, lcresult)
            LnRetval = lcresult
            ' The wait form is closed before the status is checked, so it also closes when the run
            ' stops below.
            WaitForm.Instance(ConstNumberCalulation, Nothing) = False

            ' Any status whose first two characters differ from ConstSQLTrailRecFound is shown to
            ' the user, and loading stops.
            If LnRetval.Substring(0, 2) <> ConstSQLTrailRecFound Then
                ShowMessage(LnRetval, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                Exit Sub
            End If


            ' Only the column names of the first table are copied into ldt. ldttemp, pointing at
            ' that table, is what gets bound below.
            If lodataset IsNot Nothing Then
                ldttemp = lodataset.Tables(0)
                For lnCols As Int32 = 0 To ldttemp.Columns.Count - 1
                    Dim lccol = ldt.Columns.Add(ldttemp.Columns(lnCols).ColumnName)

                Next
            End If
        Else


            Dim lcSql As String = GetRefreshQuery()
            If gConEncryptionLogicOn = 1 Then
                RandomNum = Rnd()
                lcSql = lcSql & ConstWhere & RandomNum
                Logger.WriteLog(LogCategory.DebugInfo, ConstLcArrayListValue & lcSql)
                lcSql = CommonCryptoEngine.EncryptSql(lcSql, ConstRefSecretKey)
            End If
            ldttemp = FillDataTable(lcSql, gConEncryptionLogicOn)
        End If

        ' When rows exist the grid becomes editable. Column 0 is opened for editing only when
        ' chkselectedclient is checked.
        If ldttemp IsNot Nothing AndAlso ldttemp.Rows.Count > 0 Then
            grconClientList.DataSource = ldttemp
            grvwClientList.OptionsBehavior.Editable = True
            If chkselectedclient.CheckState = CheckState.Checked Then
                grvwClientList.Columns(0).OptionsColumn.AllowEdit = True
            End If
            grvwClientList.BestFitColumns()
            grvwClientList.Focus()
            SetSelectedCount()

            ' OnExport(False) runs after each successful bind.
            OnExport(False)
        Else
            ' With no rows, both grid editing and column 0 are locked before the no-data message.
            grvwClientList.OptionsBehavior.Editable = False
            grvwClientList.Columns(0).OptionsColumn.AllowEdit = False
            ShowMessage(ConstNodataretieve, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If

    End Sub

#End Region


End Class

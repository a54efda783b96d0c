' Shows and edits ISIN master records and the firms linked to each one, with all SQL text built by
' clsLdISINmasterdetails and run through modDataAccess.LD_GetDataTable using the global connection
' settings. DisplayRecord takes the first row of dtgetmaxISINmaster and passes it to
' FillISINDetails, which fills the detail fields, and then to FillFirmDetails, which ticks the
' linked firms in the firm grid. SearchSecurity builds a security lookup limited by the chosen
' firm or the ticked firms, opens frmCommonSearch and copies back the code and name. AddNewRecord
' and EditRecord ask for confirmation, set strMode, switch the toolbar and control states and
' disable the navigator. Option Compare Text makes every = and <> string comparison here
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb
Imports System.Data.Common


Partial Public Class FrmLDISINMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private LDToolBarclass As LDToolBar
    Private cmnFunctions As LDcommonFunctions
    ''' <summary>
    ''' Holds every firm for the current user, is the firm grid's data source, and receives the flag
    ''' values that FillFirmDetails sets.
    ''' </summary>
    Private gdtFillGrid As DataTable
    ''' <summary>
    ''' Holds the firms linked to the shown ISIN; its first row also supplies the firm combo text.
    ''' </summary>
    Private DtISINmasterdetails As DataTable
    ''' <summary>
    ''' DisplayRecord reads only row 0, so it needs at least one row or the indexing throws and the
    ''' error is shown.
    ''' </summary>
    Private dtgetmaxISINmaster As DataTable
    Private strRecordID As String
    ''' <summary>
    ''' Builds the SQL text; the numeric argument to getLdISINMaster (3, 5 or 8 here) chooses which
    ''' query it returns.
    ''' </summary>
    Private clsLdISINmasterdetails As TORVEDOR.clsLdmasterdetails

    ''' <summary>
    ''' Binds the full firm list first (selector 1), then, for a non-empty ISIN id, loads the linked
    ''' firms (selector 5) and sets the flag column to 1 on each matching firm row, so the grid
    ''' shows them ticked.
    ''' </summary>
    Private Sub FillFirmDetails(ByVal strISINID As String, Optional ByVal strFirmNumber As String = Nothing)
        Try
            Dim strSQL As String = ""
            Dim strError As String = ""
            strSQL = clsLdISINmasterdetails.getALLFirmnumber(modGlobal.gstrUserCode, 1, modGlobal.gstrDBType)
            ' Binding happens before the ISIN check, so the full list appears even when no ISIN id
            ' is given.
            gdtFillGrid = modDataAccess.LD_GetDataTable(strSQL, modGlobal.gstrConnectionString, modGlobal.gstrDataSource, modGlobal.garrServerNames(0), strError, modGlobal.gstrDBType)
            grConFirm.DataSource = gdtFillGrid
            If strISINID <> "" Then
                Dim strISINSQL As String = ""
                Dim strISINError As String = ""
                strISINSQL = clsLdISINmasterdetails.getLdISINMaster(modGlobal.gstrUserCode, 5, "", strISINID, strFirmNumber, modGlobal.gstrDBType)
                DtISINmasterdetails = modDataAccess.LD_GetDataTable(strISINSQL, modGlobal.gstrConnectionString, modGlobal.gstrDataSource, modGlobal.garrServerNames(0), strISINError, modGlobal.gstrDBType)
                If DtISINmasterdetails IsNot Nothing AndAlso DtISINmasterdetails.Rows.Count > 0 Then
                    For intRow As Integer = 0 To DtISINmasterdetails.Rows.Count
                        ' Maps 1 to checked and 0 to unchecked, and shows null cells grayed, so
                        ' firm rows whose flag was never set do not show as ticked.
                        With RepositoryItemCheckEdit1
                            .ValueChecked = 1D
                            .ValueUnchecked = 0D
                            .ValueGrayed = 0D
                            .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                            .NullText = CStr(0D)
                        End With
                        ' Inner join of all firms with the linked rows; ToList collects the
                        ' matches before their flag values are written.
                        Dim qryFirms = From drFirm As DataRow In gdtFillGrid.Rows
                                       Join drISIN In DtISINmasterdetails.AsEnumerable() On drFirm("") Equals drISIN("")
                                       Select drFirm
                        For Each drRow As DataRow In qryFirms.ToList()
                            drRow("") = 1
                        Next
                        ' Rebinding makes the grid show the flags just set.
                        grConFirm.DataSource = gdtFillGrid
                        grVwFirm.Columns("").ColumnEdit = RepositoryItemCheckEdit1
                    Next
                    CmbFirmNumber.Text = ""
                    ' Takes the firm from the first linked row only.
                    CmbFirmNumber.Text = DtISINmasterdetails.Rows(0)("").ToString().Trim()
                End If
            End If
        Catch ex As Exception
            ' Errors are shown and not rethrown, so the caller carries on.
            modGlobal.LD_ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads detail rows with selector 3 from the security code and ISIN id and copies the first
    ''' row into the controls; with no rows the controls keep their previous values.
    ''' </summary>
    Private Sub FillISINDetails(ByVal strISINID As String, Optional ByVal strSecurityCode As String = Nothing)
        Try
            Dim strSQL As String = ""
            Dim dtDetails As New DataTable
            Dim strError As String = ""
            strSQL = clsLdISINmasterdetails.getLdISINMaster(modGlobal.gstrUserCode, 3, strSecurityCode, strISINID, "", modGlobal.gstrDBType)
            dtDetails = modDataAccess.LD_GetDataTable(strSQL, modGlobal.gstrConnectionString, modGlobal.gstrDataSource, modGlobal.garrServerNames(0), strError, modGlobal.gstrDBType)
            If dtDetails.Rows.Count > 0 Then
                ' Only row 0 is read; any further rows are ignored.
                strRecordID = dtDetails.Rows(0)("").ToString().Trim()
                cTxtSecurityCode.Text = dtDetails.Rows(0)("").ToString().Trim()
                cTxtISINCode.Text = dtDetails.Rows(0)("").ToString().Trim()
                cTxtISINType.Text = dtDetails.Rows(0)("").ToString().Trim()
                ' The stored flag sets the checkbox state directly.
                ChkDefaultISIN.Checked = IIf(dtDetails.Rows(0)("").ToString().Trim() = "", True, False)
                comInstrumentType.Text = dtDetails.Rows(0)("").ToString().Trim()
            End If
        Catch ex As Exception
            modGlobal.LD_ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Locks the grid, enables the navigator, disables editing, then fills details before firms
    ''' from the same dtgetmaxISINmaster value; the optional arguments are omitted, so both receive
    ''' Nothing.
    ''' </summary>
    Private Sub DisplayRecord()
        Try
            grVwFirm.OptionsBehavior.Editable = False
            strMode = ""
            dnFillDisplay.Enabled = True
            cmnFunctions.LD_EnableChange(Me, False)
            LDToolBarclass.LD_EnableDisableToolBar(LDBarManager, "")
            FillISINDetails(dtgetmaxISINmaster.Rows(0)("").ToString().Trim())
            FillFirmDetails(dtgetmaxISINmaster.Rows(0)("").ToString().Trim())
            LDToolBarclass.LD_EnableDisableToolBar(LDBarManager, "")
        Catch ex As Exception
            modGlobal.LD_ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Collects ticked firms, starts from the unfiltered selector 8 query, and narrows it only when
    ''' the firm combo has a value: by that value in one mode, otherwise by the ticked firms.
    ''' </summary>
    Private Sub SearchSecurity()
        Try
            Dim strSQL As String = ""
            Dim strFilter As String
            Dim strFirmFilter As String
            Dim frmSearch As New frmCommonSearch
            grVwFirm.FocusedRowHandle = grVwFirm.RowCount
            Dim strFirms As String = ""
            Dim arrResult() As String
            For intRow As Integer = 0 To grVwFirm.RowCount - 1
                ' Only rows whose flag equals 1, the check edit's ticked value, are collected; a
                ' separator is appended after each firm.
                If grVwFirm.GetRowCellValue(intRow, "") = 1 Then
                    strFirms = strFirms & grVwFirm.GetRowCellValue(intRow, "").ToString() & ""
                End If
            Next
            strSQL = clsLdISINmasterdetails.getLdISINMaster(modGlobal.gstrUserCode, 8, "", "", "", modGlobal.gstrDBType)
            If CmbFirmNumber.EditValue <> "" Then
                If strMode = "" Then
                    ' CallByName reads a property of the combo's selected value through late
                    ' binding.
                    strFilter = String.Format("", CallByName(CmbFirmNumber.EditValue, "", CallType.Get, "", ""))
                    strSQL = clsLdISINmasterdetails.getLdISINMaster(modGlobal.gstrUserCode, 8, "", "", strFilter, modGlobal.gstrDBType)
                ElseIf strFirms <> "" Then
                    ' Drops the trailing character added after the last firm. With no ticked firm
                    ' the unfiltered query built above is used.
                    strFirmFilter = String.Format("", strFirms.Substring(0, strFirms.Length - 1))
                    strSQL = clsLdISINmasterdetails.getLdISINMaster(modGlobal.gstrUserCode, 8, "", "", strFirmFilter, modGlobal.gstrDBType)
                End If
            End If
            Dim arrSQL() As String
            ' For one database type the query text is decrypted and only the part before the first
            ' separator is kept.
            If modGlobal.gstrDBType = "" Then
                strSQL = CCMService.Common.CommonCryptoEngine.DecryptSql(strSQL, "")
                arrSQL = Split(strSQL, "", -1, CompareMethod.Text)
                strSQL = arrSQL(0)
            End If
            With frmSearch
                .pcSearchFormCap = ""
                .SearchSQL = strSQL
                .SearchFiledsList = ""
                .ShowDialog()
            End With
            ' A non-empty result must split into at least two parts, or arrResult(1) throws and
            ' the error is shown.
            arrResult = Split(frmSearch.pcSearchRetString, "", -1, CompareMethod.Text)
            If frmSearch.pcSearchRetString <> "" Then
                cTxtSecurityCode.Text = arrResult(0)
                cTxtSecurityName.Text = arrResult(1)
            End If
        Catch ex As Exception
            modGlobal.LD_ShowError(ex, Me)
        End Try
    End Sub

    Private Sub ExportGrid()
        Try
            ' Exports the master grid view through modGridFunctions.
            modGridFunctions.LD_ExportGrid(grVwISINMaster, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            modGlobal.LD_ShowError(ex, Me)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, reloads the firm grid, clears and enables all controls, and disables
    ''' matching toolbar items and the navigator until the record is saved or cancelled.
    ''' </summary>
    Private Sub AddNewRecord()
        Dim strMessage, strTitle As String
        Try
            strMessage = ""
            strTitle = ""
            If modGlobal.LD_ConfirmMessage(strMessage, strTitle) Then
                strMode = ""
                LoadFirmGrid()
                LDToolBarclass.LD_EnableDisableToolBar(LDBarManager, "")
                cmnFunctions.LD_ClearControls(Me)
                cmnFunctions.LD_EnableChange(Me, True)
                CmbFirmNumber.Focus()
                CmbFirmNumber.EditValue = ""
                CmbFirmNumber.ShowPopup()
                CmbFirmNumber.ClosePopup()
                CmbFirmNumber.Text = ""
                dnFillDisplay.Enabled = False
                ' CallByName reads and sets a property on each bar item by name, so no typed cast
                ' is needed.
                For Each objItem As Object In LDBarManager.Items
                    If CallByName(objItem, "", CallType.Get) = "" Then
                        CallByName(objItem, "", CallType.Let, False)
                    End If
                Next
                ' The security name stays disabled because SearchSecurity fills it.
                cTxtSecurityName.Enabled = False
                cTxtISINTag.Enabled = False
            End If
        Catch ex As Exception
            modGlobal.LD_ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike AddNewRecord, this keeps the loaded data and grid, enables only the editable fields
    ''' and the firm grid, and leaves the firm combo as it was.
    ''' </summary>
    Private Sub EditRecord()
        Dim strMessage, strTitle As String
        Try
            strMessage = ""
            strTitle = ""
            If modGlobal.LD_ConfirmMessage(strMessage, strTitle) Then
                strMode = ""
                LDToolBarclass.LD_EnableDisableToolBar(LDBarManager, "")
                cTxtSecurityCode.Enabled = True
                cTxtISINType.Enabled = True
                comInstrumentType.Enabled = True
                ChkDefaultISIN.Enabled = True
                grVwFirm.OptionsBehavior.Editable = True
                dnFillDisplay.Enabled = False
                For Each objItem As Object In LDBarManager.Items
                    If CallByName(objItem, "", CallType.Get) = "" Then
                        CallByName(objItem, "", CallType.Let, False)
                    End If
                Next
                cTxtSecurityName.Enabled = False
                ' The ISIN tag becomes editable here, while a new record keeps it disabled.
                cTxtISINTag.Enabled = True
            End If
        Catch ex As Exception
            modGlobal.LD_ShowError(ex, Me)
        End Try
    End Sub

End Class

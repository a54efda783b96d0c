' Looks up bank branch records in tsbrk_sbankbank for a DevExpress form. DisplayInGrid binds a
' code and name list to DNFillDisplay, and PopulateData copies one record, joined with region,
' city, bank and state names, into the edit controls. The bar click handler turns item clicks into
' form events; the New and Help handlers reset the form or open a browse dialog whose chosen code
' goes back into PopulateData. Each query, when DbConnectionDetails is "Y", gets a random comment
' suffix and is encrypted before SQLHelper.ReturnDataTable runs it, and lcErrMsg must then start
' with "00". Option Compare Text makes string comparisons here, including Select Case on item
' names, case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmidbisourcebkbrmast
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub DisplayInGrid()
        Try
            Dim lcErrMsg As String = ""
            Dim lcSqlStatement As String = ""
            ' The column aliases become the grid's column headings, and rows come back sorted by
            ' code.
            lcSqlStatement = lcSqlStatement & " SELECT sbrk_code as [Branch Code], sbrk_name as [Branch Name] "
            lcSqlStatement = lcSqlStatement & " FROM tsbrk_sbankbank "
            lcSqlStatement = lcSqlStatement & " Order by sbrk_code "

            If DbConnectionDetails = "Y" Then
                ' Rnd() gives a Single from 0 up to 1. After "--" it is a SQL line comment, so the
                ' query text varies from call to call while its result stays the same.
                LD_QueryNonce = CStr(Rnd())
                lcSqlStatement = lcSqlStatement & "--" & LD_QueryNonce
                ' The plain text is logged before encryption, so the debug log holds both forms of
                ' the same query.
                Logger.WriteLog(LogCategory.Debug, "Plain Query : " & lcSqlStatement)
                lcSqlStatement = CommonCryptoEngine.EncryptSql(lcSqlStatement, "<ENCRYPTION-KEY>")
                Logger.WriteLog(LogCategory.Debug, "Encrypted Query : " & lcSqlStatement)
            End If
            dtDisplayGrid = SQLHelper.ReturnDataTable(lcSqlStatement, SqlConn, LD_UserCode, LD_DbNames(0), lcErrMsg, DbConnectionDetails)
            ' A message with fewer than two characters after trimming makes Substring throw, which
            ' ends in the Catch and SendToErrorLog instead of a message box.
            If lcErrMsg.Trim().Substring(0, 2) <> "00" Then
                ' The first two characters are the status code, and only the rest is shown; for
                ' example, "01Record locked" shows "Record locked".
                XtraMessageBox.Show(lcErrMsg.Substring(2).Trim(), "Error : " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' With zero rows the grid keeps whatever DataSource it had before.
            If dtDisplayGrid.Rows.Count > 0 Then
                DNFillDisplay.DataSource = dtDisplayGrid.DefaultView
            End If
        Catch ex As Exception
            SendToErrorLog(ex, Me)
        End Try
    End Sub

    Private Sub PopulateData(ByVal pcsbkbrCode As String)
        Try
            Dim LcDsPopul As DataTable
            Dim lcSqlStatement As String = ""
            ' In VB an empty string also equals Nothing, so both an empty and a null code return
            ' without querying.
            If pcsbkbrCode = Nothing Then
                Exit Sub
            End If
            Dim lcErrMsg As String = ""
            lcSqlStatement = ""
            lcSqlStatement = lcSqlStatement & " SELECT sbrk_code,sbrk_name,"
            lcSqlStatement = lcSqlStatement & " sbrk_rgncode,rgnm_name,sbrk_citycode,cim_city,"
            lcSqlStatement = lcSqlStatement & " sbrk_bnkbrcode,bnkm_name,sbrk_adr1,sbrk_adr2,sbrk_adr3,"
            lcSqlStatement = lcSqlStatement & " sbrk_cim_pin,sbrk_cim_city,sbrk_statecode,stm_state,"
            lcSqlStatement = lcSqlStatement & " sbrk_cnt,sbrk_phone,"
            lcSqlStatement = lcSqlStatement & " sbrk_fax,sbrk_cntprsn"
            lcSqlStatement = lcSqlStatement & " FROM tsbrk_sbankbank"
            lcSqlStatement = lcSqlStatement & " LEFT OUTER JOIN tctm_citymast ON tsbrk_sbankbank.sbrk_citycode = tctm_citymast.ctm_citycode "
            lcSqlStatement = lcSqlStatement & " LEFT OUTER JOIN trgnm_regionmast ON tsbrk_sbankbank.sbrk_rgncode = trgnm_regionmast.rgnm_regncode "
            lcSqlStatement = lcSqlStatement & " LEFT OUTER JOIN tbnkm_bankmast ON tsbrk_sbankbank.sbrk_bnkbrcode = tbnkm_bankmast.bnkm_bankcode "
            lcSqlStatement = lcSqlStatement & " LEFT OUTER JOIN tstm_state ON tsbrk_sbankbank.sbrk_statecode = tstm_state.stm_statecode"
            ' This filter is on the joined bank table, so a branch whose bank code has no bank
            ' row, or whose bank type differs, returns no row.
            lcSqlStatement = lcSqlStatement & " where bnkm_type='001'"
            ' Quotes are doubled inside the literal, so a code of A'B is sent as 'A''B'.
            lcSqlStatement = lcSqlStatement & " AND sbrk_code = '" & pcsbkbrCode.Trim().Replace("'", "''") & "'"
            If DbConnectionDetails = "Y" Then
                LD_QueryNonce = CStr(Rnd())
                lcSqlStatement = lcSqlStatement & "--" & LD_QueryNonce
                Logger.WriteLog(LogCategory.Debug, "Plain Query : " & lcSqlStatement)
                lcSqlStatement = CommonCryptoEngine.EncryptSql(lcSqlStatement, "<ENCRYPTION-KEY>")
                Logger.WriteLog(LogCategory.Debug, "Encrypted Query : " & lcSqlStatement)
            End If
            LcDsPopul = SQLHelper.ReturnDataTable(lcSqlStatement, SqlConn, LD_UserCode, LD_DbNames(0), lcErrMsg, DbConnectionDetails)
            If lcErrMsg.Trim().Substring(0, 2) <> "00" Then
                XtraMessageBox.Show(lcErrMsg.Substring(2).Trim(), "Error : " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' When no record matches, the controls keep their previous values.
            If LcDsPopul.Rows.Count() = 0 Then
                Exit Sub
            End If
            ' Only the first row is read, even if the joins return more than one.
            ctxtSbkbrCode.Text = Trim(LcDsPopul.Rows(0).Item("sbrk_code").ToString())
            ctxtSbkbrname.Text = Trim(LcDsPopul.Rows(0).Item("sbrk_name").ToString())
            leRegionCode.Text = LcDsPopul.Rows(0).Item("sbrk_rgncode").ToString()
            ctxtRegionName.Text = Trim(LcDsPopul.Rows(0).Item("rgnm_name").ToString())
            leCityCode.Text = LcDsPopul.Rows(0).Item("sbrk_citycode").ToString()
            ctxtCityName.Text = Trim(LcDsPopul.Rows(0).Item("cim_city").ToString())
            leBankCode.Text = LcDsPopul.Rows(0).Item("sbrk_bnkbrcode").ToString()
            ctxtBankName.Text = Trim(LcDsPopul.Rows(0).Item("bnkm_name").ToString())
            ctxtAddress1.Text = Trim(LcDsPopul.Rows(0).Item("sbrk_adr1").ToString())
            ctxtAddress2.Text = Trim(LcDsPopul.Rows(0).Item("sbrk_adr2").ToString())
            ctxtAddress3.Text = Trim(LcDsPopul.Rows(0).Item("sbrk_adr3").ToString())
            ctxtPincode.Text = Trim(LcDsPopul.Rows(0).Item("sbrk_cim_pin").ToString())
            leCityMast.Text = Trim(LcDsPopul.Rows(0).Item("sbrk_cim_city").ToString())
            leStateMast.Text = Trim(LcDsPopul.Rows(0).Item("sbrk_statecode").ToString())
            ctxtCountry.Text = Trim(LcDsPopul.Rows(0).Item("sbrk_cnt").ToString())
            ctxtPhonenumber.Text = Trim(LcDsPopul.Rows(0).Item("sbrk_phone").ToString())
            ctxtFaxNumber.Text = Trim(LcDsPopul.Rows(0).Item("sbrk_fax").ToString())
            ctxtContactPerson.Text = Trim(LcDsPopul.Rows(0).Item("sbrk_cntprsn").ToString())

        Catch ex As Exception
            SendToErrorLog(ex, Me)
        End Try
    End Sub

    Private Sub brMainMenu_bbtn_ClickEvent(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Names are compared without regard to case, and a name not listed here raises no
            ' event.
            Select Case e.Item.Name
                Case "BrMenuItemNew"
                    RaiseEvent ToolBarNew()

                Case "BrMenuItemSave"
                    RaiseEvent ToolBarSave()

                Case "BrMenuItemRead"
                    RaiseEvent ToolBarRead()

                Case "BrMenuItemDelete"
                    RaiseEvent ToolBarDelete()

                Case "BrMenuItemUpdate"
                    RaiseEvent ToolBarModify()

                Case "BrMenuItemClose"
                    RaiseEvent ToolBarClose()

                Case "BrMenuItemHelp"
                    RaiseEvent ToolBarHelp()

                Case "BrMenuItemExcel"
                    RaiseEvent ToolBarExcel()

                Case "BrMenuItemPrint"
                    RaiseEvent ToolBarPrint()
            End Select
        Catch ex As Exception
            SendToErrorLog(ex, Me)
        End Try

    End Sub

    Private Sub ToolBarNewFunction() Handles Me.ToolBarNew
        ' The form is cleared and enabled for entry before the toolbar is set to "N" mode. The
        ' loop below then disables Delete and Update, because no record is loaded yet.
        LD_ClearControls(Me)
        pcModuleCode = "tsbrk_sbankbank"
        LD_EnableChange(Me, True)
        LD_EnableDisableToolBar(brMainMenu, "N")

        For Each lcTmpItem As Object In brMainMenu.Items

            ' lcTmpItem is an Object, so Name and Enabled are resolved late at run time, and Or
            ' evaluates both comparisons.
            If lcTmpItem.Name() = "BrMenuItemDelete" Or lcTmpItem.Name() = "BrMenuItemUpdate" Then
                lcTmpItem.Enabled = False
            End If
        Next

        ' These name boxes only display names from the joined tables in PopulateData, so they stay
        ' read-only during entry.
        ctxtRegionName.Enabled = False
        ctxtCityName.Enabled = False
        ctxtBankName.Enabled = False
        ctxtSbkbrCode.Text = ""
        ctxtSbkbrCode.Focus()
    End Sub

    Private Sub ToolBarHelpFunction() Handles Me.ToolBarHelp
        Dim lcBrowseHelp As New FrmCommonBrowse
        Dim lcBrowFormQuery As String = ""

        ' DISTINCT drops the repeated code and name pairs that the outer joins can produce, and
        ' WHERE 1=1 keeps the statement valid when no filter follows.
        lcBrowFormQuery = lcBrowFormQuery & "  SELECT DISTINCT sbrk_code,sbrk_name "
        lcBrowFormQuery = lcBrowFormQuery & " FROM tsbrk_sbankbank"
        lcBrowFormQuery = lcBrowFormQuery & " LEFT OUTER JOIN tbnkm_bankmast ON tsbrk_sbankbank.sbrk_bnkbrcode = tbnkm_bankmast.bnkm_bankcode "
        lcBrowFormQuery = lcBrowFormQuery & " LEFT OUTER JOIN tctm_citymast ON tsbrk_sbankbank.sbrk_citycode = tctm_citymast.ctm_citycode "
        lcBrowFormQuery = lcBrowFormQuery & " LEFT OUTER JOIN trgnm_regionmast ON tsbrk_sbankbank.sbrk_rgncode = trgnm_regionmast.rgnm_regncode "
        lcBrowFormQuery = lcBrowFormQuery & " LEFT OUTER JOIN toref_officeref ON toref_officeref.oref_code = tsbrk_sbankbank.sbrk_oref_code "
        lcBrowFormQuery = lcBrowFormQuery & " WHERE 1=1 "
        lcBrowFormQuery = lcBrowFormQuery & " ORDER BY sbrk_code "

        If DbConnectionDetails = "Y" Then
            LD_QueryNonce = CStr(Rnd())
            lcBrowFormQuery = lcBrowFormQuery & "--" & LD_QueryNonce
            Logger.WriteLog(LogCategory.Debug, "Plain Query : " & lcBrowFormQuery)
            lcBrowFormQuery = CommonCryptoEngine.EncryptSql(lcBrowFormQuery, "<ENCRYPTION-KEY>")
            Logger.WriteLog(LogCategory.Debug, "Encrypted Query : " & lcBrowFormQuery)
        End If

        ' The browse settings must be set before ShowDialog. pcColWidth gives one width for each
        ' of the two selected columns.
        With lcBrowseHelp
            .pcBrowFormCap = "Branch Code"
            .pcColWidth = "3000,6000"
            .pcBrowQuery = lcBrowFormQuery
            .pcBrowseInputString = "sbrk_code"
            Dim lcRetVal As DialogResult = .ShowDialog(Me)
            ' The dialog result is not checked; an empty return string is taken to mean nothing
            ' was chosen.
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            End If
            PopulateData(lcBrowseHelp.pcBrowRetString)
            ' The grid position is set after the fields are filled, using the position the browse
            ' form reports.
            DNFillDisplay.Position = .pnNetPosition
        End With

    End Sub


End Class

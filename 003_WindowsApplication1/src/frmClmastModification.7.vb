' Lets the user pick a client from a browse dialog and fills the check-entry grid with that
' client's bank and DP account rows. ShowBrowser builds a query from the enterprise setting and
' the category in mCUcode, then shows FrmCommonBrowse. It passes the chosen row to
' LoadClientBylist and then sets which menu items are visible. LoadCheckEntry queries account rows
' keyed on CurrentCommonClientNumber into mCommonTable, which persists between calls, and binds
' them to lousrcheckentry. Option Compare Text makes every string = in these methods ignore case,
' so "ideal" matches "IDEAL".
Option Compare Text

Imports CCMService.Authentication
Imports CCMService.Entity
Imports System.ServiceModel
Imports WindowsApplication1.WCFServices
Imports CCMService.Common

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Helper used here only to clear the form's controls before a newly selected client is loaded.
    ''' </summary>
    Dim moLDcommonFunctions As LDcommonFunctions

    ''' <summary>
    ''' Client category. ShowBrowser and LoadCheckEntry read it as mCucat, which names this same
    ''' field because Visual Basic identifiers ignore case. The values "IB" and "LMA" choose which
    ''' browse query runs.
    ''' </summary>
    Dim mCUcode As String
    ''' <summary>
    ''' Cached result of the last check-entry query. While it is not Nothing, the CDSL path in
    ''' LoadCheckEntry reuses it instead of querying again. The IB path may set it back to Nothing
    ''' and reload it.
    ''' </summary>
    Dim mCommonTable As DataTable

#Region " Private Methods "

    ''' <summary>
    ''' Shows the client browser for the current enterprise setting and category, loads the chosen
    ''' client, then configures the menu. If the user closes the browser without choosing, the
    ''' method returns early and skips the menu setup. The browser is disposed in Finally either
    ''' way.
    ''' </summary>
    Private Sub ShowBrowser()
        Dim loCommonBrowser As FrmCommonBrowse
        Try
            Dim lcQuery As String = ""
            loCommonBrowser = New FrmCommonBrowse()
            OpenClientConnection()
            If goOptions.ceEnterpriseSetting.ToString().Trim() = "IDEAL" Then
                ' IB clients are browsed by PAN from ocrdpms. Rows with a blank Cl_code are
                ' excluded further down.
                If mCucat = "IB" Then
                    lcQuery = "select distinct pan fROM ocrdpms (nolock) where 1=1  "
                    If goOptions.ceEnterpriseSetting = goOptions.EnterpriseSetting.OBCM Then
                        lcQuery = lcQuery & goOptions.GetBranchCondition("dpm_bcode", "")
                    End If
                    lcQuery = lcQuery & " and Ltrim(Rtrim(Cl_code))!=''"
                    ' With encryption on, a SQL line comment holding a fresh Rnd value is
                    ' appended. The query means the same, but its text differs on every call. Both
                    ' the plain and the encrypted forms are logged.
                    If goOptions.ceEncryption = "1" Then

                        goOptions.cErrandom = CStr(Rnd())

                        lcQuery = lcQuery & " --, " & goOptions.cErrandom & ""
                        Logger.WriteLog(LogCategory.Sql, "Encrypt Sql Ideal :" & lcQuery)
                        lcQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcQuery, True)
                        Logger.WriteLog(LogCategory.Sql, "Encrypt Sql EOD :" & lcQuery)
                    End If

                    With loCommonBrowser
                        .pcBrowFormCap = "Pan Number Browser"
                        .pcBrowQuery = lcQuery
                        .pcBrowseInputString = "CID"
                        .mbmultivalue = True
                        .ShowDialog(Me)
                    End With
                    ' An empty return string means nothing was chosen.
                    If loCommonBrowser.pcBrowRetString = "" Then
                        Exit Sub
                    Else
                        moLDcommonFunctions.LD_ClearControls(Me)
                        Dim lcstage1() As String
                        ' The chosen row comes back as one string with fields separated by
                        ' Chr(252). For the PAN list, fields 0, 1, 3 and 4 go to LoadClientBylist,
                        ' and field 2 is skipped.
                        lcstage1 = Split(loCommonBrowser.pcBrowRetString, Chr(252))

                        If lcstage1.Count > 0 Then
                            LoadClientBylist("PAN", lcstage1(0), lcstage1(1), lcstage1(3), lcstage1(4))
                        End If
                        ' A client picked here is opened for editing, so the mode editor is set to
                        ' EDIT in both its value and its text.
                        leoption.EditValue = "EDIT"
                        leoption.Text = "EDIT"
                    End If
                End If
            End If
            ' Runs after the IB block rather than instead of it, for IDEAL or OBSL with category
            ' LMA. It lists non-dummy clients joined to their DP and contact details.
            If (goOptions.ceEnterpriseSetting.ToString().Trim() = "IDEAL" Or goOptions.ceEnterpriseSetting.ToString().Trim() = "OBSL") And mCucat = "LMA" Then
                lcQuery = "Select  cl_code ,cmd.con_Name, cmd.con_Pan, cmd.con_dpid, cmd.con_clid,dp_name  FROM Client2(nolock) cl inner join " & _
                          " DpMyClients (nolock) Dmc on cl_code = dmc.dpm_party_code " & _
                          " inner join Client_details (nolock) Cmd on cmd.cl_code = dmc.dpm_Party_code " & _
                          " where 1=1 " & _
                          " and cl_type!='DUMMY' "
                ' Under IDEAL, the LMA list is narrowed to Ser_occu codes 01 and 09.
                If goOptions.ceEnterpriseSetting.ToString().Trim() = "IDEAL" And mCucat = "LMA" Then
                    lcQuery = lcQuery & " and cmd.Ser_occu in ('01','09')  "
                End If
                If goOptions.ceEnterpriseSetting = goOptions.EnterpriseSetting.OBCM Then
                    lcQuery = lcQuery & goOptions.GetBranchCondition("", "")
                End If
                With loCommonBrowser
                    .pcBrowFormCap = "LMA List"
                    ' Six widths, one for each column in the select list above.
                    .pcColWidth = "0,70,250,150,0,0"
                    .pcBrowQuery = lcQuery
                    .pcBrowseInputString = "CID"
                    .mbmultivalue = True
                    .ShowDialog(Me)
                End With
                If loCommonBrowser.pcBrowRetString = "" Then
                    Exit Sub
                Else
                    moLDcommonFunctions.LD_ClearControls(Me)
                    Dim lcstage1() As String
                    lcstage1 = Split(loCommonBrowser.pcBrowRetString, Chr(252))
                    If lcstage1.Count > 0 Then
                        ' Only the first three fields are passed here, and the last two arguments
                        ' are Nothing.
                        LoadClientBylist(lcstage1(0), lcstage1(1), lcstage1(2), Nothing, Nothing)
                    End If
                End If

            End If

            ' IDEAL shows only Add and Edit. Every other setting shows Edit and Enquiry, forces
            ' EDIT mode and refills the user-defined fields. In both loops, each item's Tag is set
            ' to its caption.
            If goOptions.ceEnterpriseSetting.ToString().Trim() = "IDEAL" Then
                For Each lomenuitem In brMainMenu.Items
                    If lomenuitem.Caption = "Add" Then
                        lomenuitem.Visible = True
                    ElseIf lomenuitem.Caption = "Edit" Then
                        lomenuitem.Visible = True
                    Else
                        lomenuitem.Visible = False
                    End If
                    lomenuitem.Tag = lomenuitem.Caption
                Next
            Else

                For Each lomenuitem In brMainMenu.Items
                    If lomenuitem.Caption = "Add" Then
                        lomenuitem.Visible = False
                    ElseIf lomenuitem.Caption = "Edit" Then
                        lomenuitem.Visible = True
                    ElseIf lomenuitem.Caption = "Enquiry" Then
                        lomenuitem.Visible = True
                    Else
                        lomenuitem.Visible = False
                    End If
                    lomenuitem.Tag = lomenuitem.Caption
                Next
                leoption.Text = "EDIT"
                leoption.EditValue = "EDIT"
                ' User-defined field details are filled on all twelve detail controls with the
                ' same True flag.
                goOptions.FillUdfDetails(lousrDpDetails, True)
                goOptions.FillUdfDetails(lousrClientDetails, True)
                goOptions.FillUdfDetails(lousraddressDetails, True)
                goOptions.FillUdfDetails(loUsrcontactDetails, True)
                goOptions.FillUdfDetails(lousrBankDetails, True)
                goOptions.FillUdfDetails(lousrproxyDetails, True)
                goOptions.FillUdfDetails(lousrsegmentdetails, True)
                goOptions.FillUdfDetails(lousrNomineeDetails, True)
                goOptions.FillUdfDetails(lousrOtherDetails, True)
                goOptions.FillUdfDetails(lousrcheckentry, True)
                goOptions.FillUdfDetails(lousruserdefined, True)
                goOptions.FillUdfDetails(lousrOtherDetails2, True)

            End If

        Catch ex As Exception
            goOptions.HandleException(ex, Me)

        Finally
            If loCommonBrowser IsNot Nothing Then loCommonBrowser.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the account rows for CurrentCommonClientNumber into mCommonTable and binds them to the
    ''' check-entry grid. When there are no rows it calls SetStockHoldetails instead. Errors go to
    ''' HandleException.
    ''' </summary>
    Private Sub LoadCheckEntry()
        Dim lcQuery As String = ""
        Dim lcError As String = ""
        Dim lccheck As Boolean = False
        Dim lstockHoldings As New DataTable
        Try
            ' IDEAL with category IB reads dpHolder_Cm and uses legal_name as DP_NAME. Every other
            ' case reads dpHolder_CDSL.
            If goOptions.ceEnterpriseSetting.ToString().Trim() = "IDEAL" And mCucat = "IB" Then
                lcQuery = ""
                lccheck = False
                lcQuery = lcQuery & "SELECT distinct Cash_bank_accno Acc_no,ANIC_NAME AS Bank_name, "
                lcQuery = lcQuery & " DPM_DPID+'-'+DPM_CLIENT_BBOID DpId_ClId, legal_name DP_NAME fROM dpHolder_Cm(nolock)  "
                lcQuery = lcQuery & " where dpM_dpid='" & CurrentCommonClientNumber & "'"
                If InStr(mCUcode, "") > 0 Then
                    lcQuery = lcQuery & ""
                Else
                    lcQuery = lcQuery & ""
                End If
                If goOptions.ceEncryption = "1" Then
                    goOptions.cErrandom = CStr(Rnd())
                    lcQuery = lcQuery & " --, " & goOptions.cErrandom & ""
                    Logger.WriteLog(LogCategory.Sql, "Encrypt Sql Ideal :" & lcQuery)
                    lcQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcQuery, True)
                    Logger.WriteLog(LogCategory.Sql, "Encrypt Sql EOD :" & lcQuery)
                End If
                ' The first query runs only when no table is cached. Its rows set lccheck to True
                ' if any DP_NAME is OBPL, or if there are no rows at all.
                If mCommonTable Is Nothing Then
                    mCommonTable = goConnection11.ExecuteSQLProcedure1(lcQuery, goOptions.ceConnServer, goOptions.ceConnCommonTimeOut, goOptions.ceDatabaseNames(0), lcError, goOptions.ceEncryption)
                    If mCommonTable.Rows.Count > 0 Then
                        Dim ln As Integer
                        For ln = 0 To mCommonTable.Rows.Count - 1
                            If mCommonTable.Rows(ln)("DP_NAME").ToString.Trim = "OBPL" Then
                                lccheck = True
                            End If
                        Next
                    Else
                        lccheck = True
                    End If
                End If
                ' lccheck stays False when the table was already cached, or when it held rows but
                ' none named OBPL. In that case the same query runs again and its result replaces
                ' the cache. Example: a table cached by an earlier call skips the first query,
                ' leaves lccheck False, and is refreshed here.
                If lccheck = False Then
                    lcQuery = ""
                    lcQuery = lcQuery & "SELECT distinct Cash_bank_accno Acc_no,ANIC_NAME AS Bank_name, "
                    lcQuery = lcQuery & " DPM_DPID+'-'+DPM_CLIENT_BBOID DpId_ClId, legal_name DP_NAME fROM dpHolder_Cm(nolock)  "
                    lcQuery = lcQuery & " where dpM_dpid='" & CurrentCommonClientNumber & "'"
                    If InStr(mCUcode, "") > 0 Then
                        lcQuery = lcQuery & ""
                    Else
                        lcQuery = lcQuery & ""
                    End If
                    lcQuery = lcQuery & ""
                    lcQuery = lcQuery & ""
                    lcQuery = lcQuery & ""
                    If goOptions.ceEncryption = "1" Then
                        goOptions.cErrandom = CStr(Rnd())
                        lcQuery = lcQuery & " --, " & goOptions.cErrandom & ""
                        Logger.WriteLog(LogCategory.Sql, "Encrypt Sql Ideal :" & lcQuery)
                        lcQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcQuery, True)
                        Logger.WriteLog(LogCategory.Sql, "Encrypt Sql EOD :" & lcQuery)
                    End If
                    ' Clearing the cache first makes the check below always true, so this query
                    ' always runs.
                    mCommonTable = Nothing
                    If mCommonTable Is Nothing Then
                        mCommonTable = goConnection11.ExecuteSQLProcedure1(lcQuery, goOptions.ceConnServer, goOptions.ceConnCommonTimeOut, goOptions.ceDatabaseNames(0), lcError, goOptions.ceEncryption)
                    End If
                End If

            Else
                ' The CDSL query also filters on dpm_DummyAccountno = CurrentTransNumber. It runs
                ' only when mCommonTable is Nothing, so a table cached by an earlier call is
                ' rebound without a new query.
                lcQuery = ""
                lcQuery = lcQuery & "SELECT distinct Cash_bank_accno Acc_no,DPM_BANKNAME_USED AS Bank_name, "
                lcQuery = lcQuery & " DPM_DPID+'-'+DPM_CLIENT_BBOID DpId_ClId, dpm_benf_acno DP_NAME fROM dpHolder_CDSL(nolock)  "
                lcQuery = lcQuery & " where dpM_dpid='" & CurrentCommonClientNumber & "'"
                lcQuery = lcQuery & " and dpm_DummyAccountno='" & CurrentTransNumber & "'"
                If goOptions.ceEncryption = "1" Then
                    goOptions.cErrandom = CStr(Rnd())
                    lcQuery = lcQuery & " --, " & goOptions.cErrandom & ""
                    Logger.WriteLog(LogCategory.Sql, "Encrypt Sql Ideal :" & lcQuery)
                    lcQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcQuery, True)
                    Logger.WriteLog(LogCategory.Sql, "Encrypt Sql EOD :" & lcQuery)
                End If
                If mCommonTable Is Nothing Then
                    mCommonTable = goConnection11.ExecuteSQLProcedure1(lcQuery, goOptions.ceConnServer, goOptions.ceConnCommonTimeOut, goOptions.ceDatabaseNames(0), lcError, goOptions.ceEncryption)
                End If
            End If
            If mCommonTable.Rows.Count > 0 Then
                ' The grid is unbound while the three lookup columns are set up for the current
                ' firm and client, then rebound to the table's default view.
                lousrcheckentry.grconsslcheckentry.DataSource = Nothing
                lousrcheckentry.SetRepoGridLookupEdit("DpId_ClId", CurrentFirmNumber, CurrentCommonClientNumber)
                lousrcheckentry.SetRepoGridLookupEdit("Acc_no", CurrentFirmNumber, CurrentCommonClientNumber)
                lousrcheckentry.SetRepoGridLookupEdit("Bank_name", CurrentFirmNumber, CurrentCommonClientNumber)
                lousrcheckentry.grconsslcheckentry.DataSource = mCommonTable.DefaultView
            Else
                lousrcheckentry.SetStockHoldetails()
            End If
        Catch ex As Exception
            goOptions.HandleException(ex, Me)
        End Try
    End Sub

#End Region
End Class

' Loads a client's bank-account rows and depository (demat) rows from the database and binds them
' to the bank and DP grid controls on this modification form. Each method builds one of two query
' shapes. Corporate clients in category lcCucatM are matched on client and firm only, and every
' other client is also matched on transaction number. On Oracle the query text gets a random
' comment suffix, is logged in plain and encrypted form, and only the encrypted text goes to
' GetSingleQuerySelectMode. Results are kept in the two table fields, so a later call reuses them
' instead of querying again. Option Compare Text makes the string = tests below case-insensitive,
' for example "y" matching lcY.
Option Compare Text

Imports DevExpress.XtraEditors
Imports ldSchil.Common
Imports ldSchil.DataAccess
Imports ldSchil.MasterTableCommon
Imports ldSchil.DataStructures
Imports CCMService.Entity
Imports CCMService.Common
Imports System.ServiceModel
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.Utils
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.Odbc
Imports CCMService


Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Cached bank result. Once it is set, later calls to RetrieveBankAcDetails build the query but
    ''' skip fetching and rebind this same table.
    ''' </summary>
    Private m_dtablBankDetails As DataTable
    ''' <summary>
    ''' Cached DP result, reused by RetrieveDematDetails in the same way as the bank table.
    ''' </summary>
    Private m_dtablDpDetails As DataTable

    Private Sub RetrieveBankAcDetails()

        Dim strQuery As String = ""
        Dim vsMessage As String = ""

        Try

            ' For this client type and category, every bank row for the client and firm is loaded.
            ' No transaction number is applied, unlike the other branch.
            If ClientType.ToString.Trim = lcCorporateClientType And mCucat = lcCucatM Then

                strQuery = ""

                strQuery += "Select c.*,bb.BROKER_NAME ACTUALBROKER_name, b.BROKER_NAME NEXTBROKER_name,M.MINOR_NME  from TABLE_BANKACCOUNTS_LITE c left outer join table_com_minors m on ( m.minor_num = c.banknum) "
                strQuery += "  LEFT OUTER JOIN TABLE_BANKS a  ON ( TO_NUMBER(C.BANKNUM) = TO_NUMBER(A.BANKNUM))  LEFT OUTER JOIN table_cl_brokers b ON (TRIM(C.NEXTBROKER) = TRIM(B.BROKER_CODE)) LEFT OUTER JOIN table_cl_brokers bb ON (TRIM(C.broker) = TRIM(bb.BROKER_CODE))"
                strQuery += " where c.clientnum = " & CurrentCommonClientNumber
                ' Doubling single quotes keeps the firm number inside one SQL string literal, so
                ' O'B becomes 'O''B'.
                strQuery += " and c.firmnum = '" & Replace(CurrentFirmNumber, "'", "''") & "'"

                If DBName = gclsClientMaster.lcOracle Then
                    ' The value from Rnd is kept in the shared gstrRandomNo and appended after
                    ' "--" as an SQL comment. The query text therefore varies from call to call
                    ' without changing its result.
                    gstrRandomNo = CStr(Rnd())
                    strQuery += " --" & gstrRandomNo
                    Common.Logger.WriteLog(gclsTextConstants.LogCategory5, "QUERY " & strQuery)
                    ' Only the encrypted text is sent to the data call. The log line above is the
                    ' only place the readable query is recorded.
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY>")
                    Common.Logger.WriteLog(gclsTextConstants.LogCategory5, "Enc : QUERY " & strQuery)
                End If

                If m_dtablBankDetails Is Nothing Then
                    m_dtablBankDetails = GetSingleQuerySelectMode(strQuery, lcSchil, lcLifeMaster, lcSchemaname(0), vsMessage, DBName)
                End If
            Else
                strQuery = ""
                strQuery = ""

                strQuery += "Select c.*,bb.BROKER_NAME ACTUALBROKER_name, b.BROKER_NAME NEXTBROKER_name,M.MINOR_NME from TABLE_BANKACCOUNTS_LITE c left outer join table_com_minors m on ( m.minor_num = c.banknum) "
                strQuery += "  LEFT OUTER JOIN TABLE_BANKS a  ON ( TO_NUMBER(C.BANKNUM) = TO_NUMBER(A.BANKNUM))  LEFT OUTER JOIN table_cl_brokers b ON (TRIM(C.NEXTBROKER) = TRIM(B.BROKER_CODE)) LEFT OUTER JOIN table_cl_brokers bb ON (TRIM(C.broker) = TRIM(bb.BROKER_CODE))"
                strQuery += " where c.clientnum = " & CurrentCommonClientNumber
                ' In this branch rows must also match the current transaction, so only that
                ' transaction's bank accounts are shown.
                strQuery += " and c.transnum = " & CurrentTransNumber
                strQuery += " and c.firmnum = '" & Replace(CurrentFirmNumber, "'", "''") & "'"

                If DBName = gclsClientMaster.lcOracle Then
                    gstrRandomNo = CStr(Rnd())
                    strQuery += " --" & gstrRandomNo
                    Common.Logger.WriteLog(gclsTextConstants.LogCategory5, "QUERY " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY>")
                    Common.Logger.WriteLog(gclsTextConstants.LogCategory5, "Enc : QUERY " & strQuery)
                End If

                If m_dtablBankDetails Is Nothing Then
                    m_dtablBankDetails = GetSingleQuerySelectMode(strQuery, lcSchil, lcLifeMaster, lcSchemaname(0), vsMessage, DBName)
                End If
            End If

            With m_dtablBankDetails

                If .Rows.Count > 0 Then

                    lousrBankDetails.grConBankDetails.DataSource = m_dtablBankDetails

                    ' The transaction reference column is hidden on both paths.
                    lousrBankDetails.grvwldbankdetails.Columns(lcTransRef).Visible = False


                Else

                    ' When nothing matched, the table is replaced by a fetch filtered to client
                    ' and transaction number zero. The grid still gets a bound table with the
                    ' account and minor-name columns, but it lacks the broker-name columns of the
                    ' main query.
                    m_dtablBankDetails = Nothing


                    strQuery = ""
                    strQuery = "Select c.*, M.MINOR_NME from TABLE_BANKACCOUNTS_LITE c"
                    strQuery += " left outer join "
                    strQuery += " table_com_minors m on ( m.minor_num = c.banknum) "
                    strQuery += " where clientnum = 0"
                    strQuery += " and transnum = 0"

                    If DBName = gclsClientMaster.lcOracle Then
                        gstrRandomNo = CStr(Rnd())
                        strQuery += " --" & gstrRandomNo
                        Common.Logger.WriteLog(gclsTextConstants.LogCategory5, "QUERY " & strQuery)
                        strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY>")
                        Common.Logger.WriteLog(gclsTextConstants.LogCategory5, "Enc : QUERY " & strQuery)
                    End If

                    m_dtablBankDetails = GetSingleQuerySelectMode(strQuery, lcSchil, lcLifeMaster, lcSchemaname(0), vsMessage, DBName)

                    lousrBankDetails.grConBankDetails.DataSource = m_dtablBankDetails
                    lousrBankDetails.grvwldbankdetails.Columns(lcTransRef).Visible = False


                End If

                ' These lookup editors are configured whether or not rows were found, with
                ' firm-scoped or minor-group-scoped lists per column.
                lousrBankDetails.SetRepoGridLookupEdit(lcBankNum, CurrentFirmNumber, lcY)

                lousrBankDetails.SetRepoGridLookupEdit(lcMinornum, lcMinorCroup, lcY)

                lousrBankDetails.SetRepoGridLookupEdit(lcMinornumBricCode, CurrentFirmNumber, lcY)
                lousrBankDetails.SetRepoGridLookupEdit(lcClientBank, CurrentFirmNumber, lcY)

            End With

        Catch ex As Exception
            ' Any exception from the data call or from grid and column access is shown to the user
            ' with this form as owner. The remaining steps of the method are then skipped.
            Call ShowErrorMessage(ex, Me)
        End Try

    End Sub

    Private Sub RetrieveDematDetails()

        Dim strQuery As String = ""
        Dim vsMessage As String = ""
        Dim POAMOD As DataTable = Nothing

        Try


            ' Same client-type and category test as the bank method. Here it also decides whether
            ' POA rows are checked.
            If ClientType.ToString.Trim = lcCorporateClientType And mCucat = lcCucatM Then

                strQuery = ""
                strQuery += "SELECT * FROM TABLE_POA_DETAILS_LITE"
                strQuery += " WHERE entitynum = " & CurrentCommonClientNumber & " AND entitytype = 'AP'"

                If DBName = gclsClientMaster.lcOracle Then
                    gstrRandomNo = CStr(Rnd())
                    strQuery += " --" & gstrRandomNo
                    Common.Logger.WriteLog(gclsTextConstants.LogCategory5, "QUERY " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY>")
                    Common.Logger.WriteLog(gclsTextConstants.LogCategory5, "Enc : QUERY " & strQuery)
                End If

                ' This POA lookup is not cached and runs on every call, unlike the DP query below
                ' it.
                POAMOD = GetSingleQuerySelectMode(strQuery, lcSchil, lcLifeMaster, lcSchemaname(0), vsMessage, DBName)

                ' Each branch sets only its own flag. A found POA leaves poachkentry unchanged,
                ' and a missing one leaves poaExist as it was.
                If POAMOD.Rows.Count > 0 Then
                    poaExist = True
                Else
                    poachkentry = lcN
                End If

                strQuery = ""

                strQuery += "  SELECT a.*,m.minor_nme,m.minor_txt1,bb.BROKER_NAME,b.BROKER_NAME   from table_dp_dtl_kyc a LEFT OUTER JOIN table_cl_brokers bb"
                strQuery += " ON (TRIM(a.BROKER) = TRIM(bb.BROKER_CODE))"
                strQuery += "  LEFT OUTER JOIN table_cl_brokers b"
                strQuery += " ON (TRIM(a.NEXTBROKER) = TRIM(b.BROKER_CODE))"
                strQuery += " left join table_com_minors m on (m.minor_num = a.depositerykyc )"
                ' The subquery returns only the same client number, so the client condition
                ' effectively matches CLIENTNUM equal to the current client.
                strQuery += " WHERE (CLIENTNUM= " & CurrentCommonClientNumber
                strQuery += " or CLIENTNUM in (SELECT CLIENTNUM FROM TABLE_BANKACCOUNTS_LITE WHERE CLIENTNUM = " & CurrentCommonClientNumber & "))"
                ' Rows for the current firm are always included. Rows from another firm are
                ' included only when Depositerykyc or DpType is 'I'. With firm F1, an F2 row with
                ' DpType 'I' is shown, while an F2 row with any other type on both fields is not.
                strQuery += " and (firmnum = '" & Replace(CurrentFirmNumber, "'", "''") & "'"
                strQuery += " or (FIRMNUM <> '" & Replace(CurrentFirmNumber, "'", "''") & "'"
                strQuery += " and (Depositerykyc ='I' or DpType ='I' )"
                strQuery += " ))"

                If DBName = gclsClientMaster.lcOracle Then
                    gstrRandomNo = CStr(Rnd())
                    strQuery += " --" & gstrRandomNo
                    Common.Logger.WriteLog(gclsTextConstants.LogCategory5, "QUERY " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY>")
                    Common.Logger.WriteLog(gclsTextConstants.LogCategory5, "Enc : QUERY " & strQuery)
                End If

                If m_dtablDpDetails Is Nothing Then
                    m_dtablDpDetails = GetSingleQuerySelectMode(strQuery, lcSchil, lcLifeMaster, lcSchemaname(0), vsMessage, DBName)
                End If

            Else
                strQuery = ""
                strQuery = ""
                ' Non-corporate path: base DP rows are joined to the lite DP and DP-bank tables on
                ' client, trimmed firm and transaction. Status, new-entity flag and address come
                ' from the lite rows.
                strQuery += " SELECT DPS.NEWENTITYFLAG, dps.dpstatus, DBS.ADDRESSLINE1NEW,DPS.STATUS,dbs.*,dp.countrycode ,b.BROKER_NAME NEXTBROKER_name, a.BROKER_NAME ACTUALBROKER_name FROM TABLE_DP_DETAILS DP LEFT OUTER JOIN TABLE_DP_BANK_DETAILS_LITE DBS ON (DBS.CLIENTNUM = DP.CLIENTNUM AND TRIM(DBS.FIRMNUM) = TRIM(DP.FIRMNUM) AND DBS.TRANSNUM = DP.TRANSNUM) LEFT OUTER JOIN TABLE_DP_DETAILS_LITE DPS ON (DPS.CLIENTNUM = DP.CLIENTNUM AND TRIM(DPS.FIRMNUM) = TRIM(DP.FIRMNUM) AND DPS.TRANSNUM = DP.TRANSNUM)"
                strQuery += "  LEFT OUTER JOIN table_cl_brokers b ON (TRIM(DPS.NEXTBROKER) = TRIM(B.BROKER_CODE)) LEFT OUTER JOIN table_cl_brokers A ON (TRIM(DPS.BROKER) = TRIM(A.BROKER_CODE))"
                strQuery += " WHERE DP.CLIENTNUM = " & CurrentCommonClientNumber

                strQuery += " AND DP.TRANSNUM = " & CurrentTransNumber
                strQuery += " and dp.firmnum = '" & Replace(CurrentFirmNumber, "'", "''") & "'"

                If DBName = gclsClientMaster.lcOracle Then
                    gstrRandomNo = CStr(Rnd())
                    strQuery += " --" & gstrRandomNo
                    Common.Logger.WriteLog(gclsTextConstants.LogCategory5, "QUERY " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY>")
                    Common.Logger.WriteLog(gclsTextConstants.LogCategory5, "Enc : QUERY " & strQuery)
                End If

                If m_dtablDpDetails Is Nothing Then
                    m_dtablDpDetails = GetSingleQuerySelectMode(strQuery, lcSchil, lcLifeMaster, lcSchemaname(0), vsMessage, DBName)
                End If

            End If

            With m_dtablDpDetails

                ' Starts as yes and becomes no only if some grid row has a new-entity flag of lcN.
                ' An empty result therefore keeps it yes.
                Dim FlagNir As String = lcY

                If .Rows.Count > 0 Then

                    ' The grid layout is applied before binding on the non-empty path, and on its
                    ' own when there are no rows.
                    lousrDpDetails.setLDGrids("LdDpDetails")

                    lousrDpDetails.grConDpDetails.DataSource = m_dtablDpDetails

                    ' The loop walks the grid view's rows after binding rather than the DataTable,
                    ' and stops at the first lcN flag.
                    For rowCount As Integer = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1

                        If lousrDpDetails.grVwdpdetails.GetRowCellValue(rowCount, lcNewEntityFlag).ToString.Trim = lcN Then
                            FlagNir = lcN
                            Exit For

                        End If


                    Next


                Else

                    lousrDpDetails.setLDGrids("LdDpDetails")

                End If


                ' When no row is flagged lcN, POA entry is marked no and the check-entry box is
                ' enabled and ticked. Otherwise the box is left in its current state.
                If FlagNir = lcY Then
                    poachkentry = lcN
                    chkCheckEntry.Enabled = True
                    chkCheckEntry.Checked = True

                End If


                ' The DP lookup editors are set up on both paths, scoped either to the minor group
                ' or to the current firm.
                lousrDpDetails.SetRepoGridLookupEdit(lcMinornumNewentity, lcMinorCroup, lcY)
                lousrDpDetails.SetRepoGridLookupEdit(lcMinornumKycEntity, CurrentFirmNumber, lcY)
                lousrDpDetails.SetRepoGridLookupEdit(lcSubAcc, lcMinorCroup, lcY)
                lousrDpDetails.SetRepoGridLookupEdit(lcBenAcc, lcMinorCroup, lcY)

            End With

        Catch ex As Exception
            ' Errors are reported the same way as in the bank method, and the later steps here are
            ' skipped.
            Call ShowErrorMessage(ex, Me)
        End Try

    End Sub

End Class

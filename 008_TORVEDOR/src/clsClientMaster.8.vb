' Builds Oracle SQL text for firm, client, bank and depository lookups and for empty grid layouts,
' choosing the statement by an integer selector. getldFirmdetails passes comma-separated client
' numbers through ToClientNumberList, which checks each one, and doubles single quotes in the firm
' code before concatenating it. Both public builders end the same way: when the flag is "1" they
' append a random comparison, log the text, encrypt it through CommonCryptoEngine.EncryptSql and
' log the result. Errors go to the connection object's catchoperation, and the function then
' returns Nothing.
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.OleDb
Imports CCMService.Common
Imports System.Globalization

Partial Public Class clsClientMaster

    ''' <summary>
    ''' Returns SQL text rather than executing it; tnAngleselection picks the statement, and any
    ''' value outside 1 to 4 leaves the text empty. Case 2 reads only tcFirmcode, while cases 1, 3
    ''' and 4 read tncommonclientnumber.
    ''' </summary>
    Public Function getldFirmdetails(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcClientcode As String, ByVal tncommonclientnumber As String, ByVal tcFirmcode As String, Optional ByVal gcksinsql As String = "0") As String
        Try
            Dim mlstrSQL As String = String.Empty
            loclsconnect.WriteLog("Method===>" + System.Reflection.MethodBase.GetCurrentMethod().Name + "->Parameter==>" & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    mlstrSQL = ""
                    mlstrSQL += " select LDFIRMMASTER.firmcode,"
                    mlstrSQL = mlstrSQL + " firmreg.firmname  from dto.ldffirmmaster,firmreg where ldffirmmaster.firmcode=firmreg.firmcode and ldffirmmaster.commonclientnumber in (" + ToClientNumberList(tncommonclientnumber) + ")"
                Case 2
                    mlstrSQL = ""
                    mlstrSQL += " select clientlist.commonclientnumber, clientlist.clientname from dto.clientmasters,clientlist,firmclientlink"
                    mlstrSQL += " where clientlist.commonclientnumber=firmclientlink.commonclientnumber and firmclientlink.firmcode=clientmasters.firmcode "
                    ' Doubling single quotes keeps a firm code such as O'NEIL inside the literal
                    ' as 'O''NEIL'.
                    mlstrSQL = mlstrSQL + " and clientmasters.firmcode='" + Replace(tcFirmcode, "'", "''") + "'"
                Case 3
                    mlstrSQL = ""
                    mlstrSQL += " select clients_bankdetails.BankCode Code, BANKS.BANKNAME from dto.clients_bankdetails"
                    mlstrSQL = mlstrSQL + " left join banks on BANKS.BANKCODE=clients_bankdetails.bankcode"
                    mlstrSQL = mlstrSQL + " join clients_adddetails on clients_adddetails.firmcode='" + Replace(tcFirmcode, "'", "''") + "'"
                    mlstrSQL = mlstrSQL + " where clients_bankdetails.commonclientnumber in (" + ToClientNumberList(tncommonclientnumber) + ")"
                Case 4
                    ' Grouping collapses the DPNOPOOL rows, so pool is 'Y' when at least one
                    ' DPNOPOOL row shares the depository id and 'N' otherwise.
                    mlstrSQL += " select DPDP.dpid, DPDP.DPNAME, case when max(dpnopool.dpid) is null then 'N' else 'Y' end as pool, DPSCHEMEMASTER.SCHEME"
                    mlstrSQL += " from dto.DPDP"
                    mlstrSQL += " left join DPNOPOOL on DPNOPOOL.DPID = DPDP.DPID"
                    mlstrSQL += " left join dto.DPSCHEMEMASTER on DPSCHEMEMASTER.DPID = DPDP.DPID and DPSCHEMEMASTER.active_flag = 'Y'"
                    ' The client filter sits in the left join's ON clause, so every DPDP row is
                    ' still returned; SCHEME is null where no active scheme belongs to the listed
                    ' clients.
                    mlstrSQL = mlstrSQL + " and DPSCHEMEMASTER.COMMONCLIENTNUMBER in (" + ToClientNumberList(tncommonclientnumber) + ")"
                    mlstrSQL += " group by DPDP.dpid, DPDP.DPNAME, DPSCHEMEMASTER.SCHEME order by DPDP.DPNAME"
            End Select
            ' With the flag "1", a Rnd value (at least 0, below 1) is appended, the plain text is
            ' logged, and the encrypted text then replaces it; both log lines use the RND prefix.
            If gcksinsql = "1" Then
                randomnum = Rnd()
                mlstrSQL += " and 1=" & randomnum
                Logger.WriteLog(LogCategory.Debug, "RND :=" + mlstrSQL)
                mlstrSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(mlstrSQL, "SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "RND :=" + mlstrSQL)
            End If
            getldFirmdetails = mlstrSQL
        Catch ex As Exception
            ' An invalid client number thrown by ToClientNumberList also lands here; the result is
            ' then Nothing because the function name was never assigned.
            loclsconnect.catchoperation(ex)
        End Try
    End Function

    ''' <summary>
    ''' Checks and normalises a comma-separated list before it is concatenated into an IN clause.
    ''' Each part is trimmed and must parse under the invariant culture as a plain number with an
    ''' optional sign and decimal point, so " 101, -2.5 " becomes "101,-2.5". Null input, empty
    ''' input or a trailing comma yields an empty part, which fails parsing and throws
    ''' ArgumentException.
    ''' </summary>
    Private Shared Function ToClientNumberList(ByVal value As String) As String
        Dim parts As String() = If(value, String.Empty).Split(","c)
        For i As Integer = 0 To parts.Length - 1
            parts(i) = parts(i).Trim()
            Dim n As Decimal
            If Not Decimal.TryParse(parts(i), NumberStyles.AllowLeadingSign Or NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, n) Then
                Throw New ArgumentException("Invalid client number.", "tncommonclientnumber")
            End If
        Next
        Return String.Join(",", parts)
    End Function

    ''' <summary>
    ''' Returns column-only queries: WHERE 1=2 matches no row, so the caller gets the column layout
    ''' for each selection with no data. The return type is not declared, so the value comes back as
    ''' Object.
    ''' </summary>
    Public Function getLDBlankgrid(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing)
        Try
            Dim mlstrSQL As String = String.Empty
            loclsconnect.WriteLog("Method===>" + System.Reflection.MethodBase.GetCurrentMethod().Name + "->Parameter==>" & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    mlstrSQL = ""
                    mlstrSQL = " SELECT LDFIRMMASTER.BANKCODE,"
                    mlstrSQL += " LDFIRMMASTER.BANKNAME,"
                    mlstrSQL += " LDFIRMMASTER.COMPANYNAME,"
                    mlstrSQL += " LDFIRMMASTER.CMBRANCHDET,"
                    mlstrSQL += " LDFIRMMASTER.CMDPNAME,"
                    mlstrSQL += " LDFIRMMASTER.CLIENTSHORTNAME,"
                    mlstrSQL += " LDFIRMMASTER.CMDPBENACCTNO"
                    mlstrSQL += " FROM DTO.LDFFIRMMASTER WHERE 1=2"
                Case 2
                    mlstrSQL = ""
                    mlstrSQL = " SELECT LDFIRMMASTER.CLIENTCODE,"
                    mlstrSQL += " LDFIRMMASTER.COMMONCLIENTNUMBER,"
                    mlstrSQL += " LDFIRMMASTER.CLIENTNAME,"
                    mlstrSQL += " LDFIRMMASTER.CMBANKNAME,"
                    mlstrSQL += " LDFIRMMASTER.CMACCTNO,"
                    mlstrSQL += " LDFIRMMASTER.CMBENEFID,"
                    mlstrSQL += " LDFIRMMASTER.CMBRANCHDET"
                    mlstrSQL += " FROM DTO.LDFFIRMMASTER WHERE 1=2"
                Case 3
                    mlstrSQL = ""
                    mlstrSQL += " SELECT BANKS.BANKNAME,"
                    mlstrSQL += " CLIENTS_BANKDETAILS.BANKCODE,"
                    mlstrSQL += " CLIENTS_BANKDETAILS.ACTIVE_FLAG,"
                    mlstrSQL += " CLIENTS_BANKDETAILS.BANKNAME"
                    mlstrSQL += " FROM DTO.CLIENTS_BANKDETAILS, BANKS WHERE 1=2"
                Case 4
                    mlstrSQL = ""
                    mlstrSQL = " SELECT LDFIRMMASTER.BANKCODE,"
                    mlstrSQL += " LDFIRMMASTER.BANKNAME,"
                    mlstrSQL += " LDFIRMMASTER.COMPANYNAME,"
                    mlstrSQL += " LDFIRMMASTER.CMBRANCHDET,"
                    mlstrSQL += " LDFIRMMASTER.CMDPNAME,"
                    mlstrSQL += " LDFIRMMASTER.CLIENTSHORTNAME,"
                    mlstrSQL += " DPDP.DPNAME,"
                    mlstrSQL += " DPSCHEMEMASTER.SCHEME"
                    ' Listing three tables without a join condition produces no rows here, because
                    ' 1=2 is false for every combination.
                    mlstrSQL += " FROM DTO.LDFFIRMMASTER, DTO.DPDP, DTO.DPSCHEMEMASTER WHERE 1=2"
            End Select
            ' gcksinsql defaults to Nothing, which VB compares as equal to an empty string, so
            ' leaving it out skips the random suffix and encryption.
            If gcksinsql = "1" Then
                randomnum = Rnd()
                mlstrSQL += " and 1=" & randomnum
                Logger.WriteLog(LogCategory.Debug, "RND :=" + mlstrSQL)
                mlstrSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(mlstrSQL, "SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "RND :=" + mlstrSQL)
            End If
            getLDBlankgrid = mlstrSQL
        Catch ex As Exception
            ' On failure this function also returns Nothing, since its name is never assigned on
            ' that path.
            loclsconnect.catchoperation(ex)
        End Try
    End Function

End Class

' Builds Oracle SQL text for fixed-deposit transaction and scheme lookups and returns it as a
' string without running it. The connection object is used only for logging and error handling.
' tnAngleselection picks one of three query shapes, and the client code and dates are spliced in
' as quoted literals. When gcksinsql is "DALVEZO", the finished text is tagged and passed through
' the common crypto engine before it is returned.
Option Strict Off
Option Explicit On
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.OleDb

Partial Public Class clsClientMaster
#Region "DALVEZO"

    ''' <summary>
    ''' A selector other than 1, 2 or 3 leaves lcSql empty. Because the Catch block has no Return,
    ''' the function yields Nothing for a String after any exception.
    ''' </summary>
    Function getreligerSignimport(
                loclsconnect As clsconnection,
                tnAngleselection As Integer,
                tcclientcode As String,
                tcfromdt As String,
                tctodate As String,
                tcimport As String,
                Optional gcksinsql As String = Nothing) As String


        Try
            Dim lcSql As String = String.Empty
            loclsconnect.WriteLog("In Function" & vbCrLf _
                    & Reflection.MethodBase.GetCurrentMethod().Name _
                    & vbCrLf & " tcimport" & tnAngleselection)

            ' Each case starts lcSql over with "=" and appends vbCrLf-separated fragments, so the
            ' cases never mix.
            Select Case tnAngleselection
                Case 1
                    lcSql = " SELECT " & vbCrLf
                    ' In Oracle an empty string is NULL, so an ibtcode that is missing or only
                    ' spaces falls back to the literal prefix joined to the transaction number.
                    lcSql = lcSql & " CASE WHEN RTRIM(account.ibtcode) IS NULL THEN" & vbCrLf
                    lcSql = lcSql & " 'LD308ZZ999'||TO_CHAR(transaction.transactionno) ELSE" & vbCrLf
                    lcSql = lcSql & " account.ibtcode||TO_CHAR(transaction.transactionno) END AS TransactionId," & vbCrLf
                    lcSql = lcSql & " '308' AS Branch, '285928' AS sourcebranch," & vbCrLf
                    ' An instrumenttype of '92' yields SourceCode '10'; any other value, including
                    ' NULL, yields '8'.
                    lcSql = lcSql & " CASE WHEN RTrim(account.instrumenttype)='92'" & vbCrLf
                    lcSql = lcSql & " THEN '10' ELSE '8' END AS SourceCode," & vbCrLf
                    ' A pl_dl of '2' maps to 'C'. Every other value, NULL included, maps to 'D'.
                    lcSql = lcSql & " CASE WHEN transaction.pl_dl='2' THEN 'C' ELSE 'D' END AS IncomeExpense," & vbCrLf
                    lcSql = lcSql & " TO_CHAR(TO_DATE(ClientApprovalDate),'YYYY-MM-DD') AS BookingDate, '' AS Narration1, '' AS Narration2," & vbCrLf
                    ' ABS makes both amounts non-negative, so a stored -150 becomes 150 and the
                    ' sign survives only in IncomeExpense.
                    lcSql = lcSql & " Account.InvestorAccountNo AS BOID, ABS(Transaction.pl_adj_amount) AS Charges, '' AS Narration3," & vbCrLf
                    lcSql = lcSql & " ABS(Transaction.pl_amount) AS BillAmount, '0' AS Servicetax," & vbCrLf
                    lcSql = lcSql & " account.bdp_id AS DPId, Account.PMS_Account_NO As REQNO, '' AS id " & vbCrLf
                    ' These are inner joins, so an account with no matching scheme, client,
                    ' subbroker or transaction row returns nothing.
                    lcSql = lcSql & " FROM fixed_deposit Account" & vbCrLf
                    lcSql = lcSql & " JOIN scheme" & vbCrLf
                    lcSql = lcSql & " ON Account.instrumentCode = Scheme.schemecode" & vbCrLf
                    lcSql = lcSql & " JOIN Client" & vbCrLf
                    lcSql = lcSql & " ON Account.ClientCode = Client.ClientCode " & vbCrLf
                    lcSql = lcSql & " JOIN Subbroker" & vbCrLf
                    lcSql = lcSql & " ON Account.SubBrokerOrSubAgentName = Subbroker.SubBrokerCode" & vbCrLf
                    lcSql = lcSql & " JOIN FD_Transaction Transaction" & vbCrLf
                    lcSql = lcSql & " ON Account.Instrument_No = Transaction.instrumentpk" & vbCrLf
                    lcSql = lcSql & " WHERE account.bdp_id='15200'" & vbCrLf
                    lcSql = lcSql & " AND Transaction.trn_typ= '15'" & vbCrLf
                    lcSql = lcSql & " AND Trunc(Transaction.Value_Date) = TO_DATE('" & "','YYYY-MM-DD')" & vbCrLf
                    ' Doubling single quotes keeps the code inside the literal, so O'Neil becomes
                    ' 'O''Neil'.
                    lcSql = lcSql & " AND Account.ClientCode ='" & Replace(tcclientcode, "'", "''") & "';"
                Case 2
                    lcSql = " SELECT scheme.schemename, scheme.isin" & vbCrLf
                    lcSql = lcSql & " FROM Scheme" & vbCrLf
                    lcSql = lcSql & " WHERE schemetype='" & "'" & vbCrLf
                    lcSql = lcSql & " ORDER BY Scheme.SchemeName;"
                Case 3
                    ' Case 3 shares case 1's TransactionId rule, amounts and join chain. It takes
                    ' Branch from the account rather than a constant and adds ISIN data.
                    lcSql = " SELECT " & vbCrLf
                    lcSql = lcSql & " 'C' As Deposit_Withdraw," & vbCrLf
                    lcSql = lcSql & " CASE WHEN RTRIM(account.ibtcode) IS NULL THEN" & vbCrLf
                    lcSql = lcSql & " 'LD308ZZ999'||TO_CHAR(transaction.transactionno) ELSE" & vbCrLf
                    lcSql = lcSql & " account.ibtcode||TO_CHAR(transaction.transactionno) END AS TransactionId," & vbCrLf
                    lcSql = lcSql & " Account.InvestorAccountNo As BOID," & vbCrLf
                    lcSql = lcSql & " Account.Branchcode As Branch," & vbCrLf
                    lcSql = lcSql & " TO_CHAR(TO_DATE(ClientApprovalDate),'YYYY-MM-DD') AS Transaction_Date," & vbCrLf
                    lcSql = lcSql & " BOSETN.EXTERNAL_ISIN_CODE As isin_code," & vbCrLf
                    lcSql = lcSql & " ABS(Transaction.pl_adj_amount) AS Charges," & vbCrLf
                    lcSql = lcSql & " ABS(Transaction.pl_amount) AS Cons_Consideration," & vbCrLf
                    lcSql = lcSql & " '' AS TransactionNotationRate," & vbCrLf
                    lcSql = lcSql & " '0' AS Servicetax," & vbCrLf
                    lcSql = lcSql & " Account.PMS_Account_NO As REQNO," & vbCrLf
                    lcSql = lcSql & " '' As Dp_Trnno," & vbCrLf
                    lcSql = lcSql & " '' As id" & vbCrLf
                    lcSql = lcSql & " FROM Fixed_Deposit Account" & vbCrLf
                    lcSql = lcSql & " JOIN Scheme" & vbCrLf
                    lcSql = lcSql & " ON Account.instrumentCode = Scheme.schemecode" & vbCrLf
                    lcSql = lcSql & " JOIN Client" & vbCrLf
                    lcSql = lcSql & " ON Account.ClientCode= Client.ClientCode" & vbCrLf
                    lcSql = lcSql & " JOIN Subbroker" & vbCrLf
                    lcSql = lcSql & " ON Account.SubBrokerOrSubAgentName = Subbroker.SubBrokerCode" & vbCrLf
                    ' Joining Bos_Isins on Scheme.ISIN drops schemes with no ISIN mapping and
                    ' supplies EXTERNAL_ISIN_CODE.
                    lcSql = lcSql & " JOIN Bos_Isins BOSETN" & vbCrLf
                    lcSql = lcSql & " ON Scheme.ISIN = BOSETN.ISIN" & vbCrLf
                    lcSql = lcSql & " JOIN FD_Transaction Transaction" & vbCrLf
                    lcSql = lcSql & " ON Account.Instrument_No = Transaction.instrumentpk" & vbCrLf
                    lcSql = lcSql & " WHERE Account.bdp_id='15200'" & vbCrLf
                    lcSql = lcSql & " AND Transaction.trn_typ= '15' "
                    If tcimport <> "" Then
                        lcSql = lcSql & " AND scheme.schemename='" & "'" & vbCrLf
                    End If

                    ' The date filter is added only when both bounds are non-empty, so a lone
                    ' bound adds no date condition at all. Both ends are inclusive, and Trunc
                    ' drops the time of day from Value_Date.
                    If tcfromdt <> "" AndAlso tctodate <> "" Then
                        lcSql = lcSql & " AND Trunc(Transaction.Value_Date)>= TO_DATE('"
                        lcSql = lcSql & Replace(tcfromdt, "'", "''") & "','YYYY-MM-DD')" _
                         & " AND Trunc(Transaction.Value_Date)<= TO_DATE('" & Replace(tctodate, "'", "''") & "','YYYY-MM-DD')" & vbCrLf
                    End If
                    lcSql = lcSql + " AND Account.clientcode='" & "';"
            End Select


            ' The comparison is exact and case-sensitive; a Nothing gcksinsql simply skips this
            ' block.
            If gcksinsql = "DALVEZO" Then
                ' Rnd returns a value in [0, 1). Appending it as a SQL line comment makes the text
                ' differ between calls; an empty lcSql is still tagged and encrypted.
                randomnum = Rnd()
                lcSql = lcSql & " --ENCRYPTREQ " & randomnum
                Call CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.OTHERS, "Inside DALVEZO. lcSql Before Encryption : " & lcSql)

                ' The text is logged before and after this call, and the encrypted form replaces
                ' lcSql as the return value.
                lcSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSql, "VBToSQL")
                Call CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.OTHERS, "Inside DALVEZO. lcSql After Encryption : " & lcSql)

            End If
            Return lcSql

        Catch ex As Exception
            ' catchoperation receives the exception, and control then leaves the function with
            ' Nothing.
            loclsconnect.catchoperation(ex)
        End Try
    End Function
#End Region


End Class

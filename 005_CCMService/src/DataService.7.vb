Imports System.Net.Http
Imports System.Net.Http.Headers
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports CCMService.Common

Partial Public Class DataService
    Implements IDataService

    ''' <summary>
    ''' Returns (True, "") when the final procedure's code starts with "00", or (False, text after
    ''' the code) when it does not. If SYSAPP001 has no row for the account, no branch assigns
    ''' result, so the function returns Nothing.
    ''' </summary>
    Private Function ProcessAccountRouting(ByVal accountNo As String, ByVal routeFlag As String) As Tuple(Of Boolean, String)
        Dim result As Tuple(Of Boolean, String)

        Dim oraConn As New OracleConnection

        oraConn = New OracleConnection(mcRoutingConnectionString)
        ' This open connection is handed to every Check* helper below, while the table lookups use
        ' the connection string instead; the Finally block closes it on every path that enters the
        ' Try.
        oraConn.Open()
        Try

        ' Flags and reasons start empty, so a check that is skipped sends empty strings to the
        ' final procedure rather than "Y" or "N".
        Dim acctFlag As String = ""
        Dim acctReason As String = ""
        Dim enqFlag As String = ""
        Dim enqReason As String = ""
        Dim crFlag As String = ""
        Dim crReason As String = ""
        Dim drFlag As String = ""
        Dim drReason As String = ""
        Dim grpFlag As String = ""
        Dim grpReason As String = ""
        Dim inqFlag As String = ""
        Dim inqReason As String = ""
        Dim inq2Flag As String = ""
        Dim inq2Reason As String = ""
        Dim drDate As String = ""
        Dim inqDate As String = ""
        Dim inq2Date As String = ""
        Dim ibtAc As String = ""
        Dim enqBsbNo As String = ""
        Dim accNo As String = ""
        Dim extraValue1 As String = ""
        Dim extraValue2 As String = ""
        Dim crAccount As String = ""
        Dim enqAccount As String = ""
        Dim inqAccount As String = ""
        Dim inq2Account As String = ""
        Dim grpAccount As String = ""
        Dim otherAccount As String = ""

        Dim dtData As New DataTable

        ' Ordering by b300 descending makes row 0 the row with the highest b300; only that row is
        ' read.
        Dim qry As String = "Select " _
            & "* from CMSEMRX Where b109='" & EscapeSqlLiteral(accountNo) & "'" _
            & " order by b300 desc"
        ' Rnd returns a Single from 0 up to 1, so each query string ends with a different number
        ' from call to call.
        RandomNum = Rnd()
        qry = qry & " " & RandomNum

        Logger.WriteLog(LogCategory.DECRYPTER, "ProcessAccountRouting Qry:" & qry)
        ' The plain SQL is logged first; only the encrypted text is passed to GetDataTable_Auto.
        qry = CommonCryptoEngine.EncryptSql(qry, "<SQL_ENCRYPTION_KEY>")
        dtData = GetDataTable_Auto(qry, mcRoutingConnectionString)

        ' With no row, crAccount, enqAccount and the others stay empty, and later branches treat
        ' an empty value as "no account of that kind".
        If dtData IsNot Nothing Then
            If dtData.Rows.Count > 0 Then
                crAccount = dtData.Rows(0).Item("RSPCODE").ToString().Trim
                enqAccount = dtData.Rows(0).Item("ORGNAME").ToString().Trim
                inqAccount = dtData.Rows(0).Item("").ToString().Trim
                inq2Account = dtData.Rows(0).Item("").ToString().Trim
                grpAccount = dtData.Rows(0).Item("").ToString().Trim
                otherAccount = dtData.Rows(0).Item("").ToString().Trim
            End If
        End If
        Dim acctKey As String = accountNo
        Dim dtApp As New DataTable
        ' The same account number is the key for the application lookup, which supplies the
        ' transaction details every later check uses.
        qry = "Select * from SYSAPP001 where b118 = '" & EscapeSqlLiteral(acctKey) & "' order by b300 desc"

        RandomNum = Rnd()
        qry = qry & " " & RandomNum

        Logger.WriteLog(LogCategory.DECRYPTER, "ProcessAccountRouting Qry:" & qry)
        qry = CommonCryptoEngine.EncryptSql(qry, "<SQL_ENCRYPTION_KEY>")
        dtApp = GetDataTable_Auto(qry, mcRoutingConnectionString)

        ' All routing work depends on this row; with no row the method only closes the connection
        ' and returns Nothing.
        If dtApp IsNot Nothing Then
            If dtApp.Rows.Count > 0 Then
                Dim txRef As String = dtApp.Rows(0).Item("TXREF").ToString().Trim
                Dim orgTxRef As String = dtApp.Rows(0).Item("ORGTXREF").ToString().Trim
                ' The column text is converted implicitly to Integer; a non-numeric value throws
                ' here, and the exception leaves the method after the Finally block runs.
                Dim txCode As Integer = dtApp.Rows(0).Item("TXCODE").ToString().Trim
                ' txType acts as a set of bits: 2, 3, 6 and 7 run the enquiry check, 4 to 7 the
                ' credit check, and odd values the debit check. For example, 7 qualifies for all
                ' three and 5 for credit and debit.
                Dim txType As Integer = dtApp.Rows(0).Item("TXTYPE").ToString().Trim
                Dim aba As String = dtApp.Rows(0).Item("ABA").ToString().Trim
                Dim bsbNo As String = dtApp.Rows(0).Item("BSBNO").ToString().Trim

                accNo = dtApp.Rows(0).Item("AccNo").ToString().Trim
                ibtAc = dtApp.Rows(0).Item("IBTAC").ToString().Trim
                enqBsbNo = dtApp.Rows(0).Item("ENQBSBNO").ToString().Trim

                Dim drRoute As String = ""
                Dim inqRoute As String = ""
                Dim inq2Route As String = ""
                Dim crRouted As Boolean, tillCrCpl As Boolean
                Dim procParams As ArrayList
                Dim procResult As String, procOutput As String
                Dim acctCheck As Tuple(Of Boolean, String)

                If mcSkipAccountCheck = "N" Then
                    If routeFlag = "Y" Then
                        c8cfd72f1dea08b4c00b9e48e21a51394 = ""
                    Else
                        c8cfd72f1dea08b4c00b9e48e21a51394 = ""
                    End If
                    ' A passing check (Item1 True) sets the flag to "N" with no reason; a failing
                    ' one sets "Y" and keeps the helper's message. The other checks use the same
                    ' inversion.
                    acctCheck = CheckAccountRoutes(oraConn, acctKey)
                    If acctCheck IsNot Nothing Then
                        acctFlag = IIf(acctCheck.Item1, "N", "Y")
                        acctReason = IIf(acctCheck.Item1, "", acctCheck.Item2)
                    End If
                End If

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '' Do Payment Inquiry routing
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Dim routeExists As String, routeQry As String
                Dim inqCheck As Tuple(Of Boolean, String, String)
                If mcSkipInquiryCheck = "N" Then
                    If routeFlag = "Y" Then
                        c8cfd72f1dea08b4c00b9e48e21a51394 = ""
                    Else
                        c8cfd72f1dea08b4c00b9e48e21a51394 = ""
                    End If
                    ' routeExists starts as "Y", so an empty lookup result counts as "already
                    ' routed" and turns the inquiry check off.
                    routeExists = "Y"
                    ' The lookup runs only when routeFlag is "N" and inquiry routing is not
                    ' forced; with routeFlag "Y" the code goes straight to the check at the end of
                    ' this block.
                    If routeFlag = "N" And mcForceInquiryRouted = "N" Then
                        Try
                            routeQry = String.Empty
                            routeQry = "" & txCode & ""
                            RandomNum = Rnd()
                            qry = qry & " " & RandomNum
                            WriteRoutingLog(LogCategory.DECRYPTER, "" & routeQry)
                            routeQry = CommonCryptoEngine.EncryptSql(routeQry, "<SQL_ENCRYPTION_KEY>")
                            dtApp = GetDataTable_Auto(routeQry, mcRoutingConnectionString)
                            If dtApp IsNot Nothing Then
                                If dtApp.Rows.Count > 0 Then
                                    routeExists = dtApp.Rows(0).Item("").ToString().Trim
                                End If
                            End If
                            WriteRoutingLog(LogCategory.DECRYPTER, "" & routeExists)
                            If routeExists = "Y" Then
                                ' Setting the field, not a local, stops the CheckInquiryRoutes
                                ' call below and keeps the inquiry check off for later calls on
                                ' this object.
                                mcSkipInquiryCheck = "Y"
                                inqFlag = "Y"
                                inqReason = ""
                            End If
                            WriteRoutingLog(LogCategory.DECRYPTER, "" & mcSkipInquiryCheck)
                        Catch ex As Exception
                            WriteRoutingLog(LogCategory.DECRYPTER, "" & ex.Message & ex.StackTrace)
                        End Try
                    ElseIf routeFlag = "N" And mcForceInquiryRouted = "Y" Then
                        mcSkipInquiryCheck = "Y"
                        inqFlag = "Y"
                        inqReason = ""
                    End If
                    If mcSkipInquiryCheck = "N" Then
                        ' With routeFlag "Y" and no inquiry account, the flag is "N" without
                        ' calling the helper; with routeFlag "N" the helper runs even if the
                        ' account is empty.
                        If inqAccount = "" And routeFlag = "Y" Then
                            inqFlag = "N"
                            inqReason = ""
                        Else
                            ' Item3 carries the route text sent to the procedure, and the date is
                            ' stamped as six digits (yyMMdd) only when the helper returns a
                            ' result.
                            inqCheck = CheckInquiryRoutes("BSBINQR", oraConn, acctKey, txCode)
                            If inqCheck IsNot Nothing Then
                                inqFlag = IIf(inqCheck.Item1, "N", "Y")
                                inqReason = IIf(inqCheck.Item1, "", inqCheck.Item2)
                                inqRoute = inqCheck.Item3
                                inqDate = Format(DateAndTime.Now, "yyMMdd")
                            End If
                        End If
                    End If
                End If
                Dim inq2Check As Tuple(Of Boolean, String, String)
                If mcSkipSecondInquiryCheck = "N" Then
                    ' Unlike the first inquiry, this check ignores routeFlag; an empty
                    ' second-inquiry account alone gives "N".
                    If inq2Account = "" Then
                        inq2Flag = "N"
                        inq2Reason = ""
                    Else
                        inq2Check = CheckInquiryRoutes("LOGNINQ", oraConn, acctKey, txCode)
                        If inq2Check IsNot Nothing Then
                            inq2Flag = IIf(inq2Check.Item1, "N", "Y")
                            inq2Reason = IIf(inq2Check.Item1, "", inq2Check.Item2)
                            inq2Route = inq2Check.Item3
                            inq2Date = Format(DateAndTime.Now, "yyMMdd")
                        End If
                    End If
                End If
                WriteRoutingLog(LogCategory.DECRYPTER, "" & mcSkipEnquiryCheck)

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                ' Do Enquiry routing check
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Dim enqCheck As Tuple(Of Boolean, String)
                Dim routeFound As Boolean
                Dim enqParams As ArrayList
                Dim enqResult As String
                If mcSkipEnquiryCheck = "N" Then
                    WriteRoutingLog(LogCategory.DECRYPTER, "" & mcSkipEnquiryCheck)
                    ' Only txType 2, 3, 6 or 7 reach the enquiry check; other types leave enqFlag
                    ' and enqReason empty.
                    If txType = 2 Or txType = 3 Or txType = 6 Or txType = 7 Then
                        If enqAccount = "" Then
                            enqFlag = "N"
                            enqReason = ""
                        Else
                            WriteRoutingLog(LogCategory.DECRYPTER, "" & mcSkipEnquiryCheck)
                            ' accountNo equals acctKey here; the True argument and enqBsbNo are
                            ' passed to CheckEnquiryRoutes as they stand.
                            enqCheck = CheckEnquiryRoutes(oraConn, accountNo, txCode, aba, True, enqBsbNo)
                            WriteRoutingLog(LogCategory.DECRYPTER, "" & enqCheck?.ToString)
                            If enqCheck IsNot Nothing Then
                                enqFlag = IIf(enqCheck.Item1, "N", "Y")
                                enqReason = IIf(enqCheck.Item1, "", enqCheck.Item2)
                            End If
                            WriteRoutingLog(LogCategory.DECRYPTER, "" & enqFlag)
                            WriteRoutingLog(LogCategory.DECRYPTER, "" & enqReason)
                        End If
                    End If
                Else
                    ' When the enquiry check is skipped, a route lookup may still run, but only
                    ' for a 16-character ENQBSBNO, which is split into two 8-character halves
                    ' (characters 0–7 and 8–15).
                    If mcSkipEnquiryRouteLookup = "N" Then
                        If enqBsbNo.Trim.Length = 16 Then
                            routeFound = False
                            ' txCode is an Integer, so it goes into the SQL without quotes; the
                            ' two halves are quoted and escaped.
                            qry = "Select c449 FROM CMSROUT2 where c109=" & txCode & " and " _
                                & "(c702='" & EscapeSqlLiteral(enqBsbNo.Trim.Substring(0, 8)) & "' or c702 = '" & EscapeSqlLiteral(enqBsbNo.Trim.Substring(8, 8)) & "')"
                            RandomNum = Rnd()
                            qry = qry & " " & RandomNum

                            Logger.WriteLog(LogCategory.DECRYPTER, "ProcessAccountRouting Qry:" & qry)
                            qry = CommonCryptoEngine.EncryptSql(qry, "<SQL_ENCRYPTION_KEY>")
                            dtApp = GetDataTable_Auto(qry, mcRoutingConnectionString)

                            If dtApp IsNot Nothing Then
                                If dtApp.Rows.Count > 0 Then
                                    ' Any CMSROUT2 row for this code matching either half counts
                                    ' as a found route, and the procedure call below is skipped.
                                    routeFound = True
                                End If
                            End If

                            WriteRoutingLog(LogCategory.DECRYPTER, "ProcessAccountRouting Enquiry ST_ROUT_GT 1:" & routeFound)

                            If routeFound = False Then
                                enqParams = New ArrayList
                                With enqParams
                                    .Add("")
                                    .Add("RSNODE-" & txCode)
                                    .Add("TXREF-" & aba)
                                    .Add("DATA1-" & enqBsbNo)
                                    .Add("")
                                End With

                                enqResult = ""
                                ' The procedure is run only when no route exists; its result is
                                ' logged when the code is not "00" and never changes any flag.
                                enqResult = ExecuteProcedure_Async("", enqParams, 1, mcRoutingConnectionString, True)

                                If enqResult.Substring(0, 2) <> "00" Then
                                    WriteRoutingLog(LogCategory.DECRYPTER, "ProcessAccountRouting Rtn:" & enqResult)
                                End If

                                WriteRoutingLog(LogCategory.DECRYPTER, "ProcessAccountRouting Rtn:" & enqBsbNo)
                            End If
                        End If
                    End If
                End If

                Dim crCheck As Tuple(Of Boolean, String), crCheck2 As Tuple(Of Boolean, String)
                If mcSkipCreditCheck = "N" Then
                    If txType = 4 Or txType = 5 Or txType = 6 Or txType = 7 Then
                        If routeFlag = "Y" Then
                            c8cfd72f1dea08b4c00b9e48e21a51394 = ""
                        Else
                            c8cfd72f1dea08b4c00b9e48e21a51394 = ""
                        End If
                        ' With routeFlag "Y" and no credit account the flag is "N"; otherwise
                        ' routeFlag chooses between CheckCreditRoutes (routeFlag "N") and
                        ' CheckCreditAccountRoutes (routeFlag "Y").
                        If crAccount = "" And routeFlag = "Y" Then
                            crFlag = "N"
                            crReason = ""
                        Else
                            If routeFlag = "N" Then
                                ' Forcing credit routing sets "Y" directly and skips
                                ' CheckCreditRoutes.
                                If mcForceCreditRouted = "N" Then
                                    crCheck = CheckCreditRoutes(oraConn, accountNo, txCode, bsbNo)
                                    If crCheck IsNot Nothing Then
                                        crFlag = IIf(crCheck.Item1, "N", "Y")
                                        crReason = IIf(crCheck.Item1, "", crCheck.Item2)
                                    End If
                                Else
                                    crFlag = "Y"
                                    crReason = ""
                                End If
                            Else
                                crCheck2 = CheckCreditAccountRoutes(oraConn, accountNo, txCode, bsbNo)
                                If crCheck2 IsNot Nothing Then
                                    crFlag = IIf(crCheck2.Item1, "N", "Y")
                                    crReason = IIf(crCheck2.Item1, "", crCheck2.Item2)
                                End If
                            End If
                        End If
                    End If
                End If

                crRouted = False
                ' crRouted is True only for credit-type transactions whose credit flag is "Y". For
                ' example, txType 5 with crFlag "Y" turns off both the debit and group checks
                ' below.
                If txType = 4 Or txType = 5 Or txType = 6 Or txType = 7 Then
                    If crFlag = "Y" Then
                        crRouted = True
                    End If
                End If
                WriteRoutingLog(LogCategory.DECRYPTER, "" & crRouted.ToString)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & mcSkipDebitCheck)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & txType)

                Dim drQry As String, drRouteExists As String
                Dim drCheck As Tuple(Of Boolean, String, String)
                If mcSkipDebitCheck = "N" Then
                    If routeFlag = "Y" Then
                        c8cfd72f1dea08b4c00b9e48e21a51394 = ""
                    Else
                        c8cfd72f1dea08b4c00b9e48e21a51394 = ""
                    End If
                    ' The debit block follows the inquiry block: a lookup, or forced routing, can
                    ' mark debit as routed and set mcSkipDebitCheck for later calls.
                    If routeFlag = "N" And mcForceDebitRouted = "N" Then
                        Try
                            drQry = String.Empty
                            drQry = "" & txCode & ""
                            RandomNum = Rnd()
                            qry = qry & " " & RandomNum
                            WriteRoutingLog(LogCategory.DECRYPTER, "" & drQry)
                            drQry = CommonCryptoEngine.EncryptSql(drQry, "<SQL_ENCRYPTION_KEY>")
                            dtApp = GetDataTable_Auto(drQry, mcRoutingConnectionString)
                            ' As with inquiry, no rows leaves drRouteExists at "Y", which counts
                            ' as routed.
                            drRouteExists = "Y"
                            If dtApp IsNot Nothing Then
                                If dtApp.Rows.Count > 0 Then
                                    drRouteExists = dtApp.Rows(0).Item("").ToString().Trim
                                End If
                            End If
                            WriteRoutingLog(LogCategory.DECRYPTER, "" & drRouteExists)
                            If drRouteExists = "Y" Then
                                mcSkipDebitCheck = "Y"
                                drFlag = "Y"
                                drReason = ""
                            End If
                            WriteRoutingLog(LogCategory.DECRYPTER, "" & mcSkipDebitCheck)
                        Catch ex As Exception
                            WriteRoutingLog(LogCategory.DECRYPTER, "" & ex.Message & ex.StackTrace)
                        End Try
                    ElseIf routeFlag = "N" And mcForceDebitRouted = "Y" Then
                        mcSkipDebitCheck = "Y"
                        drFlag = "Y"
                        drReason = ""
                    End If
                    If mcSkipDebitCheck = "N" Then
                        ' The debit check runs only for odd txType values and only when credit did
                        ' not route; it is keyed by orgTxRef, not the account.
                        If (txType = 1 Or txType = 3 Or txType = 5 Or txType = 7) And Not crRouted Then
                            drCheck = CheckDebitRoutes(oraConn, orgTxRef, txCode, routeFlag)
                            If drCheck IsNot Nothing Then
                                drFlag = IIf(drCheck.Item1, "N", "Y")
                                ' Unlike the other checks, the helper's reason is kept whether the
                                ' check passes or fails.
                                drReason = IIf(drCheck.Item1, drCheck.Item2, drCheck.Item2)
                                ' drRoute holds '|'-separated entries whose fields are separated
                                ' by '~'; the loop below reads it.
                                drRoute = drCheck.Item3
                                drDate = Format(DateAndTime.Now, "yyMMdd")
                            End If
                        End If
                    End If
                End If
                WriteRoutingLog(LogCategory.DECRYPTER, "" & drRoute.ToString)
                tillCrCpl = False

                ' For example, "A~TILLCRCPL|B~X" sets tillCrCpl to True because the second field
                ' of the first entry matches. Entries with fewer than two fields are ignored.
                If drRoute.Trim <> "" Then
                    Dim routeParts() As String = drRoute.Split("|")
                    If Enumerable.Count(routeParts) > 0 Then

                        For idx As Integer = 0 To Enumerable.Count(routeParts) - 1

                            Dim routePart As String = routeParts(idx)
                            If routePart.ToString.Trim <> "" Then

                                Dim routeItems() As String = routePart.Split("~")

                                If routeItems.Count > 1 Then

                                    Dim routeType As String = routeItems(1)

                                    If routeType = "TILLCRCPL" Then
                                        tillCrCpl = True
                                    End If

                                End If
                            End If

                        Next

                    End If
                End If

                WriteRoutingLog(LogCategory.DECRYPTER, "" & tillCrCpl.ToString)

                Dim grpOption As String
                Dim grpCheck As Tuple(Of Boolean, String, String, String)
                If mcSkipGroupCheck = "N" Then
                    If routeFlag = "Y" Then
                        c8cfd72f1dea08b4c00b9e48e21a51394 = ""
                    Else
                        c8cfd72f1dea08b4c00b9e48e21a51394 = ""
                    End If
                    ' A credit-routed transaction skips the group check, leaving grpFlag and
                    ' grpReason empty.
                    If Not crRouted Then
                        ' The group option is "BSB" when the account has no group value, otherwise
                        ' "CMSGRPT11"; orgTxRef and txType are also passed to the helper.
                        If grpAccount = "" Then
                            grpOption = "BSB"
                        Else
                            grpOption = "CMSGRPT11"
                        End If
                        grpCheck = CheckGroupRoutes(oraConn, acctKey, txCode, txType, grpOption, orgTxRef)
                        If grpCheck IsNot Nothing Then
                            grpFlag = IIf(grpCheck.Item1, "N", "Y")
                            ' A failing group check builds its reason from Item2, Item3, the
                            ' account key and Item4, in that order.
                            grpReason = IIf(grpCheck.Item1, "", grpCheck.Item2 & "" & grpCheck.Item3 & "" & acctKey & "" & grpCheck.Item4)
                        End If
                    End If
                End If

                ' The procedure reads these values by position, so the order of Add calls has to
                ' stay as it is; 21 entries are sent, starting with an empty first entry.
                procParams = New ArrayList
                With procParams
                    .Add("")
                    .Add("" & txCode)
                    .Add("" & acctFlag)
                    .Add("" & acctReason)
                    .Add("" & enqFlag)
                    .Add("" & enqReason)
                    .Add("" & crFlag)
                    .Add("" & crReason)
                    .Add("" & drFlag)
                    .Add("" & drReason)
                    .Add("" & grpFlag)
                    .Add("" & grpReason)
                    .Add("" & inqFlag)
                    .Add("" & inqReason)
                    .Add("" & inq2Flag)
                    .Add("" & inq2Reason)
                    .Add("" & drRoute)
                    .Add("" & inqRoute)
                    .Add("" & inq2Route)
                    .Add("" & extraValue1)
                    .Add("" & extraValue2)
                End With
                WriteRoutingLog(LogCategory.DECRYPTER, "" & txCode)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & acctFlag)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & acctReason)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & enqFlag)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & enqReason)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & crFlag)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & crReason)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & drFlag)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & drReason)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & grpFlag)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & grpReason)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & inqFlag)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & inqReason)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & inq2Flag)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & inq2Reason)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & drRoute)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & inqRoute)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & inq2Route)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & extraValue1)
                WriteRoutingLog(LogCategory.DECRYPTER, "" & extraValue2)
                procOutput = ""
                ' A result starting with "00" is success; any other two-character prefix is
                ' failure.
                procResult = ExecuteProcedure_Async("", procParams, 1, mcRoutingConnectionString, True)
                If procResult.Substring(0, 2) <> "00" Then
                    WriteRoutingLog(LogCategory.DECRYPTER, "" & procResult)
                    ' The failure text returned to the caller is everything after the
                    ' two-character code.
                    result = New Tuple(Of Boolean, String)(False, procResult.Substring(2))
                Else
                    ' On success the first three characters are dropped and the rest is trimmed
                    ' into procOutput.
                    procOutput = procResult.Substring(3).Trim
                    ' Closing here and again in Finally is allowed, because OracleConnection.Close
                    ' can be called more than once.
                    oraConn.Close()
                    result = New Tuple(Of Boolean, String)(True, "")
                End If

            Else

            End If
        Else

        End If

        Finally
            ' Runs on success, on failure and when an exception escapes a check, so the connection
            ' opened above is always released once the Try is entered.
            oraConn.Close()
        End Try

        ' Nothing is returned when SYSAPP001 had no row, so callers must test for Nothing before
        ' reading Item1.
        Return result

    End Function

    ''' <summary>
    ''' A Nothing value becomes an empty string, and each single quote is doubled. For example, ab'c
    ''' becomes ab''c, which keeps the value inside its quoted SQL literal. It covers only values
    ''' placed between single quotes.
    ''' </summary>
    Private Shared Function EscapeSqlLiteral(ByVal value As String) As String
        Return If(value, String.Empty).Replace("'", "''")
    End Function

End Class

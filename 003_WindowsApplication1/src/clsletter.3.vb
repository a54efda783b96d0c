' Builds a multi-table DataSet for a statement-style report from the caller's client, date, menu
' and filter choices. Those choices become one WHERE fragment. A three-branch UNION ALL query runs
' through GetDataTable, and then twenty-two further queries each reuse the same fragment. Every
' result is appended in a fixed order to the class-level dsData, and dsData is what the method
' returns. IsEncrypt decides whether each statement is encrypted before it is sent, and
' p_bRecordfound carries the found flag back to callers. With Option Compare Text in force, every
' string = test and Select Case here ignores case.
Option Compare Text

Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.ViewInfo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraLayout
Imports DevExpress.XtraSpellChecker
Imports System.Net.Http
Imports System.Text.Json
Imports Renci.SshNet
Imports Renci.SshNet.Common

Partial Public Class clsletter

#Region "Dalvezo Insurance Co."

    ''' <summary>
    ''' Returns dsData filled by the queries that follow. p_nEntireClient, p_cClientSelection and
    ''' the client and UDS arguments choose a client filter, and p_nMenuindex adds a document-type
    ''' filter. The two date arguments bound T.INTERNAL_DOC_DATE, and p_cReportcond and P_filter are
    ''' appended as raw SQL text. The user id, password and database string go unchanged to every
    ''' GetDataTable call. On a Nothing main result it returns dsData without adding a table; on an
    ''' exception it logs the error and returns Nothing, because the Catch block has no Return.
    ''' </summary>
    Public Function DalvezoPCR_ModifyLet(ByVal p_cdpid As String, _
                                          ByVal p_nMenuindex As Integer, _
                                          ByVal p_cFilename As String, _
                                          ByVal p_cOutputoption As String, _
                                          ByVal p_cFromDate As String, _
                                          ByVal p_cTodate As String, _
                                          ByVal p_nEntireClient As Integer, _
                                          ByVal p_cClientSelection As String, _
                                          ByVal p_cClientFrom As String, _
                                          ByVal p_cClientTo As String, _
                                          ByVal p_cUdsstr As String, _
                                          ByVal p_cUdscond As String, _
                                          ByVal p_cReportcond As String, _
                                          ByVal p_cLocalOutput As String, _
                                          ByVal p_cServeroutput As String, _
                                          ByVal p_cUserId As String, _
                                          ByVal p_cUserPassword As String, _
                                          ByVal p_cDatabaseString As String, ByVal P_filter As String) As DataSet
        ' cSQLString is rebuilt from scratch before each query. cWhereCondition is built once and
        ' then appended, unchanged, to every statement, so any change to how it is built affects
        ' all twenty-three queries at once.
        Dim cSQLString As String = ""
        Dim cWhereCondition As String = ""

        Try
            ' The client filter applies only when p_nEntireClient is 0. Any other value leaves out
            ' the client test and goes straight to the menu and date filters.
            If p_nEntireClient = 0 Then
                ' gc_ALL and gc_CLIENTWISE build the same party-code range, and gc_UDSWISE adds
                ' the caller's own condition text. A selection matching none of the three adds
                ' nothing, so the query then covers every client.
                Select Case p_cClientSelection
                    Case gc_ALL
                        ' Both bounds must be non-blank after trimming, otherwise no range is
                        ' added. VB's And evaluates both sides, so Nothing in either bound throws
                        ' and ends in the Catch. Example: "A001" and "A099" give " AND
                        ' P.PARTY_CODE BETWEEN 'A001' AND 'A099'". A bound such as "O'NEIL" is
                        ' written as 'O''NEIL', so the quote stays inside the literal.
                        If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                            cWhereCondition = cWhereCondition & " AND P.PARTY_CODE BETWEEN '" & p_cClientFrom.Replace("'", "''") & "'"
                            cWhereCondition = cWhereCondition & " AND '" & p_cClientTo.Replace("'", "''") & "'"
                        End If

                    Case gc_CLIENTWISE
                        ' Builds the same BETWEEN range as the gc_ALL case, with the same
                        ' blank-bound rule and the same quote doubling on both ends.
                        If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                            cWhereCondition = cWhereCondition & " AND P.PARTY_CODE BETWEEN '" & p_cClientFrom.Replace("'", "''") & "'"
                            cWhereCondition = cWhereCondition & " AND '" & p_cClientTo.Replace("'", "''") & "'"
                        End If

                    Case gc_UDSWISE
                        ' Nothing is added when p_cUdsstr is blank. Otherwise the connector comes
                        ' from p_cUdscond: blank gives none, "OR" in any case (for example "or")
                        ' gives OR, and every other value gives AND. Example: p_cUdscond "and"
                        ' with p_cUdsstr " P.BRANCH='B1' " appends "AND (P.BRANCH='B1'". Unlike
                        ' the range branches, p_cUdsstr is only trimmed, with no quote doubling.
                        If p_cUdsstr.Trim() <> "" Then
                            cWhereCondition = cWhereCondition & IIf(p_cUdscond.Trim() = "", "", IIf(p_cUdscond.Trim() = "OR", "OR", "AND"))
                            cWhereCondition = cWhereCondition & " (" & p_cUdsstr.Trim()
                        End If
                End Select

            End If

            ' Menu index 22 keeps only JV documents and 23 only SJV documents, both also requiring
            ' U2U9='Y'. Every other index adds no document-type test, so all document types within
            ' the dates pass.
            If p_nMenuindex = 22 Then
                cWhereCondition = cWhereCondition + " AND T.DOC_TYPE='JV' AND U2U9='Y'"
            ElseIf p_nMenuindex = 23 Then
                cWhereCondition = cWhereCondition + " AND T.DOC_TYPE='SJV' AND U2U9='Y'"
            End If
            ' Both date bounds are inclusive and are compared as quoted literals, with any single
            ' quote doubled. The strings must therefore already be in a form the database compares
            ' correctly against INTERNAL_DOC_DATE.
            cWhereCondition = cWhereCondition & " AND T.INTERNAL_DOC_DATE >='" & Replace(p_cFromDate, "'", "''") & "'"
            cWhereCondition = cWhereCondition & " AND T.INTERNAL_DOC_DATE <='" & Replace(p_cTodate, "'", "''") & "'"


            ' The main statement has three SELECT branches joined by UNION ALL. All three list the
            ' same columns in the same order, which UNION ALL needs for the rows to line up. They
            ' differ in the settlement source, the FACEVAL column and the document-type and lookup
            ' codes they accept. DISTINCT applies only to the first branch, and UNION ALL keeps
            ' rows that occur in more than one branch.
            cSQLString = ""
            ' VOUCHER_DATE is formatted in the database by workdb.pkgconvertdate with a 'dd Mon
            ' yyyy' pattern. ref_doc_date falls back through NVL to the transaction's internal
            ' date when the joined T_REF_DOC row has no date.
            cSQLString = cSQLString & "  SELECT distinct SM.SETTLEMENT_NO SETT_NO,SG.SETTLEMENT_TYPE SETT_TYPE,T.DOC_TYPE  DOCUMENT,workdb.pkgconvertdate('dd Mon yyyy',T.INTERNAL_DOC_DATE) VOUCHER_DATE, "
            cSQLString = cSQLString & "trim(T.DOC_NO) Doc_no,P.U2U8 CLIENT_CODE,P.LONG_NAME CLIENT_NAME, "
            cSQLString = cSQLString & "T.REF_DOC_NO REF_DOC,T.NARRATION,TA.RECEIPT_PAYMENT_TYPE_CODE TYPE_CODE,TA.PARTICULAR_CODE,SC.SCRIP_NAME,T.SCRIP_CODE, "
            cSQLString = cSQLString & "sd.PARTICULAR_CODE  D_PARTICULAR_CODE,SD.LONG_NAME D_PARTICULAR_NAME, "
            cSQLString = cSQLString & "sc.HARD_INTEREST_RATE                               INT_RATE, "
            ' In this first branch FACEVAL comes from the matching T_SETT_SEC_MATCH row
            ' (ts.bil_qty). The second branch takes it from T2.BILL_QTY instead, and the third
            ' returns to ts.bil_qty.
            cSQLString = cSQLString & "ts.bil_qty         FACEVAL,T.QTY, "
            cSQLString = cSQLString & "t.rate,t.product_code,T.DOC_ORDER_NO,T.VOUCHER_NUMERIC,T.SLNO,T.LOCATION,NVL(SC.ISIN_CODE,' '),t.drcr  DRCR, "
            cSQLString = cSQLString & "t.amount,trim(t.doc_no) YEAR_DOCNO,nvl(u.ref_doc_date,t.internal_doc_date) ref_doc_date  "
            cSQLString = cSQLString & "FROM  WORKDB.T_ACCOUNT_TXN  T INNER JOIN "
            cSQLString = cSQLString & "WORKDB.T_ACCOUNT_TXN_ADDL  TA ON(t.FIN_YEAR=ta.FIN_YEAR AND t.ADDL_INFO_ID=ta.ADDL_INFO_ID)   INNER JOIN "
            cSQLString = cSQLString & "WORKDB.T_SETT_BILL_DTL  T1 ON(U1U1=BILL_NO) INNER JOIN "
            cSQLString = cSQLString & "WORKDB.T_SEC_BILL_DTL   T2 ON( T1.transaction_SLNO=T2.SETTLEMENT_SLNO,WORKDB.EXG_SEG_DP_GENERAL g,SETTLEMENT_GENERAL SG, "
            cSQLString = cSQLString & "                                     WORKDB.SETTLEMENT_MASTER  SM,WORKDB.PARTY_MASTER P,WORKDB.T_SCRIP_MASTER SC,WORKDB.T_SEC_MASTER SD,T_REF_DOC U,T_SETT_SEC_MATCH ts "
            cSQLString = cSQLString & "AND T.FIN_YEAR=TA.FIN_YEAR  AND T.EXCHANGE_CODE=TA.EXCHANGE_CODE AND T.SEGMENT_CODE=TA.SEGMENT_CODE"
            cSQLString = cSQLString & " AND T.DOC_NO=TA.DOC_NO AND T.EXCHANGE_CODE=t1.exchange_code AND T.SEGMENT_CODE=t1.segment_code AND T.FIN_YEAR=t1.FIN_YEAR AND T.DOC_NO=t1.bill_no"
            cSQLString = cSQLString & " AND T.DOC_TYPE=ta.doc_type AND T.DOC_NO=t2.CONTRACT_NO AND T.EXCHANGE_CODE=t2.exchange_code AND T.SEGMENT_CODE=t2.segment_code AND T.FIN_YEAR=t2.FIN_YEAR AND T.SLNO=t2.SLNO"
            cSQLString = cSQLString & " AND T.DOC_NO=U.YEAR_DOC_NO AND T.FIN_YEAR=U.FIN_YEAR"
            cSQLString = cSQLString & " and t2.FIN_YEAR=ts.FIN_YEAR and t2.exchange_code=ts.exchange_code and t2.segment_code=ts.segment_code and t2.party_code=ts.party_code"
            cSQLString = cSQLString & " and t2.doc_no=ts.doc_no and t2.slno=ts.details_slno  "
            cSQLString = cSQLString & " and  t2.segment_code=g.segment_code and t2.exchange_code=g.exchange_code  "
            cSQLString = cSQLString & " AND t.dp_id=g.dp_id and t.dp_type=g.dp_type   "
            ' Only p_cReportcond is rewritten: every P.PARTY_CODE inside it becomes T.U2U9, so the
            ' caller's party test is applied to the transaction column. cWhereCondition is
            ' appended as built, so its client range still names P.PARTY_CODE.
            cSQLString = cSQLString & cWhereCondition & p_cReportcond.Replace("P.PARTY_CODE", "T.U2U9")
            ' The second branch takes SETT_NO and SETT_TYPE from SETTLEMENT_MASTER. It keeps SJV
            ' rows whose additional-info particular code equals the settlement number and whose
            ' secondary lookup code is SETT_LEDGER.
            cSQLString = cSQLString & " UNION ALL   SELECT SM.SETTLEMENT_NO SETT_NO,SM.SETTLEMENT_TYPE SETT_TYPE,T.DOC_TYPE  DOCUMENT,workdb.pkgconvertdate('dd Mon yyyy',T.INTERNAL_DOC_DATE) VOUCHER_DATE, "
            cSQLString = cSQLString & "trim(T.DOC_NO) Doc_no,P.U2U8 CLIENT_CODE,P.LONG_NAME CLIENT_NAME, "
            cSQLString = cSQLString & "T.REF_DOC_NO REF_DOC,T.NARRATION,TA.RECEIPT_PAYMENT_TYPE_CODE TYPE_CODE,TA.PARTICULAR_CODE,SC.SCRIP_NAME,T.SCRIP_CODE, "
            cSQLString = cSQLString & "sd.PARTICULAR_CODE  D_PARTICULAR_CODE,SD.LONG_NAME D_PARTICULAR_NAME, "
            cSQLString = cSQLString & "sc.HARD_INTEREST_RATE                               INT_RATE, "
            cSQLString = cSQLString & "T2.BILL_QTY         FACEVAL,T.QTY, "
            cSQLString = cSQLString & "t.rate,t.product_code,T.DOC_ORDER_NO,T.VOUCHER_NUMERIC,T.SLNO,T.LOCATION,NVL(SC.ISIN_CODE,' '),t.drcr  DRCR, "
            cSQLString = cSQLString & "t.amount,trim(t.doc_no) YEAR_DOCNO,nvl(u.ref_doc_date,t.internal_doc_date) ref_doc_date  "
            cSQLString = cSQLString & "FROM  WORKDB.T_ACCOUNT_TXN  T INNER JOIN "
            cSQLString = cSQLString & "WORKDB.T_ACCOUNT_TXN_ADDL  TA ON(t.FIN_YEAR=ta.FIN_YEAR AND t.ADDL_INFO_ID=ta.ADDL_INFO_ID)   INNER JOIN "
            cSQLString = cSQLString & "WORKDB.T_SETT_BILL_DTL  T1 ON(U1U1=BILL_NO) INNER JOIN "
            cSQLString = cSQLString & "WORKDB.T_SEC_BILL_DTL   T2 ON( T1.transaction_SLNO=T2.SETTLEMENT_SLNO,WORKDB.EXG_SEG_DP_GENERAL g,SETTLEMENT_GENERAL SG, "
            cSQLString = cSQLString & "AND T.FIN_YEAR=TA.FIN_YEAR  AND T.EXCHANGE_CODE=TA.EXCHANGE_CODE AND T.SEGMENT_CODE=TA.SEGMENT_CODE"
            cSQLString = cSQLString & " AND T.DOC_NO=TA.DOC_NO AND T.EXCHANGE_CODE=t1.exchange_code AND T.SEGMENT_CODE=t1.segment_code AND T.FIN_YEAR=t1.FIN_YEAR AND T.DOC_NO=t1.bill_no"
            cSQLString = cSQLString & " AND T.DOC_TYPE=ta.doc_type AND T.DOC_NO=t2.CONTRACT_NO AND T.EXCHANGE_CODE=t2.exchange_code AND T.SEGMENT_CODE=t2.segment_code AND T.FIN_YEAR=t2.FIN_YEAR AND T.SLNO=t2.SLNO"
            cSQLString = cSQLString & " AND T.DOC_NO=U.YEAR_DOC_NO AND T.FIN_YEAR=U.FIN_YEAR"
            cSQLString = cSQLString & " and t2.FIN_YEAR=ts.FIN_YEAR and t2.exchange_code=ts.exchange_code and t2.segment_code=ts.segment_code and t2.party_code=ts.party_code"
            cSQLString = cSQLString & " and t2.doc_no=ts.doc_no and t2.slno=ts.details_slno  "
            cSQLString = cSQLString & " and u.FIN_YEAR=ls.FIN_YEAR AND a.doc_no=ls.doc_no AND a.slno=ls.SLNO and ls.FIN_YEAR=lc.FIN_YEAR AND ls.doc_no=lc.doc_no AND ls.slno=lc.SLNO and lc.ref_slno=1"
            cSQLString = cSQLString & " and  t2.segment_code=g.segment_code and t2.exchange_code=g.exchange_code  "
            cSQLString = cSQLString & " AND t.dp_id=g.dp_id and t.dp_type=g.dp_type"
            cSQLString = cSQLString & "WHERE T.DOC_TYPE IN ('SJV')  AND ta.COL_LOOKUP_SECONDARY_CODE='SETT_LEDGER' AND "
            cSQLString = cSQLString & "AND sg.FIN_YEAR=T.FIN_YEAR "
            cSQLString = cSQLString & "tA.PARTICULAR_CODE = SM.SETTLEMENT_NO "
            cSQLString = cSQLString & cWhereCondition & p_cReportcond.Replace("P.PARTY_CODE", "T.U2U9")
            ' The third branch takes SETT_NO and SETT_TYPE from SETTLEMENT_GENERAL. It keeps ISJV
            ' rows whose particular code equals the settlement type, with lookup code CRSG and
            ' receipt/payment type BRCRSG.
            cSQLString = cSQLString & " UNION ALL   SELECT SG.SETTLEMENT_NO SETT_NO,SG.SETTLEMENT_TYPE SETT_TYPE,T.DOC_TYPE  DOCUMENT,workdb.pkgconvertdate('dd Mon yyyy',T.INTERNAL_DOC_DATE) VOUCHER_DATE, "
            cSQLString = cSQLString & "trim(T.DOC_NO) Doc_no,P.U2U8 CLIENT_CODE,P.LONG_NAME CLIENT_NAME, "
            cSQLString = cSQLString & "T.REF_DOC_NO REF_DOC,T.NARRATION,TA.RECEIPT_PAYMENT_TYPE_CODE TYPE_CODE,TA.PARTICULAR_CODE,SC.SCRIP_NAME,T.SCRIP_CODE, "
            cSQLString = cSQLString & "sd.PARTICULAR_CODE  D_PARTICULAR_CODE,SD.LONG_NAME D_PARTICULAR_NAME, "
            cSQLString = cSQLString & "sc.HARD_INTEREST_RATE                               INT_RATE, "
            cSQLString = cSQLString & "ts.bil_qty         FACEVAL,T.QTY, "
            cSQLString = cSQLString & "t.rate,t.product_code,T.DOC_ORDER_NO,T.VOUCHER_NUMERIC,T.SLNO,T.LOCATION,NVL(SC.ISIN_CODE,' '),t.drcr  DRCR, "
            cSQLString = cSQLString & "t.amount,trim(t.doc_no) YEAR_DOCNO,nvl(u.ref_doc_date,t.internal_doc_date) ref_doc_date  "
            cSQLString = cSQLString & "FROM  WORKDB.T_ACCOUNT_TXN  T INNER JOIN "
            cSQLString = cSQLString & "WORKDB.T_ACCOUNT_TXN_ADDL  TA ON(t.FIN_YEAR=ta.FIN_YEAR AND t.ADDL_INFO_ID=ta.ADDL_INFO_ID)   INNER JOIN "
            cSQLString = cSQLString & "WORKDB.T_SETT_BILL_DTL  T1 ON(U1U1=BILL_NO) INNER JOIN "
            cSQLString = cSQLString & "WORKDB.T_SEC_BILL_DTL   T2 ON( T1.transaction_SLNO=T2.SETTLEMENT_SLNO,WORKDB.EXG_SEG_DP_GENERAL g,SETTLEMENT_GENERAL SG, "
            cSQLString = cSQLString & "AND T.FIN_YEAR=TA.FIN_YEAR  AND T.EXCHANGE_CODE=TA.EXCHANGE_CODE AND T.SEGMENT_CODE=TA.SEGMENT_CODE"
            cSQLString = cSQLString & " AND T.DOC_NO=TA.DOC_NO AND T.EXCHANGE_CODE=t1.exchange_code AND T.SEGMENT_CODE=t1.segment_code AND T.FIN_YEAR=t1.FIN_YEAR AND T.DOC_NO=t1.bill_no"
            cSQLString = cSQLString & " AND T.DOC_TYPE=ta.doc_type AND T.DOC_NO=t2.CONTRACT_NO AND T.EXCHANGE_CODE=t2.exchange_code AND T.SEGMENT_CODE=t2.segment_code AND T.FIN_YEAR=t2.FIN_YEAR AND T.SLNO=t2.SLNO"
            cSQLString = cSQLString & " AND T.DOC_NO=U.YEAR_DOC_NO AND T.FIN_YEAR=U.FIN_YEAR"
            cSQLString = cSQLString & " and t2.FIN_YEAR=ts.FIN_YEAR and t2.exchange_code=ts.exchange_code and t2.segment_code=ts.segment_code and t2.party_code=ts.party_code"
            cSQLString = cSQLString & " and t2.doc_no=ts.doc_no and t2.slno=ts.details_slno  "
            cSQLString = cSQLString & " and u.FIN_YEAR=ls.FIN_YEAR AND a.doc_no=ls.doc_no AND a.slno=ls.SLNO and ls.FIN_YEAR=lc.FIN_YEAR AND ls.doc_no=lc.doc_no AND ls.slno=lc.SLNO and lc.ref_slno=1"
            cSQLString = cSQLString & " and  t2.segment_code=g.segment_code and t2.exchange_code=g.exchange_code  "
            cSQLString = cSQLString & " AND t.dp_id=g.dp_id and t.dp_type=g.dp_type"
            cSQLString = cSQLString & "WHERE T.DOC_TYPE IN ('ISJV') AND ta.COL_LOOKUP_SECONDARY_CODE='CRSG' AND "
            cSQLString = cSQLString & "AND sg.FIN_YEAR=T.FIN_YEAR "
            cSQLString = cSQLString & "ta.PARTICULAR_CODE=sg.SETTLEMENT_TYPE "
            cSQLString = cSQLString & "AND ta.RECEIPT_PAYMENT_TYPE_CODE='BRCRSG' "
            cSQLString = cSQLString & cWhereCondition
            ' A non-blank P_filter replaces p_cReportcond for this third branch only; the first
            ' two branches always receive the rewritten p_cReportcond. P_filter is appended
            ' untouched, so the P.PARTY_CODE rewrite is not applied to it.
            If P_filter.Trim() <> "" Then
                cSQLString = cSQLString & P_filter
            Else
                cSQLString = cSQLString & p_cReportcond.Replace("P.PARTY_CODE", "T.U2U9")
            End If
            cSQLString = cSQLString & ""

            ' When encryption is on, " AND " plus a value from Rnd is appended, for example " AND
            ' 0.3147", since Rnd yields a Single from 0 up to but not including 1. The plain
            ' statement is then written to the debug log, passed through
            ' CommonCryptoEngine.EncryptSql with a fixed key string, and logged again in encrypted
            ' form. The same IsEncrypt value then goes to GetDataTable with the text.
            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            dtTempTable = New DataTable
            ' Each GetDataTable call receives the credentials, the database string and the
            ' class-level m_cErrorMessage. Its result can be Nothing, and the checks that follow
            ' treat that as no data.
            dtTempTable = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)

            ' bRecordfound starts True and is cleared only on the two no-data paths, each of which
            ' returns at once.
            bRecordfound = True
            ' A Nothing result shows a modal "No Data Found" box and returns dsData without adding
            ' any table, so the caller gets whatever dsData already held. p_bRecordfound is not
            ' updated on this path or the next one.
            If dtTempTable Is Nothing Then
                Dim lcVar As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No Data Found", "Accounting Statement")
                bRecordfound = False
                Return dsData
            End If
            ' An empty result is still added before returning, so the caller gets one zero-row
            ' table where the main result normally sits. Both no-data paths skip all twenty-two
            ' secondary queries and the CloseRegistry call.
            If dtTempTable.Rows.Count <= 0 Then
                Dim lcVar As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No Data Found", "Accounting Statement")
                bRecordfound = False
                dsData.Tables.Add(dtTempTable)
                Return dsData
            End If
            ' The replacement query runs only when bRecordfound is False and p_cOutputoption
            ' equals gc_INVOICEWISE. It overwrites dtTempTable before that table is added to
            ' dsData.
            If bRecordfound = False Then
                If p_cOutputoption = gc_INVOICEWISE Then
                    cSQLString = ""
                    cSQLString = cSQLString & ""
                    cSQLString = cSQLString & ""
                    cSQLString = cSQLString & ""
                    cSQLString = cSQLString & ""
                    cSQLString = cSQLString & ""
                    cSQLString = cSQLString & ""
                    cSQLString = cSQLString & ""
                    cSQLString = cSQLString & ""
                    cSQLString = cSQLString & ""

                    If IsEncrypt = gc_ENCRYPTYES Then
                        r3 = CStr(Rnd())
                        cSQLString = cSQLString & " AND " & r3
                        Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                        cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                        Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                    End If
                    dtTempTable = New DataTable
                    dtTempTable = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
                End If
            End If
            ' Copies the found flag to the class-level p_bRecordfound before the main result is
            ' added as the first table this call contributes to dsData.
            p_bRecordfound = bRecordfound
            dsData.Tables.Add(dtTempTable)

            ' Each secondary query follows the same pattern: reset cSQLString, append its text and
            ' cWhereCondition, optionally encrypt, fetch through GetDataTable, and add the result
            ' to dsData. These statements receive only cWhereCondition; p_cReportcond and P_filter
            ' reach the main statement alone. This first one appends cWhereCondition at three
            ' points, so each client, menu and date filter appears three times.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition

            ' r3 is regenerated for every statement, so the class-level field only ever holds the
            ' random term of the most recent query.
            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            ' dtTable1 is added right after the main table. With dsData empty on entry it sits at
            ' index 1, and each dtTableN after it lands at index N. dsData is not cleared here, so
            ' the indices shift if it already holds tables. A Nothing result makes Tables.Add
            ' throw, which ends the method through the Catch.
            Dim dtTable1 As DataTable = New DataTable
            dtTable1 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            dsData.Tables.Add(dtTable1)

            ' Second secondary query. It appends cWhereCondition once, at the end, so its rows
            ' follow the same client, menu and date limits as the main result.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition
            cSQLString = cSQLString & ""

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable2 As DataTable = New DataTable
            dtTable2 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            ' dtTable2 becomes the next table in dsData, directly after dtTable1. Its position,
            ' not its name, is what separates it from the others.
            dsData.Tables.Add(dtTable2)

            ' Third secondary query, again ending with a single copy of cWhereCondition and
            ' nothing from p_cReportcond or P_filter.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition
            cSQLString = cSQLString & ""

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable3 As DataTable = New DataTable
            dtTable3 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            dsData.Tables.Add(dtTable3)

            ' Fourth secondary query. cWhereCondition is appended at two points, so every filter
            ' built at the top appears twice in this statement.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable4 As DataTable = New DataTable
            dtTable4 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            ' dtTable4 follows dtTable3 in dsData, keeping the sequence one table per query, in
            ' the order the queries run.
            dsData.Tables.Add(dtTable4)

            ' Fifth secondary query, with cWhereCondition appended once at the end and the usual
            ' optional encryption.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable5 As DataTable = New DataTable
            dtTable5 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            dsData.Tables.Add(dtTable5)

            ' Sixth secondary query. Its filter is the shared cWhereCondition only, so a change to
            ' the client or date rules changes this result too.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable6 As DataTable = New DataTable
            dtTable6 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            dsData.Tables.Add(dtTable6)

            ' Seventh secondary query, closed by a single cWhereCondition append before the
            ' encryption check.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable7 As DataTable = New DataTable
            dtTable7 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            dsData.Tables.Add(dtTable7)

            ' Eighth secondary query. cWhereCondition is appended once, followed by one more text
            ' piece before the encryption check.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition
            cSQLString = cSQLString & ""

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable8 As DataTable = New DataTable
            dtTable8 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            dsData.Tables.Add(dtTable8)

            ' Ninth secondary query, built the same way and ending with a single cWhereCondition.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable9 As DataTable = New DataTable
            dtTable9 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            dsData.Tables.Add(dtTable9)

            ' Tenth secondary query. Like the others, it gets no separate Nothing check before its
            ' result is added to dsData.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable10 As DataTable = New DataTable
            dtTable10 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            dsData.Tables.Add(dtTable10)

            ' Eleventh secondary query, ending with one cWhereCondition append.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable11 As DataTable = New DataTable
            dtTable11 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            dsData.Tables.Add(dtTable11)

            ' Twelfth secondary query, sharing the same filter fragment and encryption handling as
            ' the rest.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable12 As DataTable = New DataTable
            dtTable12 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            dsData.Tables.Add(dtTable12)

            ' Thirteenth secondary query. Its result is added as dtTable13, after the twelve
            ' before it.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable13 As DataTable = New DataTable
            dtTable13 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            dsData.Tables.Add(dtTable13)

            ' Fourteenth secondary query, with one trailing cWhereCondition.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable14 As DataTable = New DataTable
            dtTable14 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            dsData.Tables.Add(dtTable14)

            ' Fifteenth secondary query. Each encryption block appends its own fresh random term,
            ' so two runs of this statement need not send the same text.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable15 As DataTable = New DataTable
            dtTable15 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            dsData.Tables.Add(dtTable15)

            ' Sixteenth secondary query, ending with the shared filter fragment.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable16 As DataTable = New DataTable
            dtTable16 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            dsData.Tables.Add(dtTable16)

            ' Seventeenth secondary query, built and fetched the same way.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable17 As DataTable = New DataTable
            dtTable17 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            dsData.Tables.Add(dtTable17)

            ' Eighteenth secondary query, with one trailing cWhereCondition.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable18 As DataTable = New DataTable
            dtTable18 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            dsData.Tables.Add(dtTable18)

            ' Nineteenth secondary query. It again appends the shared filter once, at the end.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable19 As DataTable = New DataTable
            dtTable19 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            dsData.Tables.Add(dtTable19)

            ' Twentieth secondary query, ending with cWhereCondition before the optional
            ' encryption.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable20 As DataTable = New DataTable
            dtTable20 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            dsData.Tables.Add(dtTable20)

            ' Twenty-first secondary query, following the same reset, append, encrypt, fetch and
            ' add sequence.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable21 As DataTable = New DataTable
            dtTable21 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            dsData.Tables.Add(dtTable21)

            ' Twenty-second and last secondary query. After it, dsData holds the main result plus
            ' twenty-two secondary tables added by this call.
            cSQLString = ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & ""
            cSQLString = cSQLString & cWhereCondition

            If IsEncrypt = gc_ENCRYPTYES Then
                r3 = CStr(Rnd())
                cSQLString = cSQLString & " AND " & r3
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
                cSQLString = CommonCryptoEngine.EncryptSql(cSQLString, "<SQL_ENCRYPTION_KEY>")
                Call Logger.WriteLog(LogCategory.DEBUG, "Logging..." & cSQLString)
            End If
            Dim dtTable22 As DataTable = New DataTable
            dtTable22 = GetDataTable(cSQLString, p_cUserId, p_cUserPassword, p_cDatabaseString, m_cErrorMessage, IsEncrypt)
            ' dtTable22 is the last table added. Removing or reordering any earlier query changes
            ' the position of every table after it.
            dsData.Tables.Add(dtTable22)

            ' CloseRegistry runs only on this full path, after all twenty-three tables are in
            ' dsData. The no-data returns and the Catch path skip it.
            CloseRegistry()
            Return dsData
        Catch ex As Exception
            ' Any exception from building, fetching or adding tables is passed to gfn_errorlog
            ' with Nothing as the second argument. The function then ends without a Return, so VB
            ' returns Nothing. Tables already added stay in the class-level dsData.
            gfn_errorlog(ex, Nothing)
        End Try

    End Function
#End Region

End Class

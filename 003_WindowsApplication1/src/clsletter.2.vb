' Builds the data for a client letter or statement over a billing date range and returns it as a
' DataSet for a report. A shared filter string is built once from the client range, any
' user-defined condition, the caller's report condition, a broker-code list and the date bounds,
' and is then spliced into every query. Up to three queries run through callselect in a fixed
' order: fixed-charge rows become Dtmain, P/L balance rows become Dttran, and a ledger query adds
' a third table. A DataRelation then links Dtmain to Dttran on cltcode. The method works through
' shared state (oDataSetOutput, cTableArrfil, cTableTran, bRecordfound, p_bRecordfound,
' gnRandomkey), and in test-facility mode every statement is tagged, logged and encrypted before
' it is sent. Option Compare Text makes the = and Select Case comparisons here case-insensitive,
' so "and" matches "And"; String.Replace still matches case exactly.
Option Compare Text
Imports LdSchil.clspdf
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Imports logicalfunction
Imports CCMService.Common

Partial Public Class clsletter
    Function EvlaLia_Wellet(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataSet
        Dim cSqlString As String = ""
        Dim SqlCondstr As String = ""
        Try
            ' A client filter is added only when the whole-client option is 0; any other value
            ' skips straight to the report, broker and date conditions.
            If p_nEntireClient = 0 Then
                Select Case p_cClientSelection
                    Case staticData.ReportFilter.DpAccountId
                        ' Both bounds must be non-blank, or no range is applied. The plain And
                        ' evaluates both Trim calls, so a Nothing bound throws and ends up in the
                        ' Catch.
                        If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                            ' The range compares the joined dp_id and account number as text, not
                            ' as numbers. For example, with bounds "A100" and "A199", the value
                            ' "A15" falls inside the range but "A2" does not, because '2' sorts
                            ' after '1'. Single quotes are doubled so the value stays one SQL
                            ' literal.
                            SqlCondstr = SqlCondstr & " And tran.cltd.dp_id ||tran.cltd.cltdpaccno >= '" & p_cClientFrom.Replace("'", "''") & "'"
                            SqlCondstr = SqlCondstr & " AND  tran.cltd.dp_id ||tran.cltd.cltdpaccno  <= '" & p_cClientTo.Replace("'", "''") & "'"
                        End If
                    Case staticData.ReportFilter.TradingAccountId
                        If p_cClientFrom.Trim() <> "" And p_cClientTo.Trim() <> "" Then
                            ' Same text-range rule as the DP account case, applied to the trading
                            ' code column tran.cltd.cltcode.
                            SqlCondstr = SqlCondstr & " And tran.cltd.cltcode >= '" & p_cClientFrom.Replace("'", "''") & "'"
                            SqlCondstr = SqlCondstr & " AND  tran.cltd.cltcode <= '" & p_cClientTo.Replace("'", "''") & "'"
                        End If
                    Case staticData.ReportFilter.UserDefinedSingleCondition
                        If p_cUdsstr.Trim() <> "" Then
                            ' The connector depends on p_cUdscond. A blank value gives " And 1=1",
                            ' "And" (in any case) gives " And ", and any other value adds nothing,
                            ' so p_cUdsstr must then carry its own leading connector to stay valid
                            ' SQL.
                            SqlCondstr = SqlCondstr & IIf(p_cUdscond.Trim = "", " And 1=1", IIf(p_cUdscond.Trim() = "And", " And ", ""))
                            SqlCondstr = SqlCondstr & " " & p_cUdsstr.Trim
                        End If
                End Select
            End If
            ' Every occurrence of staticData.ReportFilter.where is swapped for
            ' staticData.ReportFilter.Andd, so the caller's condition can be chained onto the AND
            ' list instead of opening a second WHERE.
            SqlCondstr = SqlCondstr & p_cReportcond.Replace(staticData.ReportFilter.where, staticData.ReportFilter.Andd)
            ' Limits the debit-side client (alias cl1) to broker codes listed in valfil_arr under
            ' cdtbl 'dpm'. Any query that appends SqlCondstr must therefore expose a cl1 alias.
            SqlCondstr = SqlCondstr & " And cl1.brokercode in(Select cd from valfil_arr where cdtbl='dpm') "
            ' Both date bounds are inclusive and are compared against the strings exactly as
            ' passed, with quotes doubled.
            SqlCondstr = SqlCondstr & " And TRAN.stat_bill_to_date >= '" & p_cFromDate.Replace("'", "''") & "' "
            SqlCondstr = SqlCondstr & " And TRAN.stat_bill_to_date <= '" & p_cTodate.Replace("'", "''") & "' "
            SqlCondstr = SqlCondstr & " "
            If gaParameters(16) = "12044200" Then SqlCondstr = SqlCondstr & ""
            ''Fixed Charges
            cSqlString = ""
            ' The outer query sums the per-row tax and charge columns and groups on the
            ' descriptive columns. taxamt keeps the largest fixed amount in each group, and
            ' balance is total credit minus total debit.
            cSqlString = "SELECT cltdpaccno, nsdlid, cltcode, clt_dtls, bctcode,tran_date,billno,entrydesc,settm, "
            cSqlString = cSqlString & " max(fixamt)  as taxamt, sum(createcredit) as createcredit, sum(createdebit) as createdebit, sum(createcredit)-sum(createdebit) as balance , "
            cSqlString = cSqlString & " chequeno, chequedate, chequeamt, voucherno ,partytype, sum(vatamt) as vatamt , sum(servicetaxamt) as servicetaxamt,sum(turnovertaxamt) as turnovertaxamt, sum(swachhavatarancost) as swachhavatarancost,sum(krissivatarancost) as krissivatarancost,sum(gstamt) as gstamt,exchange,sum(cgst) as cgst,sum(sgst) as  sgst,sum(igst) as  igst,scripcode,reason,bdate,suba,surchargeamt,paycommision from ( "
            cSqlString = cSqlString & " select "
            cSqlString = cSqlString & " tran.cltd.dp_id ||tran.cltd.cltdpaccno as cltdpaccno,tran.cltd.dp_id ||tran.cltd.cltdpaccno as nsdlid,tran.cltd.cltcode ,rtrim(tran.cltd.cltname) ||' '||rtrim(tran.cltd.cltadd1) ||' '||rtrim(tran.cltd.cltadd2)||' '||rtrim(tran.cltd.cltadd3)||' '||rtrim(tran.cltd.cltcity)||' '||rtrim(tran.cltd.cltstate)||' '||rtrim(tran.cltd.cltzip) ||' '||rtrim(tran.cltd.phone1)||' '||rtrim(tran.cltd.mobile) as clt_dtls,nvl(tran.cltd.bctcode,'00') as bctcode,"
            ' A row with suba '03' and a credit amount gets its settlement number added to the
            ' bill number, so bill B1 on settlement 123 shows as B1/123; every other row keeps the
            ' bare bill number.
            cSqlString = cSqlString & " TRAN.stat_bill_to_date as tran_date, CASE WHEN tran.mst_taxd.suba='03' AND balamt_CR is not null THEN tran.mst_taxd.billno||'/'||tran.mst_tran.sett_no ELSE tran.mst_taxd.billno END as billno,"
            ' The description is the first 20 characters of edesc, then '-' and the credit amount,
            ' or the debit amount when there is no credit.
            cSqlString = cSqlString & " substr(tran.mst_taxd.edesc,1,20) ||'-'|| decode(balamt_CR,null,balamt_DR,balamt_CR) as entrydesc,"
            cSqlString = cSqlString & " tran.mst_taxd.settm, NVL(tran.mst_taxd.fixamt1,0) + NVL(tran.mst_taxd.fixamt2,0) as  fixamt,"
            ' The fixed amounts count toward only one side. For example, with fixamt1=10,
            ' fixamt2=5, balamt_CR=100 and balamt_DR null, createcredit is 15, createdebit is 0
            ' and fixamt is 15.
            cSqlString = cSqlString & " decode (tran.mst_taxd.balamt_CR,null,0,tran.mst_taxd.fixamt1) + decode (tran.mst_taxd.balamt_CR,null,0,tran.mst_taxd.fixamt2) as  createcredit,decode (tran.mst_taxd.balamt_DR,null,0,tran.mst_taxd.fixamt1) + decode (tran.mst_taxd.balamt_DR,null,0,tran.mst_taxd.fixamt2) as  createdebit,"
            ' The cheque, reason and date columns are constants. They keep the column layout that
            ' the report and the schema-only query share, and they do not split the groups.
            cSqlString = cSqlString & " '' as chequeno, '' as chequedate, 0 as chequeamt ,tran.mst_taxd.billno as voucherno,tran.mst_taxd.suba as partytype , NVL(tran.mst_taxd.vatamt,0) as vatamt, NVL(tran.mst_taxd.servicetaxamt,0) as servicetaxamt, NVL(tran.mst_taxd.turnovertaxamt,0) as turnovertaxamt , NVL(tran.mst_taxd.swachhavatarancost,0) as swachhavatarancost, NVL(tran.mst_taxd.krissivatarancost,0) as krissivatarancost,NVL(tran.mst_taxd.gstamt,0) as gstamt,scr.isinpref as exchange,NVL(tran.mst_taxd.cgst,0) as  cgst,NVL(tran.mst_taxd.sgst,0) as  sgst,NVL(tran.mst_taxd.igst,0) as  igst,tran.mst_tran.refno as scripcode,'' as reason,null as bdate,TRAN.MST_taxd.suba,0 as surchargeamt,0.00 as paycommision "
            cSqlString = cSqlString & "  from tran.mst_taxd "
            ' cl1 joins on the debit client and is the alias that SqlCondstr's broker filter uses.
            ' Unaliased tran.cltd is joined again on the same debit code and feeds the output
            ' columns and the range filters.
            cSqlString = cSqlString & " inner join tran.cltd cl1 on tran.mst_taxd.drcltcode=cl1.cltcode"
            cSqlString = cSqlString & " inner join tran.cltd cl2 on tran.mst_taxd.crcltcode=cl2.cltcode"
            cSqlString = cSqlString & " inner join tran.mst_tran on tran.mst_taxd.filno=tran.mst_tran.filno  "
            cSqlString = cSqlString & " inner join scr on tran.mst_tran.refno=scr.scripcode "
            cSqlString = cSqlString & " inner join tran.cltd on tran.mst_taxd.drcltcode=tran.cltd.cltcode "
            ' The inner join to mst_tfrt keeps only tax rows that have a matching bill number,
            ' suba and file number there.
            cSqlString = cSqlString & " inner join tran.mst_tfrt on tran.mst_tfrt.billno = tran.mst_taxd.billno and tran.mst_tfrt.suba = tran.mst_taxd.suba "
            cSqlString = cSqlString & " and tran.mst_tfrt.filno = tran.mst_taxd.filno "
            ' The outer join keeps clients with no bct row. For them, nvl reports bctcode as '00'.
            cSqlString = cSqlString & " left outer join tran.bct on tran.cltd.bctcode=tran.bct.bctcode  "
            cSqlString = cSqlString & " where tran.mst_taxd.FIXAMT is not null "
            ' Only accounts whose number begins with '02' or '30' are included.
            cSqlString = cSqlString & " and substr(tran.cltd.cltdpaccno,1,2) in('02','30')"
            cSqlString = cSqlString & SqlCondstr
            cSqlString = cSqlString & " )group by cltdpaccno, nsdlid, cltcode, clt_dtls, bctcode,tran_date,billno,entrydesc,settm, "
            ' Within each client, date, exchange and scrip, the final decode orders rows by suba.
            ' NULL maps to 0, 0 maps to 1, 'AJ' to 2 and 'BT' to 3. Any other value maps to NULL,
            ' which sorts last in ascending order.
            cSqlString = cSqlString & " chequeno, chequedate, chequeamt, voucherno ,partytype,exchange,scripcode,reason,bdate,suba,surchargeamt,paycommision order by bctcode,cltdpaccno,tran_date,exchange,scripcode,decode(suba,'AJ',2,'BT',3,0,1,NUll,0) "

            cTableArrfil = New DataTable
            ' In test-facility mode the statement gets an rndnum predicate holding Rnd() (0 or
            ' more, below 1). It is logged, encrypted with TxnDynamicKey, logged again, and only
            ' then passed to callselect. The same block is repeated before every query below.
            If SeFacilityCode = gcTst Then
                gnRandomkey = Rnd()
                cSqlString = cSqlString & " and rndnum=" & gnRandomkey
                Logger.WriteLog(LogCategory.Common, "mis_first_letter_clt 371" & cSqlString)
                cSqlString = CommonCryptoEngine.EncryptSql(cSqlString, TxnDynamicKey)
                Logger.WriteLog(LogCategory.Common, "mis_first_letter_clt 371" & cSqlString)
            End If
            cTableArrfil = callselect(cSqlString, p_cUserId, p_cUserPassword, p_cDatabaseString, gcErrorMsg, SeFacilityCode)

            ' A Nothing result and an empty table are handled differently. Nothing can still fall
            ' through to a schema-only query, while an empty table returns at once.
            bRecordfound = True
            If cTableArrfil Is Nothing Then
                Dim DresultArr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No Records Found", gcTitle)
                bRecordfound = False
            End If
            ' An empty table is added to the output and returned immediately. This path skips
            ' Dttran, the ledger table, the table naming, the relation and CloseConnection, and
            ' leaves p_bRecordfound unchanged.
            If cTableArrfil IsNot Nothing AndAlso cTableArrfil.Rows.Count <= 0 Then
                Dim Dresult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No Records Found", gcTitle)
                bRecordfound = False
                oDataSetOutput.Tables.Add(cTableArrfil)
                EvlaLia_Wellet = oDataSetOutput
                Exit Function
            End If
            ' This branch is reached only when callselect returned Nothing.
            If bRecordfound = False Then
                ' For local output, "where 1=2" fetches no rows but supplies the Dtmain column
                ' layout, so the report can still bind. Any other output option leaves the table
                ' as Nothing, and the method returns below without adding a table.
                If p_cOutputoption = staticData.Outputdispatchmode.Local Then
                    cSqlString = "" & vbCrLf
                    cSqlString = cSqlString & " select " & vbCrLf
                    cSqlString = cSqlString & " tran.cltd.dp_id ||tran.cltd.cltdpaccno as cltdpaccno,tran.cltd.dp_id ||tran.cltd.cltdpaccno as nsdlid,tran.cltd.cltcode ,rtrim(tran.cltd.cltname) ||' '||rtrim(tran.cltd.cltadd1) ||' '||rtrim(tran.cltd.cltadd2)||' '||rtrim(tran.cltd.cltadd3)||' '||rtrim(tran.cltd.cltcity)||' '||rtrim(tran.cltd.cltstate)||' '||rtrim(tran.cltd.cltzip) ||' '||rtrim(tran.cltd.phone1)||' '||rtrim(tran.cltd.mobile) as clt_dtls,tran.bct.bctcode," & vbCrLf
                    cSqlString = cSqlString & "  stat_bill_to_date as tran_date,stat_bill_to_date  as billno," & vbCrLf
                    cSqlString = cSqlString & "  '' as entrydesc,'111' as settm, 0 as  fixamt," & vbCrLf
                    cSqlString = cSqlString & " 0 as  createcredit,0 as  createdebit," & vbCrLf
                    cSqlString = cSqlString & " '' as chequeno, '' as chequedate, null as chequeamt,0 as voucherno, '' as partytype , 0 as vatamt, 0 as servicetaxamt, 0 as turnovertaxamt , 0 as swachhavatarancost, 0 as krissivatarancost,0 as gstamt,0 as exchange,0 as cgst,0 as  sgst,0 as  igst,0 as scripcode,'' as reason,null as bdate from tran.cltd " & vbCrLf
                    cSqlString = cSqlString & " inner join tran.bct on tran.cltd.bctcode=tran.bct.bctcode where 1=2 " & vbCrLf
                    cTableArrfil = New DataTable
                    If SeFacilityCode = gcTst Then
                        gnRandomkey = Rnd()
                        cSqlString = cSqlString & " and rndnum=" & gnRandomkey
                        Logger.WriteLog(LogCategory.Common, "mis_first_letter_clt 371" & cSqlString)
                        cSqlString = CommonCryptoEngine.EncryptSql(cSqlString, TxnDynamicKey)
                        Logger.WriteLog(LogCategory.Common, "mis_first_letter_clt 371" & cSqlString)
                    End If
                    cTableArrfil = callselect(cSqlString, p_cUserId, p_cUserPassword, p_cDatabaseString, gcErrorMsg, SeFacilityCode)
                End If
            End If

            ' Publishes the found flag to shared state for callers, which the empty-table early
            ' return never reaches.
            p_bRecordfound = bRecordfound
            If cTableArrfil Is Nothing Then
                EvlaLia_Wellet = oDataSetOutput
                Exit Function
            End If
            ' Dtmain must be added first, because the naming and relation code below refers to it
            ' by position 0.
            oDataSetOutput.Tables.Add(cTableArrfil)

            cSqlString = ""
            ' netdrcr is the absolute value of balamt plus the tax columns, while netdrcr1 returns
            ' that sum unchanged. For example, balamt -500 with vatamt 20 and the other taxes 0
            ' gives a sum of -480, so netdrcr is 480 and netdrcr1 is -480.
            cSqlString = cSqlString & "select tran.cltd.cltcode,bb.balamt,decode(sign(bb.balamt /*-bb.bseamt*/ +bb.vatamt+bb.servicetaxamt+bb.turnovertaxamt+bb.swachhavatarancost+bb.krissivatarancost+bb.gstamt),-1,-1*(bb.balamt /*-bb.bseamt*/ +bb.vatamt+bb.servicetaxamt+bb.turnovertaxamt+bb.swachhavatarancost+bb.krissivatarancost+bb.gstamt),bb.balamt /*-bb.bseamt*/ +bb.vatamt+bb.servicetaxamt+bb.turnovertaxamt+bb.swachhavatarancost+bb.krissivatarancost+bb.gstamt) as netdrcr ,"
            cSqlString = cSqlString & "TRAN.cltd.cltname|| ' ' || tran.cltd.cltadd1 || ' ' || tran.cltd.cltadd2 || ' ' || tran.cltd.cltadd3 || ' ' || tran.cltd.cltcity || ' ' || tran.cltd.cltstate || ' ' || tran.cltd.cltzip As cltadd,tran.cltd.dp_id || tran.cltd.cltdpaccno As boid,"
            ' For bctcode '01', the client's own bank code and account are shown; otherwise the
            ' bank name and account come from the bct row.
            cSqlString = cSqlString & "decode (TRAN.cltd.bctcode, '01', TRAN.cltd.bankcode || ' ' || TRAN.cltd.bankactno, TRAN.bct.bankname || ' ' || TRAN.bct.bankactno) as bankdet,"
            cSqlString = cSqlString & " bb.balamt as balamt1 , decode(sign(bb.balamt /*-bb.bseamt*/ +bb.vatamt+bb.servicetaxamt+bb.turnovertaxamt+bb.swachhavatarancost+bb.krissivatarancost+bb.gstamt),1,1*(bb.balamt /*-bb.bseamt*/ +bb.vatamt+bb.servicetaxamt+bb.turnovertaxamt+bb.swachhavatarancost+bb.krissivatarancost+bb.gstamt),bb.balamt /*-bb.bseamt*/ +bb.vatamt+bb.servicetaxamt+bb.turnovertaxamt+bb.swachhavatarancost+bb.krissivatarancost+bb.gstamt) as netdrcr1  "
            cSqlString = cSqlString & "from tran.cltd,tran.acmast,tran.bb, tran.bct where tran.cltd.cltcode=tran.acmast.cltcode and "
            ' The first branch keeps only closed ('B') P/L accounts with a negative balance, a
            ' settlement number above 9999998, and a bb row with costcode 'ASK0' linked through
            ' the cost code.
            cSqlString = cSqlString & "tran.acmast.costcode=bb.costcode_bb and tran.acmast.sett_no >9999998 and bb.costcode='ASK0' and "
            cSqlString = cSqlString & "tran.cltd.bctcode=tran.bct.bctcode "
            cSqlString = cSqlString & "and tran.acmast.closflg='B' and tran.acmast.acname like 'P/L%' and balamt<0"
            If gaParameters(16) = "" Then cSqlString = cSqlString & ""
            cSqlString = cSqlString & SqlCondstr
            ' Every branch of the UNION ALL must keep the same eight columns in the same order
            ' (cltcode, balamt, netdrcr, cltadd, boid, bankdet, balamt1, netdrcr1), because the
            ' report and the relation read them by name from the first branch.
            cSqlString = cSqlString & "  Union All "
            ' The second branch reaches acmast through clt1.cltcccode and splits the balance by
            ' sign. For example, -200 gives netdrcr -200 and netdrcr1 0, and 300 gives netdrcr 0
            ' and netdrcr1 300.
            cSqlString = cSqlString & "select clt1.cltcode as cltcode,0 as balamt,decode(sign(tran.acmast.balamt),-1,tran.acmast.balamt,0) as netdrcr,"
            cSqlString = cSqlString & "TRAN.cltd.cltname|| ' ' || tran.cltd.cltadd1 || ' ' || tran.cltd.cltadd2 || ' ' || tran.cltd.cltadd3 || ' ' || tran.cltd.cltcity || ' ' || tran.cltd.cltstate || ' ' || tran.cltd.cltzip As cltadd,clt1.dp_id || clt1.cltdpaccno As boid,"
            cSqlString = cSqlString & "decode (TRAN.cltd.bctcode, '01', TRAN.cltd.bankcode || ' ' || TRAN.cltd.bankactno, TRAN.bct.bankname || ' ' || TRAN.bct.bankactno) as bankdet,"
            cSqlString = cSqlString & "0 as balamt1 , decode(sign(tran.acmast.balamt),1,tran.acmast.balamt,0) as netdrcr1 from tran.cltd,clt1 ,tran.acmast , tran.bct "
            cSqlString = cSqlString & "where clt1.cltcccode=tran.acmast.cltcode and tran.acmast.closflg='B' "
            cSqlString = cSqlString & "and tran.cltd.bctcode=tran.bct.bctcode and tran.acmast.closflg='B' and clt1.cltcode=tran.cltd.cltcode  "
            ' SqlCondstr is appended to each branch separately, so the client, report and date
            ' filters apply to every part of the union.
            cSqlString = cSqlString & SqlCondstr
            cSqlString = cSqlString & "  Union All "
            cSqlString = cSqlString & ""
            cSqlString = cSqlString & ""
            cSqlString = cSqlString & ""
            cSqlString = cSqlString & ""
            cSqlString = cSqlString & ""
            cSqlString = cSqlString & ""
            cSqlString = cSqlString & ""
            cSqlString = cSqlString & ""
            cSqlString = cSqlString & ""
            cSqlString = cSqlString & ""
            cSqlString = cSqlString & ""
            cSqlString = cSqlString & ""
            cSqlString = cSqlString & ""
            cSqlString = cSqlString & ""
            cSqlString = cSqlString & ""
            cSqlString = cSqlString & ""
            If gaParameters(16) = "" Then cSqlString = cSqlString & ""
            cSqlString = cSqlString & SqlCondstr
            If gaParameters(16) = "" Then cSqlString = cSqlString & ""
            If SeFacilityCode = gcTst Then
                gnRandomkey = Rnd()
                cSqlString = cSqlString & " and rndnum=" & gnRandomkey
                Logger.WriteLog(LogCategory.Common, "mis_first_letter_clt 371" & cSqlString)
                cSqlString = CommonCryptoEngine.EncryptSql(cSqlString, TxnDynamicKey)
                Logger.WriteLog(LogCategory.Common, "mis_first_letter_clt 371" & cSqlString)
            End If
            ' The result becomes Dttran, the child side of the relation added at the end.
            cTableTran = New DataTable
            cTableTran = callselect(cSqlString, p_cUserId, p_cUserPassword, p_cDatabaseString, gcErrorMsg, SeFacilityCode)
            ' When callselect reports an error through gcErrorMsg, the statement is rebuilt and
            ' run once more, and that second result replaces cTableTran whether or not it
            ' succeeds.
            If gcErrorMsg <> "" Then
                cSqlString = ""
                cSqlString = ""
                cSqlString = cSqlString & ""
                cSqlString = cSqlString & ""
                cSqlString = cSqlString & ""
                cSqlString = cSqlString & ""
                cTableTran = New DataTable
                If SeFacilityCode = gcTst Then
                    gnRandomkey = Rnd()
                    cSqlString = cSqlString & " and rndnum=" & gnRandomkey
                    Logger.WriteLog(LogCategory.Common, "mis_first_letter_clt 371" & cSqlString)
                    cSqlString = CommonCryptoEngine.EncryptSql(cSqlString, TxnDynamicKey)
                    Logger.WriteLog(LogCategory.Common, "mis_first_letter_clt 371" & cSqlString)
                End If
                cTableTran = callselect(cSqlString, "", p_cUserPassword, p_cDatabaseString, gcErrorMsg, SeFacilityCode)
            End If
            ' Dttran is added second, so it sits at position 1 for the naming below.
            oDataSetOutput.Tables.Add(cTableTran)

            Dim cSqlLedger As String = ""
            ' The ledger statement is built one of two ways depending on gaParameters(16). The
            ' Else build inserts SqlCondstr four times, so each of those parts gets the same
            ' client and date filters.
            If gaParameters(16) = "" Then
                cSqlLedger = ""
                cSqlLedger = ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
            Else
                cSqlLedger = ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & SqlCondstr
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & SqlCondstr
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & SqlCondstr
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & ""
                cSqlLedger = cSqlLedger & SqlCondstr
                cSqlLedger = cSqlLedger & ""
            End If
            Dim cTableLedger As DataTable = New DataTable
            If SeFacilityCode = gcTst Then
                gnRandomkey = Rnd()
                cSqlLedger = cSqlLedger & " and rndnum=" & gnRandomkey
                Logger.WriteLog(LogCategory.Common, "mis_first_letter_clt 371" & cSqlLedger)
                cSqlLedger = CommonCryptoEngine.EncryptSql(cSqlLedger, TxnDynamicKey)
                Logger.WriteLog(LogCategory.Common, "mis_first_letter_clt 371" & cSqlLedger)
            End If
            ' The ledger result is added as the third table and keeps whatever name callselect
            ' gave it, since only positions 0 and 1 are renamed.
            cTableLedger = callselect(cSqlLedger, p_cUserId, p_cUserPassword, p_cDatabaseString, gcErrorMsg, SeFacilityCode)
            oDataSetOutput.Tables.Add(cTableLedger)
            ' The report finds these tables by these exact names.
            oDataSetOutput.Tables(0).TableName = "Dtmain"
            oDataSetOutput.Tables(1).TableName = "Dttran"

            Dim oDataRelation5 As DataRelation
            ' Links each Dtmain row to the Dttran rows that share its cltcode. Because
            ' createConstraints is False, Dttran rows with no matching Dtmain client are allowed
            ' and no unique key is imposed on Dtmain.cltcode.
            oDataRelation5 = oDataSetOutput.Relations.Add("Main_Tran1", oDataSetOutput.Tables("Dtmain").Columns("cltcode"), oDataSetOutput.Tables("Dttran").Columns("cltcode"), False)

            ' The connection is closed only on this full path; the early returns above skip it.
            CloseConnection()
            EvlaLia_Wellet = oDataSetOutput

        Catch ex As Exception
            ' After ErrorRoutine handles the exception, the function value was never assigned, so
            ' the caller receives Nothing rather than a partly built DataSet.
            ErrorRoutine(ex, Nothing)
        End Try
    End Function
End Class

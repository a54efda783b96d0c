' Builds the text of one SQL SELECT over the beneficiary master table MST_BEN_DTLS, aliased LOC,
' left-joined to work, address and, in some layouts, joint-holder tables; p_option picks one of
' twelve fixed layouts. Each layout has its own rule for preferring work values over master
' values, and each ends in a WHERE built around its own change-date expression. When p_EntireDate
' is 0 that expression is bounded by p_FromDate and p_ToDate, read with the mask YYYY-MM-DD; any
' other value drops the date bounds. When gcKSINSQL is CKSINON, the text is tagged with a random
' number, logged and encrypted before it is returned.
Option Compare Text
Imports CCMService.Common

''' <summary>
''' Declares no fields, so an instance holds no state of its own and one instance can serve any
''' number of calls. The only state outside the call that is touched is omanager.RandomGenerator,
''' which the CKSINON step writes. Each call with that flag replaces the value left by the previous
''' one.
''' </summary>
Public Class clsNSDLcomparequery
    ''' <summary>
    ''' p_option picks the layout, 1 to 12. A p_EntireDate of 0 turns the date window on; any other
    ''' value leaves it off. p_modified changes the text only in layout 9: there a value of 1 adds a
    ''' non-null test on the work stamp and makes the upper bound inclusive, and every other layout
    ''' emits the same text for any p_modified. p_FromDate and p_ToDate only reach the SQL when the
    ''' window is on. gcKSINSQL defaults to Nothing, which never equals CKSINON, so by default plain
    ''' SQL text comes back.
    ''' </summary>
    Function getNSDLquery(ByVal p_option As Integer, ByVal p_EntireDate As Integer, ByVal p_FromDate As String, ByVal p_ToDate As String, ByVal p_modified As Integer, Optional gcKSINSQL As String = Nothing) As String
        ' Declared without a value, so it starts as Nothing. Every Case below assigns it before
        ' appending. A p_option outside 1 to 12 matches no Case, so it reaches the KSIN step and
        ' the Return still holding Nothing.
        Dim strQry As String
        ' Each apostrophe is doubled because the dates are spliced between single quotes inside
        ' TO_DATE literals below. For example, a value a'b becomes a''b, which SQL reads back as
        ' the three characters a'b. No other check is made on the text: a value TO_DATE can't read
        ' with YYYY-MM-DD is passed through unchanged and fails only when the database runs the
        ' statement. p_ToDate gets the same treatment next.
        p_FromDate = Replace(p_FromDate, "'", "''")
        p_ToDate = Replace(p_ToDate, "'", "''")
        ' Each Case rebuilds strQry from empty and appends one whole statement piece by piece.
        ' Nothing is shared between cases, so a change to a column, join or date expression has to
        ' be repeated in every case meant to get it. Layouts 1 to 10 emit the same column labels
        ' in the same order. Layouts 11 and 12 lack CKYC NBR 2 and punctuate two labels
        ' differently, so a caller reading by position must allow for that.
        Select Case p_option
            ' Layout 1 takes most holder and address values from the work tables when the work
            ' field is filled and from the master copy otherwise, judged field by field. Its date
            ' expression is the latest change stamp across the detail record and addresses 2 to 5,
            ' raised further by the modification and execution dates when a modification date
            ' exists.
            Case 1 '' sql without filter 
                strQry = ""
                strQry = strQry & " Select  "
                ' All three DECODE results are the same CASE, so whatever TrnType_New holds, the
                ' column is BEN_ACTIVE_FROM_WORK when the work row has it and the master
                ' BEN_ACTIVE_FROM otherwise. The doubled VB quotes around the search tokens put
                ' double-quote characters into the SQL text, so a change to these tokens must keep
                ' the quoting in step.
                strQry = strQry & " Decode(BEN_DTLS.TrnType_New," & """I" & """,CASE WHEN   BEN_DTLS_WORK.BEN_ACTIVE_FROM_WORK IS NULL THEN BEN_DTLS.BEN_ACTIVE_FROM ELSE BEN_DTLS_WORK.BEN_ACTIVE_FROM_WORK END ," & """M""" & ",CASE WHEN   BEN_DTLS_WORK.BEN_ACTIVE_FROM_WORK IS NULL THEN BEN_DTLS.BEN_ACTIVE_FROM ELSE BEN_DTLS_WORK.BEN_ACTIVE_FROM_WORK END  ,CASE WHEN   BEN_DTLS_WORK.BEN_ACTIVE_FROM_WORK IS NULL THEN BEN_DTLS.BEN_ACTIVE_FROM ELSE BEN_DTLS_WORK.BEN_ACTIVE_FROM_WORK END)"
                strQry = strQry & " as ""ACTIVITY DATE"","
                ' This column and the five after it read LOC directly, with no work-table
                ' fallback; each CASE passes the LOC value through when it isn't null. Layout 2
                ' differs here only in taking CDSL APPLICATION ID from
                ' LOC.ACCOUNT_HOLDERS_CONCAT_CWL instead of AC_DEMAT_ID_NO.
                strQry = strQry & " CASE WHEN LOC.AC_DEMAT_ID_NO IS NULL   THEN TO_CHAR('') ELSE LOC.AC_DEMAT_ID_NO   END as ""CDSL APPLICATION ID"","
                strQry = strQry & " CASE WHEN LOC.TERMINAL_NODE_CODE IS NULL   THEN TO_CHAR('') ELSE LOC.TERMINAL_NODE_CODE   END as ""CDSL TERMINAL BRANCH ID"","
                strQry = strQry & " CASE WHEN LOC.AC_DEMAT_DATE IS NULL   THEN TO_CHAR('') ELSE LOC.AC_DEMAT_DATE   END as ""AC OPEN DATE"","
                strQry = strQry & " CASE WHEN LOC.AC_EXECUTION_DATE IS NULL   THEN TO_CHAR('') ELSE LOC.AC_EXECUTION_DATE   END as ""EXECUTION DATE"","
                strQry = strQry & " CASE WHEN LOC.AC_CLOSURE_DATE IS NULL   THEN TO_CHAR('') ELSE LOC.AC_CLOSURE_DATE   END as ""AC CLOSE DATE"","
                strQry = strQry & " CASE WHEN LOC.DPID IS NULL   THEN TO_CHAR('') ELSE LOC.DPID   END as ""NSDL TERMINAL BRANCH ID"","
                ' The work join matches on AC_CLIENT_ID_WORK = LOC.AC_CLIENT_ID, so
                ' AC_CLIENT_ID_WORK is non-null exactly when a work row exists. The column
                ' therefore carries LOC's client id for accounts with a work row and
                ' LOC.BENEFICIARY_CODE for the rest, despite its label. AC NO and PAN NO in this
                ' layout use the same expression.
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.AC_CLIENT_ID_WORK IS NULL   THEN LOC.BENEFICIARY_CODE ELSE BEN_DTLS_WORK.AC_CLIENT_ID_WORK   END as ""ANNUAL INCOME"","
                ' Field-level fallback: the work value wins whenever it is not null, and a null
                ' work field falls back to the master value, whether a work row exists or not. For
                ' example, OCCUPATION_WORK 2 yields '2' whatever the master holds; OCCUPATION_WORK
                ' null with master OCCUPATION 4 yields '4'. TO_CHAR on both branches gives the
                ' CASE a single character type.
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.OCCUPATION_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.OCCUPATION)  ELSE TO_CHAR(BEN_DTLS_WORK.OCCUPATION_WORK)  END as ""OCCUPATION"","
                ' STATUS_WORK wins over the master STATUS when it is not null, and either value is
                ' turned to text before a Decode. That Decode's search and result operands are
                ' written with doubled VB quotes, so they reach the SQL inside double-quote
                ' characters, as in the ACTIVITY DATE Decode.
                strQry = strQry & " CASE WHEN  BEN_DTLS_WORK.STATUS_WORK IS NULL  THEN Decode(TO_CHAR(BEN_DTLS.STATUS),""1"",""RESIDENT"",""0"",""NON-RESIDENT"",TO_CHAR(BEN_DTLS.STATUS))  ELSE Decode(TO_CHAR(BEN_DTLS_WORK.STATUS_WORK),""1"",""RESIDENT"",""0"",""NON-RESIDENT"",TO_CHAR(BEN_DTLS_WORK.STATUS_WORK))  END as ""STATUS"","
                ' The four CLIENT NAME columns carry TITLE, HOLDER_NAME, HOLDER_MID_NAME and
                ' HOLDER_LAST_NAME, in that order. Each uses the same work-over-master fallback as
                ' OCCUPATION, tested on its own field.
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.TITLE_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.TITLE)  ELSE TO_CHAR(BEN_DTLS_WORK.TITLE_WORK)  END as ""CLIENT NAME 1"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.HOLDER_NAME_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.HOLDER_NAME)  ELSE TO_CHAR(BEN_DTLS_WORK.HOLDER_NAME_WORK)  END as ""CLIENT NAME 2"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.HOLDER_MID_NAME_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.HOLDER_MID_NAME)  ELSE TO_CHAR(BEN_DTLS_WORK.HOLDER_MID_NAME_WORK)  END as ""CLIENT NAME 3"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.HOLDER_LAST_NAME_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.HOLDER_LAST_NAME)  ELSE TO_CHAR(BEN_DTLS_WORK.HOLDER_LAST_NAME_WORK)  END as ""CLIENT NAME 4"","
                ' Same expression as ANNUAL INCOME: LOC's client id when a work row matched,
                ' otherwise LOC.BENEFICIARY_CODE.
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.AC_CLIENT_ID_WORK IS NULL   THEN LOC.BENEFICIARY_CODE ELSE BEN_DTLS_WORK.AC_CLIENT_ID_WORK   END as ""AC NO"","
                ' With no work row, or a work row whose stamp is null, NVL substitutes SYSDATE.
                ' The column then shows the moment the query ran, so two runs over unchanged data
                ' can differ here.
                strQry = strQry & " NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,SYSDATE)  as ""LAST UPDATE DATE"","
                ' Reads the separate time column LASTUPDATETM_WORK, with the same SYSDATE
                ' substitute. Both LAST UPDATE columns therefore come from the work row only,
                ' never from the master.
                strQry = strQry & " NVL(BEN_DTLS_WORK.LASTUPDATETM_WORK,SYSDATE)  as ""LAST UPDATE TIME"","
                ' FILLER_13 feeds this column and the second CKYC NUMBER further down with
                ' identical expressions. The label appears twice in the result, so a reader that
                ' looks columns up by name can't tell them apart; position identifies them.
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_13_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_13)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_13_WORK)  END as ""CKYC NUMBER"","
                ' The filler columns map FILLER_1, 2 and 3 to CSDL CONSENT, DPM CODE and DEFAULT
                ' SETT NO; 4 and 5 to the first identification pair; 8 and 9 to the second; 12 to
                ' IDENTIFICATION TYPE 3; 13 to CKYC NUMBER; 16 to IDENTIFICATION TYPE 4; and 17 to
                ' CKYC NBR 2. Fillers 6, 7, 10, 11, 14 and 15 are not read.
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_1_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_1)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_1_WORK)  END as ""CSDL CONSENT"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_2_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_2)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_2_WORK)  END as ""DPM CODE"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_3_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_3)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_3_WORK)  END as ""DEFAULT SETT NO"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_4_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_4)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_4_WORK)  END as ""IDENTIFICATION TYPE 1"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_5_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_5)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_5_WORK)  END as ""IDENTIFICATION VALUE 1"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_8_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_8)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_8_WORK)  END as ""IDENTIFICATION TYPE 2"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_9_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_9)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_9_WORK)  END as ""IDENTIFICATION VALUE 2"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_12_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_12)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_12_WORK)  END as ""IDENTIFICATION TYPE 3"","
                ' Repeats the FILLER_13 expression already selected as CKYC NUMBER, so the two
                ' columns always carry the same value.
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_13_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_13)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_13_WORK)  END as ""CKYC NUMBER"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_16_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_16)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_16_WORK)  END as ""IDENTIFICATION TYPE 4"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_17_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_17)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_17_WORK)  END as ""CKYC NBR 2"","
                ' Addresses 3, 4 and 5 contribute only their category code and pin code, each with
                ' the field-level work-over-master fallback. Their other lines are not read in
                ' this layout.
                strQry = strQry & " CASE WHEN BEN_ADDR_3_WORK.CATEGORY_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_3.CATEGORY_CODE)  ELSE TO_CHAR(BEN_ADDR_3_WORK.CATEGORY_CODE_WORK)  END as ""ADDRESS TYPE CODE 3"","
                strQry = strQry & " CASE WHEN BEN_ADDR_3_WORK.PIN_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_3.PIN_CODE)  ELSE TO_CHAR(BEN_ADDR_3_WORK.PIN_CODE_WORK)  END as ""PIN CODE (PERMANENT 1"","
                strQry = strQry & " CASE WHEN BEN_ADDR_4_WORK.CATEGORY_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_4.CATEGORY_CODE)  ELSE TO_CHAR(BEN_ADDR_4_WORK.CATEGORY_CODE_WORK)  END as ""ADDRESS TYPE CODE 4"","
                strQry = strQry & " CASE WHEN BEN_ADDR_4_WORK.PIN_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_4.PIN_CODE)  ELSE TO_CHAR(BEN_ADDR_4_WORK.PIN_CODE_WORK)  END as ""PIN CODE (PERMANENT 2"","
                strQry = strQry & " CASE WHEN BEN_ADDR_5_WORK.CATEGORY_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_5.CATEGORY_CODE)  ELSE TO_CHAR(BEN_ADDR_5_WORK.CATEGORY_CODE_WORK)  END as ""ADDRESS TYPE CODE 5"","
                strQry = strQry & " CASE WHEN BEN_ADDR_5_WORK.PIN_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_5.PIN_CODE)  ELSE TO_CHAR(BEN_ADDR_5_WORK.PIN_CODE_WORK)  END as ""PIN CODE (PERMANENT 3"","
                strQry = strQry & " CASE WHEN BEN_ADDR_2_WORK.LINE1_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_2.LINE1)  ELSE TO_CHAR(BEN_ADDR_2_WORK.LINE1_WORK)  END as ""BLANK"","
                strQry = strQry & " CASE WHEN BEN_ADDR_2_WORK.LINE2_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_2.LINE2)  ELSE TO_CHAR(BEN_ADDR_2_WORK.LINE2_WORK)  END as ""1ST ADDRESS LINE 3"","
                strQry = strQry & " CASE WHEN BEN_ADDR_2_WORK.LINE3_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_2.LINE3)  ELSE TO_CHAR(BEN_ADDR_2_WORK.LINE3_WORK)  END as ""1ST ADDRESS LINE 2"","
                strQry = strQry & " CASE WHEN BEN_ADDR_2_WORK.LINE4_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_2.LINE4)  ELSE TO_CHAR(BEN_ADDR_2_WORK.LINE4_WORK)  END as ""1ST ADDRESS LINE 1"","
                strQry = strQry & " CASE WHEN BEN_ADDR_2_WORK.LINE5_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_2.LINE5)  ELSE TO_CHAR(BEN_ADDR_2_WORK.LINE5_WORK)  END as ""1ST CITY"","
                strQry = strQry & " CASE WHEN BEN_ADDR_2_WORK.LINE6_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_2.LINE6)  ELSE TO_CHAR(BEN_ADDR_2_WORK.LINE6_WORK)  END as ""1ST PINCODE"","
                strQry = strQry & " CASE WHEN BEN_ADDR_2_WORK.LINE7_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_2.LINE7)  ELSE TO_CHAR(BEN_ADDR_2_WORK.LINE7_WORK)  END as ""BLANK"","
                ' LINE8 is labelled PIN CODE (COMMUNICATION), separately from LINE6, which is
                ' labelled 1ST PINCODE. LINE9 is skipped, and the next two columns read LINE10 and
                ' LINE11.
                strQry = strQry & " CASE WHEN BEN_ADDR_2_WORK.LINE8_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_2.LINE8)  ELSE TO_CHAR(BEN_ADDR_2_WORK.LINE8_WORK)  END as ""PIN CODE (COMMUNICATION)"","
                strQry = strQry & " CASE WHEN BEN_ADDR_2_WORK.LINE10_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_2.LINE10)  ELSE TO_CHAR(BEN_ADDR_2_WORK.LINE10_WORK)  END as ""PHONE NUMBER"","
                strQry = strQry & " CASE WHEN BEN_ADDR_2_WORK.LINE11_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_2.LINE11)  ELSE TO_CHAR(BEN_ADDR_2_WORK.LINE11_WORK)  END as ""EMAIL ID"","
                ' Last select item, so it carries no trailing comma. The expression repeats ANNUAL
                ' INCOME and AC NO. Layout 2 replaces it with the ACCOUNT_HOLDERS_CONCAT_CWL
                ' value.
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.AC_CLIENT_ID_WORK IS NULL   THEN LOC.BENEFICIARY_CODE ELSE BEN_DTLS_WORK.AC_CLIENT_ID_WORK   END as ""PAN NO"""
                ' Every MST_BEN_DTLS row is a candidate, and all joins below are LEFT joins, so an
                ' account with no work or address row still appears, with nulls for the missing
                ' side. This layout has no DISTINCT: if a joined key matches several rows, the
                ' account row is repeated once per match.
                strQry = strQry & " From MST_BEN_DTLS LOC"
                ' Each of BEN_ADDR_2 to BEN_ADDR_5 is joined twice on the same LOC column, once to
                ' the work address table (alias with _WORK) and once to the master address table.
                ' The select can then choose between the two per field. Each join hangs only on
                ' LOC, so their order doesn't change the result.
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_3_WORK ON LOC.BEN_ADDR_3 = BEN_ADDR_3_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_3 ON LOC.BEN_ADDR_3 = BEN_ADDR_3.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_2_WORK ON LOC.BEN_ADDR_2 = BEN_ADDR_2_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_2 ON LOC.BEN_ADDR_2 = BEN_ADDR_2.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_4_WORK ON LOC.BEN_ADDR_4 = BEN_ADDR_4_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_4 ON LOC.BEN_ADDR_4 = BEN_ADDR_4.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_5_WORK ON LOC.BEN_ADDR_5 = BEN_ADDR_5_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_5 ON LOC.BEN_ADDR_5 = BEN_ADDR_5.ADDR_CODE"
                ' Work detail rows are found by client id. This alias supplies every _WORK detail
                ' field and the LASTUPDATEDT_WORK stamp used in the date expression.
                strQry = strQry & " LEFT JOIN WRK_BEN_DTLS BEN_DTLS_WORK ON LOC.AC_CLIENT_ID = BEN_DTLS_WORK.AC_CLIENT_ID_WORK"
                ' MST_BEN_DTLS is joined back to itself on AC_CLIENT_ID, so BEN_DTLS reads the
                ' master rows that share LOC's client id. A client id held by more than one master
                ' row multiplies the output rows.
                strQry = strQry & " LEFT JOIN MST_BEN_DTLS BEN_DTLS ON LOC.AC_CLIENT_ID = BEN_DTLS.AC_CLIENT_ID"
                ' Opens the WHERE with the layout's change-date expression. As built here, the
                ' WHERE is only an expression, not yet a condition; a comparison is appended
                ' below, or the catch-all test after the Select.
                strQry = strQry & " WHERE ("
                ' DECODE matches a null selector against a NULL search value, so a null
                ' AC_MODIFICATION_DATE_CWL takes the first GREATEST and any other value takes the
                ' second. Both use NVL(work stamp, LOC.LASTUPDATEDT) for the detail record and for
                ' addresses 3, 4, 5 and 2.
                strQry = strQry & " DECODE(LOC.AC_MODIFICATION_DATE_CWL,NULL,"
                ' The 1970 date is a floor. GREATEST returns null if any argument is null, so when
                ' a work stamp and LOC.LASTUPDATEDT are both null, the whole expression is null
                ' and the row fails both bounds. For example, with LOC.LASTUPDATEDT at day 10 and
                ' a detail work stamp at day 15, the value is day 15 unless an address work stamp
                ' is later.
                strQry = strQry & " GREATEST(TO_DATE('1970-01-01','YYYY-MM-DD'),NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_3_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_4_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_5_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_2_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT))"
                ' The second GREATEST adds the modification and execution dates, each floored at
                ' 1970 by NVL, so they can raise the value but never make it null. For example, a
                ' modification date on day 20, an execution date on day 5 and all stamps on day 12
                ' give day 20.
                strQry = strQry & " ,GREATEST(NVL(LOC.AC_MODIFICATION_DATE_CWL,TO_DATE('1970-01-01','YYYY-MM-DD')),NVL(LOC.AC_EXECUTION_DATE,TO_DATE('1970-01-01','YYYY-MM-DD')),NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_3_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_4_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_5_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_2_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT))"
                ' The first bracket closes the DECODE and the second closes the bracket opened
                ' after WHERE. The text now ends in a bare date, which is what both the window
                ' below and the catch-all test after the Select rely on.
                strQry = strQry & " ) )"
                ' Bounds are added only when p_EntireDate is 0; for any other value the WHERE is
                ' completed after the Select with a test that every row passes.
                If p_EntireDate = 0 Then
                    ' Both branches append identical text, so p_modified has no effect on this
                    ' layout. Any change meant for one value of p_modified must be made in only
                    ' one branch.
                    If p_modified = 1 Then
                        ' Together these pieces read (X) > TO_DATE(from) and (X) <= TO_DATE(to),
                        ' where X is the same change-date expression, so the window excludes its
                        ' start and includes its end. TO_DATE with this mask gives midnight, so if
                        ' stamps carry a time of day, with from day 1 and to day 31, a change on
                        ' day 1 at 09:00 passes and one on day 31 at 09:00 does not.
                        strQry = strQry & ">"
                        strQry = strQry & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & "and" & " " & "("
                        ' The change-date expression is written out again in full, and must stay
                        ' identical to the copy after WHERE and to the copy in the other branch.
                        ' Otherwise the lower and upper bounds test different values.
                        strQry = strQry & " DECODE(LOC.AC_MODIFICATION_DATE_CWL,NULL,"
                        strQry = strQry & " GREATEST(TO_DATE('1970-01-01','YYYY-MM-DD'),NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_3_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_4_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_5_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_2_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT))"
                        strQry = strQry & " ,GREATEST(NVL(LOC.AC_MODIFICATION_DATE_CWL,TO_DATE('1970-01-01','YYYY-MM-DD')),NVL(LOC.AC_EXECUTION_DATE,TO_DATE('1970-01-01','YYYY-MM-DD')),NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_3_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_4_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_5_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_2_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT))"
                        strQry = strQry & " ) )"
                        ' Upper bound, inclusive. It compares against midnight at the start of
                        ' p_ToDate.
                        strQry = strQry & "<=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    Else
                        ' Mirror of the p_modified = 1 branch, producing the same window text.
                        strQry = strQry & ">"
                        strQry = strQry & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & "and" & " " & "("
                        strQry = strQry & " DECODE(LOC.AC_MODIFICATION_DATE_CWL,NULL,"
                        strQry = strQry & " GREATEST(TO_DATE('1970-01-01','YYYY-MM-DD'),NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_3_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_4_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_5_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_2_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT))"
                        strQry = strQry & " ,GREATEST(NVL(LOC.AC_MODIFICATION_DATE_CWL,TO_DATE('1970-01-01','YYYY-MM-DD')),NVL(LOC.AC_EXECUTION_DATE,TO_DATE('1970-01-01','YYYY-MM-DD')),NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_3_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_4_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_5_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_2_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT))"
                        strQry = strQry & " ) )"
                        strQry = strQry & "<=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    End If
                End If
            ' Layout 2 is layout 1 with two columns changed: CDSL APPLICATION ID and PAN NO come
            ' from ACCOUNT_HOLDERS_CONCAT_CWL. The other columns, the joins, the date expression
            ' and the window are the same, so edits to shared parts must be made in both layouts.
            Case 2 ''' Sql for existing customer 
                strQry = ""
                strQry = strQry & " Select  "
                strQry = strQry & " DECODE(BEN_DTLS.TrnType_New,""I"",CASE WHEN   BEN_DTLS_WORK.BEN_ACTIVE_FROM_WORK IS NULL THEN BEN_DTLS.BEN_ACTIVE_FROM ELSE BEN_DTLS_WORK.BEN_ACTIVE_FROM_WORK END ,""M"",CASE WHEN   BEN_DTLS_WORK.BEN_ACTIVE_FROM_WORK IS NULL THEN BEN_DTLS.BEN_ACTIVE_FROM ELSE BEN_DTLS_WORK.BEN_ACTIVE_FROM_WORK END  ,CASE WHEN   BEN_DTLS_WORK.BEN_ACTIVE_FROM_WORK IS NULL THEN BEN_DTLS.BEN_ACTIVE_FROM ELSE BEN_DTLS_WORK.BEN_ACTIVE_FROM_WORK END)"
                strQry = strQry & " as ""ACTIVITY DATE"","
                ' Takes LOC.ACCOUNT_HOLDERS_CONCAT_CWL where layout 1 reads AC_DEMAT_ID_NO. The
                ' work table is not consulted for this column.
                strQry = strQry & " CASE WHEN LOC.ACCOUNT_HOLDERS_CONCAT_CWL IS NULL   THEN TO_CHAR('') ELSE LOC.ACCOUNT_HOLDERS_CONCAT_CWL   END as ""CDSL APPLICATION ID"","
                strQry = strQry & " CASE WHEN LOC.TERMINAL_NODE_CODE IS NULL   THEN TO_CHAR('') ELSE LOC.TERMINAL_NODE_CODE   END as ""CDSL TERMINAL BRANCH ID"","
                strQry = strQry & " CASE WHEN LOC.AC_DEMAT_DATE IS NULL   THEN TO_CHAR('') ELSE LOC.AC_DEMAT_DATE   END as ""AC OPEN DATE"","
                strQry = strQry & " CASE WHEN LOC.AC_EXECUTION_DATE IS NULL   THEN TO_CHAR('') ELSE LOC.AC_EXECUTION_DATE   END as ""EXECUTION DATE"","
                strQry = strQry & " CASE WHEN LOC.AC_CLOSURE_DATE IS NULL   THEN TO_CHAR('') ELSE LOC.AC_CLOSURE_DATE   END as ""AC CLOSE DATE"","
                strQry = strQry & " CASE WHEN LOC.DPID IS NULL   THEN TO_CHAR('') ELSE LOC.DPID   END as ""NSDL TERMINAL BRANCH ID"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.AC_CLIENT_ID_WORK IS NULL   THEN LOC.BENEFICIARY_CODE ELSE BEN_DTLS_WORK.AC_CLIENT_ID_WORK   END as ""ANNUAL INCOME"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.OCCUPATION_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.OCCUPATION)  ELSE TO_CHAR(BEN_DTLS_WORK.OCCUPATION_WORK)  END as ""OCCUPATION"","
                strQry = strQry & " CASE WHEN  BEN_DTLS_WORK.STATUS_WORK IS NULL  THEN Decode(TO_CHAR(BEN_DTLS.STATUS),""1"",""RESIDENT"",""0"",""NON-RESIDENT"",TO_CHAR(BEN_DTLS.STATUS))  ELSE Decode(TO_CHAR(BEN_DTLS_WORK.STATUS_WORK),""1"",""RESIDENT"",""0"",""NON-RESIDENT"",TO_CHAR(BEN_DTLS_WORK.STATUS_WORK))  END as ""STATUS"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.TITLE_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.TITLE)  ELSE TO_CHAR(BEN_DTLS_WORK.TITLE_WORK)  END as ""CLIENT NAME 1"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.HOLDER_NAME_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.HOLDER_NAME)  ELSE TO_CHAR(BEN_DTLS_WORK.HOLDER_NAME_WORK)  END as ""CLIENT NAME 2"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.HOLDER_MID_NAME_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.HOLDER_MID_NAME)  ELSE TO_CHAR(BEN_DTLS_WORK.HOLDER_MID_NAME_WORK)  END as ""CLIENT NAME 3"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.HOLDER_LAST_NAME_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.HOLDER_LAST_NAME)  ELSE TO_CHAR(BEN_DTLS_WORK.HOLDER_LAST_NAME_WORK)  END as ""CLIENT NAME 4"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.AC_CLIENT_ID_WORK IS NULL   THEN LOC.BENEFICIARY_CODE ELSE BEN_DTLS_WORK.AC_CLIENT_ID_WORK   END as ""AC NO"","
                strQry = strQry & " NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,SYSDATE)  as ""LAST UPDATE DATE"","
                strQry = strQry & " NVL(BEN_DTLS_WORK.LASTUPDATETM_WORK,SYSDATE)  as ""LAST UPDATE TIME"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_13_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_13)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_13_WORK)  END as ""CKYC NUMBER"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_1_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_1)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_1_WORK)  END as ""CSDL CONSENT"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_2_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_2)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_2_WORK)  END as ""DPM CODE"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_3_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_3)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_3_WORK)  END as ""DEFAULT SETT NO"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_4_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_4)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_4_WORK)  END as ""IDENTIFICATION TYPE 1"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_5_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_5)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_5_WORK)  END as ""IDENTIFICATION VALUE 1"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_8_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_8)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_8_WORK)  END as ""IDENTIFICATION TYPE 2"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_9_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_9)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_9_WORK)  END as ""IDENTIFICATION VALUE 2"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_12_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_12)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_12_WORK)  END as ""IDENTIFICATION TYPE 3"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_13_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_13)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_13_WORK)  END as ""CKYC NUMBER"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_16_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_16)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_16_WORK)  END as ""IDENTIFICATION TYPE 4"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.FILLER_17_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.FILLER_17)  ELSE TO_CHAR(BEN_DTLS_WORK.FILLER_17_WORK)  END as ""CKYC NBR 2"","
                strQry = strQry & " CASE WHEN BEN_ADDR_3_WORK.CATEGORY_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_3.CATEGORY_CODE)  ELSE TO_CHAR(BEN_ADDR_3_WORK.CATEGORY_CODE_WORK)  END as ""ADDRESS TYPE CODE 3"","
                strQry = strQry & " CASE WHEN BEN_ADDR_3_WORK.PIN_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_3.PIN_CODE)  ELSE TO_CHAR(BEN_ADDR_3_WORK.PIN_CODE_WORK)  END as ""PIN CODE (PERMANENT 1"","
                strQry = strQry & " CASE WHEN BEN_ADDR_4_WORK.CATEGORY_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_4.CATEGORY_CODE)  ELSE TO_CHAR(BEN_ADDR_4_WORK.CATEGORY_CODE_WORK)  END as ""ADDRESS TYPE CODE 4"","
                strQry = strQry & " CASE WHEN BEN_ADDR_4_WORK.PIN_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_4.PIN_CODE)  ELSE TO_CHAR(BEN_ADDR_4_WORK.PIN_CODE_WORK)  END as ""PIN CODE (PERMANENT 2"","
                strQry = strQry & " CASE WHEN BEN_ADDR_5_WORK.CATEGORY_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_5.CATEGORY_CODE)  ELSE TO_CHAR(BEN_ADDR_5_WORK.CATEGORY_CODE_WORK)  END as ""ADDRESS TYPE CODE 5"","
                strQry = strQry & " CASE WHEN BEN_ADDR_5_WORK.PIN_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_5.PIN_CODE)  ELSE TO_CHAR(BEN_ADDR_5_WORK.PIN_CODE_WORK)  END as ""PIN CODE (PERMANENT 3"","
                strQry = strQry & " CASE WHEN BEN_ADDR_2_WORK.LINE1_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_2.LINE1)  ELSE TO_CHAR(BEN_ADDR_2_WORK.LINE1_WORK)  END as ""BLANK"","
                strQry = strQry & " CASE WHEN BEN_ADDR_2_WORK.LINE2_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_2.LINE2)  ELSE TO_CHAR(BEN_ADDR_2_WORK.LINE2_WORK)  END as ""1ST ADDRESS LINE 3"","
                strQry = strQry & " CASE WHEN BEN_ADDR_2_WORK.LINE3_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_2.LINE3)  ELSE TO_CHAR(BEN_ADDR_2_WORK.LINE3_WORK)  END as ""1ST ADDRESS LINE 2"","
                strQry = strQry & " CASE WHEN BEN_ADDR_2_WORK.LINE4_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_2.LINE4)  ELSE TO_CHAR(BEN_ADDR_2_WORK.LINE4_WORK)  END as ""1ST ADDRESS LINE 1"","
                strQry = strQry & " CASE WHEN BEN_ADDR_2_WORK.LINE5_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_2.LINE5)  ELSE TO_CHAR(BEN_ADDR_2_WORK.LINE5_WORK)  END as ""1ST CITY"","
                strQry = strQry & " CASE WHEN BEN_ADDR_2_WORK.LINE6_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_2.LINE6)  ELSE TO_CHAR(BEN_ADDR_2_WORK.LINE6_WORK)  END as ""1ST PINCODE"","
                strQry = strQry & " CASE WHEN BEN_ADDR_2_WORK.LINE7_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_2.LINE7)  ELSE TO_CHAR(BEN_ADDR_2_WORK.LINE7_WORK)  END as ""BLANK"","
                strQry = strQry & " CASE WHEN BEN_ADDR_2_WORK.LINE8_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_2.LINE8)  ELSE TO_CHAR(BEN_ADDR_2_WORK.LINE8_WORK)  END as ""PIN CODE (COMMUNICATION)"","
                strQry = strQry & " CASE WHEN BEN_ADDR_2_WORK.LINE10_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_2.LINE10)  ELSE TO_CHAR(BEN_ADDR_2_WORK.LINE10_WORK)  END as ""PHONE NUMBER"","
                strQry = strQry & " CASE WHEN BEN_ADDR_2_WORK.LINE11_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_2.LINE11)  ELSE TO_CHAR(BEN_ADDR_2_WORK.LINE11_WORK)  END as ""EMAIL ID"","
                ' Chooses the work row's ACCOUNT_HOLDERS_CONCAT_CWL when it is not null, else
                ' LOC's. Unlike the client-id test in layout 1, this checks a data field, so a
                ' work row with an empty concat field still falls back to LOC.
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.ACCOUNT_HOLDERS_CONCAT_CWL IS NULL   THEN LOC.ACCOUNT_HOLDERS_CONCAT_CWL ELSE BEN_DTLS_WORK.ACCOUNT_HOLDERS_CONCAT_CWL   END as ""PAN NO"""
                strQry = strQry & " From MST_BEN_DTLS LOC"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_3_WORK ON LOC.BEN_ADDR_3 = BEN_ADDR_3_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_3 ON LOC.BEN_ADDR_3 = BEN_ADDR_3.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_2_WORK ON LOC.BEN_ADDR_2 = BEN_ADDR_2_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_2 ON LOC.BEN_ADDR_2 = BEN_ADDR_2.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_4_WORK ON LOC.BEN_ADDR_4 = BEN_ADDR_4_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_4 ON LOC.BEN_ADDR_4 = BEN_ADDR_4.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_5_WORK ON LOC.BEN_ADDR_5 = BEN_ADDR_5_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_5 ON LOC.BEN_ADDR_5 = BEN_ADDR_5.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_DTLS BEN_DTLS_WORK ON LOC.AC_CLIENT_ID = BEN_DTLS_WORK.AC_CLIENT_ID_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_DTLS BEN_DTLS ON LOC.AC_CLIENT_ID = BEN_DTLS.AC_CLIENT_ID"
                ' Same change-date expression as layout 1: latest detail and address stamp, with
                ' modification and execution dates counted when a modification date exists.
                strQry = strQry & " WHERE ("
                strQry = strQry & " DECODE(LOC.AC_MODIFICATION_DATE_CWL,NULL,"
                strQry = strQry & " GREATEST(TO_DATE('1970-01-01','YYYY-MM-DD'),NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_3_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_4_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_5_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_2_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT))"
                strQry = strQry & " ,GREATEST(NVL(LOC.AC_MODIFICATION_DATE_CWL,TO_DATE('1970-01-01','YYYY-MM-DD')),NVL(LOC.AC_EXECUTION_DATE,TO_DATE('1970-01-01','YYYY-MM-DD')),NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_3_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_4_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_5_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_2_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT))"
                strQry = strQry & " ) )"
                ' Same window as layout 1, exclusive of p_FromDate and inclusive of p_ToDate; both
                ' p_modified branches are identical.
                If p_EntireDate = 0 Then
                    If p_modified = 1 Then
                        strQry = strQry & ">"
                        strQry = strQry & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & "and" & " " & "("
                        strQry = strQry & " DECODE(LOC.AC_MODIFICATION_DATE_CWL,NULL,"
                        strQry = strQry & " GREATEST(TO_DATE('1970-01-01','YYYY-MM-DD'),NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_3_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_4_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_5_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_2_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT))"
                        strQry = strQry & " ,GREATEST(NVL(LOC.AC_MODIFICATION_DATE_CWL,TO_DATE('1970-01-01','YYYY-MM-DD')),NVL(LOC.AC_EXECUTION_DATE,TO_DATE('1970-01-01','YYYY-MM-DD')),NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_3_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_4_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_5_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_2_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT))"
                        strQry = strQry & " ) )"
                        strQry = strQry & "<=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    Else
                        strQry = strQry & ">"
                        strQry = strQry & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & "and" & " " & "("
                        strQry = strQry & " DECODE(LOC.AC_MODIFICATION_DATE_CWL,NULL,"
                        strQry = strQry & " GREATEST(TO_DATE('1970-01-01','YYYY-MM-DD'),NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_3_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_4_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_5_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_2_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT))"
                        strQry = strQry & " ,GREATEST(NVL(LOC.AC_MODIFICATION_DATE_CWL,TO_DATE('1970-01-01','YYYY-MM-DD')),NVL(LOC.AC_EXECUTION_DATE,TO_DATE('1970-01-01','YYYY-MM-DD')),NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_3_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_4_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_5_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT),NVL(BEN_ADDR_2_WORK.LASTUPDATEDT_WORK,LOC.LASTUPDATEDT))"
                        strQry = strQry & " ) )"
                        strQry = strQry & "<=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    End If
                End If
            ' Layout 3 reports from the joint-holder work table WRK_BEN_DTLS_JOINT, with no master
            ' fallback for holder fields. Its AC_OPERATION_MODE_WORK column steers several
            ' columns: a match on the TO_CHAR("H") operand picks the _J_ fillers, address 2 and
            ' the beneficiary code; anything else picks the plain fillers, address 1 and '0'.
            ' DISTINCT removes rows identical in every column.
            Case 3 '''For JOINT holder1 info
                strQry = ""
                strQry = strQry & " Select Distinct   "
                ' When the mode matches, DELINK_NSDL_ACCT_DATE is returned; otherwise the TO_DATE
                ' of the quoted literal is returned. The column name is unqualified, so it must
                ' belong to exactly one joined table for the database to accept it.
                strQry = strQry & " Decode(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),DELINK_NSDL_ACCT_DATE,TO_DATE('""""')) as ""ACTIVITY DATE"" ,  "
                ' These columns up to ANNUAL INCOME are taken straight from LOC, without CASE
                ' wrappers, so null LOC values come out as null.
                strQry = strQry & " LOC.ACCOUNT_HOLDERS_CONCAT_CWL As ""CDSL APPLICATION ID"",  "
                strQry = strQry & " LOC.TERMINAL_NODE_CODE As ""CDSL TERMINAL BRANCH ID"","
                strQry = strQry & " LOC.AC_DEMAT_DATE As ""AC OPEN DATE"",  "
                strQry = strQry & " LOC.AC_EXECUTION_DATE As ""EXECUTION DATE"",  "
                strQry = strQry & " LOC.AC_CLOSURE_DATE As ""AC CLOSE DATE"",  "
                strQry = strQry & " LOC.DPID As ""NSDL TERMINAL BRANCH ID"",  "
                ' Here ANNUAL INCOME is simply LOC.BENEFICIARY_CODE, unlike layouts 1 and 2, where
                ' it is the client id when a work row exists.
                strQry = strQry & " LOC.BENEFICIARY_CODE as ""ANNUAL INCOME"","
                ' Holder fields come only from the joint row. An account with no joint row gets
                ' nulls in these columns.
                strQry = strQry & " BEN_DTLS_WORK_JOINT.OCCUPATION_JOINT_WORK as ""OCCUPATION"",  "
                strQry = strQry & " BEN_DTLS_WORK_JOINT.STATUS_JOINT_WORK AS ""STATUS"","
                strQry = strQry & " BEN_DTLS_WORK_JOINT.TITLE_JOINT_WORK as ""CLIENT NAME 1"",  "
                strQry = strQry & " BEN_DTLS_WORK_JOINT.FIRST_HOLDER_NAME_JOINT_W as ""CLIENT NAME 2"",  "
                strQry = strQry & " BEN_DTLS_WORK_JOINT.FIRST_HOLDER_MID_NM_JOINT_W as ""CLIENT NAME 3"",  "
                strQry = strQry & " BEN_DTLS_WORK_JOINT.FIRST_HOLDER_LAST_NM_JOINT_W as ""CLIENT NAME 4"",  "
                ' Yields the beneficiary code when the joint mode matches, and otherwise
                ' TO_CHAR(0), the text '0'. A missing joint row has a null mode, which matches no
                ' search value, so it also gets '0'.
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),LOC.BENEFICIARY_CODE,TO_CHAR(0)) as ""AC NO"","
                ' These two pieces form a SQL block comment, so the database ignores the select
                ' items between the comment markers. The markers must stay paired; a lost closing
                ' marker would swallow the rest of the SELECT.
                strQry = strQry & " /*BEN_DTLS_WORK_JOINT.LASTUPDATEDT_JOINT_WORK as ""LAST UPDATE DATE"",  "
                strQry = strQry & " BEN_DTLS_WORK_JOINT.LASTUPDATETM_JOINT_WORK as ""LAST UPDATE TIME"" , */"
                ' Both last-update columns use the joint row's stamps, with SYSDATE when the joint
                ' row or its stamp is absent.
                strQry = strQry & "  NVL(BEN_DTLS_WORK_JOINT.LASTUPDATEDT_JOINT_WORK,SYSDATE) as ""LAST UPDATE DATE"","
                strQry = strQry & " NVL(BEN_DTLS_WORK_JOINT.LASTUPDATETM_JOINT_WORK,SYSDATE) as ""LAST UPDATE TIME"","
                ' Each filler pair follows one pattern: when the joint mode matches, the _J_
                ' column is returned, otherwise the plain column, both from the same joint row.
                ' The FILLER_13 pair is selected twice, once for each CKYC NUMBER label.
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_13_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_13_WORK) as ""CKYC NUMBER"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""), BEN_DTLS_WORK_JOINT.FILLER_1_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_1_WORK) as ""CSDL CONSENT"",  "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_2_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_2_WORK) as ""DPM CODE"",  "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_3_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_3_WORK) as ""DEFAULT SETT NO"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_4_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_4_WORK) as ""IDENTIFICATION TYPE 1"", "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_5_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_5_WORK) as ""IDENTIFICATION VALUE 1"",  "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_8_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_8_WORK) as ""IDENTIFICATION TYPE 2"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_9_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_9_WORK) as ""IDENTIFICATION VALUE 2"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_12_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_12_WORK) as ""IDENTIFICATION TYPE 3"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_13_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_13_WORK) as ""CKYC NUMBER"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_16_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_16_WORK) as ""IDENTIFICATION TYPE 4"",  "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_17_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_17_WORK) as ""CKYC NBR 2"","
                ' Addresses 3 to 5 come from the work address rows only, with no master fallback,
                ' so an account whose address exists only in the master table shows null here.
                strQry = strQry & " BEN_ADDR_3_WORK.CATEGORY_CODE_WORK as ""ADDRESS TYPE CODE 3"",  "
                strQry = strQry & " BEN_ADDR_3_WORK.PIN_CODE_WORK as ""PIN CODE (PERMANENT 1"",  "
                strQry = strQry & " BEN_ADDR_4_WORK.CATEGORY_CODE_WORK as ""ADDRESS TYPE CODE 4"",  "
                strQry = strQry & " BEN_ADDR_4_WORK.PIN_CODE_WORK as ""PIN CODE (PERMANENT 2"",  "
                strQry = strQry & " BEN_ADDR_5_WORK.CATEGORY_CODE_WORK as ""ADDRESS TYPE CODE 5"",  "
                strQry = strQry & " BEN_ADDR_5_WORK.PIN_CODE_WORK as ""PIN CODE (PERMANENT 3"",  "
                ' The communication lines switch on the joint mode: a match reads work address 2,
                ' anything else work address 1. Neither branch falls back to the master address,
                ' so a null work line stays null.
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE1_WORK,BEN_ADDR_1_WORK.LINE1_WORK) as ""BLANK"",  "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE2_WORK,BEN_ADDR_1_WORK.LINE2_WORK) as ""1ST ADDRESS LINE 3"",  "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE3_WORK,BEN_ADDR_1_WORK.LINE3_WORK) as ""1ST ADDRESS LINE 2"",  "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE4_WORK,BEN_ADDR_1_WORK.LINE4_WORK) as ""1ST ADDRESS LINE 1"",  "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE5_WORK,BEN_ADDR_1_WORK.LINE5_WORK) as ""1ST CITY"",  "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE6_WORK,BEN_ADDR_1_WORK.LINE6_WORK) as ""1ST PINCODE"",  "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE7_WORK,BEN_ADDR_1_WORK.LINE7_WORK) as ""BLANK"",  "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE8_WORK,BEN_ADDR_1_WORK.LINE8_WORK) as ""PIN CODE (COMMUNICATION)"",  "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE10_WORK,BEN_ADDR_1_WORK.LINE10_WORK) as ""PHONE NUMBER"",  "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE11_WORK,BEN_ADDR_1_WORK.LINE11_WORK) as ""EMAIL ID"","
                ' PAN NO is the first holder's PAN as stored in the joint work row. It is null
                ' when no joint row matched.
                strQry = strQry & " BEN_DTLS_WORK_JOINT.FIRST_HOLDER_PAN_JOINT_W as ""PAN NO"""
                strQry = strQry & " From MST_BEN_DTLS LOC"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_3_WORK ON LOC.BEN_ADDR_3 = BEN_ADDR_3_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_3 ON LOC.BEN_ADDR_3 = BEN_ADDR_3.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_2_WORK ON LOC.BEN_ADDR_2 = BEN_ADDR_2_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_2 ON LOC.BEN_ADDR_2 = BEN_ADDR_2.ADDR_CODE"
                ' Address 1 is joined only in the joint-holder layouts and in layout 8. In this
                ' layout it feeds the communication lines when the joint mode does not match, and
                ' its work stamp enters the change-date expression.
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_1_WORK ON LOC.BEN_ADDR_1 = BEN_ADDR_1_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_1 ON LOC.BEN_ADDR_1 = BEN_ADDR_1.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_4_WORK ON LOC.BEN_ADDR_4 = BEN_ADDR_4_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_4 ON LOC.BEN_ADDR_4 = BEN_ADDR_4.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_5_WORK ON LOC.BEN_ADDR_5 = BEN_ADDR_5_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_5 ON LOC.BEN_ADDR_5 = BEN_ADDR_5.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_DTLS BEN_DTLS_WORK ON LOC.AC_CLIENT_ID = BEN_DTLS_WORK.AC_CLIENT_ID_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_DTLS BEN_DTLS ON LOC.AC_CLIENT_ID = BEN_DTLS.AC_CLIENT_ID"
                ' Joint rows are matched on AC_CLIENT_ID_JOINT_WORK. If one account has several
                ' joint rows, each produces its own output row unless every column is equal, in
                ' which case DISTINCT keeps one.
                strQry = strQry & " LEFT JOIN WRK_BEN_DTLS_JOINT BEN_DTLS_WORK_JOINT ON LOC.AC_CLIENT_ID = BEN_DTLS_WORK_JOINT.AC_CLIENT_ID_JOINT_WORK "
                ' When FILLER_1_J_WORK matches the TO_CHAR("1") operand, the change date is
                ' LOC.AC_MODIFICATION_DATE_CWL. Otherwise it is FILLER_1_J_MODIFI_DATE, or, if
                ' that is null, the GREATEST below.
                strQry = strQry & " WHERE (         DECODE(BEN_DTLS_WORK_JOINT.FILLER_1_J_WORK,TO_CHAR(""1""),LOC.AC_MODIFICATION_DATE_CWL, NVL(BEN_DTLS_WORK_JOINT.FILLER_1_J_MODIFI_DATE,"
                ' Every missing stamp counts as SYSDATE, and GREATEST takes the largest, so a
                ' single missing stamp makes the value the current time. For example, an account
                ' with no joint row passes the window only when p_ToDate is a later day than
                ' today, because midnight today is earlier than now. The stamps counted are joint,
                ' detail, and addresses 3, 4, 5 and 1.
                strQry = strQry & " GREATEST(TO_DATE('1970-01-01','YYYY-MM-DD'),NVL(BEN_DTLS_WORK_JOINT.LASTUPDATEDT_JOINT_WORK,SYSDATE),NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,SYSDATE),NVL(BEN_ADDR_3_WORK.LASTUPDATEDT_WORK,SYSDATE),NVL(BEN_ADDR_4_WORK.LASTUPDATEDT_WORK,SYSDATE),NVL(BEN_ADDR_5_WORK.LASTUPDATEDT_WORK,SYSDATE),NVL(BEN_ADDR_1_WORK.LASTUPDATEDT_WORK,SYSDATE))) ) )"
                If p_EntireDate = 0 Then
                    If p_modified = 1 Then
                        ' Window on the same expression: after p_FromDate and up to midnight of
                        ' p_ToDate. Both p_modified branches emit the same text, so the expression
                        ' must be kept identical in all three copies.
                        strQry = strQry & ">"
                        strQry = strQry & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & "and" & " " & "( "
                        strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.FILLER_1_J_WORK,TO_CHAR(""1""),LOC.AC_MODIFICATION_DATE_CWL, NVL(BEN_DTLS_WORK_JOINT.FILLER_1_J_MODIFI_DATE,"
                        strQry = strQry & " GREATEST(TO_DATE('1970-01-01','YYYY-MM-DD'),NVL(BEN_DTLS_WORK_JOINT.LASTUPDATEDT_JOINT_WORK,SYSDATE),NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,SYSDATE),NVL(BEN_ADDR_3_WORK.LASTUPDATEDT_WORK,SYSDATE),NVL(BEN_ADDR_4_WORK.LASTUPDATEDT_WORK,SYSDATE),NVL(BEN_ADDR_5_WORK.LASTUPDATEDT_WORK,SYSDATE),NVL(BEN_ADDR_1_WORK.LASTUPDATEDT_WORK,SYSDATE))) ) )"
                        strQry = strQry & "<=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    Else
                        strQry = strQry & ">"
                        strQry = strQry & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & "and" & " " & "( "
                        strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.FILLER_1_J_WORK,TO_CHAR(""1""),LOC.AC_MODIFICATION_DATE_CWL, NVL(BEN_DTLS_WORK_JOINT.FILLER_1_J_MODIFI_DATE,"
                        strQry = strQry & " GREATEST(TO_DATE('1970-01-01','YYYY-MM-DD'),NVL(BEN_DTLS_WORK_JOINT.LASTUPDATEDT_JOINT_WORK,SYSDATE),NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,SYSDATE),NVL(BEN_ADDR_3_WORK.LASTUPDATEDT_WORK,SYSDATE),NVL(BEN_ADDR_4_WORK.LASTUPDATEDT_WORK,SYSDATE),NVL(BEN_ADDR_5_WORK.LASTUPDATEDT_WORK,SYSDATE),NVL(BEN_ADDR_1_WORK.LASTUPDATEDT_WORK,SYSDATE))) ) )"
                        strQry = strQry & "<=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    End If
                End If
            ' Layout 4 selects the same columns and joins as layout 3 except ACTIVITY DATE. It
            ' filters on a simpler change date chosen by the joint row's FILLER_22_WORK.
            Case 4 '''For exiting JOINT holder1 info
                strQry = ""
                strQry = strQry & " Select Distinct   "
                ' When the joint mode matches, the inner DECODE applies: a null
                ' DELINK_NSDL_ACCT_DATE yields that null, and a set delink date yields
                ' AC_OPERATION_MODE_MODIFI_DATE, or SYSDATE if that is null. So a set delink date
                ' is never returned itself. A non-matching mode falls to the TO_DATE of the quoted
                ' literal.
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),DECODE(DELINK_NSDL_ACCT_DATE,NULL,DELINK_NSDL_ACCT_DATE,NVL(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_MODIFI_DATE,SYSDATE)),TO_DATE('""""')) as ""ACTIVITY DATE"" ,   "
                strQry = strQry & " LOC.ACCOUNT_HOLDERS_CONCAT_CWL As ""CDSL APPLICATION ID"",   "
                strQry = strQry & " LOC.TERMINAL_NODE_CODE As ""CDSL TERMINAL BRANCH ID"", "
                strQry = strQry & " LOC.AC_DEMAT_DATE As ""AC OPEN DATE"",   "
                strQry = strQry & " LOC.AC_EXECUTION_DATE As ""EXECUTION DATE"",   "
                strQry = strQry & " LOC.AC_CLOSURE_DATE As ""AC CLOSE DATE"",   "
                strQry = strQry & " LOC.DPID As ""NSDL TERMINAL BRANCH ID"",   "
                strQry = strQry & " LOC.BENEFICIARY_CODE as ""ANNUAL INCOME"","
                strQry = strQry & " BEN_DTLS_WORK_JOINT.OCCUPATION_JOINT_WORK as ""OCCUPATION"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT.STATUS_JOINT_WORK AS ""STATUS"","
                strQry = strQry & " BEN_DTLS_WORK_JOINT.TITLE_JOINT_WORK as ""CLIENT NAME 1"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT.FIRST_HOLDER_NAME_JOINT_W as ""CLIENT NAME 2"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT.FIRST_HOLDER_MID_NM_JOINT_W as ""CLIENT NAME 3"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT.FIRST_HOLDER_LAST_NM_JOINT_W as ""CLIENT NAME 4"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),LOC.BENEFICIARY_CODE,TO_CHAR(0)) as ""AC NO"","
                strQry = strQry & " /*BEN_DTLS_WORK_JOINT.LASTUPDATEDT_JOINT_WORK as ""LAST UPDATE DATE"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT.LASTUPDATETM_JOINT_WORK as ""LAST UPDATE TIME"" , */"
                strQry = strQry & "  NVL(BEN_DTLS_WORK_JOINT.LASTUPDATEDT_JOINT_WORK,SYSDATE) as ""LAST UPDATE DATE"","
                strQry = strQry & " NVL(BEN_DTLS_WORK_JOINT.LASTUPDATETM_JOINT_WORK,SYSDATE) as ""LAST UPDATE TIME"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_13_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_13_WORK) as ""CKYC NUMBER"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""), BEN_DTLS_WORK_JOINT.FILLER_1_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_1_WORK) as ""CSDL CONSENT"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_2_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_2_WORK) as ""DPM CODE"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_3_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_3_WORK) as ""DEFAULT SETT NO"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_4_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_4_WORK) as ""IDENTIFICATION TYPE 1"",  "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_5_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_5_WORK) as ""IDENTIFICATION VALUE 1"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_8_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_8_WORK) as ""IDENTIFICATION TYPE 2"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_9_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_9_WORK) as ""IDENTIFICATION VALUE 2"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_12_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_12_WORK) as ""IDENTIFICATION TYPE 3"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_13_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_13_WORK) as ""CKYC NUMBER"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_16_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_16_WORK) as ""IDENTIFICATION TYPE 4"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_17_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_17_WORK) as ""CKYC NBR 2"","
                strQry = strQry & " BEN_ADDR_3_WORK.CATEGORY_CODE_WORK as ""ADDRESS TYPE CODE 3"",   "
                strQry = strQry & " BEN_ADDR_3_WORK.PIN_CODE_WORK as ""PIN CODE (PERMANENT 1"",   "
                strQry = strQry & " BEN_ADDR_4_WORK.CATEGORY_CODE_WORK as ""ADDRESS TYPE CODE 4"",   "
                strQry = strQry & " BEN_ADDR_4_WORK.PIN_CODE_WORK as ""PIN CODE (PERMANENT 2"",   "
                strQry = strQry & " BEN_ADDR_5_WORK.CATEGORY_CODE_WORK as ""ADDRESS TYPE CODE 5"",   "
                strQry = strQry & " BEN_ADDR_5_WORK.PIN_CODE_WORK as ""PIN CODE (PERMANENT 3"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE1_WORK,BEN_ADDR_1_WORK.LINE1_WORK) as ""BLANK"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE2_WORK,BEN_ADDR_1_WORK.LINE2_WORK) as ""1ST ADDRESS LINE 3"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE3_WORK,BEN_ADDR_1_WORK.LINE3_WORK) as ""1ST ADDRESS LINE 2"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE4_WORK,BEN_ADDR_1_WORK.LINE4_WORK) as ""1ST ADDRESS LINE 1"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE5_WORK,BEN_ADDR_1_WORK.LINE5_WORK) as ""1ST CITY"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE6_WORK,BEN_ADDR_1_WORK.LINE6_WORK) as ""1ST PINCODE"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE7_WORK,BEN_ADDR_1_WORK.LINE7_WORK) as ""BLANK"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE8_WORK,BEN_ADDR_1_WORK.LINE8_WORK) as ""PIN CODE (COMMUNICATION)"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE10_WORK,BEN_ADDR_1_WORK.LINE10_WORK) as ""PHONE NUMBER"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE11_WORK,BEN_ADDR_1_WORK.LINE11_WORK) as ""EMAIL ID"","
                strQry = strQry & " BEN_DTLS_WORK_JOINT.FIRST_HOLDER_PAN_JOINT_W as ""PAN NO"""
                strQry = strQry & " From MST_BEN_DTLS LOC"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_3_WORK ON LOC.BEN_ADDR_3 = BEN_ADDR_3_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_3 ON LOC.BEN_ADDR_3 = BEN_ADDR_3.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_2_WORK ON LOC.BEN_ADDR_2 = BEN_ADDR_2_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_2 ON LOC.BEN_ADDR_2 = BEN_ADDR_2.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_1_WORK ON LOC.BEN_ADDR_1 = BEN_ADDR_1_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_1 ON LOC.BEN_ADDR_1 = BEN_ADDR_1.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_4_WORK ON LOC.BEN_ADDR_4 = BEN_ADDR_4_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_4 ON LOC.BEN_ADDR_4 = BEN_ADDR_4.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_5_WORK ON LOC.BEN_ADDR_5 = BEN_ADDR_5_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_5 ON LOC.BEN_ADDR_5 = BEN_ADDR_5.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_DTLS BEN_DTLS_WORK ON LOC.AC_CLIENT_ID = BEN_DTLS_WORK.AC_CLIENT_ID_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_DTLS BEN_DTLS ON LOC.AC_CLIENT_ID = BEN_DTLS.AC_CLIENT_ID"
                strQry = strQry & " LEFT JOIN WRK_BEN_DTLS_JOINT BEN_DTLS_WORK_JOINT ON LOC.AC_CLIENT_ID = BEN_DTLS_WORK_JOINT.AC_CLIENT_ID_JOINT_WORK "
                ' When the joint row's FILLER_22_WORK matches the TO_CHAR("2") operand, the change
                ' date is the joint stamp; otherwise it is LOC.AC_MODIFICATION_DATE_CWL. There is
                ' no SYSDATE substitute, so a null chosen date makes the row fail the window when
                ' it is on.
                strQry = strQry & " WHERE ( DECODE(BEN_DTLS_WORK_JOINT.FILLER_22_WORK,TO_CHAR(""2""),BEN_DTLS_WORK_JOINT.LASTUPDATEDT_JOINT_WORK,LOC.AC_MODIFICATION_DATE_CWL ) )"
                If p_EntireDate = 0 Then
                    If p_modified = 1 Then
                        ' Bounds the FILLER_22 expression: after p_FromDate, up to midnight of
                        ' p_ToDate inclusive. Both branches are identical.
                        strQry = strQry & ">"
                        strQry = strQry & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & "and" & " " & "( DECODE(BEN_DTLS_WORK_JOINT.FILLER_22_WORK,TO_CHAR(""2""),BEN_DTLS_WORK_JOINT.LASTUPDATEDT_JOINT_WORK,LOC.AC_MODIFICATION_DATE_CWL ) )"
                        strQry = strQry & "<=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    Else
                        strQry = strQry & ">"
                        strQry = strQry & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & "and" & " " & "( DECODE(BEN_DTLS_WORK_JOINT.FILLER_22_WORK,TO_CHAR(""2""),BEN_DTLS_WORK_JOINT.LASTUPDATEDT_JOINT_WORK,LOC.AC_MODIFICATION_DATE_CWL ) )"
                        strQry = strQry & "<=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    End If
                End If
            ' Layout 5 repeats layout 4's columns and joins. Its only difference is in the change
            ' date, which prefers FILLER_22_MODIFI_DATE over the joint stamp when FILLER_22_WORK
            ' matches.
            Case 5 '''For exiting JOINT holder1 info
                strQry = ""
                strQry = strQry & " Select Distinct   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),DECODE(DELINK_NSDL_ACCT_DATE,NULL,DELINK_NSDL_ACCT_DATE,NVL(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_MODIFI_DATE,SYSDATE)),TO_DATE('""""')) as ""ACTIVITY DATE"" ,   "
                strQry = strQry & " LOC.ACCOUNT_HOLDERS_CONCAT_CWL As ""CDSL APPLICATION ID"",   "
                strQry = strQry & " LOC.TERMINAL_NODE_CODE As ""CDSL TERMINAL BRANCH ID"", "
                strQry = strQry & " LOC.AC_DEMAT_DATE As ""AC OPEN DATE"",   "
                strQry = strQry & " LOC.AC_EXECUTION_DATE As ""EXECUTION DATE"",   "
                strQry = strQry & " LOC.AC_CLOSURE_DATE As ""AC CLOSE DATE"",   "
                strQry = strQry & " LOC.DPID As ""NSDL TERMINAL BRANCH ID"",   "
                strQry = strQry & " LOC.BENEFICIARY_CODE as ""ANNUAL INCOME"","
                strQry = strQry & " BEN_DTLS_WORK_JOINT.OCCUPATION_JOINT_WORK as ""OCCUPATION"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT.STATUS_JOINT_WORK AS ""STATUS"","
                strQry = strQry & " BEN_DTLS_WORK_JOINT.TITLE_JOINT_WORK as ""CLIENT NAME 1"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT.FIRST_HOLDER_NAME_JOINT_W as ""CLIENT NAME 2"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT.FIRST_HOLDER_MID_NM_JOINT_W as ""CLIENT NAME 3"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT.FIRST_HOLDER_LAST_NM_JOINT_W as ""CLIENT NAME 4"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),LOC.BENEFICIARY_CODE,TO_CHAR(0)) as ""AC NO"","
                strQry = strQry & " /*BEN_DTLS_WORK_JOINT.LASTUPDATEDT_JOINT_WORK as ""LAST UPDATE DATE"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT.LASTUPDATETM_JOINT_WORK as ""LAST UPDATE TIME"" , */"
                strQry = strQry & "  NVL(BEN_DTLS_WORK_JOINT.LASTUPDATEDT_JOINT_WORK,SYSDATE) as ""LAST UPDATE DATE"","
                strQry = strQry & " NVL(BEN_DTLS_WORK_JOINT.LASTUPDATETM_JOINT_WORK,SYSDATE) as ""LAST UPDATE TIME"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_13_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_13_WORK) as ""CKYC NUMBER"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""), BEN_DTLS_WORK_JOINT.FILLER_1_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_1_WORK) as ""CSDL CONSENT"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_2_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_2_WORK) as ""DPM CODE"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_3_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_3_WORK) as ""DEFAULT SETT NO"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_4_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_4_WORK) as ""IDENTIFICATION TYPE 1"",  "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_5_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_5_WORK) as ""IDENTIFICATION VALUE 1"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_8_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_8_WORK) as ""IDENTIFICATION TYPE 2"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_9_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_9_WORK) as ""IDENTIFICATION VALUE 2"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_12_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_12_WORK) as ""IDENTIFICATION TYPE 3"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_13_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_13_WORK) as ""CKYC NUMBER"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_16_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_16_WORK) as ""IDENTIFICATION TYPE 4"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT.FILLER_17_J_WORK,BEN_DTLS_WORK_JOINT.FILLER_17_WORK) as ""CKYC NBR 2"","
                strQry = strQry & " BEN_ADDR_3_WORK.CATEGORY_CODE_WORK as ""ADDRESS TYPE CODE 3"",   "
                strQry = strQry & " BEN_ADDR_3_WORK.PIN_CODE_WORK as ""PIN CODE (PERMANENT 1"",   "
                strQry = strQry & " BEN_ADDR_4_WORK.CATEGORY_CODE_WORK as ""ADDRESS TYPE CODE 4"",   "
                strQry = strQry & " BEN_ADDR_4_WORK.PIN_CODE_WORK as ""PIN CODE (PERMANENT 2"",   "
                strQry = strQry & " BEN_ADDR_5_WORK.CATEGORY_CODE_WORK as ""ADDRESS TYPE CODE 5"",   "
                strQry = strQry & " BEN_ADDR_5_WORK.PIN_CODE_WORK as ""PIN CODE (PERMANENT 3"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE1_WORK,BEN_ADDR_1_WORK.LINE1_WORK) as ""BLANK"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE2_WORK,BEN_ADDR_1_WORK.LINE2_WORK) as ""1ST ADDRESS LINE 3"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE3_WORK,BEN_ADDR_1_WORK.LINE3_WORK) as ""1ST ADDRESS LINE 2"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE4_WORK,BEN_ADDR_1_WORK.LINE4_WORK) as ""1ST ADDRESS LINE 1"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE5_WORK,BEN_ADDR_1_WORK.LINE5_WORK) as ""1ST CITY"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE6_WORK,BEN_ADDR_1_WORK.LINE6_WORK) as ""1ST PINCODE"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE7_WORK,BEN_ADDR_1_WORK.LINE7_WORK) as ""BLANK"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE8_WORK,BEN_ADDR_1_WORK.LINE8_WORK) as ""PIN CODE (COMMUNICATION)"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE10_WORK,BEN_ADDR_1_WORK.LINE10_WORK) as ""PHONE NUMBER"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE11_WORK,BEN_ADDR_1_WORK.LINE11_WORK) as ""EMAIL ID"","
                strQry = strQry & " BEN_DTLS_WORK_JOINT.FIRST_HOLDER_PAN_JOINT_W as ""PAN NO"""
                strQry = strQry & " From MST_BEN_DTLS LOC"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_3_WORK ON LOC.BEN_ADDR_3 = BEN_ADDR_3_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_3 ON LOC.BEN_ADDR_3 = BEN_ADDR_3.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_2_WORK ON LOC.BEN_ADDR_2 = BEN_ADDR_2_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_2 ON LOC.BEN_ADDR_2 = BEN_ADDR_2.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_1_WORK ON LOC.BEN_ADDR_1 = BEN_ADDR_1_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_1 ON LOC.BEN_ADDR_1 = BEN_ADDR_1.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_4_WORK ON LOC.BEN_ADDR_4 = BEN_ADDR_4_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_4 ON LOC.BEN_ADDR_4 = BEN_ADDR_4.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_5_WORK ON LOC.BEN_ADDR_5 = BEN_ADDR_5_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_5 ON LOC.BEN_ADDR_5 = BEN_ADDR_5.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_DTLS BEN_DTLS_WORK ON LOC.AC_CLIENT_ID = BEN_DTLS_WORK.AC_CLIENT_ID_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_DTLS BEN_DTLS ON LOC.AC_CLIENT_ID = BEN_DTLS.AC_CLIENT_ID"
                strQry = strQry & " LEFT JOIN WRK_BEN_DTLS_JOINT BEN_DTLS_WORK_JOINT ON LOC.AC_CLIENT_ID = BEN_DTLS_WORK_JOINT.AC_CLIENT_ID_JOINT_WORK "
                ' For example, with FILLER_22_WORK matching, FILLER_22_MODIFI_DATE on day 8 and a
                ' joint stamp on day 3, the change date is day 8; with FILLER_22_MODIFI_DATE null
                ' it is day 3. A non-matching or absent joint row uses
                ' LOC.AC_MODIFICATION_DATE_CWL.
                strQry = strQry & " WHERE ( DECODE(BEN_DTLS_WORK_JOINT.FILLER_22_WORK,TO_CHAR(""2""),NVL(BEN_DTLS_WORK_JOINT.FILLER_22_MODIFI_DATE,BEN_DTLS_WORK_JOINT.LASTUPDATEDT_JOINT_WORK),LOC.AC_MODIFICATION_DATE_CWL ) )"
                If p_EntireDate = 0 Then
                    If p_modified = 1 Then
                        strQry = strQry & ">"
                        strQry = strQry & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & "and" & " " & "( DECODE(BEN_DTLS_WORK_JOINT.FILLER_22_WORK,TO_CHAR(""2""),NVL(BEN_DTLS_WORK_JOINT.FILLER_22_MODIFI_DATE,BEN_DTLS_WORK_JOINT.LASTUPDATEDT_JOINT_WORK),LOC.AC_MODIFICATION_DATE_CWL ) )"
                        strQry = strQry & "<=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    Else
                        strQry = strQry & ">"
                        strQry = strQry & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & "and" & " " & "( DECODE(BEN_DTLS_WORK_JOINT.FILLER_22_WORK,TO_CHAR(""2""),NVL(BEN_DTLS_WORK_JOINT.FILLER_22_MODIFI_DATE,BEN_DTLS_WORK_JOINT.LASTUPDATEDT_JOINT_WORK),LOC.AC_MODIFICATION_DATE_CWL ) )"
                        strQry = strQry & "<=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    End If
                End If
            ' Layout 6 mirrors layout 5 on the second joint table, WRK_BEN_DTLS_JOINT_2, with
            ' _JOINT_2_ column names. Its change date reads FILLER_22_J_WORK and
            ' FILLER_22_J_MODIFI_DATE. The mode switch, address choice and filler pairs work as in
            ' layout 3, using this table's mode column.
            Case 6 '''For existing JOINT holder2 info
                strQry = ""
                strQry = strQry & " Select Distinct   "
                ' Same nested DECODE as layout 4, driven by the second joint row's mode and
                ' mode-modification date.
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),DECODE(DELINK_NSDL_ACCT_DATE,NULL,DELINK_NSDL_ACCT_DATE,NVL(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_MODIFI_DATE,SYSDATE)),TO_DATE('""""')) as ""ACTIVITY DATE"" , "
                strQry = strQry & " LOC.ACCOUNT_HOLDERS_CONCAT_CWL As ""CDSL APPLICATION ID"",   "
                strQry = strQry & " LOC.TERMINAL_NODE_CODE As ""CDSL TERMINAL BRANCH ID"", "
                strQry = strQry & " LOC.AC_DEMAT_DATE As ""AC OPEN DATE"",   "
                strQry = strQry & " LOC.AC_EXECUTION_DATE As ""EXECUTION DATE"",   "
                strQry = strQry & " LOC.AC_CLOSURE_DATE As ""AC CLOSE DATE"",   "
                strQry = strQry & " LOC.DPID As ""NSDL TERMINAL BRANCH ID"",   "
                strQry = strQry & " LOC.BENEFICIARY_CODE as ""ANNUAL INCOME"","
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.OCCUPATION_JOINT_2_WORK as ""OCCUPATION"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.STATUS_JOINT_2_WORK AS ""STATUS"","
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.TITLE_JOINT_2_WORK as ""CLIENT NAME 1"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.FIRST_HOLDER_NAME_JOINT_2_W as ""CLIENT NAME 2"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.FIRST_HOLDER_MID_NM_JOINT_2_W as ""CLIENT NAME 3"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.FIRST_HOLDER_LAST_NM_JOINT_2_W as ""CLIENT NAME 4"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),LOC.BENEFICIARY_CODE,TO_CHAR(0)) as ""AC NO"","
                strQry = strQry & " /*BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK as ""LAST UPDATE DATE"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK as ""LAST UPDATE TIME"" , */"
                ' Both LAST UPDATE columns read LASTUPDATEDT_JOINT_2_WORK, so TIME repeats DATE in
                ' layouts 6 to 8. Layouts 3 to 5 use a separate TM column instead.
                strQry = strQry & "  NVL(BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK,SYSDATE) as ""LAST UPDATE DATE"","
                strQry = strQry & " NVL(BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK,SYSDATE) as ""LAST UPDATE TIME"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_13_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_13_WORK) as ""CKYC NUMBER"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""), BEN_DTLS_WORK_JOINT_2.FILLER_1_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_1_WORK) as ""CSDL CONSENT"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_2_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_2_WORK) as ""DPM CODE"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_3_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_3_WORK) as ""DEFAULT SETT NO"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_4_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_4_WORK) as ""IDENTIFICATION TYPE 1"",  "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_5_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_5_WORK) as ""IDENTIFICATION VALUE 1"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_8_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_8_WORK) as ""IDENTIFICATION TYPE 2"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_9_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_9_WORK) as ""IDENTIFICATION VALUE 2"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_12_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_12_WORK) as ""IDENTIFICATION TYPE 3"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_13_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_13_WORK) as ""CKYC NUMBER"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_16_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_16_WORK) as ""IDENTIFICATION TYPE 4"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_17_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_17_WORK) as ""CKYC NBR 2"","
                strQry = strQry & " BEN_ADDR_3_WORK.CATEGORY_CODE_WORK as ""ADDRESS TYPE CODE 3"",   "
                strQry = strQry & " BEN_ADDR_3_WORK.PIN_CODE_WORK as ""PIN CODE (PERMANENT 1"",   "
                strQry = strQry & " BEN_ADDR_4_WORK.CATEGORY_CODE_WORK as ""ADDRESS TYPE CODE 4"",   "
                strQry = strQry & " BEN_ADDR_4_WORK.PIN_CODE_WORK as ""PIN CODE (PERMANENT 2"",   "
                strQry = strQry & " BEN_ADDR_5_WORK.CATEGORY_CODE_WORK as ""ADDRESS TYPE CODE 5"",   "
                strQry = strQry & " BEN_ADDR_5_WORK.PIN_CODE_WORK as ""PIN CODE (PERMANENT 3"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE1_WORK,BEN_ADDR_1_WORK.LINE1_WORK) as ""BLANK"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE2_WORK,BEN_ADDR_1_WORK.LINE2_WORK) as ""1ST ADDRESS LINE 3"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE3_WORK,BEN_ADDR_1_WORK.LINE3_WORK) as ""1ST ADDRESS LINE 2"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE4_WORK,BEN_ADDR_1_WORK.LINE4_WORK) as ""1ST ADDRESS LINE 1"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE5_WORK,BEN_ADDR_1_WORK.LINE5_WORK) as ""1ST CITY"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE6_WORK,BEN_ADDR_1_WORK.LINE6_WORK) as ""1ST PINCODE"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE7_WORK,BEN_ADDR_1_WORK.LINE7_WORK) as ""BLANK"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE8_WORK,BEN_ADDR_1_WORK.LINE8_WORK) as ""PIN CODE (COMMUNICATION)"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE10_WORK,BEN_ADDR_1_WORK.LINE10_WORK) as ""PHONE NUMBER"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE11_WORK,BEN_ADDR_1_WORK.LINE11_WORK) as ""EMAIL ID"","
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.FIRST_HOLDER_PAN_JOINT_2_W as ""PAN NO"""
                strQry = strQry & " From MST_BEN_DTLS LOC"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_3_WORK ON LOC.BEN_ADDR_3 = BEN_ADDR_3_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_3 ON LOC.BEN_ADDR_3 = BEN_ADDR_3.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_2_WORK ON LOC.BEN_ADDR_2 = BEN_ADDR_2_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_2 ON LOC.BEN_ADDR_2 = BEN_ADDR_2.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_1_WORK ON LOC.BEN_ADDR_1 = BEN_ADDR_1_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_1 ON LOC.BEN_ADDR_1 = BEN_ADDR_1.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_4_WORK ON LOC.BEN_ADDR_4 = BEN_ADDR_4_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_4 ON LOC.BEN_ADDR_4 = BEN_ADDR_4.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_5_WORK ON LOC.BEN_ADDR_5 = BEN_ADDR_5_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_5 ON LOC.BEN_ADDR_5 = BEN_ADDR_5.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_DTLS BEN_DTLS_WORK ON LOC.AC_CLIENT_ID = BEN_DTLS_WORK.AC_CLIENT_ID_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_DTLS BEN_DTLS ON LOC.AC_CLIENT_ID = BEN_DTLS.AC_CLIENT_ID"
                ' Second joint rows match on AC_CLIENT_ID_JOINT_2_WORK. They are the only source
                ' for the holder, filler and PAN columns in layouts 6 to 8.
                strQry = strQry & " LEFT JOIN WRK_BEN_DTLS_JOINT_2 BEN_DTLS_WORK_JOINT_2 ON LOC.AC_CLIENT_ID = BEN_DTLS_WORK_JOINT_2.AC_CLIENT_ID_JOINT_2_WORK "
                ' Matching FILLER_22_J_WORK picks FILLER_22_J_MODIFI_DATE, or the joint-2 stamp if
                ' that is null; otherwise LOC.AC_MODIFICATION_DATE_CWL. Layout 8 reads
                ' FILLER_22_WORK on this same table instead, so the two layouts can select
                ' different accounts.
                strQry = strQry & " WHERE ( DECODE(BEN_DTLS_WORK_JOINT_2.FILLER_22_J_WORK,TO_CHAR(""2""),NVL(BEN_DTLS_WORK_JOINT_2.FILLER_22_J_MODIFI_DATE,BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK),LOC.AC_MODIFICATION_DATE_CWL ) )"
                If p_EntireDate = 0 Then
                    If p_modified = 1 Then
                        strQry = strQry & ">"
                        strQry = strQry & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & "and" & " " & "( DECODE(BEN_DTLS_WORK_JOINT_2.FILLER_22_J_WORK,TO_CHAR(""2""),NVL(BEN_DTLS_WORK_JOINT_2.FILLER_22_J_MODIFI_DATE,BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK),LOC.AC_MODIFICATION_DATE_CWL ) )"
                        strQry = strQry & "<=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    Else
                        strQry = strQry & ">"
                        strQry = strQry & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & "and" & " " & "( DECODE(BEN_DTLS_WORK_JOINT_2.FILLER_22_J_WORK,TO_CHAR(""2""),NVL(BEN_DTLS_WORK_JOINT_2.FILLER_22_J_MODIFI_DATE,BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK),LOC.AC_MODIFICATION_DATE_CWL ) )"
                        strQry = strQry & "<=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    End If
                End If
            ' Layout 7 keeps layout 6's joins and most columns. It takes ACTIVITY DATE straight
            ' from the joint-2 stamp and chooses its change date by the joint-2 FILLER_4_WORK
            ' value.
            Case 7 '''For exiting JOINT holder2 info
                strQry = ""
                strQry = strQry & " Select Distinct    "
                ' Null when the account has no second joint row or its stamp is empty. There is no
                ' mode switch here, unlike layouts 3 to 6.
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK as ""ACTIVITY DATE"" ,   "
                strQry = strQry & " LOC.ACCOUNT_HOLDERS_CONCAT_CWL As ""CDSL APPLICATION ID"",   "
                strQry = strQry & " LOC.TERMINAL_NODE_CODE As ""CDSL TERMINAL BRANCH ID"", "
                strQry = strQry & " LOC.AC_DEMAT_DATE As ""AC OPEN DATE"",   "
                strQry = strQry & " LOC.AC_EXECUTION_DATE As ""EXECUTION DATE"",   "
                strQry = strQry & " LOC.AC_CLOSURE_DATE As ""AC CLOSE DATE"",   "
                strQry = strQry & " LOC.DPID As ""NSDL TERMINAL BRANCH ID"",   "
                strQry = strQry & " LOC.BENEFICIARY_CODE as ""ANNUAL INCOME"","
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.OCCUPATION_JOINT_2_WORK as ""OCCUPATION"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.STATUS_JOINT_2_WORK AS ""STATUS"","
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.TITLE_JOINT_2_WORK as ""CLIENT NAME 1"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.FIRST_HOLDER_NAME_JOINT_2_W as ""CLIENT NAME 2"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.FIRST_HOLDER_MID_NM_JOINT_2_W as ""CLIENT NAME 3"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.FIRST_HOLDER_LAST_NM_JOINT_2_W as ""CLIENT NAME 4"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),LOC.BENEFICIARY_CODE,TO_CHAR(0)) as ""AC NO"","
                strQry = strQry & " /*BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK as ""LAST UPDATE DATE"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK as ""LAST UPDATE TIME"" , */"
                strQry = strQry & "  NVL(BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK,SYSDATE) as ""LAST UPDATE DATE"","
                strQry = strQry & " NVL(BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK,SYSDATE) as ""LAST UPDATE TIME"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_13_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_13_WORK) as ""CKYC NUMBER"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""), BEN_DTLS_WORK_JOINT_2.FILLER_1_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_1_WORK) as ""CSDL CONSENT"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_2_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_2_WORK) as ""DPM CODE"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_3_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_3_WORK) as ""DEFAULT SETT NO"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_4_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_4_WORK) as ""IDENTIFICATION TYPE 1"",  "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_5_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_5_WORK) as ""IDENTIFICATION VALUE 1"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_8_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_8_WORK) as ""IDENTIFICATION TYPE 2"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_9_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_9_WORK) as ""IDENTIFICATION VALUE 2"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_12_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_12_WORK) as ""IDENTIFICATION TYPE 3"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_13_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_13_WORK) as ""CKYC NUMBER"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_16_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_16_WORK) as ""IDENTIFICATION TYPE 4"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_17_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_17_WORK) as ""CKYC NBR 2"","
                strQry = strQry & " BEN_ADDR_3_WORK.CATEGORY_CODE_WORK as ""ADDRESS TYPE CODE 3"",   "
                strQry = strQry & " BEN_ADDR_3_WORK.PIN_CODE_WORK as ""PIN CODE (PERMANENT 1"",   "
                strQry = strQry & " BEN_ADDR_4_WORK.CATEGORY_CODE_WORK as ""ADDRESS TYPE CODE 4"",   "
                strQry = strQry & " BEN_ADDR_4_WORK.PIN_CODE_WORK as ""PIN CODE (PERMANENT 2"",   "
                strQry = strQry & " BEN_ADDR_5_WORK.CATEGORY_CODE_WORK as ""ADDRESS TYPE CODE 5"",   "
                strQry = strQry & " BEN_ADDR_5_WORK.PIN_CODE_WORK as ""PIN CODE (PERMANENT 3"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE1_WORK,BEN_ADDR_1_WORK.LINE1_WORK) as ""BLANK"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE2_WORK,BEN_ADDR_1_WORK.LINE2_WORK) as ""1ST ADDRESS LINE 3"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE3_WORK,BEN_ADDR_1_WORK.LINE3_WORK) as ""1ST ADDRESS LINE 2"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE4_WORK,BEN_ADDR_1_WORK.LINE4_WORK) as ""1ST ADDRESS LINE 1"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE5_WORK,BEN_ADDR_1_WORK.LINE5_WORK) as ""1ST CITY"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE6_WORK,BEN_ADDR_1_WORK.LINE6_WORK) as ""1ST PINCODE"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE7_WORK,BEN_ADDR_1_WORK.LINE7_WORK) as ""BLANK"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE8_WORK,BEN_ADDR_1_WORK.LINE8_WORK) as ""PIN CODE (COMMUNICATION)"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE10_WORK,BEN_ADDR_1_WORK.LINE10_WORK) as ""PHONE NUMBER"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_ADDR_2_WORK.LINE11_WORK,BEN_ADDR_1_WORK.LINE11_WORK) as ""EMAIL ID"","
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.FIRST_HOLDER_PAN_JOINT_2_W as ""PAN NO"""
                strQry = strQry & " From MST_BEN_DTLS LOC"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_3_WORK ON LOC.BEN_ADDR_3 = BEN_ADDR_3_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_3 ON LOC.BEN_ADDR_3 = BEN_ADDR_3.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_2_WORK ON LOC.BEN_ADDR_2 = BEN_ADDR_2_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_2 ON LOC.BEN_ADDR_2 = BEN_ADDR_2.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_1_WORK ON LOC.BEN_ADDR_1 = BEN_ADDR_1_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_1 ON LOC.BEN_ADDR_1 = BEN_ADDR_1.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_4_WORK ON LOC.BEN_ADDR_4 = BEN_ADDR_4_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_4 ON LOC.BEN_ADDR_4 = BEN_ADDR_4.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_5_WORK ON LOC.BEN_ADDR_5 = BEN_ADDR_5_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_5 ON LOC.BEN_ADDR_5 = BEN_ADDR_5.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_DTLS BEN_DTLS_WORK ON LOC.AC_CLIENT_ID = BEN_DTLS_WORK.AC_CLIENT_ID_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_DTLS BEN_DTLS ON LOC.AC_CLIENT_ID = BEN_DTLS.AC_CLIENT_ID"
                strQry = strQry & " LEFT JOIN WRK_BEN_DTLS_JOINT_2 BEN_DTLS_WORK_JOINT_2 ON LOC.AC_CLIENT_ID = BEN_DTLS_WORK_JOINT_2.AC_CLIENT_ID_JOINT_2_WORK "
                ' A matching FILLER_4_WORK gives the joint-2 stamp, falling back to
                ' LOC.AC_MODIFICATION_DATE_CWL; a non-matching value gives the LOC date directly.
                ' An account with no joint-2 row has a null filler, so it too uses the LOC
                ' modification date.
                strQry = strQry & " WHERE ( DECODE(BEN_DTLS_WORK_JOINT_2.FILLER_4_WORK,TO_CHAR(""1""),NVL(BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK,LOC.AC_MODIFICATION_DATE_CWL),LOC.AC_MODIFICATION_DATE_CWL ) )"
                If p_EntireDate = 0 Then
                    If p_modified = 1 Then
                        strQry = strQry & ">"
                        strQry = strQry & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & "and" & " " & "( DECODE(BEN_DTLS_WORK_JOINT_2.FILLER_4_WORK,TO_CHAR(""1""),NVL(BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK,LOC.AC_MODIFICATION_DATE_CWL),LOC.AC_MODIFICATION_DATE_CWL ) )"
                        strQry = strQry & "<=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    Else
                        strQry = strQry & ">"
                        strQry = strQry & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & "and" & " " & "( DECODE(BEN_DTLS_WORK_JOINT_2.FILLER_4_WORK,TO_CHAR(""1""),NVL(BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK,LOC.AC_MODIFICATION_DATE_CWL),LOC.AC_MODIFICATION_DATE_CWL ) )"
                        strQry = strQry & "<=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    End If
                End If
            ' Layout 8 differs from layout 7 in its address columns, which fall back to master
            ' addresses, and in taking every communication line from address 1 with no mode
            ' switch. Its change date is chosen by the joint-2 FILLER_22_WORK value.
            Case 8 '''For exiting JOINT holder2 info 'for KSIN Changes
                strQry = ""
                strQry = strQry & " Select Distinct    "
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK as ""ACTIVITY DATE"" ,   "
                strQry = strQry & " LOC.ACCOUNT_HOLDERS_CONCAT_CWL As ""CDSL APPLICATION ID"",   "
                strQry = strQry & " LOC.TERMINAL_NODE_CODE As ""CDSL TERMINAL BRANCH ID"", "
                strQry = strQry & " LOC.AC_DEMAT_DATE As ""AC OPEN DATE"",   "
                strQry = strQry & " LOC.AC_EXECUTION_DATE As ""EXECUTION DATE"",   "
                strQry = strQry & " LOC.AC_CLOSURE_DATE As ""AC CLOSE DATE"",   "
                strQry = strQry & " LOC.DPID As ""NSDL TERMINAL BRANCH ID"",   "
                strQry = strQry & " LOC.BENEFICIARY_CODE as ""ANNUAL INCOME"","
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.OCCUPATION_JOINT_2_WORK as ""OCCUPATION"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.STATUS_JOINT_2_WORK AS ""STATUS"","
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.TITLE_JOINT_2_WORK as ""CLIENT NAME 1"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.FIRST_HOLDER_NAME_JOINT_2_W as ""CLIENT NAME 2"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.FIRST_HOLDER_MID_NM_JOINT_2_W as ""CLIENT NAME 3"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.FIRST_HOLDER_LAST_NM_JOINT_2_W as ""CLIENT NAME 4"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),LOC.BENEFICIARY_CODE,TO_CHAR(0)) as ""AC NO"","
                strQry = strQry & " /*BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK as ""LAST UPDATE DATE"",   "
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK as ""LAST UPDATE TIME"" , */"
                strQry = strQry & "  NVL(BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK,SYSDATE) as ""LAST UPDATE DATE"","
                strQry = strQry & " NVL(BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK,SYSDATE) as ""LAST UPDATE TIME"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_13_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_13_WORK) as ""CKYC NUMBER"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""), BEN_DTLS_WORK_JOINT_2.FILLER_1_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_1_WORK) as ""CSDL CONSENT"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_2_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_2_WORK) as ""DPM CODE"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_3_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_3_WORK) as ""DEFAULT SETT NO"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_4_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_4_WORK) as ""IDENTIFICATION TYPE 1"",  "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_5_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_5_WORK) as ""IDENTIFICATION VALUE 1"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_8_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_8_WORK) as ""IDENTIFICATION TYPE 2"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_9_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_9_WORK) as ""IDENTIFICATION VALUE 2"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_12_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_12_WORK) as ""IDENTIFICATION TYPE 3"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_13_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_13_WORK) as ""CKYC NUMBER"","
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_16_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_16_WORK) as ""IDENTIFICATION TYPE 4"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),BEN_DTLS_WORK_JOINT_2.FILLER_17_J_WORK,BEN_DTLS_WORK_JOINT_2.FILLER_17_WORK) as ""CKYC NBR 2"","
                ' This fallback tests the join key, not the field: if a work address row exists,
                ' all its fields are used, even null ones; only when no work row matched does the
                ' master address supply them. Layouts 1, 2 and 10 instead test each field on its
                ' own.
                strQry = strQry & " CASE WHEN BEN_ADDR_3_WORK.ADDR_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_3.CATEGORY_CODE)  ELSE TO_CHAR(BEN_ADDR_3_WORK.CATEGORY_CODE_WORK)  END as ""ADDRESS TYPE CODE 3"",   "
                strQry = strQry & " CASE WHEN BEN_ADDR_3_WORK.ADDR_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_3.PIN_CODE)  ELSE TO_CHAR(BEN_ADDR_3_WORK.PIN_CODE_WORK)  END as ""PIN CODE (PERMANENT 1"",   "
                strQry = strQry & " CASE WHEN BEN_ADDR_4_WORK.ADDR_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_4.CATEGORY_CODE)  ELSE TO_CHAR(BEN_ADDR_4_WORK.CATEGORY_CODE_WORK)  END as ""ADDRESS TYPE CODE 4"",   "
                strQry = strQry & " CASE WHEN BEN_ADDR_4_WORK.ADDR_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_4.PIN_CODE)  ELSE TO_CHAR(BEN_ADDR_4_WORK.PIN_CODE_WORK)  END as ""PIN CODE (PERMANENT 2"",   "
                strQry = strQry & " CASE WHEN BEN_ADDR_5_WORK.ADDR_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_5.CATEGORY_CODE)  ELSE TO_CHAR(BEN_ADDR_5_WORK.CATEGORY_CODE_WORK)  END as ""ADDRESS TYPE CODE 5"",   "
                strQry = strQry & " CASE WHEN BEN_ADDR_5_WORK.ADDR_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_5.PIN_CODE)  ELSE TO_CHAR(BEN_ADDR_5_WORK.PIN_CODE_WORK)  END as ""PIN CODE (PERMANENT 3"",   "
                ' Communication lines come from address 1, preferring the work row whenever one
                ' matched. Other layouts that show these lines use address 2, or switch on the
                ' mode.
                strQry = strQry & " CASE WHEN BEN_ADDR_1_WORK.ADDR_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_1.LINE1)  ELSE TO_CHAR(BEN_ADDR_1_WORK.LINE1_WORK)  END as ""BLANK"",   "
                strQry = strQry & " CASE WHEN BEN_ADDR_1_WORK.ADDR_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_1.LINE2)  ELSE TO_CHAR(BEN_ADDR_1_WORK.LINE2_WORK)  END as ""1ST ADDRESS LINE 3"",   "
                strQry = strQry & " CASE WHEN BEN_ADDR_1_WORK.ADDR_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_1.LINE3)  ELSE TO_CHAR(BEN_ADDR_1_WORK.LINE3_WORK)  END as ""1ST ADDRESS LINE 2"",   "
                strQry = strQry & " CASE WHEN BEN_ADDR_1_WORK.ADDR_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_1.LINE4)  ELSE TO_CHAR(BEN_ADDR_1_WORK.LINE4_WORK)  END as ""1ST ADDRESS LINE 1"",   "
                strQry = strQry & " CASE WHEN BEN_ADDR_1_WORK.ADDR_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_1.LINE5)  ELSE TO_CHAR(BEN_ADDR_1_WORK.LINE5_WORK)  END as ""1ST CITY"",   "
                strQry = strQry & " CASE WHEN BEN_ADDR_1_WORK.ADDR_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_1.LINE6)  ELSE TO_CHAR(BEN_ADDR_1_WORK.LINE6_WORK)  END as ""1ST PINCODE"",   "
                strQry = strQry & " CASE WHEN BEN_ADDR_1_WORK.ADDR_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_1.LINE7)  ELSE TO_CHAR(BEN_ADDR_1_WORK.LINE7_WORK)  END as ""BLANK"",   "
                strQry = strQry & " CASE WHEN BEN_ADDR_1_WORK.ADDR_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_1.LINE8)  ELSE TO_CHAR(BEN_ADDR_1_WORK.LINE8_WORK)  END as ""PIN CODE (COMMUNICATION)"",   "
                strQry = strQry & " CASE WHEN BEN_ADDR_1_WORK.ADDR_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_1.LINE10)  ELSE TO_CHAR(BEN_ADDR_1_WORK.LINE10_WORK)  END as ""PHONE NUMBER"",   "
                strQry = strQry & " CASE WHEN BEN_ADDR_1_WORK.ADDR_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_1.LINE11)  ELSE TO_CHAR(BEN_ADDR_1_WORK.LINE11_WORK)  END as ""EMAIL ID"","
                strQry = strQry & " BEN_DTLS_WORK_JOINT_2.FIRST_HOLDER_PAN_JOINT_2_W as ""PAN NO"""
                strQry = strQry & " From MST_BEN_DTLS LOC"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_3_WORK ON LOC.BEN_ADDR_3 = BEN_ADDR_3_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_3 ON LOC.BEN_ADDR_3 = BEN_ADDR_3.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_2_WORK ON LOC.BEN_ADDR_2 = BEN_ADDR_2_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_2 ON LOC.BEN_ADDR_2 = BEN_ADDR_2.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_1_WORK ON LOC.BEN_ADDR_1 = BEN_ADDR_1_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_1 ON LOC.BEN_ADDR_1 = BEN_ADDR_1.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_4_WORK ON LOC.BEN_ADDR_4 = BEN_ADDR_4_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_4 ON LOC.BEN_ADDR_4 = BEN_ADDR_4.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_5_WORK ON LOC.BEN_ADDR_5 = BEN_ADDR_5_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_5 ON LOC.BEN_ADDR_5 = BEN_ADDR_5.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_DTLS BEN_DTLS_WORK ON LOC.AC_CLIENT_ID = BEN_DTLS_WORK.AC_CLIENT_ID_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_DTLS BEN_DTLS ON LOC.AC_CLIENT_ID = BEN_DTLS.AC_CLIENT_ID"
                strQry = strQry & " LEFT JOIN WRK_BEN_DTLS_JOINT_2 BEN_DTLS_WORK_JOINT_2 ON LOC.AC_CLIENT_ID = BEN_DTLS_WORK_JOINT_2.AC_CLIENT_ID_JOINT_2_WORK "
                ' Opens the WHERE; the expression below is closed with two brackets, one for the
                ' DECODE and one for this opening bracket.
                strQry = strQry & " WHERE ( "
                ' A matching FILLER_22_WORK on the joint-2 row gives its stamp, with no NVL, so a
                ' null stamp fails the window. Anything else gives LOC.AC_MODIFICATION_DATE_CWL.
                strQry = strQry & " DECODE(BEN_DTLS_WORK_JOINT_2.FILLER_22_WORK,TO_CHAR(""2""),BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK,LOC.AC_MODIFICATION_DATE_CWL )  ) "
                If p_EntireDate = 0 Then
                    If p_modified = 1 Then
                        strQry = strQry & ">"
                        strQry = strQry & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        ' The "and" is appended without spaces: the text before it ends in a
                        ' closing bracket and the text after begins with a space, so the SQL still
                        ' reads it as a separate word.
                        strQry = strQry & "and"
                        strQry = strQry & " ( DECODE(BEN_DTLS_WORK_JOINT_2.FILLER_22_WORK,TO_CHAR(""2""),BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK,LOC.AC_MODIFICATION_DATE_CWL )  )"
                        strQry = strQry & "<=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    Else
                        strQry = strQry & ">"
                        strQry = strQry & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & "and"
                        strQry = strQry & " ( DECODE(BEN_DTLS_WORK_JOINT_2.FILLER_22_WORK,TO_CHAR(""2""),BEN_DTLS_WORK_JOINT_2.LASTUPDATEDT_JOINT_2_WORK,LOC.AC_MODIFICATION_DATE_CWL )  )"
                        strQry = strQry & "<=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    End If
                End If
            ' Layout 9 works on the main work and master detail rows, with no joint or address-1
            ' join. It keeps only accounts whose work row has FILLER_22_WORK = '1'. Values come
            ' from the work row unless a work value equals the marker in its Decode, in which case
            ' the master value is used. It is the only layout whose text depends on p_modified.
            Case 9 ''''for KSCIN DIDN HAN
                strQry = ""
                strQry = strQry & " Select Distinct   "
                ' The work stamp itself, with no fallback. It can still be null when p_modified is
                ' not 1, since only that setting adds the non-null test.
                strQry = strQry & " BEN_DTLS_WORK.LASTUPDATEDT_WORK as ""ACTIVITY DATE"",   "
                strQry = strQry & " LOC.ACCOUNT_HOLDERS_CONCAT_CWL As ""CDSL APPLICATION ID"",   "
                strQry = strQry & " LOC.TERMINAL_NODE_CODE As ""CDSL TERMINAL BRANCH ID"", "
                strQry = strQry & " LOC.AC_DEMAT_DATE As ""AC OPEN DATE"",   "
                strQry = strQry & " LOC.AC_EXECUTION_DATE As ""EXECUTION DATE"",   "
                strQry = strQry & " LOC.AC_CLOSURE_DATE As ""AC CLOSE DATE"",   "
                strQry = strQry & " LOC.DPID As ""NSDL TERMINAL BRANCH ID"",   "
                strQry = strQry & " LOC.BENEFICIARY_CODE as ""ANNUAL INCOME"","
                ' When OCCUPATION_WORK equals 1, the master OCCUPATION is returned, otherwise the
                ' work value. For example, work 1 with master 4 gives 4, and work 3 gives 3. A
                ' null work value matches nothing and stays null. STATUS on the next line follows
                ' the same rule.
                strQry = strQry & " Decode(BEN_DTLS_WORK.OCCUPATION_WORK,1,BEN_DTLS.OCCUPATION,BEN_DTLS_WORK.OCCUPATION_WORK) as ""OCCUPATION"",   "
                strQry = strQry & " Decode(BEN_DTLS_WORK.STATUS_WORK,1,BEN_DTLS.STATUS,BEN_DTLS_WORK.STATUS_WORK) AS ""STATUS"","
                ' Names use the null-based work-over-master fallback of layout 1, not the marker
                ' Decode used for occupation, status and fillers.
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.TITLE_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.TITLE)  ELSE TO_CHAR(BEN_DTLS_WORK.TITLE_WORK)  END as ""CLIENT NAME 1"",   "
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.HOLDER_NAME_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.HOLDER_NAME)  ELSE TO_CHAR(BEN_DTLS_WORK.HOLDER_NAME_WORK)  END as ""CLIENT NAME 2"",   "
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.HOLDER_MID_NAME_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.HOLDER_MID_NAME)  ELSE TO_CHAR(BEN_DTLS_WORK.HOLDER_MID_NAME_WORK)  END as ""CLIENT NAME 3"",   "
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.HOLDER_LAST_NAME_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.HOLDER_LAST_NAME)  ELSE TO_CHAR(BEN_DTLS_WORK.HOLDER_LAST_NAME_WORK)  END as ""CLIENT NAME 4"",   "
                ' Uses the main work row's mode: a match gives the beneficiary code, anything else
                ' gives '0'.
                strQry = strQry & " DECODE(BEN_DTLS_WORK.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),LOC.BENEFICIARY_CODE,TO_CHAR(0)) as ""AC NO"","
                strQry = strQry & " /*BEN_DTLS_WORK.LASTUPDATEDT_WORK as ""LAST UPDATE DATE"",   "
                strQry = strQry & " BEN_DTLS_WORK.LASTUPDATETM_WORK as ""LAST UPDATE TIME"" , */"
                ' The NVL keeps SYSDATE for a null stamp, which can only happen when p_modified is
                ' not 1.
                strQry = strQry & "  NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,SYSDATE) as ""LAST UPDATE DATE"","
                strQry = strQry & " NVL(BEN_DTLS_WORK.LASTUPDATETM_WORK,SYSDATE) as ""LAST UPDATE TIME"","
                ' Each filler takes the work value unless it equals the TO_CHAR("0") operand, in
                ' which case the master filler is returned. A null work filler matches nothing and
                ' comes out null, with no master fallback.
                strQry = strQry & " Decode(BEN_DTLS_WORK.FILLER_13_WORK,TO_CHAR(""0""),BEN_DTLS.FILLER_13,BEN_DTLS_WORK.FILLER_13_WORK) as ""CKYC NUMBER"","
                strQry = strQry & " Decode(BEN_DTLS_WORK.FILLER_1_WORK,TO_CHAR(""0""),BEN_DTLS.FILLER_1,BEN_DTLS_WORK.FILLER_1_WORK) as ""CSDL CONSENT"",   "
                strQry = strQry & " Decode(BEN_DTLS_WORK.FILLER_2_WORK,TO_CHAR(""0""),BEN_DTLS.FILLER_2,BEN_DTLS_WORK.FILLER_2_WORK)  as ""DPM CODE"",   "
                strQry = strQry & " Decode(BEN_DTLS_WORK.FILLER_3_WORK,TO_CHAR(""0""),BEN_DTLS.FILLER_3,BEN_DTLS_WORK.FILLER_3_WORK) as ""DEFAULT SETT NO"","
                strQry = strQry & " Decode(BEN_DTLS_WORK.FILLER_4_WORK,TO_CHAR(""0""),BEN_DTLS.FILLER_4,BEN_DTLS_WORK.FILLER_4_WORK) as ""IDENTIFICATION TYPE 1"",  "
                strQry = strQry & " Decode(BEN_DTLS_WORK.FILLER_5_WORK,TO_CHAR(""0""),BEN_DTLS.FILLER_5,BEN_DTLS_WORK.FILLER_5_WORK) as ""IDENTIFICATION VALUE 1"",   "
                strQry = strQry & " Decode(BEN_DTLS_WORK.FILLER_8_WORK,TO_CHAR(""0""), BEN_DTLS.FILLER_8,BEN_DTLS_WORK.FILLER_8_WORK) as ""IDENTIFICATION TYPE 2"","
                strQry = strQry & " Decode(BEN_DTLS_WORK.FILLER_9_WORK,TO_CHAR(""0""), BEN_DTLS.FILLER_9,BEN_DTLS_WORK.FILLER_9_WORK) as ""IDENTIFICATION VALUE 2"","
                strQry = strQry & " Decode(BEN_DTLS_WORK.FILLER_12_WORK,TO_CHAR(""0""), BEN_DTLS.FILLER_12 ,BEN_DTLS_WORK.FILLER_12_WORK) as ""IDENTIFICATION TYPE 3"","
                strQry = strQry & " Decode(BEN_DTLS_WORK.FILLER_13_WORK,TO_CHAR(""0""),BEN_DTLS.FILLER_13 ,BEN_DTLS_WORK.FILLER_13_WORK) as ""CKYC NUMBER"","
                strQry = strQry & " Decode(BEN_DTLS_WORK.FILLER_16_WORK,TO_CHAR(""0""), BEN_DTLS.FILLER_16 ,BEN_DTLS_WORK.FILLER_16_WORK) as ""IDENTIFICATION TYPE 4"",  "
                strQry = strQry & " Decode(BEN_DTLS_WORK.FILLER_17_WORK,TO_CHAR(""0""), BEN_DTLS.FILLER_17 ,BEN_DTLS_WORK.FILLER_17_WORK) as ""CKYC NBR 2"","
                ' Address 3 to 5 codes come from work rows only, so they are null when the address
                ' has no work row.
                strQry = strQry & " BEN_ADDR_3_WORK.CATEGORY_CODE_WORK as ""ADDRESS TYPE CODE 3"","
                strQry = strQry & " BEN_ADDR_3_WORK.PIN_CODE_WORK as ""PIN CODE (PERMANENT 1"",  "
                strQry = strQry & " BEN_ADDR_4_WORK.CATEGORY_CODE_WORK as ""ADDRESS TYPE CODE 4"",  "
                strQry = strQry & " BEN_ADDR_4_WORK.PIN_CODE_WORK as ""PIN CODE (PERMANENT 2"",  "
                strQry = strQry & " BEN_ADDR_5_WORK.CATEGORY_CODE_WORK as ""ADDRESS TYPE CODE 5"",  "
                strQry = strQry & " BEN_ADDR_5_WORK.PIN_CODE_WORK as ""PIN CODE (PERMANENT 3"",  "
                ' Each address-2 line follows the filler rule: a work line equal to the
                ' TO_CHAR("0") operand is replaced by the master line, and any other work value,
                ' null included, is kept.
                strQry = strQry & " Decode(BEN_ADDR_2_WORK.LINE1_WORK,TO_CHAR(""0""),BEN_ADDR_2.LINE1,BEN_ADDR_2_WORK.LINE1_WORK)  as ""BLANK"",   "
                strQry = strQry & " Decode(BEN_ADDR_2_WORK.LINE2_WORK,TO_CHAR(""0""),BEN_ADDR_2.LINE2,BEN_ADDR_2_WORK.LINE2_WORK) as ""1ST ADDRESS LINE 3"",   "
                strQry = strQry & " Decode(BEN_ADDR_2_WORK.LINE3_WORK,TO_CHAR(""0""),BEN_ADDR_2.LINE3,BEN_ADDR_2_WORK.LINE3_WORK) as ""1ST ADDRESS LINE 2"",   "
                strQry = strQry & " Decode(BEN_ADDR_2_WORK.LINE4_WORK,TO_CHAR(""0""),BEN_ADDR_2.LINE4,BEN_ADDR_2_WORK.LINE4_WORK) as ""1ST ADDRESS LINE 1"",   "
                strQry = strQry & " Decode(BEN_ADDR_2_WORK.LINE5_WORK,TO_CHAR(""0""),BEN_ADDR_2.LINE5,BEN_ADDR_2_WORK.LINE5_WORK) as ""1ST CITY"",   "
                strQry = strQry & " Decode(BEN_ADDR_2_WORK.LINE6_WORK,TO_CHAR(""0""),BEN_ADDR_2.LINE6,BEN_ADDR_2_WORK.LINE6_WORK) as ""1ST PINCODE"",  "
                strQry = strQry & " Decode(BEN_ADDR_2_WORK.LINE7_WORK,TO_CHAR(""0""),BEN_ADDR_2.LINE7,BEN_ADDR_2_WORK.LINE7_WORK) as ""BLANK"",   "
                strQry = strQry & " Decode(BEN_ADDR_2_WORK.LINE8_WORK,TO_CHAR(""0""),BEN_ADDR_2.LINE8,BEN_ADDR_2_WORK.LINE8_WORK) as ""PIN CODE (COMMUNICATION)"",   "
                strQry = strQry & " Decode(BEN_ADDR_2_WORK.LINE10_WORK,TO_CHAR(""0""),BEN_ADDR_2.LINE10,BEN_ADDR_2_WORK.LINE10_WORK) as ""PHONE NUMBER"",   "
                strQry = strQry & " Decode(BEN_ADDR_2_WORK.LINE11_WORK,TO_CHAR(""0""),BEN_ADDR_2.LINE11,BEN_ADDR_2_WORK.LINE11_WORK) as ""EMAIL ID"","
                ' REGEXP_SUBSTR returns the fifth run of non-comma characters in the work row's
                ' concat field. Empty fields are skipped, because each match needs at least one
                ' character. For example, a,b,c,d,e,f gives e, and a,,b,c,d,e also gives e. With
                ' fewer than five runs, the result is null.
                strQry = strQry & "REGEXP_SUBSTR(BEN_DTLS_WORK.ACCOUNT_HOLDERS_CONCAT_CWL, '[^,]+', 1, 5) as ""PAN NO"""
                strQry = strQry & " From MST_BEN_DTLS LOC"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_3_WORK ON LOC.BEN_ADDR_3 = BEN_ADDR_3_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_3 ON LOC.BEN_ADDR_3 = BEN_ADDR_3.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_2_WORK ON LOC.BEN_ADDR_2 = BEN_ADDR_2_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_2 ON LOC.BEN_ADDR_2 = BEN_ADDR_2.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_4_WORK ON LOC.BEN_ADDR_4 = BEN_ADDR_4_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_4 ON LOC.BEN_ADDR_4 = BEN_ADDR_4.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_5_WORK ON LOC.BEN_ADDR_5 = BEN_ADDR_5_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_5 ON LOC.BEN_ADDR_5 = BEN_ADDR_5.ADDR_CODE"
                ' The joins end with the detail pair; address 1 and the joint tables are not
                ' joined in layouts 9 to 12.
                strQry = strQry & " LEFT JOIN WRK_BEN_DTLS BEN_DTLS_WORK ON LOC.AC_CLIENT_ID = BEN_DTLS_WORK.AC_CLIENT_ID_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_DTLS BEN_DTLS ON LOC.AC_CLIENT_ID = BEN_DTLS.AC_CLIENT_ID"
                strQry = strQry & " WHERE  "
                ' The quotes here are single, so the SQL compares against the text 1. Because the
                ' work row is LEFT joined, an account without one has a null FILLER_22_WORK, fails
                ' the comparison and is dropped, so this layout only ever returns accounts that
                ' have a work row.
                strQry = strQry & "( " & "BEN_DTLS_WORK.FILLER_22_WORK=" & "'" & "1" & "'" & " "
                ' This test sits inside the bracket with the FILLER_22 filter, so it applies even
                ' when p_EntireDate turns the window off.
                If p_modified = 1 Then
                    strQry = strQry & "and" & " " & "BEN_DTLS_WORK.LASTUPDATEDT_WORK is not null"
                End If
                ' After this bracket the WHERE is a complete condition. The catch-all step after
                ' the Select is limited to layouts 1 to 8, so nothing further is added when the
                ' window is off.
                strQry = strQry & ")"
                If p_EntireDate = 0 Then
                    If p_modified = 1 Then
                        ' Because p_modified = 1 already requires a non-null stamp, NVL never
                        ' substitutes SYSDATE here. The window runs from after p_FromDate up to
                        ' midnight of p_ToDate, inclusive.
                        strQry = strQry & "and" & " " & "NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,SYSDATE)>"
                        strQry = strQry & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & "and" & " " & "NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,SYSDATE)<=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    Else
                        ' Without p_modified = 1, the upper bound is strict and a null stamp
                        ' counts as the current time. For example, with p_FromDate yesterday and
                        ' p_ToDate tomorrow, an account whose work stamp is null passes, since now
                        ' lies between the two; with p_ToDate today it fails.
                        strQry = strQry & "and" & " " & "NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,SYSDATE)>" & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & "and" & " " & "NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,SYSDATE)<" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    End If
                End If
            ' Layout 10 has layout 9's joins and FILLER_22_WORK filter but reverses the
            ' preference: master values win unless the master value equals the marker, in which
            ' case the work value is used. Both p_modified branches emit the same window, which is
            ' exclusive at both ends.
            Case 10
                strQry = ""
                strQry = strQry & " Select Distinct"
                strQry = strQry & " BEN_DTLS_WORK.LASTUPDATEDT_WORK as ""ACTIVITY DATE"",   "
                strQry = strQry & " LOC.ACCOUNT_HOLDERS_CONCAT_CWL As ""CDSL APPLICATION ID"",  "
                strQry = strQry & " LOC.TERMINAL_NODE_CODE As ""CDSL TERMINAL BRANCH ID"", "
                strQry = strQry & " LOC.AC_DEMAT_DATE As ""AC OPEN DATE"",   "
                strQry = strQry & " LOC.AC_EXECUTION_DATE As ""EXECUTION DATE"",   "
                strQry = strQry & " LOC.AC_CLOSURE_DATE As ""AC CLOSE DATE"",   "
                strQry = strQry & " LOC.DPID As ""NSDL TERMINAL BRANCH ID"",   "
                strQry = strQry & " LOC.BENEFICIARY_CODE as ""ANNUAL INCOME"","
                ' When the master OCCUPATION equals 1, the work value is returned, otherwise the
                ' master value. For example, master 1 with work 3 gives 3, and master 4 gives 4
                ' whatever the work row holds. STATUS below follows the same rule.
                strQry = strQry & " Decode(BEN_DTLS.OCCUPATION,1,BEN_DTLS_WORK.OCCUPATION_WORK,BEN_DTLS.OCCUPATION) as ""OCCUPATION"",  "
                strQry = strQry & " Decode(BEN_DTLS.STATUS,1,BEN_DTLS_WORK.STATUS_WORK,BEN_DTLS.STATUS) AS ""STATUS"","
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.TITLE_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.TITLE)  ELSE TO_CHAR(BEN_DTLS_WORK.TITLE_WORK)  END as ""CLIENT NAME 1"",   "
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.HOLDER_NAME_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.HOLDER_NAME)  ELSE TO_CHAR(BEN_DTLS_WORK.HOLDER_NAME_WORK)  END as ""CLIENT NAME 2"",   "
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.HOLDER_MID_NAME_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.HOLDER_MID_NAME)  ELSE TO_CHAR(BEN_DTLS_WORK.HOLDER_MID_NAME_WORK)  END as ""CLIENT NAME 3"",  "
                strQry = strQry & " CASE WHEN BEN_DTLS_WORK.HOLDER_LAST_NAME_WORK IS NULL  THEN TO_CHAR(BEN_DTLS.HOLDER_LAST_NAME)  ELSE TO_CHAR(BEN_DTLS_WORK.HOLDER_LAST_NAME_WORK)  END as ""CLIENT NAME 4"",   "
                strQry = strQry & " DECODE(BEN_DTLS_WORK.AC_OPERATION_MODE_WORK,TO_CHAR(""H""),LOC.BENEFICIARY_CODE,TO_CHAR(0)) as ""AC NO"","
                strQry = strQry & " /*BEN_DTLS_WORK.LASTUPDATEDT_WORK as ""LAST UPDATE DATE"",   "
                strQry = strQry & " BEN_DTLS_WORK.LASTUPDATEDT_WORK as ""LAST UPDATE TIME"" , */"
                ' Both LAST UPDATE columns come from LASTUPDATEDT_WORK, so TIME repeats DATE, with
                ' SYSDATE when the stamp is null.
                strQry = strQry & "  NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,SYSDATE) as ""LAST UPDATE DATE"","
                strQry = strQry & " NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,SYSDATE) as ""LAST UPDATE TIME"","
                ' Each filler keeps the master value unless it equals the TO_CHAR("0") operand, in
                ' which case the work filler is returned. A null master filler stays null.
                strQry = strQry & " Decode(BEN_DTLS.FILLER_13,TO_CHAR(""0""),BEN_DTLS_WORK.FILLER_13_WORK,BEN_DTLS.FILLER_13) as ""CKYC NUMBER"","
                strQry = strQry & " Decode(BEN_DTLS.FILLER_1,TO_CHAR(""0""), BEN_DTLS_WORK.FILLER_1_WORK,BEN_DTLS.FILLER_1) as ""CSDL CONSENT"",   "
                strQry = strQry & " Decode(BEN_DTLS.FILLER_2,TO_CHAR(""0""),BEN_DTLS_WORK.FILLER_2_WORK,BEN_DTLS.FILLER_2) as ""DPM CODE"",  "
                strQry = strQry & " Decode(BEN_DTLS.FILLER_3,TO_CHAR(""0""),BEN_DTLS_WORK.FILLER_3_WORK,BEN_DTLS.FILLER_3) as ""DEFAULT SETT NO"","
                strQry = strQry & " Decode(BEN_DTLS.FILLER_4,TO_CHAR(""0""),BEN_DTLS_WORK.FILLER_4_WORK,BEN_DTLS.FILLER_4) as ""IDENTIFICATION TYPE 1"",   "
                strQry = strQry & " Decode(BEN_DTLS.FILLER_5,TO_CHAR(""0""),BEN_DTLS_WORK.FILLER_5_WORK,BEN_DTLS.FILLER_5) as ""IDENTIFICATION VALUE 1"",   "
                strQry = strQry & " Decode(BEN_DTLS.FILLER_8,TO_CHAR(""0""),BEN_DTLS_WORK.FILLER_8_WORK,BEN_DTLS.FILLER_8) as ""IDENTIFICATION TYPE 2"","
                strQry = strQry & " Decode(BEN_DTLS.FILLER_9,TO_CHAR(""0""),BEN_DTLS_WORK.FILLER_9_WORK,BEN_DTLS.FILLER_9) as ""IDENTIFICATION VALUE 2"","
                strQry = strQry & " Decode(BEN_DTLS.FILLER_12,TO_CHAR(""0""),BEN_DTLS_WORK.FILLER_12_WORK,BEN_DTLS.FILLER_12) as ""IDENTIFICATION TYPE 3"","
                strQry = strQry & " Decode(BEN_DTLS.FILLER_13,TO_CHAR(""0""),BEN_DTLS_WORK.FILLER_13_WORK,BEN_DTLS.FILLER_13) as ""CKYC NUMBER"","
                strQry = strQry & " Decode(BEN_DTLS.FILLER_16,TO_CHAR(""0""),BEN_DTLS_WORK.FILLER_16_WORK,BEN_DTLS.FILLER_16) as ""IDENTIFICATION TYPE 4"",  "
                strQry = strQry & " Decode(BEN_DTLS.FILLER_17,TO_CHAR(""0""),BEN_DTLS_WORK.FILLER_17_WORK,BEN_DTLS.FILLER_17) as ""CKYC NBR 2"","
                ' Address 3 to 5 codes use the per-field null fallback, work over master, as in
                ' layout 1.
                strQry = strQry & " CASE WHEN BEN_ADDR_3_WORK.CATEGORY_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_3.CATEGORY_CODE)  ELSE TO_CHAR(BEN_ADDR_3_WORK.CATEGORY_CODE_WORK)  END as ""ADDRESS TYPE CODE 3"",  "
                strQry = strQry & " CASE WHEN BEN_ADDR_3_WORK.PIN_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_3.PIN_CODE)  ELSE TO_CHAR(BEN_ADDR_3_WORK.PIN_CODE_WORK)  END as ""PIN CODE (PERMANENT 1"",  "
                strQry = strQry & " CASE WHEN BEN_ADDR_4_WORK.CATEGORY_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_4.CATEGORY_CODE)  ELSE TO_CHAR(BEN_ADDR_4_WORK.CATEGORY_CODE_WORK)  END as ""ADDRESS TYPE CODE 4"","
                strQry = strQry & " CASE WHEN BEN_ADDR_4_WORK.PIN_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_4.PIN_CODE)  ELSE TO_CHAR(BEN_ADDR_4_WORK.PIN_CODE_WORK)  END as ""PIN CODE (PERMANENT 2"",  "
                strQry = strQry & " CASE WHEN BEN_ADDR_5_WORK.CATEGORY_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_5.CATEGORY_CODE)  ELSE TO_CHAR(BEN_ADDR_5_WORK.CATEGORY_CODE_WORK)  END as ""ADDRESS TYPE CODE 5"",  "
                strQry = strQry & " CASE WHEN BEN_ADDR_5_WORK.PIN_CODE_WORK IS NULL  THEN TO_CHAR(BEN_ADDR_5.PIN_CODE)  ELSE TO_CHAR(BEN_ADDR_5_WORK.PIN_CODE_WORK)  END as ""PIN CODE (PERMANENT 3"",  "
                ' TO_CHAR(0) is the text '0', so a master line holding exactly 0 is replaced by
                ' the work line, and any other master value, null included, is kept. For example,
                ' master LINE1 '0' with work LINE1 'A' gives 'A'.
                strQry = strQry & " Decode(BEN_ADDR_2.LINE1,TO_CHAR(0),BEN_ADDR_2_WORK.LINE1_WORK,BEN_ADDR_2.LINE1)  as ""BLANK"",  "
                strQry = strQry & " Decode(BEN_ADDR_2.LINE2,TO_CHAR(0),BEN_ADDR_2_WORK.LINE2_WORK,BEN_ADDR_2.LINE2)  as ""1ST ADDRESS LINE 3"",  "
                strQry = strQry & " Decode(BEN_ADDR_2.LINE3,TO_CHAR(0),BEN_ADDR_2_WORK.LINE3_WORK,BEN_ADDR_2.LINE3)  as ""1ST ADDRESS LINE 2"",  "
                strQry = strQry & " Decode(BEN_ADDR_2.LINE4,TO_CHAR(0),BEN_ADDR_2_WORK.LINE4_WORK,BEN_ADDR_2.LINE4)  as  ""1ST ADDRESS LINE 1"",  "
                strQry = strQry & " Decode(BEN_ADDR_2.LINE5,TO_CHAR(0),BEN_ADDR_2_WORK.LINE5_WORK,BEN_ADDR_2.LINE5)  as ""1ST CITY"",  "
                strQry = strQry & " Decode(BEN_ADDR_2.LINE6,TO_CHAR(0),BEN_ADDR_2_WORK.LINE6_WORK,BEN_ADDR_2.LINE6)  as ""1ST PINCODE"","
                strQry = strQry & " Decode(BEN_ADDR_2.LINE7,TO_CHAR(0),BEN_ADDR_2_WORK.LINE7_WORK,BEN_ADDR_2.LINE7)  as ""BLANK"","
                strQry = strQry & " Decode(BEN_ADDR_2.LINE8,TO_CHAR(0),BEN_ADDR_2_WORK.LINE8_WORK,BEN_ADDR_2.LINE8)  as ""PIN CODE (COMMUNICATION)"",  "
                strQry = strQry & " Decode(BEN_ADDR_2.LINE10,TO_CHAR(0),BEN_ADDR_2_WORK.LINE10_WORK,BEN_ADDR_2.LINE10)  as ""PHONE NUMBER"",  "
                strQry = strQry & " Decode(BEN_ADDR_2.LINE11,TO_CHAR(0),BEN_ADDR_2_WORK.LINE11_WORK,BEN_ADDR_2.LINE11)  as ""EMAIL ID"","
                ' Same fifth-field extraction as layout 9, from the work row's concat field.
                strQry = strQry & "REGEXP_SUBSTR(BEN_DTLS_WORK.ACCOUNT_HOLDERS_CONCAT_CWL, '[^,]+', 1, 5) as ""PAN NO"""
                strQry = strQry & " From MST_BEN_DTLS LOC"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_3_WORK ON LOC.BEN_ADDR_3 = BEN_ADDR_3_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_3 ON LOC.BEN_ADDR_3 = BEN_ADDR_3.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_2_WORK ON LOC.BEN_ADDR_2 = BEN_ADDR_2_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_2 ON LOC.BEN_ADDR_2 = BEN_ADDR_2.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_4_WORK ON LOC.BEN_ADDR_4 = BEN_ADDR_4_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_4 ON LOC.BEN_ADDR_4 = BEN_ADDR_4.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_ADDR BEN_ADDR_5_WORK ON LOC.BEN_ADDR_5 = BEN_ADDR_5_WORK.ADDR_CODE_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_ADDR BEN_ADDR_5 ON LOC.BEN_ADDR_5 = BEN_ADDR_5.ADDR_CODE"
                strQry = strQry & " LEFT JOIN WRK_BEN_DTLS BEN_DTLS_WORK ON LOC.AC_CLIENT_ID = BEN_DTLS_WORK.AC_CLIENT_ID_WORK"
                strQry = strQry & " LEFT JOIN MST_BEN_DTLS BEN_DTLS ON LOC.AC_CLIENT_ID = BEN_DTLS.AC_CLIENT_ID"
                strQry = strQry & " Where "
                ' Same FILLER_22_WORK = '1' filter as layout 9, which also drops accounts without
                ' a work row. There is no p_modified test.
                strQry = strQry & "( " & "BEN_DTLS_WORK.FILLER_22_WORK=" & "'" & "1" & "'" & " "
                strQry = strQry & ")"
                If p_EntireDate = 0 Then
                    If p_modified = 1 Then
                        ' Both bounds are strict: the change must be after midnight of p_FromDate
                        ' and before midnight of p_ToDate. A null stamp counts as the current
                        ' time, as in layout 9's other branch.
                        strQry = strQry & "and" & " " & "NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,SYSDATE)>" & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & "and" & " " & "NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,SYSDATE)<" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    Else
                        strQry = strQry & "and" & " " & "NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,SYSDATE)>" & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & "and" & " " & "NVL(BEN_DTLS_WORK.LASTUPDATEDT_WORK,SYSDATE)<" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    End If
                End If
            ' Layout 11 reads holder and address values from master rows only, through the aliases
            ' Ben and ADD2 to ADD5, and keeps accounts whose beneficiary code equals '1'. It
            ' returns one column fewer than layouts 1 to 10, having no CKYC NBR 2, and two labels
            ' differ: PIN CODE (PERMANENT 1) gains a closing bracket and PIN CODE (COMMUNICATION
            ' loses one.
            Case 11
                strQry = ""
                ' ACTIVITY DATE is the work row's LASTTXNDT_WORK, null when the account has no
                ' work row.
                strQry = strQry & "SELECT DISTINCT BEN_DTLS_WORK.LASTTXNDT_WORK AS ""ACTIVITY DATE"", "
                strQry = strQry & "Loc.ACCOUNT_HOLDERS_CONCAT_CWL AS ""CDSL APPLICATION ID"", "
                strQry = strQry & "Loc.TERMINAL_NODE_CODE As ""CDSL TERMINAL BRANCH ID"", "
                strQry = strQry & "Loc.AC_DEMAT_DATE AS ""AC OPEN DATE"", "
                strQry = strQry & "Loc.AC_EXECUTION_DATE AS ""EXECUTION DATE"", "
                strQry = strQry & "Loc.AC_CLOSURE_DATE AS ""AC CLOSE DATE"", "
                strQry = strQry & "Loc.DPID AS ""NSDL TERMINAL BRANCH ID"", "
                strQry = strQry & "Loc.BENEFICIARY_CODE AS ""ANNUAL INCOME"","
                ' Occupation and status come straight from the master self-join, with no
                ' work-table comparison.
                strQry = strQry & "Ben.OCCUPATION AS ""OCCUPATION"", "
                strQry = strQry & "Ben.STATUS AS ""STATUS"", "
                strQry = strQry & "CASE WHEN Ben.TITLE IS NULL THEN TO_CHAR('') ELSE Ben.TITLE END AS ""CLIENT NAME 1"", "
                strQry = strQry & "CASE WHEN Ben.HOLDER_NAME IS NULL THEN TO_CHAR('') ELSE Ben.HOLDER_NAME END AS ""CLIENT NAME 2"", "
                strQry = strQry & "CASE WHEN Ben.HOLDER_MID_NAME IS NULL THEN TO_CHAR('') ELSE Ben.HOLDER_MID_NAME END AS ""CLIENT NAME 3"", "
                strQry = strQry & "CASE WHEN Ben.HOLDER_LAST_NAME IS NULL THEN TO_CHAR('') ELSE Ben.HOLDER_LAST_NAME END AS ""CLIENT NAME 4"", "
                ' Rows survive the WHERE only when LOC.BENEFICIARY_CODE equals '1', so this column
                ' and ANNUAL INCOME carry the value that matched '1' on every returned row.
                strQry = strQry & "Loc.BENEFICIARY_CODE AS ""AC NO"", "
                ' The last-update columns come from LOC's own stamps, with no SYSDATE substitute,
                ' unlike layouts 1 to 10.
                strQry = strQry & "Loc.LASTUPDATEDT AS ""LAST UPDATE DATE"", "
                strQry = strQry & "Loc.LASTUPDATETM AS ""LAST UPDATE TIME"", "
                strQry = strQry & "CASE WHEN Ben.FILLER_13 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_13 END AS ""CKYC NUMBER"","
                strQry = strQry & "CASE WHEN Ben.FILLER_1 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_1 END AS ""CSDL CONSENT"", "
                strQry = strQry & "CASE WHEN Ben.FILLER_2 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_2 END AS ""DPM CODE"", "
                strQry = strQry & "CASE WHEN Ben.FILLER_3 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_3 END AS ""DEFAULT SETT NO"", "
                strQry = strQry & "CASE WHEN Ben.FILLER_4 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_4 END AS ""IDENTIFICATION TYPE 1"", "
                strQry = strQry & "CASE WHEN Ben.FILLER_5 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_5 END AS ""IDENTIFICATION VALUE 1"", "
                strQry = strQry & "CASE WHEN Ben.FILLER_8 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_8 END AS ""IDENTIFICATION TYPE 2"","
                strQry = strQry & "CASE WHEN Ben.FILLER_9 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_9 END AS ""IDENTIFICATION VALUE 2"", "
                strQry = strQry & "CASE WHEN Ben.FILLER_12 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_12 END AS ""IDENTIFICATION TYPE 3"", "
                strQry = strQry & "CASE WHEN Ben.FILLER_13 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_13 END AS ""CKYC NUMBER"", "
                strQry = strQry & "CASE WHEN Ben.FILLER_16 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_16 END AS ""IDENTIFICATION TYPE 4"", "
                ' Address codes and lines come from the master address rows only. The label on the
                ' next column gains a closing bracket compared with layouts 1 to 10.
                strQry = strQry & "CASE WHEN ADD3.CATEGORY_CODE IS NULL THEN TO_CHAR('') ELSE ADD3.CATEGORY_CODE END AS ""ADDRESS TYPE CODE 3"", "
                strQry = strQry & "CASE WHEN ADD3.PIN_CODE IS NULL THEN TO_CHAR('') ELSE ADD3.PIN_CODE END AS ""PIN CODE (PERMANENT 1)"", "
                strQry = strQry & "CASE WHEN ADD4.CATEGORY_CODE IS NULL THEN TO_CHAR('') ELSE ADD4.CATEGORY_CODE END AS ""ADDRESS TYPE CODE 4"", "
                strQry = strQry & "CASE WHEN ADD4.PIN_CODE IS NULL THEN TO_CHAR('') ELSE ADD4.PIN_CODE END AS ""PIN CODE (PERMANENT 2"", "
                strQry = strQry & "CASE WHEN ADD5.CATEGORY_CODE IS NULL THEN TO_CHAR('') ELSE ADD5.CATEGORY_CODE END AS ""ADDRESS TYPE CODE 5"", "
                strQry = strQry & "CASE WHEN ADD5.PIN_CODE IS NULL THEN TO_CHAR('') ELSE ADD5.PIN_CODE END AS ""PIN CODE (PERMANENT 3"", "
                ' The alias follows the expression with no AS keyword, which SQL accepts; the
                ' label is the same BLANK used in the other layouts.
                strQry = strQry & "CASE WHEN ADD2.LINE1 IS NULL THEN TO_CHAR('') ELSE ADD2.LINE1 END ""BLANK"", "
                strQry = strQry & "CASE WHEN ADD2.LINE2 IS NULL THEN TO_CHAR('') ELSE ADD2.LINE2 END AS ""1ST ADDRESS LINE 3"", "
                strQry = strQry & "CASE WHEN ADD2.LINE3 IS NULL THEN TO_CHAR('') ELSE ADD2.LINE3 END AS ""1ST ADDRESS LINE 2"", "
                strQry = strQry & "CASE WHEN ADD2.LINE4 IS NULL THEN TO_CHAR('') ELSE ADD2.LINE4 END AS ""1ST ADDRESS LINE 1"", "
                strQry = strQry & "CASE WHEN ADD2.LINE5 IS NULL THEN TO_CHAR('') ELSE ADD2.LINE5 END AS ""1ST CITY"", "
                strQry = strQry & "CASE WHEN ADD2.LINE6 IS NULL THEN TO_CHAR('') ELSE ADD2.LINE6 END AS ""1ST PINCODE"", "
                strQry = strQry & "CASE WHEN ADD2.LINE7 IS NULL THEN TO_CHAR('') ELSE ADD2.LINE7 END AS ""BLANK"", "
                strQry = strQry & "CASE WHEN ADD2.LINE8 IS NULL THEN TO_CHAR('') ELSE ADD2.LINE8 END AS ""PIN CODE (COMMUNICATION"", "
                strQry = strQry & "CASE WHEN ADD2.LINE10 IS NULL THEN TO_CHAR('') ELSE ADD2.LINE10 END AS ""PHONE NUMBER"", "
                strQry = strQry & "CASE WHEN ADD2.LINE11 IS NULL THEN TO_CHAR('') ELSE ADD2.LINE11 END AS ""EMAIL ID"", "
                ' Prefers the work row's concat field and falls back to LOC's when it is null or
                ' no work row exists, as in layout 2.
                strQry = strQry & "CASE WHEN BEN_DTLS_WORK.ACCOUNT_HOLDERS_CONCAT_CWL IS NULL THEN LOC.ACCOUNT_HOLDERS_CONCAT_CWL ELSE BEN_DTLS_WORK.ACCOUNT_HOLDERS_CONCAT_CWL END AS ""PAN NO"" "
                strQry = strQry & "FROM MST_BEN_DTLS LOC "
                ' Unquoted identifiers are not case sensitive in SQL, so Loc in the select list
                ' and LOC here name the same alias.
                strQry = strQry & "LEFT JOIN WRK_BEN_DTLS BEN_DTLS_WORK ON LOC.AC_CLIENT_ID = BEN_DTLS_WORK.AC_CLIENT_ID_WORK "
                strQry = strQry & "LEFT JOIN MST_BEN_DTLS Ben ON LOC.AC_CLIENT_ID = Ben.AC_CLIENT_ID "
                strQry = strQry & "LEFT JOIN WRK_BEN_ADDR ADD2_WORK ON LOC.BEN_ADDR_2 = ADD2_WORK.ADDR_CODE_WORK "
                strQry = strQry & "LEFT JOIN MST_BEN_ADDR ADD2 ON LOC.BEN_ADDR_2 = ADD2.ADDR_CODE "
                strQry = strQry & "LEFT JOIN WRK_BEN_ADDR ADD3_WORK ON LOC.BEN_ADDR_3 = ADD3_WORK.ADDR_CODE_WORK "
                strQry = strQry & "LEFT JOIN MST_BEN_ADDR ADD3 ON LOC.BEN_ADDR_3 = ADD3.ADDR_CODE "
                strQry = strQry & "LEFT JOIN WRK_BEN_ADDR ADD4_WORK ON LOC.BEN_ADDR_4 = ADD4_WORK.ADDR_CODE_WORK "
                strQry = strQry & "LEFT JOIN MST_BEN_ADDR ADD4 ON LOC.BEN_ADDR_4 = ADD4.ADDR_CODE "
                strQry = strQry & "LEFT JOIN WRK_BEN_ADDR ADD5_WORK ON LOC.BEN_ADDR_5 = ADD5_WORK.ADDR_CODE_WORK "
                strQry = strQry & "LEFT JOIN MST_BEN_ADDR ADD5 ON LOC.BEN_ADDR_5 = ADD5.ADDR_CODE "
                ' A plain equality on LOC, so the filter applies whether or not the window is on.
                ' Every returned row has this beneficiary code.
                strQry = strQry & "Where Loc.BENEFICIARY_CODE = '1'"
                If p_EntireDate = 0 Then
                    If p_modified = 1 Then
                        ' Bounds the work stamp with no NVL: an account without a work row, or
                        ' with a null stamp, is excluded whenever the window is on. The window
                        ' runs after p_FromDate up to p_ToDate, inclusive; both branches are
                        ' identical.
                        strQry = strQry & " AND  " & "BEN_DTLS_WORK.LASTUPDATEDT_WORK >" & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & " AND  " & "BEN_DTLS_WORK.LASTUPDATEDT_WORK <=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    Else
                        strQry = strQry & " AND  " & "BEN_DTLS_WORK.LASTUPDATEDT_WORK >" & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & " AND  " & "BEN_DTLS_WORK.LASTUPDATEDT_WORK <=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    End If
                End If
            ' Layout 12 is layout 11 with the master row's LASTTXNDT in place of the work row's
            ' LASTTXNDT_WORK, both for ACTIVITY DATE and for the window.
            Case 12
                strQry = ""
                ' Read from the master self-join, so an account without a work row still has an
                ' activity date here, unlike layout 11.
                strQry = strQry & "SELECT DISTINCT Ben.LASTTXNDT AS ""ACTIVITY DATE"", "
                strQry = strQry & "Loc.ACCOUNT_HOLDERS_CONCAT_CWL AS ""CDSL APPLICATION ID"", "
                strQry = strQry & "Loc.TERMINAL_NODE_CODE As ""CDSL TERMINAL BRANCH ID"", "
                strQry = strQry & "Loc.AC_DEMAT_DATE AS ""AC OPEN DATE"", "
                strQry = strQry & "Loc.AC_EXECUTION_DATE AS ""EXECUTION DATE"", "
                strQry = strQry & "Loc.AC_CLOSURE_DATE AS ""AC CLOSE DATE"", "
                strQry = strQry & "Loc.DPID AS ""NSDL TERMINAL BRANCH ID"", "
                strQry = strQry & "Loc.BENEFICIARY_CODE AS ""ANNUAL INCOME"","
                strQry = strQry & "Ben.OCCUPATION AS ""OCCUPATION"", "
                strQry = strQry & "Ben.STATUS AS ""STATUS"", "
                strQry = strQry & "CASE WHEN Ben.TITLE IS NULL THEN TO_CHAR('') ELSE Ben.TITLE END AS ""CLIENT NAME 1"", "
                strQry = strQry & "CASE WHEN Ben.HOLDER_NAME IS NULL THEN TO_CHAR('') ELSE Ben.HOLDER_NAME END AS ""CLIENT NAME 2"", "
                strQry = strQry & "CASE WHEN Ben.HOLDER_MID_NAME IS NULL THEN TO_CHAR('') ELSE Ben.HOLDER_MID_NAME END AS ""CLIENT NAME 3"", "
                strQry = strQry & "CASE WHEN Ben.HOLDER_LAST_NAME IS NULL THEN TO_CHAR('') ELSE Ben.HOLDER_LAST_NAME END AS ""CLIENT NAME 4"", "
                strQry = strQry & "Loc.BENEFICIARY_CODE AS ""AC NO"", "
                strQry = strQry & "Loc.LASTUPDATEDT AS ""LAST UPDATE DATE"", "
                strQry = strQry & "Loc.LASTUPDATETM AS ""LAST UPDATE TIME"", "
                strQry = strQry & "CASE WHEN Ben.FILLER_13 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_13 END AS ""CKYC NUMBER"","
                strQry = strQry & "CASE WHEN Ben.FILLER_1 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_1 END AS ""CSDL CONSENT"", "
                strQry = strQry & "CASE WHEN Ben.FILLER_2 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_2 END AS ""DPM CODE"", "
                strQry = strQry & "CASE WHEN Ben.FILLER_3 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_3 END AS ""DEFAULT SETT NO"", "
                strQry = strQry & "CASE WHEN Ben.FILLER_4 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_4 END AS ""IDENTIFICATION TYPE 1"", "
                strQry = strQry & "CASE WHEN Ben.FILLER_5 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_5 END AS ""IDENTIFICATION VALUE 1"", "
                strQry = strQry & "CASE WHEN Ben.FILLER_8 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_8 END AS ""IDENTIFICATION TYPE 2"","
                strQry = strQry & "CASE WHEN Ben.FILLER_9 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_9 END AS ""IDENTIFICATION VALUE 2"", "
                strQry = strQry & "CASE WHEN Ben.FILLER_12 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_12 END AS ""IDENTIFICATION TYPE 3"", "
                strQry = strQry & "CASE WHEN Ben.FILLER_13 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_13 END AS ""CKYC NUMBER"", "
                strQry = strQry & "CASE WHEN Ben.FILLER_16 IS NULL THEN TO_CHAR('') ELSE Ben.FILLER_16 END AS ""IDENTIFICATION TYPE 4"", "
                strQry = strQry & "CASE WHEN ADD3.CATEGORY_CODE IS NULL THEN TO_CHAR('') ELSE ADD3.CATEGORY_CODE END AS ""ADDRESS TYPE CODE 3"", "
                strQry = strQry & "CASE WHEN ADD3.PIN_CODE IS NULL THEN TO_CHAR('') ELSE ADD3.PIN_CODE END AS ""PIN CODE (PERMANENT 1)"", "
                strQry = strQry & "CASE WHEN ADD4.CATEGORY_CODE IS NULL THEN TO_CHAR('') ELSE ADD4.CATEGORY_CODE END AS ""ADDRESS TYPE CODE 4"", "
                strQry = strQry & "CASE WHEN ADD4.PIN_CODE IS NULL THEN TO_CHAR('') ELSE ADD4.PIN_CODE END AS ""PIN CODE (PERMANENT 2"", "
                strQry = strQry & "CASE WHEN ADD5.CATEGORY_CODE IS NULL THEN TO_CHAR('') ELSE ADD5.CATEGORY_CODE END AS ""ADDRESS TYPE CODE 5"", "
                strQry = strQry & "CASE WHEN ADD5.PIN_CODE IS NULL THEN TO_CHAR('') ELSE ADD5.PIN_CODE END AS ""PIN CODE (PERMANENT 3"", "
                strQry = strQry & "CASE WHEN ADD2.LINE1 IS NULL THEN TO_CHAR('') ELSE ADD2.LINE1 END ""BLANK"", "
                strQry = strQry & "CASE WHEN ADD2.LINE2 IS NULL THEN TO_CHAR('') ELSE ADD2.LINE2 END AS ""1ST ADDRESS LINE 3"", "
                strQry = strQry & "CASE WHEN ADD2.LINE3 IS NULL THEN TO_CHAR('') ELSE ADD2.LINE3 END AS ""1ST ADDRESS LINE 2"", "
                strQry = strQry & "CASE WHEN ADD2.LINE4 IS NULL THEN TO_CHAR('') ELSE ADD2.LINE4 END AS ""1ST ADDRESS LINE 1"", "
                strQry = strQry & "CASE WHEN ADD2.LINE5 IS NULL THEN TO_CHAR('') ELSE ADD2.LINE5 END AS ""1ST CITY"", "
                strQry = strQry & "CASE WHEN ADD2.LINE6 IS NULL THEN TO_CHAR('') ELSE ADD2.LINE6 END AS ""1ST PINCODE"", "
                strQry = strQry & "CASE WHEN ADD2.LINE7 IS NULL THEN TO_CHAR('') ELSE ADD2.LINE7 END AS ""BLANK"", "
                strQry = strQry & "CASE WHEN ADD2.LINE8 IS NULL THEN TO_CHAR('') ELSE ADD2.LINE8 END AS ""PIN CODE (COMMUNICATION"", "
                strQry = strQry & "CASE WHEN ADD2.LINE10 IS NULL THEN TO_CHAR('') ELSE ADD2.LINE10 END AS ""PHONE NUMBER"", "
                strQry = strQry & "CASE WHEN ADD2.LINE11 IS NULL THEN TO_CHAR('') ELSE ADD2.LINE11 END AS ""EMAIL ID"", "
                strQry = strQry & "CASE WHEN BEN_DTLS_WORK.ACCOUNT_HOLDERS_CONCAT_CWL IS NULL THEN LOC.ACCOUNT_HOLDERS_CONCAT_CWL ELSE BEN_DTLS_WORK.ACCOUNT_HOLDERS_CONCAT_CWL END AS ""PAN NO"" "
                strQry = strQry & "FROM MST_BEN_DTLS LOC "
                strQry = strQry & "LEFT JOIN WRK_BEN_DTLS BEN_DTLS_WORK ON LOC.AC_CLIENT_ID = BEN_DTLS_WORK.AC_CLIENT_ID_WORK "
                strQry = strQry & "LEFT JOIN MST_BEN_DTLS Ben ON LOC.AC_CLIENT_ID = Ben.AC_CLIENT_ID "
                strQry = strQry & "LEFT JOIN WRK_BEN_ADDR ADD2_WORK ON LOC.BEN_ADDR_2 = ADD2_WORK.ADDR_CODE_WORK "
                strQry = strQry & "LEFT JOIN MST_BEN_ADDR ADD2 ON LOC.BEN_ADDR_2 = ADD2.ADDR_CODE "
                strQry = strQry & "LEFT JOIN WRK_BEN_ADDR ADD3_WORK ON LOC.BEN_ADDR_3 = ADD3_WORK.ADDR_CODE_WORK "
                strQry = strQry & "LEFT JOIN MST_BEN_ADDR ADD3 ON LOC.BEN_ADDR_3 = ADD3.ADDR_CODE "
                strQry = strQry & "LEFT JOIN WRK_BEN_ADDR ADD4_WORK ON LOC.BEN_ADDR_4 = ADD4_WORK.ADDR_CODE_WORK "
                strQry = strQry & "LEFT JOIN MST_BEN_ADDR ADD4 ON LOC.BEN_ADDR_4 = ADD4.ADDR_CODE "
                strQry = strQry & "LEFT JOIN WRK_BEN_ADDR ADD5_WORK ON LOC.BEN_ADDR_5 = ADD5_WORK.ADDR_CODE_WORK "
                strQry = strQry & "LEFT JOIN MST_BEN_ADDR ADD5 ON LOC.BEN_ADDR_5 = ADD5.ADDR_CODE "
                strQry = strQry & "Where Loc.BENEFICIARY_CODE = '1'"
                If p_EntireDate = 0 Then
                    If p_modified = 1 Then
                        ' Bounds the master LASTTXNDT with no NVL, so a null date drops the row
                        ' when the window is on. Both branches are identical.
                        strQry = strQry & " AND  " & "Ben.LASTTXNDT >" & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & " AND  " & "Ben.LASTTXNDT <=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    Else
                        strQry = strQry & " AND  " & "Ben.LASTTXNDT >" & "TO_DATE(" & "'" & p_FromDate & "'" & ",'YYYY-MM-DD')"
                        strQry = strQry & " AND  " & "Ben.LASTTXNDT <=" & "TO_DATE(" & "'" & p_ToDate & "'" & ",'YYYY-MM-DD')"
                    End If
                End If
        End Select
        ' Cases 1 to 8 end their WHERE with a bare date expression; without bounds it is
        ' completed with a test that every row passes.
        If p_EntireDate <> 0 AndAlso p_option >= 1 AndAlso p_option <= 8 Then
            ' The range test keeps this off layouts 9 to 12, whose WHERE already ends in a full
            ' condition. A new layout that ends its WHERE in a bare expression must be brought
            ' inside this range, or its statement is left unfinished when the window is off.
            strQry = strQry & " IS NULL OR 1 = 1"
        End If
        ' Option Compare Text makes this comparison ignore letter case, so cksinon also turns the
        ' step on. The default Nothing compares unequal.
        If gcKSINSQL = "CKSINON" Then
            ' Rnd returns a Single from 0 up to but not including 1, and CStr turns it into text
            ' such as 0.53. That text is kept on omanager.RandomGenerator, so code reading that
            ' member after this call sees the number tagged onto this query.
            omanager.RandomGenerator = CStr(Rnd())
            ' The tag is appended after the finished WHERE, with a leading space, carrying the
            ' same text stored on omanager.
            strQry = strQry & " RandomGenerator= " & omanager.RandomGenerator
            ' Logs the full statement, tag included, before encryption. The label text names
            ' clsRefPoolQueries and getpoolingdbQry, so these entries are found in the log under
            ' that label rather than under this class's name.
            Logger.WriteLog(LogCategory.Information, "clsRefPoolQueries: getpoolingdbQry : " & strQry)
            ' From here on strQry holds the EncryptSql result for the key argument "DK", not SQL
            ' text, so the caller receives that result.
            strQry = CommonCryptoEngine.EncryptSql(strQry, "DK")
            ' The second entry records the encrypted text under the same label, directly after the
            ' plain one.
            Logger.WriteLog(LogCategory.Information, "clsRefPoolQueries: getpoolingdbQry : " & strQry)

        End If
        ' Returns the plain statement, the encrypted one after the CKSINON step, or Nothing for an
        ' option no Case handled.
        Return strQry
    End Function

End Class

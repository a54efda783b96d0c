' Builds Oracle SQL text for brokerage-rate reports over SAUDA_SETTLEMENT_FILE, BROKERAGE_CODE and
' BROKERAGE_SETUP, but does not run it. The view number picks the query shape, and for views 1 and
' 2 the rate-type name then picks the branch. Firm, broker and client codes are escaped first and
' then inlined as quoted literals. When the last argument is "Y", the chosen text is tagged with a
' random SQL comment, logged, encrypted, and logged again in encrypted form. The caller executes
' or passes on whatever string comes back.
Imports CCMService.Common
Partial Public Class clsMasterother
#Region "Variable Declaration"
#End Region

#Region "Slab Settings"
    ''' <summary>
    ''' Returns query text for one of four views of SAUDA_SETTLEMENT_FILE, chosen by
    ''' tnAngleselection. 1 gives rate rows for every broker, 2 gives the same rows limited to one
    ''' firm and broker, 3 gives raw trade rows, and 4 gives charge details. tccytevo picks the
    ''' rate type in cases 1 and 2 only. It is compared with fixed strings and never put into the
    ''' SQL text.
    ''' </summary>
    Public Function getBrokerageSlabTransmit(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, _
                                             ByVal tccytevo As String, ByVal tcbrokcode As String, _
                                             ByVal tcfirmnumber As String, ByVal tcClcode As String, _
                                             Optional ByVal gcKSINSQL As String = Nothing) As String

        ' Stays empty when tnAngleselection is not 1 to 4, or when tccytevo matches no
        ' branch. The caller then gets an empty string back, or an encrypted comment-only string
        ' when gcKSINSQL is "Y".
        Dim lcsql As String = String.Empty

        ' SQL reads a doubled apostrophe as one character inside a '...' literal. So a code such
        ' as A'B becomes A''B in the text and still compares equal to the stored A'B, instead of
        ' ending the literal early. The escaping runs before the Select, so every branch that
        ' inlines these values gets the escaped form. All view 1 and view 4 branches leave them
        ' out of the text.
        tcfirmnumber = Replace(tcfirmnumber, "'", "''")
        tcbrokcode = Replace(tcbrokcode, "'", "''")
        ' tcClcode is escaped like the others, although only the VALUE branch of view 2 places it
        ' in the text.
        tcClcode = Replace(tcClcode, "'", "''")

        ' Views 1 and 2 test tccytevo against nine fixed rate-type names. A name that differs, for
        ' instance in spacing, falls through and leaves lcsql empty. Views 3 and 4 never look at
        ' tccytevo.
        Select Case tnAngleselection
            ' View 1 has no firm, broker or client filter. Each branch below therefore reads all
            ' settlement rows, all code rows, or both.
            Case 1
                ' Each settlement row is paired with every INTRA DAY code row for its broker. The
                ' SHORTS and LONGS rows are merged by UNION, which drops exact duplicates. Worked
                ' case: 3 settlement rows for broker B and two code rows for B with different rate
                ' pairs give 6 result rows. Two identical rate pairs collapse to one and give 3
                ' rows. NVL turns a null rate into 0.
                If tccytevo = "INTRA DAY" Then
                    lcsql = "" : lcsql = "" & _
                            "SELECT BROK_CODE,SHORTS,LONGS FROM SAUDA_SETTLEMENT_FILE" & _
                            "" & vbCrLf & " INNER JOIN" & _
                            "" & vbCrLf & " (SELECT CODE,NVL(PER_BROKERAGE,0) AS SHORTS,NVL(PER_BROKER_DEL,0) AS LONGS FROM BROKERAGE_CODE WHERE BROKERAGE_CODE.PER_BROK_TYPE='INTRA DAY' AND TRANTYPE='SHORTS'" & _
                            "" & vbCrLf & " UNION" & _
                            "" & vbCrLf & " SELECT CODE,NVL(PER_BROKERAGE,0) AS SHORTS,NVL(PER_BROKER_DEL,0) AS LONGS FROM BROKERAGE_CODE WHERE BROKERAGE_CODE.PER_BROK_TYPE='INTRA DAY' AND TRANTYPE='LONGS')" & _
                            "" & vbCrLf & " PER ON SAUDA_SETTLEMENT_FILE.BROK_CODE=PER.CODE"
                ElseIf tccytevo = "DELIVERY" Then
                    ' Same join shape as INTRA DAY, reading the DELIVERY code rows and naming
                    ' PER_BROKERAGE SELL_RATE and PER_BROKER_DEL BUY_RATE.
                    lcsql = "" : lcsql = "" & _
                            "SELECT BROK_CODE,SELL_RATE,BUY_RATE FROM SAUDA_SETTLEMENT_FILE" & _
                            "" & vbCrLf & " INNER JOIN" & _
                            "" & vbCrLf & " (SELECT CODE,NVL(PER_BROKERAGE,0) AS SELL_RATE,NVL(PER_BROKER_DEL,0) AS BUY_RATE FROM BROKERAGE_CODE WHERE BROKERAGE_CODE.PER_BROK_TYPE='DELIVERY' AND TRANTYPE='SHORTS'" & _
                            "" & vbCrLf & " UNION" & _
                            "" & vbCrLf & " SELECT CODE,NVL(PER_BROKERAGE,0) AS SELL_RATE,NVL(PER_BROKER_DEL,0) AS BUY_RATE FROM BROKERAGE_CODE WHERE BROKERAGE_CODE.PER_BROK_TYPE='DELIVERY' AND TRANTYPE='LONGS')" & _
                            "" & vbCrLf & " PER ON SAUDA_SETTLEMENT_FILE.BROK_CODE=PER.CODE"
                ElseIf tccytevo = "Round Turn" Then
                    ' The VB literal is "Round Turn" in mixed case, while the SQL filters on
                    ' 'ROUND TURN', so the caller must pass the VB spelling. This branch reads
                    ' only BROKERAGE_CODE. It writes a zero row for each distinct allowed
                    ' (TRANTYPE, CODE) pair. It adds SHORTS rates from PER_BROKERAGE and LONGS
                    ' rates from PER_BROKER_DEL with UNION ALL, then sums per pair. Example:
                    ' allowed code B with SHORTS and LONGS rows and one SHORTS round-turn rate of
                    ' 2 yields (SHORTS, B, 2) and (LONGS, B, 0).
                    lcsql = "" : lcsql = "" & _
                        "SELECT TRANTYPE, BROK_CODE, SUM(BSAMT) AS ROUNDTURN FROM " & _
                        "" & vbCrLf & " ( " & _
                        "" & vbCrLf & " SELECT TRANTYPE, BROK_CODE, 0 AS BSAMT FROM " & _
                        "" & vbCrLf & " ( " & _
                        "" & vbCrLf & " SELECT DISTINCT TRANTYPE,BROKERAGE_CODE.CODE AS BROK_CODE FROM BROKERAGE_CODE " & _
                        "" & vbCrLf & " WHERE PERMISSION='ALLOW' " & _
                        "" & vbCrLf & " )X " & _
                        "" & vbCrLf & " UNION ALL " & _
                        "" & vbCrLf & " SELECT TRANTYPE,BROKERAGE_CODE.CODE AS BROK_CODE,NVL(PER_BROKERAGE,0) AS BSAMT FROM BROKERAGE_CODE " & _
                        "" & vbCrLf & " WHERE BROKERAGE_CODE.PER_BROK_TYPE='ROUND TURN' AND TRANTYPE='SHORTS' " & _
                        "" & vbCrLf & " UNION ALL " & _
                        "" & vbCrLf & " SELECT TRANTYPE,BROKERAGE_CODE.CODE AS BROK_CODE,NVL(PER_BROKER_DEL,0) AS BSAMT FROM BROKERAGE_CODE " & _
                        "" & vbCrLf & " WHERE BROKERAGE_CODE.PER_BROK_TYPE='ROUND TURN' AND TRANTYPE='LONGS' " & _
                        "" & vbCrLf & " ) Z " & _
                        "" & vbCrLf & " GROUP BY TRANTYPE, BROK_CODE "
                ElseIf tccytevo = "VALUE" Then
                    ' Settlement rows are totalled per broker and paired with scalar subqueries on
                    ' BROKERAGE_SETUP. A setup row matches when its MEMO text occurs inside '('
                    ' code ':' trantype ')'. For example, code B1 with SHORTS forms (B1:SHORTS),
                    ' and a MEMO of B1:SHORTS matches it. The three bands differ only in the
                    ' FROMQNTY bound (below 26, 51 or 101), each with TOQNTY above 25. The BSD
                    ' columns add BROK_PER_BASIS=2. A scalar subquery that finds two rows makes
                    ' the query fail. One that finds none yields null, because NVL only acts on a
                    ' returned row.
                    lcsql = "" : lcsql = "" & _
                             "SELECT BROKERAGE_CODE.TRANTYPE AS VALUETRANTYPE, BROK_CODE, PABSAMT, PBIG5, PBIG10, PBIG20, PBSDBIG5, PBSDBIG10, PBSDBIG20 FROM" & _
                             "" & vbCrLf & "(SELECT BROK_CODE, PABSAMT, SUM(BIG5) AS PBIG5, SUM(BIG10) AS PBIG10, SUM(BIG20) AS PBIG20, SUM(BSDBIG5) AS PBSDBIG5, SUM(BSDBIG10) AS PBSDBIG10, SUM(BSDBIG20) AS PBSDBIG20 FROM" & _
                             "" & vbCrLf & "(SELECT BROK_CODE,SUM(BUY_QNTY) AS BQNTY,sum(buy_value) as babsamt, AVG(BUY_RATE) AS BAVRATE, ABS(SUM(BUY_RATE*BUY_QNTY)-((1/100000000000) *  )) AS BABSAMT, SUM(BUY_QNTY) AS SQNTY, AVG(SELL_RATE) AS SAVRATE, ABS(SUM(SELL_RATE*SELL_QNTY)-((1/100000000000) *  )) AS SABSAMT," & _
                             "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE BROKERAGE_SETUP.FROMQNTY<26 AND BROKERAGE_SETUP.TOQNTY>25 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%')) AS BIG5," & _
                             "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE BROKERAGE_SETUP.FROMQNTY<51 AND BROKERAGE_SETUP.TOQNTY>25 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%')) AS BIG10," & _
                             "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE BROKERAGE_SETUP.FROMQNTY<101 AND BROKERAGE_SETUP.TOQNTY>25 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%')) AS BIG20," & _
                             "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE BROKERAGE_SETUP.FROMQNTY<26 AND BROKERAGE_SETUP.TOQNTY>25 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%') AND BROK_PER_BASIS=2) AS BSDBIG5," & _
                             "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE BROKERAGE_SETUP.FROMQNTY<51 AND BROKERAGE_SETUP.TOQNTY>25 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%') AND BROK_PER_BASIS=2) AS BSDBIG10," & _
                             "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE  BROKERAGE_SETUP.FROMQNTY<101 AND BROKERAGE_SETUP.TOQNTY>25 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%') AND BROK_PER_BASIS=2) AS BSDBIG20 FROM" & _
                             "" & vbCrLf & "(SELECT * FROM SAUDA_SETTLEMENT_FILE)PER" & _
                             "" & vbCrLf & "GROUP BY BROK_CODE)PAS" & _
                             "" & vbCrLf & "INNER JOIN" & _
                             "" & vbCrLf & "SELECT BROKERAGE_SETUP.BROK_CODE,BROKERAGE_CODE.TRANTYPE FROM BROKERAGE_SETUP INNER JOIN BROKERAGE_CODE ON BROKERAGE_CODE.CODE = BROKERAGE_SETUP.BROK_CODE WHERE BROKERAGE_CODE.PERMISSION='ALLOW'))RES3 ON PAS.BROK_CODE = RES3.BROK_CODE  GROUP BY BROK_CODE , PABSAMT,BROKERAGE_CODE.TRANTYPE" & _
                             "" & vbCrLf & ",PBIG5" & _
                             "" & vbCrLf & ",PBIG10" & _
                             "" & vbCrLf & ",PBIG20" & _
                             "" & vbCrLf & ",PBSDBIG5" & _
                             "" & vbCrLf & ",PBSDBIG10" & _
                             "" & vbCrLf & ",PBSDBIG20"
                ElseIf tccytevo = "LOT" Then
                    ' Settlement rows are grouped per broker. Each group is then repeated once per
                    ' LOT code row of that broker, showing that row's TRANTYPE as PBVAL and
                    ' PER_BROKERAGE, or 0, as PLOT_RATE. A broker with LOT rows for SHORTS and
                    ' LONGS gives two rows. A broker with no LOT row is dropped by the inner join.
                    lcsql = "" : lcsql = "" & _
                            "SELECT BROK_CODE,PBVAL,PLOT_RATE FROM(SELECT BROK_CODE,SUM(BUY_QNTY) AS BQNTY,sum(buy_value) as babsamt, AVG(BUY_RATE) AS BAVRATE, ABS(SUM(BUY_RATE*BUY_QNTY)-((1/100000000000) *  )) AS BABSAMT, SUM(BUY_QNTY) AS SQNTY, AVG(SELL_RATE) AS SAVRATE, ABS(SUM(SELL_RATE*SELL_QNTY)-((1/100000000000) *  )) AS SABSAMT FROM SAUDA_SETTLEMENT_FILE GROUP BY BROK_CODE)PAS" & _
                            "" & vbCrLf & "INNER JOIN" & _
                            "" & vbCrLf & "(SELECT BROKERAGE_CODE.CODE,NVL(PER_BROKERAGE,0) AS PLOT_RATE ,TRANTYPE PBVAL FROM BROKERAGE_CODE WHERE PER_BROK_TYPE='LOT')PER_BROK_ABS" & _
                            "" & vbCrLf & "ON PAS.BROK_CODE=PER_BROK_ABS.CODE"
                ElseIf tccytevo = "TRADES" Then
                    ' Same shape as LOT, reading TRADES code rows, with TRANTYPE as TBVAL and the
                    ' rate as T_RATE.
                    lcsql = "" : lcsql = "" & _
                            "SELECT BROK_CODE,TBVAL,T_RATE FROM(SELECT BROK_CODE,SUM(BUY_QNTY) AS BQNTY,sum(buy_value) as babsamt, AVG(BUY_RATE) AS BAVRATE, ABS(SUM(BUY_RATE*BUY_QNTY)-((1/100000000000) *  )) AS BABSAMT, SUM(BUY_QNTY) AS SQNTY, AVG(SELL_RATE) AS SAVRATE, ABS(SUM(SELL_RATE*SELL_QNTY)-((1/100000000000) *  )) AS SABSAMT FROM SAUDA_SETTLEMENT_FILE GROUP BY BROK_CODE)PAS" & _
                            "" & vbCrLf & "INNER JOIN" & _
                            "" & vbCrLf & "(SELECT BROKERAGE_CODE.CODE,NVL(PER_BROKERAGE,0) AS T_RATE ,TRANTYPE TBVAL FROM BROKERAGE_CODE WHERE PER_BROK_TYPE='TRADES')PER_BROK_ABS" & _
                            "" & vbCrLf & "ON PAS.BROK_CODE=PER_BROK_ABS.CODE"
                ElseIf tccytevo = "TAKE POSITION" Then
                    ' The doubled quotes in the VB literal become double quotes around TAKE
                    ' POSITION in the SQL. That makes a quoted identifier, so the column name
                    ' keeps its space, and a reader of the result must ask for it by that exact
                    ' name.
                    lcsql = "" : lcsql = "" & _
                            "SELECT BROK_CODE,TBVAL,VARL AS ""TAKE POSITION"" FROM(SELECT BROK_CODE,SUM(BUY_QNTY) AS BQNTY,sum(buy_value) as babsamt, AVG(BUY_RATE) AS BAVRATE, ABS(SUM(BUY_RATE*BUY_QNTY)-((1/100000000000) *  )) AS BABSAMT, SUM(BUY_QNTY) AS SQNTY, AVG(SELL_RATE) AS SAVRATE, ABS(SUM(SELL_RATE*SELL_QNTY)-((1/100000000000) *  )) AS SABSAMT FROM SAUDA_SETTLEMENT_FILE GROUP BY BROK_CODE)PAS" & _
                            "" & vbCrLf & "INNER JOIN" & _
                            "" & vbCrLf & "(SELECT BROKERAGE_CODE.CODE,TRANTYPE TBVAL,NVL(PER_BROKERAGE,0) AS VARL FROM BROKERAGE_CODE WHERE PER_BROK_TYPE='TAKE POSITION')PER_BROK_ABS" & _
                            "" & vbCrLf & "ON PAS.BROK_CODE=PER_BROK_ABS.CODE"
                ElseIf tccytevo = "PER SIDE" Then
                    ' Same shape as LOT, reading PER SIDE code rows. Each row's TRANTYPE appears
                    ' twice in the output, once named BUY and once named SELL.
                    lcsql = "" : lcsql = "" & _
                        "SELECT BROK_CODE,BVAL AS BUY,SVAL AS SELL FROM(SELECT BROK_CODE,SUM(BUY_QNTY) AS BQNTY,sum(buy_value) as babsamt, AVG(BUY_RATE) AS BAVRATE, ABS(SUM(BUY_RATE*BUY_QNTY)-((1/100000000000) *  )) AS BABSAMT, SUM(BUY_QNTY) AS SQNTY, AVG(SELL_RATE) AS SAVRATE, ABS(SUM(SELL_RATE*SELL_QNTY)-((1/100000000000) *  )) AS SABSAMT FROM SAUDA_SETTLEMENT_FILE GROUP BY BROK_CODE)PAS" & _
                        "" & vbCrLf & "INNER JOIN" & _
                        "" & vbCrLf & "(SELECT BROKERAGE_CODE.CODE,TRANTYPE AS BVAL,TRANTYPE AS SVAL,NVL(PER_BROKERAGE,0) AS VARL FROM BROKERAGE_CODE WHERE PER_BROK_TYPE='PER SIDE')PER_BROK_ABS" & _
                        "" & vbCrLf & "ON PAS.BROK_CODE=PER_BROK_ABS.CODE"
                ElseIf tccytevo = "DAILY (%)" Then
                    ' Aliases such as "5DAY" are quoted because an unquoted Oracle identifier
                    ' cannot start with a digit. Rates come from setup rows whose FROMQNTY and
                    ' TOQNTY both equal 5, 10, 15, 30 or 45, with BROK_PER_BASIS=2. Only brokers
                    ' with a DAILY code row and settlement rows reach the sum. Each such broker
                    ' row is joined to every allowed setup-and-code pair, so SUM counts a rate
                    ' once per joined row. Example: three setup rows and one allowed SHORTS code
                    ' row give TD5 = 3 × 0.5 = 1.5.
                    lcsql = "" : lcsql = "" & _
                            "SELECT BROK_CODE,PASTYP AS BTYPE,TD5 AS ""5DAY"" ,TD10 AS ""10DAY"" ,TD15 AS ""15DAY"",TD30 AS ""30DAY"",TD45 AS ""45DAY"" FROM" & _
                            "" & vbCrLf & "(SELECT BROK_CODE,PASTYP,SUM(BIG5) AS TD5,SUM(BIG10) AS TD10,SUM(BIG15) AS TD15,SUM(BIG30) AS TD30,SUM(BIG45) AS TD45 FROM  (SELECT PAS.BROK_CODE,RES3.TRANTYPE PASTYP, PAS.BSDBIG5 AS BIG5,PAS.BSDBIG10 AS BIG10,PAS.BSDBIG15 AS BIG15,PAS.BSDBIG30 AS BIG30,PAS.BSDBIG45 AS BIG45 FROM  (SELECT BROK_CODE,'PER SIDE_BIG5' AS FDAYS,SUM(BUY_QNTY) AS BQNTY,sum(buy_value) as babsamt, AVG(BUY_RATE) AS BAVRATE, ABS(SUM(BUY_RATE*BUY_QNTY)-((1/100000000000) *  )) AS BABSAMT, SUM(BUY_QNTY) AS SQNTY, AVG(SELL_RATE) AS SAVRATE, ABS(SUM(SELL_RATE*SELL_QNTY)-((1/100000000000) *  )) AS SABSAMT," & _
                            "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE BROKERAGE_SETUP.FROMQNTY=5 AND BROKERAGE_SETUP.TOQNTY=5 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%') AND BROK_PER_BASIS=2) AS BSDBIG5," & _
                            "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE BROKERAGE_SETUP.FROMQNTY=10 AND BROKERAGE_SETUP.TOQNTY=10 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%') AND BROK_PER_BASIS=2) AS BSDBIG10," & _
                            "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE BROKERAGE_SETUP.FROMQNTY=15 AND BROKERAGE_SETUP.TOQNTY=15 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%') AND BROK_PER_BASIS=2) AS BSDBIG15," & _
                            "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE BROKERAGE_SETUP.FROMQNTY=30 AND BROKERAGE_SETUP.TOQNTY=30 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%') AND BROK_PER_BASIS=2) AS BSDBIG30," & _
                            "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE BROKERAGE_SETUP.FROMQNTY=45 AND BROKERAGE_SETUP.TOQNTY=45 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%') AND BROK_PER_BASIS=2) AS BSDBIG45" & _
                            "" & vbCrLf & "FROM" & _
                            "" & vbCrLf & "(SELECT NVL(PER_BROKERAGE,0) AS BSDBIG5,TRANTYPE AS PASTYP,BROKERAGE_CODE.CODE AS PER_BROK_FC FROM BROKERAGE_CODE WHERE PER_BROK_TYPE='DAILY')PER_BROK_PER_SD5D" & _
                            "" & vbCrLf & "" & _
                            "" & vbCrLf & "INNER JOIN " & _
                            "" & vbCrLf & "" & _
                            "" & vbCrLf & "(SELECT BROK_CODE,SELL_RATE,BUY_RATE FROM SAUDA_SETTLEMENT_FILE)RES1" & _
                            "" & vbCrLf & "ON PER_BROK_PER_SD5D.PER_BROK_FC=RES1.BROK_CODE GROUP BY BROK_CODE)PAS" & _
                            "" & vbCrLf & "INNER JOIN" & _
                            "" & vbCrLf & "(SELECT BROKERAGE_SETUP.BROK_CODE,BROKERAGE_CODE.TRANTYPE FROM BROKERAGE_SETUP INNER JOIN BROKERAGE_CODE ON BROKERAGE_CODE.CODE = BROKERAGE_SETUP.BROK_CODE WHERE BROKERAGE_CODE.PERMISSION='ALLOW')RES3 ON PAS.BROK_CODE = RES3.BROK_CODE) GROUP BY BROK_CODE,PASTYP)"
                End If
            ' View 2 narrows each query to one firm and broker by appending WHERE clauses on the
            ' escaped tcfirmnumber and tcbrokcode. Where the filter sits on PAS, rows are first
            ' grouped by FIRM_NO and BROK_CODE, and the filter then keeps one group.
            Case 2
                ' Same join as view 1 INTRA DAY with FIRM_NO added to the output. The filter keeps
                ' only that firm's settlement rows for that broker, and each kept row is still
                ' repeated per matching code row.
                If tccytevo = "INTRA DAY" Then
                    lcsql = "" : lcsql = "" & _
                            "SELECT FIRM_NO,BROK_CODE,SHORTS,LONGS FROM SAUDA_SETTLEMENT_FILE" & _
                            "" & vbCrLf & " INNER JOIN" & _
                            "" & vbCrLf & " (SELECT CODE,NVL(PER_BROKERAGE,0) AS SHORTS,NVL(PER_BROKER_DEL,0) AS LONGS FROM BROKERAGE_CODE WHERE BROKERAGE_CODE.PER_BROK_TYPE='INTRA DAY' AND TRANTYPE='SHORTS'" & _
                            "" & vbCrLf & " UNION" & _
                            "" & vbCrLf & " SELECT CODE,NVL(PER_BROKERAGE,0) AS SHORTS,NVL(PER_BROKER_DEL,0) AS LONGS FROM BROKERAGE_CODE WHERE BROKERAGE_CODE.PER_BROK_TYPE='INTRA DAY' AND TRANTYPE='LONGS')" & _
                            "" & vbCrLf & " PER ON SAUDA_SETTLEMENT_FILE.BROK_CODE=PER.CODE " & _
                            "" & vbCrLf & " WHERE FIRM_NO='" & tcfirmnumber & "' AND BROK_CODE='" & tcbrokcode & "'"
                ElseIf tccytevo = "DELIVERY" Then
                    ' Mirrors the view 1 DELIVERY query, with FIRM_NO in the output and the same
                    ' firm and broker filter.
                    lcsql = "" : lcsql = "" & _
                            "SELECT FIRM_NO,BROK_CODE,SELL_RATE,BUY_RATE FROM SAUDA_SETTLEMENT_FILE" & _
                            "" & vbCrLf & " INNER JOIN" & _
                            "" & vbCrLf & " (SELECT CODE,NVL(PER_BROKERAGE,0) AS SELL_RATE,NVL(PER_BROKER_DEL,0) AS BUY_RATE FROM BROKERAGE_CODE WHERE BROKERAGE_CODE.PER_BROK_TYPE='DELIVERY' AND TRANTYPE='SHORTS'" & _
                            "" & vbCrLf & " UNION" & _
                            "" & vbCrLf & " SELECT CODE,NVL(PER_BROKERAGE,0) AS SELL_RATE,NVL(PER_BROKER_DEL,0) AS BUY_RATE FROM BROKERAGE_CODE WHERE BROKERAGE_CODE.PER_BROK_TYPE='DELIVERY' AND TRANTYPE='LONGS')" & _
                            "" & vbCrLf & " PER ON SAUDA_SETTLEMENT_FILE.BROK_CODE=PER.CODE " & _
                            "" & vbCrLf & " WHERE FIRM_NO='" & tcfirmnumber & "' AND BROK_CODE='" & tcbrokcode & "'"
                ElseIf tccytevo = "Round Turn" Then
                    ' Unlike view 1, this branch consults the settlement file. EXISTS keeps a Z
                    ' row only when the firm has at least one settlement row for that code, and
                    ' the code must also equal tcbrokcode. If the firm has no settlement rows for
                    ' the broker, the result is empty even when round-turn rates exist.
                    lcsql = "" : lcsql = "" & _
                        "SELECT TRANTYPE, BROK_CODE, SUM(BSAMT) AS ROUNDTURN FROM " & _
                        "" & vbCrLf & " ( " & _
                        "" & vbCrLf & " SELECT TRANTYPE, BROK_CODE, 0 AS BSAMT FROM " & _
                        "" & vbCrLf & " ( " & _
                        "" & vbCrLf & " SELECT DISTINCT TRANTYPE,BROKERAGE_CODE.CODE AS BROK_CODE FROM BROKERAGE_CODE " & _
                        "" & vbCrLf & " WHERE PERMISSION='ALLOW' " & _
                        "" & vbCrLf & " )X " & _
                        "" & vbCrLf & " UNION ALL " & _
                        "" & vbCrLf & " SELECT TRANTYPE,BROKERAGE_CODE.CODE AS BROK_CODE,NVL(PER_BROKERAGE,0) AS BSAMT FROM BROKERAGE_CODE " & _
                        "" & vbCrLf & " WHERE BROKERAGE_CODE.PER_BROK_TYPE='ROUND TURN'  AND TRANTYPE='SHORTS'" & _
                        "" & vbCrLf & " UNION ALL " & _
                        "" & vbCrLf & " SELECT TRANTYPE,BROKERAGE_CODE.CODE AS BROK_CODE,NVL(PER_BROKER_DEL,0) AS BSAMT FROM BROKERAGE_CODE " & _
                        "" & vbCrLf & " WHERE BROKERAGE_CODE.PER_BROK_TYPE='ROUND TURN' AND TRANTYPE='LONGS' " & _
                        "" & vbCrLf & " ) Z " & _
                        "" & vbCrLf & " WHERE EXISTS (SELECT 1 FROM SAUDA_SETTLEMENT_FILE WHERE SAUDA_SETTLEMENT_FILE.FIRM_NO='" & tcfirmnumber & "' AND SAUDA_SETTLEMENT_FILE.BROK_CODE=Z.BROK_CODE) AND BROK_CODE='" & tcbrokcode & "' GROUP BY TRANTYPE, BROK_CODE "
                ElseIf tccytevo = "VALUE" Then
                    ' Same band lookups as view 1 VALUE, grouped by firm and broker and joined to
                    ' allowed code rows. This is the one branch in the method that inlines the
                    ' escaped client code.
                    lcsql = "" : lcsql = "" & _
                            "SELECT FIRM_NO,BROK_CODE,PABSAMT,BROKERAGE_CODE.TRANTYPE AS VALUETRANTYPE,PBIG5,PBIG10,PBIG20,PBSDBIG5,PBSDBIG10,PBSDBIG20 FROM" & _
                            "" & vbCrLf & "(SELECT FIRM_NO,BROK_CODE,PABSAMT,SUM(BIG5) AS PBIG5,SUM(BIG10) AS PBIG10,SUM(BIG20) AS PBIG20,SUM(BSDBIG5) AS PBSDBIG5,SUM(BSDBIG10) AS PBSDBIG10,SUM(BSDBIG20) AS PBSDBIG20 FROM" & _
                            "" & vbCrLf & "(SELECT FIRM_NO,BROK_CODE,SUM(BUY_QNTY) AS BQNTY,sum(buy_value) as babsamt, AVG(BUY_RATE) AS BAVRATE, ABS(SUM(BUY_RATE*BUY_QNTY)-((1/100000000000) *  )) AS BABSAMT, SUM(BUY_QNTY) AS SQNTY, AVG(SELL_RATE) AS SAVRATE, ABS(SUM(SELL_RATE*SELL_QNTY)-((1/100000000000) *  )) AS SABSAMT," & _
                            "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE BROKERAGE_SETUP.FROMQNTY<26 AND BROKERAGE_SETUP.TOQNTY>25 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%')) AS BIG5," & _
                            "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE BROKERAGE_SETUP.FROMQNTY<51 AND BROKERAGE_SETUP.TOQNTY>25 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%')) AS BIG10," & _
                            "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE BROKERAGE_SETUP.FROMQNTY<101 AND BROKERAGE_SETUP.TOQNTY>25 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%')) AS BIG20," & _
                            "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE BROKERAGE_SETUP.FROMQNTY<26 AND BROKERAGE_SETUP.TOQNTY>25 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%') AND BROK_PER_BASIS=2) AS BSDBIG5," & _
                            "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE BROKERAGE_SETUP.FROMQNTY<51 AND BROKERAGE_SETUP.TOQNTY>25 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%') AND BROK_PER_BASIS=2) AS BSDBIG10," & _
                            "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE  BROKERAGE_SETUP.FROMQNTY<101 AND BROKERAGE_SETUP.TOQNTY>25 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%') AND BROK_PER_BASIS=2) AS BSDBIG20 FROM" & _
                            "" & vbCrLf & "(SELECT * FROM SAUDA_SETTLEMENT_FILE)PER" & _
                            "" & vbCrLf & "GROUP BY FIRM_NO,BROK_CODE)PAS" & _
                            "" & vbCrLf & "INNER JOIN" & _
                            "" & vbCrLf & "(SELECT BROKERAGE_CODE.CODE,BROKERAGE_CODE.TRANTYPE FROM BROKERAGE_CODE WHERE BROKERAGE_CODE.PERMISSION='ALLOW')BROKERAGE_CODE" & _
                            "" & vbCrLf & "ON PAS.BROK_CODE=BROKERAGE_CODE.CODE WHERE PAS.FIRM_NO='" & tcfirmnumber & "' AND PAS.BROK_CODE='" & tcbrokcode & "' AND PAS.CL_CODE='" & tcClcode & "'"
                ElseIf tccytevo = "TAKE POSITION" Then
                    ' Mirrors view 1 TAKE POSITION with grouping by firm and broker. The broker
                    ' and firm filter applies after the join.
                    lcsql = "" : lcsql = "" & _
                            "SELECT FIRM_NO,BROK_CODE,TBVAL,VARL AS ""TAKE POSITION"" FROM(SELECT FIRM_NO,BROK_CODE,SUM(BUY_QNTY) AS BQNTY,sum(buy_value) as babsamt, AVG(BUY_RATE) AS BAVRATE, ABS(SUM(BUY_RATE*BUY_QNTY)-((1/100000000000) *  )) AS BABSAMT, SUM(BUY_QNTY) AS SQNTY, AVG(SELL_RATE) AS SAVRATE, ABS(SUM(SELL_RATE*SELL_QNTY)-((1/100000000000) *  )) AS SABSAMT FROM SAUDA_SETTLEMENT_FILE GROUP BY FIRM_NO,BROK_CODE)PAS" & _
                            "" & vbCrLf & "INNER JOIN" & _
                            "" & vbCrLf & "(SELECT BROKERAGE_CODE.CODE,TRANTYPE TBVAL,NVL(PER_BROKERAGE,0) AS VARL FROM BROKERAGE_CODE WHERE PER_BROK_TYPE='TAKE POSITION')PER_BROK_ABS" & _
                            "" & vbCrLf & "ON PAS.BROK_CODE=PER_BROK_ABS.CODE WHERE PAS.BROK_CODE='" & tcbrokcode & "' AND PAS.FIRM_NO='" & tcfirmnumber & "'"
                ElseIf tccytevo = "DAILY (%)" Then
                    ' Mirrors view 1 DAILY (%) with FIRM_NO carried through every level. The firm
                    ' and broker filter is appended after the outermost parenthesis, so it acts on
                    ' rows that are already summed. The one-count-per-joined-setup-row effect
                    ' works as in view 1.
                    lcsql = "" : lcsql = "" & _
                        "SELECT FIRM_NO,BROK_CODE,PASTYP AS BTYPE,TD5 AS ""5DAY"" ,TD10 AS ""10DAY"" ,TD15 AS ""15DAY"",TD30 AS ""30DAY"",TD45 AS ""45DAY"" FROM" & _
                        "" & vbCrLf & "(SELECT FIRM_NO,BROK_CODE,PASTYP,SUM(BIG5) AS TD5,SUM(BIG10) AS TD10,SUM(BIG15) AS TD15,SUM(BIG30) AS TD30,SUM(BIG45) AS TD45 FROM  (SELECT PAS.FIRM_NO,PAS.BROK_CODE,RES3.TRANTYPE PASTYP, PAS.BSDBIG5 AS BIG5,PAS.BSDBIG10 AS BIG10,PAS.BSDBIG15 AS BIG15,PAS.BSDBIG30 AS BIG30,PAS.BSDBIG45 AS BIG45 FROM  (SELECT FIRM_NO,BROK_CODE,'PER SIDE_BIG5' AS FDAYS,SUM(BUY_QNTY) AS BQNTY,sum(buy_value) as babsamt, AVG(BUY_RATE) AS BAVRATE, ABS(SUM(BUY_RATE*BUY_QNTY)-((1/100000000000) *  )) AS BABSAMT, SUM(BUY_QNTY) AS SQNTY, AVG(SELL_RATE) AS SAVRATE, ABS(SUM(SELL_RATE*SELL_QNTY)-((1/100000000000) *  )) AS SABSAMT," & _
                        "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE BROKERAGE_SETUP.FROMQNTY=5 AND BROKERAGE_SETUP.TOQNTY=5 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%') AND BROK_PER_BASIS=2) AS BSDBIG5," & _
                        "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE BROKERAGE_SETUP.FROMQNTY=10 AND BROKERAGE_SETUP.TOQNTY=10 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%') AND BROK_PER_BASIS=2) AS BSDBIG10," & _
                        "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE BROKERAGE_SETUP.FROMQNTY=15 AND BROKERAGE_SETUP.TOQNTY=15 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%') AND BROK_PER_BASIS=2) AS BSDBIG15," & _
                        "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE BROKERAGE_SETUP.FROMQNTY=30 AND BROKERAGE_SETUP.TOQNTY=30 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%') AND BROK_PER_BASIS=2) AS BSDBIG30," & _
                        "" & vbCrLf & "(SELECT NVL(BROKERAGE_SETUP.BROK_RATE,0) FROM BROKERAGE_SETUP WHERE BROKERAGE_SETUP.FROMQNTY=45 AND BROKERAGE_SETUP.TOQNTY=45 AND ('(' || BROK_CODE || ':' || TRANTYPE || ')' LIKE '%'|| MEMO || '%') AND BROK_PER_BASIS=2) AS BSDBIG45" & _
                        "" & vbCrLf & "FROM" & _
                        "" & vbCrLf & "(SELECT NVL(PER_BROKERAGE,0) AS BSDBIG5,TRANTYPE AS PASTYP,BROKERAGE_CODE.CODE AS PER_BROK_FC FROM BROKERAGE_CODE WHERE PER_BROK_TYPE='DAILY')PER_BROK_PER_SD5D" & _
                        "" & vbCrLf & "" & _
                        "" & vbCrLf & "INNER JOIN " & _
                        "" & vbCrLf & "" & _
                        "" & vbCrLf & "(SELECT FIRM_NO,BROK_CODE,SELL_RATE,BUY_RATE FROM SAUDA_SETTLEMENT_FILE)RES1" & _
                        "" & vbCrLf & "ON PER_BROK_PER_SD5D.PER_BROK_FC=RES1.BROK_CODE GROUP BY FIRM_NO,BROK_CODE)PAS" & _
                        "" & vbCrLf & "INNER JOIN" & _
                        "" & vbCrLf & "(SELECT BROKERAGE_SETUP.BROK_CODE,BROKERAGE_CODE.TRANTYPE FROM BROKERAGE_SETUP INNER JOIN BROKERAGE_CODE ON BROKERAGE_CODE.CODE = BROKERAGE_SETUP.BROK_CODE WHERE BROKERAGE_CODE.PERMISSION='ALLOW')RES3 ON PAS.BROK_CODE = RES3.BROK_CODE) GROUP BY FIRM_NO,BROK_CODE,PASTYP)" & _
                        "" & vbCrLf & "WHERE FIRM_NO='" & tcfirmnumber & "' AND BROK_CODE='" & tcbrokcode & "'"
                ElseIf tccytevo = "LOT" Then
                    ' LOT for one firm and broker. Here the TRANTYPE column is named BVAL rather
                    ' than PBVAL as in view 1, so code reading the result must use the name that
                    ' matches the view it asked for.
                    lcsql = "" : lcsql = "" & _
                            "SELECT FIRM_NO,BROK_CODE,BVAL,PLOT_RATE FROM(SELECT FIRM_NO,BROK_CODE,SUM(BUY_QNTY) AS BQNTY,sum(buy_value) as babsamt, AVG(BUY_RATE) AS BAVRATE, ABS(SUM(BUY_RATE*BUY_QNTY)-((1/100000000000) *  )) AS BABSAMT, SUM(BUY_QNTY) AS SQNTY, AVG(SELL_RATE) AS SAVRATE, ABS(SUM(SELL_RATE*SELL_QNTY)-((1/100000000000) *  )) AS SABSAMT FROM SAUDA_SETTLEMENT_FILE GROUP BY FIRM_NO,BROK_CODE)PAS" & _
                            "" & vbCrLf & "INNER JOIN" & _
                            "" & vbCrLf & "(SELECT BROKERAGE_CODE.CODE,NVL(PER_BROKERAGE,0) AS PLOT_RATE ,TRANTYPE BVAL FROM BROKERAGE_CODE WHERE PER_BROK_TYPE='LOT')PER_BROK_ABS" & _
                            "" & vbCrLf & "ON PAS.BROK_CODE=PER_BROK_ABS.CODE WHERE PAS.FIRM_NO='" & tcfirmnumber & "' AND PAS.BROK_CODE='" & tcbrokcode & "'"
                ElseIf tccytevo = "PER SIDE" Then
                    ' PER SIDE for one firm and broker, with TRANTYPE again output twice as BUY
                    ' and SELL.
                    lcsql = "" : lcsql = "" & _
                        "SELECT FIRM_NO,BROK_CODE,BVAL AS BUY,SVAL AS SELL FROM(SELECT FIRM_NO,BROK_CODE,SUM(BUY_QNTY) AS BQNTY,sum(buy_value) as babsamt, AVG(BUY_RATE) AS BAVRATE, ABS(SUM(BUY_RATE*BUY_QNTY)-((1/100000000000) *  )) AS BABSAMT, SUM(BUY_QNTY) AS SQNTY, AVG(SELL_RATE) AS SAVRATE, ABS(SUM(SELL_RATE*SELL_QNTY)-((1/100000000000) *  )) AS SABSAMT FROM SAUDA_SETTLEMENT_FILE GROUP BY FIRM_NO,BROK_CODE)PAS" & _
                        "" & vbCrLf & "INNER JOIN" & _
                        "" & vbCrLf & "(SELECT BROKERAGE_CODE.CODE,TRANTYPE AS BVAL,TRANTYPE AS SVAL,NVL(PER_BROKERAGE,0) AS VARL FROM BROKERAGE_CODE WHERE PER_BROK_TYPE='PER SIDE')PER_BROK_ABS" & _
                        "" & vbCrLf & "ON PAS.BROK_CODE=PER_BROK_ABS.CODE WHERE PAS.FIRM_NO='" & tcfirmnumber & "' AND PAS.BROK_CODE='" & tcbrokcode & "'"
                ElseIf tccytevo = "TRADES" Then
                    ' TRADES for one firm and broker, with the same columns as view 1 plus
                    ' FIRM_NO.
                    lcsql = "" : lcsql = "" & _
                            "SELECT FIRM_NO,BROK_CODE,TBVAL,T_RATE FROM(SELECT FIRM_NO,BROK_CODE,SUM(BUY_QNTY) AS BQNTY,sum(buy_value) as babsamt, AVG(BUY_RATE) AS BAVRATE, ABS(SUM(BUY_RATE*BUY_QNTY)-((1/100000000000) *  )) AS BABSAMT, SUM(BUY_QNTY) AS SQNTY, AVG(SELL_RATE) AS SAVRATE, ABS(SUM(SELL_RATE*SELL_QNTY)-((1/100000000000) *  )) AS SABSAMT FROM SAUDA_SETTLEMENT_FILE GROUP BY FIRM_NO,BROK_CODE)PAS" & _
                            "" & vbCrLf & "INNER JOIN" & _
                            "" & vbCrLf & "(SELECT BROKERAGE_CODE.CODE,NVL(PER_BROKERAGE,0) AS T_RATE ,TRANTYPE TBVAL FROM BROKERAGE_CODE WHERE PER_BROK_TYPE='TRADES')PER_BROK_ABS" & _
                            "" & vbCrLf & "ON PAS.BROK_CODE=PER_BROK_ABS.CODE WHERE PAS.BROK_CODE='" & tcbrokcode & "' AND PAS.FIRM_NO='" & tcfirmnumber & "'"
                End If
            ' View 3 returns settlement rows as stored, with no aggregation or rate lookup,
            ' limited to the given firm and broker.
            Case 3
                ' TRADENO joins SAUDA_DATE and CONTR_NO with ' - ' between them. A row with date d
                ' and contract 1234 shows 'd - 1234', with the date rendered as text in the
                ' session's date format.
                lcsql = "" : lcsql = "" & _
                        "SELECT FIRM_NO,SAUDA_DATE||' - '||CONTR_NO AS TRADENO,GROUPED_FIRM_NO,SQUARE_UP_FIRM,BROKERAGE_ON,SCRIP_CD,SERIES,BUYSELL,QTY,RATE,DEALING_BRK1,DEALER_CODE1,DEALING_BRK2,DEALER_CODE2,LAST_UPD_DT FROM SAUDA_SETTLEMENT_FILE" & _
                        "" & vbCrLf & " WHERE FIRM_NO='" & tcfirmnumber & "' AND BROK_CODE='" & tcbrokcode & "'"
            ' View 4 uses none of the text arguments and covers all firms. Its only row limit is
            ' the firm join to V_MKA05.
            Case 4
                ' The LEFT JOIN keeps settlement rows whose broker has no BROKERAGE_CODE row,
                ' leaving the code-side column null. The INNER JOIN drops rows whose FIRM_NO has
                ' no matching V_FIRM_NO. A broker code with two BROKERAGE_CODE rows appears twice
                ' per settlement row. The doubled quotes emit the same quoted identifier in the
                ' select list and in the subquery, so both spell the column alike.
                lcsql = "" : lcsql = "" & _
                       "SELECT FIRM_NO,SAUDA_SETTLEMENT_FILE.BROK_CODE AS BROKERCODE,""BROKERAGE_CODE""""_CLIENTBRKRG"",BROK_TMP,BROK_TMP_COMP,INT_TMP,DIV_NVAL,DIV_TMP,DIV_TMP_COMP FROM SAUDA_SETTLEMENT_FILE" & _
                       "" & vbCrLf & "LEFT JOIN" & _
                       "" & vbCrLf & "(SELECT CODE AS BROKERAGE_CODE,""BROKERAGE_CODE""""_CLIENTBRKRG"" FROM BROKERAGE_CODE)BRK_COD" & _
                       "" & vbCrLf & "" & _
                       "" & vbCrLf & "ON SAUDA_SETTLEMENT_FILE.BROK_CODE = BRK_COD.BROKERAGE_CODE" & _
                       "" & vbCrLf & "INNER JOIN V_MKA05 ON SAUDA_SETTLEMENT_FILE.FIRM_NO = V_MKA05.V_FIRM_NO"

        End Select

        ' With the default Nothing, or any value other than "Y", this test is false and lcsql is
        ' returned as plain text.
        If gcKSINSQL = "Y" Then
            ' Rnd returns a Single from 0 up to but not including 1. The value is stored in
            ' RandomNum, which is not declared in this method, so each encrypted call overwrites
            ' it.
            RandomNum = CStr(Rnd())
            ' The "--" starts an SQL line comment, so the number does not change what the query
            ' returns. It does make the text, and so the encrypted output, vary from call to call.
            ' If no branch matched, the result holds only this comment.
            lcsql = lcsql & "--" & RandomNum
            ' Logs the plain query, comment tag included, before encryption, so the trace holds
            ' readable SQL.
            Logger.WriteLog(LogCategory.CodeTrace, "getBrokerageSlabTransmit : " & lcsql)
            ' From this step on, the return value is the output of EncryptSql rather than SQL
            ' text.
            lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<sql-encryption-key>")
            ' Logs the encrypted form too, under its own header lines.
            Logger.WriteLog(LogCategory.CodeTrace, vbNewLine & " -- Enc Sql ::" & vbNewLine & " ----- " & vbNewLine & lcsql)
        End If

        ' Returns either the plain or the encrypted text; nothing in this method executes it.
        Return lcsql

    End Function
#End Region

End Class

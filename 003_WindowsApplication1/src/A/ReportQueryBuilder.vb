' Builds the SQL text for a report from the current state of ReportForm. The details selector
' picks one of four groups, and the report-type selector picks one statement within that group.
' Most branches join a written column list to the Me(...) and WhereClause(...) fragments. They
' then append, in this order, an optional operator-name prefix filter, an optional
' transmitted-only filter and an ORDER BY or GROUP BY tail. Group 0 types 4 to 9 hand off to
' GetListingQuery, and for one user code the finished text is tagged, logged and passed through
' CommonCryptoEngine.EncryptSql. Option Compare Text makes that user-code test case-insensitive.
Option Compare Text

Imports WindowsApplication1
Imports DevExpress.Spreadsheet
Imports DevExpress.Spreadsheet.Charts
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSpellChecker.Parser
Imports DevExpress.XtraSpreadsheet

Namespace Global.A
Friend Partial Class ReportQueryBuilder
    ''' <summary>
    ''' Returns the statement for the current ReportForm selection, chosen by a Select Case on
    ''' ccboShowDetails.SelectedIndex nested around one on ccboReportType.SelectedIndex. Neither
    ''' Select has a Case Else. An index with no matching case, such as one past the last type
    ''' listed for its group, leaves sWhere at String.Empty, and that is what reaches the final
    ''' user-code step. The only free-text input read here is the operator name, which goes into a
    ''' quoted literal after its single quotes are doubled. Dates come from the two date editors and
    ''' are turned into text with CStr.
    ''' </summary>
    Private Function GetQueryString() As String

        '----- 09.25.2015 ------------------------------------'
        ' GENERATE SQL STATEMENT
        '-----------------------------------------------------'

        Dim sWhere As String = String.Empty
        ' Receives the operator box text only in branches where nchkOperator is ticked. It is read
        ' fresh from ctxtOperatorname each time, so a stale value from another branch is never
        ' reused.
        Dim sOperatorname = String.Empty
        Dim sExpiryStatus = String.Empty

        ' Runs once, unconditionally, before either selector is read and before any Me(...) or
        ' WhereClause(...) fragment is fetched. It also runs when the selection matches no case
        ' and nothing else is built.
        PrepareQuery()

        ' Outer selector with groups 0 to 3. The same report-type index means a different
        ' statement in each group. For example, type 1 is the CUSTOMER/TRANSACTIONS/TRNREF join in
        ' group 0 but the CIFNO/AMENDDATE query in group 1, so both combos must be read together.
        Select Case ReportForm.ccboShowDetails.SelectedIndex

            ' Group 0 has types 0 to 15. Types 11 and 12 read DE_BATCH fragments, types 4 to 9
            ' come from GetListingQuery, and the rest read DE_CUSTOMER. Only types 0 to 3 offer
            ' the operator filter, and only types 1 and 10 offer the transmitted-only filter; the
            ' other types append neither.
            Case 0

                ' The report-type index is read again here rather than cached, so the combo must
                ' already hold the user's choice when this method runs. Nothing in the method
                ' changes either combo.
                Select Case ReportForm.ccboReportType.SelectedIndex
                    Case 0
                        ' The join condition Custcode = A.Custcode is appended directly after the
                        ' WhereClause fragment with no leading AND. This statement therefore forms
                        ' a query only when that fragment ends where a bare condition may follow.
                        sWhere = "Select CIF Clientname ,A.CUSTCODE," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER") & "Custcode = A.Custcode "

                        ' When the operator box is ticked, rows are limited to those whose A.COID
                        ' belongs to an operator whose name starts with the typed text. The text
                        ' is trimmed, each single quote is doubled so it stays inside the literal,
                        ' and % is added for a prefix LIKE. For example, typed text " ab'c "
                        ' becomes Like 'ab''c%', which matches any name beginning with ab'c. An
                        ' empty box gives Like '%', which matches every non-NULL name.
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            ' String.Replace here is the .NET method and compares ordinally, so
                            ' Option Compare Text does not affect it. Only the apostrophe
                            ' character itself is doubled.
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                    Case 1
                        ' Each description and period value is wrapped in fixed markup text with
                        ' Oracle's || operator and given back its own column name as alias. The
                        ' result set therefore still has columns named REPORTDESCRIPTION and
                        ' PERIODDATA. Oracle treats a NULL operand of || as empty, so a row with
                        ' no description still returns the markup with nothing between it.
                        sWhere = "SELECT CUSTOMER.CLIENTNAME, CUSTOMER.HOMETYPE, '</font>' || TRNREF.REPORTDESCRIPTION || '<font color=white size=1 face=""Wingdings"">Ñ</font>' REPORTDESCRIPTION, "
                        sWhere &= "'</font>' || TRNREF.PERIODDATA || '<font color=white size=1 face=""Wingdings"">Ñ</font>' PERIODDATA "
                        ' Three tables are listed with comma syntax. Transactions are tied to
                        ' customers by CUSTCODE and limited to STATUS '5' and TRANSMIT '1', and
                        ' the Me and WhereClause fragments follow these fixed conditions. Each
                        ' piece ends with spaces so the joined text keeps its words apart.
                        sWhere = sWhere & "FROM CIF CUSTOMER, INFPRNTRANS TRANSACTIONS, INFPRNREF TRNREF  " &
                            "WHERE TRANSACTIONS.CUSTCODE = CUSTOMER.CUSTCODE  " &
                            "AND TRANSACTIONS.STATUS = '5'  " &
                            "AND TRANSACTIONS.TRANSMIT = '1'  " &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER") & ""

                        ' Written as CUSTOMER.TRANSMIT rather than bare Transmit because
                        ' TRANSACTIONS.TRANSMIT is also in scope in this FROM list. An unqualified
                        ' name would be ambiguous, and Oracle would reject the statement.
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " AND CUSTOMER.TRANSMIT = '1'"
                        End If

                        ' Same prefix filter as type 0, but on CUSTOMER.COID, because this
                        ' statement names its tables CUSTOMER, TRANSACTIONS and TRNREF and has no
                        ' alias A. Unquoted Oracle identifiers are not case-sensitive, so the
                        ' upper-case spelling here behaves like the mixed-case one elsewhere.
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " AND CUSTOMER.COID IN (SELECT COID FROM OPERATOR WHERE OPERATORNAME LIKE '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                    Case 2
                        ' Customer code and name are renamed CIF and Cifname, so the output
                        ' columns carry those labels instead of the table's own names.
                        sWhere = "Select A.Custcode CIF, A.Clientname Cifname, Status," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")

                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If

                        ' Rows are sorted by TXNDATE. NVL substitutes PREPAREDATE when TXNDATE is
                        ' NULL, so a row with no TXNDATE sorts by its PREPAREDATE. The tail is
                        ' appended after the operator filter so that filter stays among the
                        ' conditions before ORDER BY.
                        sWhere &= " Order By NVL(TXNDATE,PREPAREDATE) "
                    Case 3
                        ' Siteid is returned under the alias Id. This type appends no ORDER BY, so
                        ' row order is whatever the database returns.
                        sWhere = "Select Siteid Id, Hierarchicalname," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")

                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                    ' Six report types share one builder. GetListingQuery's text is used as
                    ' returned, so neither the operator nor the transmitted-only filter from this
                    ' method is added to it. Only the user-code step at the end can still change
                    ' it.
                    Case 4, 5, 6, 7, 8, 9
                        sWhere = GetListingQuery()
                    ' Same wrapped-markup transaction join as type 1, with one extra condition,
                    ' TRNREF.STATUS <> '3', and without the operator filter. Because a comparison
                    ' with NULL is never true, <> also drops TRNREF rows whose STATUS is NULL.
                    Case 10
                        sWhere = "SELECT CUSTOMER.CLIENTNAME, CUSTOMER.HOMETYPE, '</font>' || TRNREF.REPORTDESCRIPTION || '<font color=white size=1 face=""Wingdings"">Ñ</font>' REPORTDESCRIPTION, " &
                            "'</font>' || TRNREF.PERIODDATA || '<font color=white size=1 face=""Wingdings"">Ñ</font>' PERIODDATA " &
                            "FROM CIF CUSTOMER, INFPRNTRANS TRANSACTIONS, INFPRNREF TRNREF " &
                            "WHERE CUSTOMER.CUSTCODE   = TRANSACTIONS.CUSTCODE " &
                            "AND TRANSACTIONS.STATUS   = '5' " &
                            "AND TRANSACTIONS.TRANSMIT = '1' " &
                            "AND  TRNREF.STATUS <> '3' " &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")

                        ' Qualified as CUSTOMER.TRANSMIT for the same reason as in type 1:
                        ' TRANSACTIONS.TRANSMIT is also visible in this FROM list.
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " AND CUSTOMER.TRANSMIT = '1'"
                        End If
                    ' Types 11 and 12 read the DE_BATCH fragments instead of DE_CUSTOMER and add
                    ' no filter or ordering. Their result depends only on the column list and
                    ' those two fragments.
                    Case 11
                        sWhere = "Select Batchid, Applicationtype, Shortname, Status," &
                            Me("DE_BATCH") & WhereClause("DE_BATCH")
                    Case 12
                        sWhere = "Select Actorid, Givenname, Otherid," &
                            Me("DE_BATCH") & WhereClause("DE_BATCH")
                    ' Types 13 to 15 of this group also add no filter or ordering. Type 13 only
                    ' renames source columns to CUSTCODE, CLIENTNAME and GROUPID so the output
                    ' uses those names.
                    Case 13
                        sWhere = "Select BOM CUSTCODE, AP_CUSTNAME CLIENTNAME, GIS_GRPID GROUPID," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                    Case 14
                        ' Returns the code as ClientID and the name as Cifname next to the NAME,
                        ' CURRCODE and CLIENTAMOUNT columns. No ORDER BY is added, so row order is
                        ' not fixed.
                        sWhere = "SELECT A.CUSTCODE ClientID, A.Clientname Cifname, A.NAME, A.CURRCODE, A.CLIENTAMOUNT," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                    Case 15
                        ' SUBSTR positions start at 1. SUBSTR(A.CUSTCODE, 4, 10) skips three
                        ' characters and keeps up to ten, so a 14-character code ABC1234567890Z
                        ' gives RPBCODE 1234567890, and a code of three characters or fewer gives
                        ' NULL. The name is cut to its first 35 characters, and the full code is
                        ' kept as CLIENTID.
                        sWhere = "SELECT SUBSTR(A.CUSTCODE, 4, 10) RPBCODE, SUBSTR(A.CLIENTNAME, 1, 35) NAME, A.CUSTCODE CLIENTID," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                End Select

            ' Group 1 has types 0 to 34. Type 0 offers only the transmitted-only filter. Every
            ' type from 1 to 34 appends the operator filter when ticked, then the transmitted-only
            ' filter when ticked, and only then its ORDER BY or GROUP BY tail, so both filters
            ' stay among the WHERE conditions.
            Case 1
                Select Case ReportForm.ccboReportType.SelectedIndex
                    Case 0
                        ' Same trailing join condition as group 0 type 0, placed right after the
                        ' WhereClause fragment with no AND. The same condition on that fragment's
                        ' ending applies here.
                        sWhere = "Select Clientname, Hometype," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER") & "Custcode = A.Custcode "
                        ' Bare Transmit is used here. When the box is unchecked no transmit
                        ' condition is added at all, so transmitted and untransmitted rows both
                        ' appear.
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                    Case 1
                        ' A.CIFNO = B.CUSTCODE ties alias A, the source of CIFNO, CUSTOMERNAME,
                        ' AMENDDATE and REFNO, to alias B, the source of CUSTOMER. A.CUSTOMERNAME
                        ' is shown as NEWCLIENTNAME beside B.CUSTOMER as CLIENTNAME. Like the
                        ' Custcode join above, the condition follows WhereClause with no AND.
                        sWhere = "SELECT A.CIFNO CUSTCODE, B.CUSTOMER CLIENTNAME, A.CUSTOMERNAME NEWCLIENTNAME, A.AMENDDATE AMENDMENTDATE, A.REFNO REFERENCE," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER") & "A.CIFNO = B.CUSTCODE"
                        ' Here the operator test reads B.COID and the transmit test reads
                        ' A.TRANSMIT. Neighbouring types use A.COID and bare Transmit, so in this
                        ' type each check filters a different alias.
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " AND B.COID IN (SELECT COID FROM OPERATOR WHERE OPERATORNAME LIKE '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And A.TRANSMIT = '1' "
                        End If
                        ' Sorted by CIFNO and, within one code, by AMENDDATE ascending, so each
                        ' code's earliest AMENDDATE row comes first.
                        sWhere &= " ORDER BY A.CIFNO, A.AMENDDATE"
                    Case 2
                        sWhere = "Select Custcode, Clientname," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        ' Sorted by Custcode as the database orders that column's type. If
                        ' Custcode is text, '100' sorts before '20'.
                        sWhere &= " Order By Custcode "
                    Case 3
                        sWhere = "Select Custcode, Clientname, Currcode," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        ' Currency is the primary sort and Custcode the secondary one, so all rows
                        ' of one Currcode appear together, each block ordered by code.
                        sWhere &= " Order By Currcode, Custcode "
                    Case 4
                        ' Selects the participant and ranking columns with a qualified A.Custcode.
                        ' The tail orders by Participant first and then by A.Custcode within each
                        ' participant.
                        sWhere = "Select A.Custcode, Clientname, Hometype, Participant, NumericField4, Rankingsize, Currcode," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " Order By Participant, A.Custcode "
                    Case 5
                        sWhere = "Select A.custcode, clientname, LICENCENO, LICENCEEXPIRYDATE, Hometype," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER") &
                            " ORDER BY LICENCEEXPIRYDATE"
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " ) order by  LICENCEEXPIRYDATE"
                    Case 6
                        ' Two fixed conditions follow the WhereClause fragment: custstatus must be
                        ' neither '2' nor '3', and hometype must be '1' or '4'. NOT IN also drops
                        ' rows whose custstatus is NULL, because the test is unknown for them.
                        sWhere = "Select A.Custcode, Clientname, hometype," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER") &
                            "and custstatus NOT IN ('2','3') and hometype in ('1','4') "
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        ' hometype desc puts '4' rows before '1' rows, since '4' is greater than
                        ' '1' as text or number. Codes run ascending within each.
                        sWhere &= " Order By hometype desc , A.Custcode "
                    Case 7
                        ' Types 7 and 8 select the same two columns and differ only in their tail
                        ' text. Both sort DateDisqualif ascending, where Oracle places NULL dates
                        ' last by default.
                        sWhere = "Select Directorname, Name," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " Order By DateDisqualif "
                    Case 8
                        sWhere = "Select Directorname, Name," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " ) order by DateDisqualif "
                    Case 9
                        ' Types 9 and 10 produce the same text in this method, column list and
                        ' tails included. Any difference between their results comes from the Me
                        ' and WhereClause fragments.
                        sWhere = "Select A.Custcode, Clientname," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " Order By Custcode "
                    Case 10
                        sWhere = "Select A.Custcode, Clientname," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " Order By Custcode "
                    Case 11
                        ' Selects one row per item with trnseq, ITEMID, currency, entry date,
                        ' quantity and criterion columns. The tail sorts by custcode only, so rows
                        ' that share a code have no fixed order among themselves.
                        sWhere = "select A.trnseq, A.ITEMID, custcode, currcode, entrydate, quantity, quantitytype,criterion" &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " Order By custcode "
                    Case 12
                        ' Sorted by CUSTCODE, then DATEDISQUALIF descending, so the latest date
                        ' comes first within a code. In descending order Oracle places NULLs first
                        ' by default, so undated rows lead each code.
                        sWhere = "select trnseq, custcode, DIRECTORNAME, NAME, DESIGNATIONCODE,DATEAPPOINTED, DATEDISQUALIF, reason, PCSAPI," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        ' DATEDISQUALIF is also in the select list here, so the sort key is
                        ' visible in the output.
                        sWhere &= " Order By CUSTCODE, DATEDISQUALIF desc "
                    Case 13
                        ' Returns the SUBCID and amount-total columns per trnseq. Within each
                        ' CUSTCODE, trnseq desc lists the highest sequence first; for example,
                        ' sequences 2, 7 and 5 come back as 7, 5, 2.
                        sWhere = "select A.trnseq, custcode, SUBCID, PRAMOUNT, ESTAMOUNT, PRDOCTOTAL, PRMERCHTOTAL, ESTOTAL," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " Order By CUSTCODE, trnseq desc "
                    Case 14
                        ' Same CUSTCODE then trnseq-descending order as type 13, over the
                        ' common_code, sector, bank and moratorium columns.
                        sWhere = "Select A.trnseq, custcode, common_code, sectorcode, criterionpercdown, validatebankdetails, mfabnk, descovrpymntbank, moratoriumtype," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " Order By CUSTCODE, trnseq desc "
                    Case 15
                        ' Opens an inline view with from (. The inner SELECT counts distinct cash,
                        ' credit and merchant values per rc.pbsmchname, and the outer SELECT reads
                        ' those counts through the alias A. COUNT(DISTINCT x) ignores NULLs, so
                        ' values 1, 1, NULL and 3 in one group count as 2.
                        sWhere = "SELECT A.PBSMCH, A.CSHTRNSACT, A.CREDITTRNSACT, scheme, A.pbsmchname from (" &
                            "select rc.pbsmchname, count(distinct pc.cshtrnsact) cshtrnsact, count(distinct pc.credittrnsact) credittrnsact, count(distinct pc.pbsmch) pbsmch," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        ' The filters land inside the inline view, ahead of its GROUP BY, so they
                        ' restrict rows before they are counted rather than after.
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        ' Closes the inline view opened by from ( and names it A. This must remain
                        ' the last text appended for this type, after both filters.
                        sWhere &= " group by rc.pbsmchname )A "
                    Case 16
                        ' Merchant rows with ID, name, currency and average ticket columns. The
                        ' tail sorts on HOMETYPE descending alone, so rows with equal HOMETYPE
                        ' come back in no fixed order.
                        sWhere = "Select CUSTCODE, MCHTID,PCSMCHID, MCHTNAME, CURRCODE, AVGTICKET, Hometype," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " Order By  HOMETYPE desc  "
                    Case 17
                        ' The tail sorts by order_no only, so rows sharing an order_no have no
                        ' fixed order among themselves.
                        sWhere = "Select order_no, A.TRNSEQ, A.CUSTCODE, CARDTYPE, FREQUENCT_TRANS_CARDPCS_COUNT," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")

                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If

                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If

                        sWhere &= " Order By order_no "
                    Case 18
                        ' trnseq is used only for sorting, not selected. Oracle allows an ORDER BY
                        ' column outside the select list in a query with no DISTINCT or GROUP BY.
                        sWhere = "Select A.CUSTCODE, Clientname, a.currcode, SHRHOLDRNAME, LOANCLASSIFICATION," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " Order By CUSTCODE, trnseq desc "
                    Case 19
                        ' Same CUSTCODE then trnseq-descending order as type 18, over the country,
                        ' subsidy, loan and interest amounts.
                        sWhere = "Select A.CUSTCODE, Clientname, COUNTRYCODE, SUBSIDAMT, LOANAMOUNT, INTERESTAMOUNT," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " Order By CUSTCODE, trnseq desc "
                    Case 20
                        ' SUM makes this an aggregate query. The tail groups by exactly the three
                        ' non-aggregated columns in the select list, and a column added to that
                        ' list without also being added to the GROUP BY makes Oracle reject the
                        ' statement. For example, two rows for one code and currency with 100 and
                        ' 250 give one row with 350.
                        sWhere = "Select A.CUSTCODE, Clientname, currcode, sum(MOVextfinamt) MOVextfinamt," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        ' WHERE conditions must precede GROUP BY, so the grouping tail is appended
                        ' only after both optional filters.
                        sWhere &= " group BY  A.CUSTCODE, Clientname, currcode " &
                            " Order By CUSTCODE "
                    Case 21
                        ' Same grouping rule as type 20, with the total named EXTFINAMT.
                        sWhere = "Select A.CUSTCODE, clientname, Currcode, sum(PUROBLIGEXTFINAMT) EXTFINAMT," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        ' Each code and currency is one row after grouping. Ordering by the sum
                        ' descending within CUSTCODE lists a code's currencies from largest total
                        ' to smallest, for example 900 before 40.
                        sWhere &= " group BY  A.CUSTCODE, clientname, Currcode" &
                            " Order By CUSTCODE , sum(PUROBLIGEXTFINAMT) desc"
                    Case 22
                        ' Lists each portfolio type and amount per client. The tail sorts by
                        ' CUSTCODE, then AMOUNT descending, so each client's largest amount comes
                        ' first.
                        sWhere = "Select A.CUSTCODE, clientname, PORTFOLIOTYPE, amount," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " Order By CUSTCODE , AMOUNT desc"
                    Case 23
                        ' Within each CUSTCODE the largest placement_interbankfun value comes
                        ' first. Oracle places NULL values first in descending order by default.
                        sWhere = "Select A.CUSTCODE, clientname, INTERBANKLOANS, placement_interbankfun," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " Order By CUSTCODE, placement_interbankfun desc "
                    Case 24
                        ' Account number, country and value per trnseq, sorted by CUSTCODE and
                        ' then newest trnseq first, like types 18 and 19.
                        sWhere = "Select A.trnseq, A.CUSTCODE, Clientname, oversraccno, CTRYCODE, ACCVALUE," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " Order By CUSTCODE, trnseq desc "
                    Case 25
                        ' Custcode and Clientname are selected unqualified here, unlike most
                        ' neighbours that use A.Custcode. The tail again sorts by code, then
                        ' trnseq descending.
                        sWhere = "Select Custcode, Clientname, Trnseq, BIG_STR_GRT_SUR_CSH_FLW," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " Order By CUSTCODE, trnseq desc "
                    Case 26
                        ' The text , CIF A, SUBSIDY B WHERE B.CIF = A.CUSTCODE follows the
                        ' fragments and pairs SUBSIDY rows with CIF rows on B.CIF = A.CUSTCODE. A
                        ' client with three matching SUBSIDY rows yields three rows, sorted by
                        ' code and then TRNSEQ ascending.
                        sWhere = "Select A.trnseq, A.CUSTCODE, A.clientname, A.subsidygrpid, A.FSRIND," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER") & ", CIF A, SUBSIDY B WHERE B.CIF = A.CUSTCODE"
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " ORDER BY A.CUSTCODE, TRNSEQ"
                    Case 27
                        ' Same CIF and SUBSIDY pairing as type 26, with the join text split over
                        ' two literals. The space before WHERE keeps it apart from SUBSIDY B.
                        sWhere = "Select A.trnseq, A.CUSTCODE, A.clientname, A.subsidygrpid," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER") & ", CIF A, SUBSIDY B" &
                            " WHERE B.CIF = A.CUSTCODE"
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " ) ORDER BY A.CUSTCODE, TRNSEQ"
                    Case 28
                        ' Reads the credit limit and its currency from alias B next to the A
                        ' columns, so B must be an alias the fragments make available.
                        sWhere = "Select A.trnseq, A.CUSTCODE, A.clientname, A.subsidygrpid, B.Creditscutlimitcurr, B.CREDITSCUTLIMIT," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " ) ORDER BY A.CUSTCODE, TRNSEQ"
                    Case 29
                        ' Country code and phone number columns per trnseq. The tail sorts by
                        ' code, then newest trnseq first.
                        sWhere = "select custcode,clientname,trnseq, CONTACT_NUM_COUNTRY_CODE, CONTACT_NUM_PHONE_NUMBER," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " Order By CUSTCODE, trnseq desc"
                    Case 30
                        ' The email column comes from alias B while the other columns come from A.
                        ' The tail sorts by code, then newest trnseq first.
                        sWhere = "Select A.trnseq, A.custcode, A.CLIENTNAME, B.email," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " ORDER BY CUSTCODE, trnseq desc"
                    Case 31
                        ' MIN(B.datetraded) reduces each code, name and trnseq group to its
                        ' earliest trade date. The final descending sort on that value puts groups
                        ' whose first trade is most recent at the top.
                        sWhere = "SELECT A.trnseq, A.custcode, A.clientname, min(B.datetraded) mindatetraded," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " group BY custcode, clientname, trnseq ) ORDER BY mindatetraded desc"
                    Case 32
                        ' SUM(...) OVER (PARTITION BY trnseq) is an analytic sum. Each row keeps
                        ' its own marketvalue and datetraded, while purcost shows the total for
                        ' all rows sharing its trnseq. Two rows with purcost 10 and 30 under one
                        ' trnseq both show 40, and no GROUP BY is needed.
                        sWhere = "select A.trnseq, A.custcode, A.clientname, B.marketvalue, sum(B.purcost)over (partition by trnseq)  purcost, B.datetraded," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " order by CUSTCODE"
                    Case 33
                        ' Types 33 and 34 sort on trnseq alone, descending, so rows of different
                        ' clients are interleaved by sequence number rather than grouped by code.
                        sWhere = "select custcode, clientname,trnseq, TOTAL_OPER_INCOME," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " order by trnseq desc "
                    Case 34
                        sWhere = "select custcode, clientname,trnseq, total_compny_idhforcurrfinyr," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " order by trnseq desc "
                End Select

            ' Group 2 has types 0 to 15. Types 0 to 11 follow the group 1 pattern of column list,
            ' fragments, both optional filters and a tail. Types 12 to 15 are built from the two
            ' date editors and the same optional filters.
            Case 2
                Select Case ReportForm.ccboReportType.SelectedIndex
                    Case 0
                        sWhere = "Select A.Custcode, Clientname, RaUserid USERID, RaDateTime," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If

                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If

                        ' Sorted by RadateTime ascending, so the oldest RadateTime comes first.
                        ' The column is also selected next to RaUserid, which is renamed USERID.
                        sWhere &= " Order by RadateTime "
                    Case 1
                        sWhere = "Select A.Custcode, Clientname, Radateadded, Transmit," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        ' Same filters as type 0, but sorted by RadateAdded ascending, with
                        ' Transmit included as an output column.
                        sWhere &= " Order by RadateAdded "
                    Case 2
                        sWhere = "Select A.Custcode, Clientname, Transmit," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        ' Types 2, 3 and 4 share the Order By Custcode tail and differ only in
                        ' whether the Hometype column is selected.
                        sWhere &= " Order By Custcode"
                    Case 3
                        sWhere = "Select A.Custcode, Clientname, Hometype, Transmit," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " Order By Custcode"
                    Case 4
                        sWhere = "Select A.Custcode, Clientname, hometype, Transmit," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " Order By Custcode"
                    Case 5
                        ' Sorted by code, then PREPAREDATE descending, so each client's most
                        ' recent PREPAREDATE row comes first. PREPAREDATE is also returned as a
                        ' column.
                        sWhere = "Select A.Custcode, clientname, Directorname, NAME, Transmit, PREPAREDATE," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " ORDER BY CUSTCODE, PREPAREDATE desc"
                    Case 6
                        sWhere = "Select A.Custcode, clientname," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " ) ORDER BY CUSTCODE"
                    Case 7
                        ' Types 7, 8 and 9 sort by code and then preparedate descending without
                        ' selecting preparedate. This works because Oracle accepts a sort column
                        ' absent from a plain select list.
                        sWhere = "Select A.Custcode, Clientname, Bankcode, Transmit," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " ORDER BY Custcode, preparedate desc"
                    Case 8
                        sWhere = "Select A.Custcode, Clientname, DEBTORNAME, Transmit," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " ORDER BY Custcode, preparedate desc"
                    Case 9
                        sWhere = "Select A.Custcode, Clientname, PSY_CATEGORY, Transmit," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " ORDER BY CUSTCODE, preparedate desc"
                    Case 10
                        ' Same columns as type 9 minus Transmit, and sorted by code only, so rows
                        ' of one client have no fixed order among themselves.
                        sWhere = "Select A.Custcode, Clientname, PSY_CATEGORY," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " ORDER BY CUSTCODE"
                    Case 11
                        ' Returns bankname and BNKDATE per client, with BNKDATE as the sort key
                        ' appended after both filters.
                        sWhere = "Select A.Custcode, Clientname, bankname, BNKDATE," &
                            Me("DE_CUSTOMER") & WhereClause("DE_CUSTOMER")
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= " And A.COID In (Select COID From Operator Where Operatorname Like '" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= " ) ORDER BY BNKDATE"
                    Case 12
                        sWhere = ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        ' The date editors are read through .DateTime.Date, which sets the time to
                        ' midnight. CStr on such a Date gives only the date, in the current
                        ' culture's short date format, so the text depends on the machine's
                        ' regional settings. The from date is appended before the to date, and the
                        ' method does not compare them.
                        sWhere &= "" & CStr(ReportForm.dteDateFrom.DateTime.Date) & ""
                        sWhere &= "" & CStr(ReportForm.dteDateTo.DateTime.Date) & ""
                        ' The operator text gets the same trim and quote doubling as the other
                        ' operator filters, followed by the %') suffix.
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= "" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        ' Appended after the operator text, so when both boxes are ticked the
                        ' transmit condition follows the %') suffix.
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= ""
                    ' Type 13 reads the same inputs in the same order as type 12: from date, to
                    ' date, then the optional operator text and transmit condition.
                    Case 13
                        sWhere = ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        ' Same midnight-truncated, culture-formatted date text as in type 12. Both
                        ' dates are appended whether or not either check box is ticked.
                        sWhere &= "" & CStr(ReportForm.dteDateFrom.DateTime.Date) & ""
                        sWhere &= "" & CStr(ReportForm.dteDateTo.DateTime.Date) & ""
                        ' Because of Trim, operator text entered as "  ab" and as "ab" gives the
                        ' same filter text here.
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= "" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= ""
                    ' Type 14 repeats the input order of types 12 and 13: two dates, then the
                    ' optional operator text, then the optional transmit condition.
                    Case 14
                        sWhere = ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        ' Each CStr call converts the picked date when this method runs. Changing
                        ' an editor after the call has no effect on the returned text.
                        sWhere &= "" & CStr(ReportForm.dteDateFrom.DateTime.Date) & ""
                        sWhere &= "" & CStr(ReportForm.dteDateTo.DateTime.Date) & ""
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= "" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= ""
                    ' Type 15, the last of group 2, reads the same date range and the same two
                    ' optional filters as types 12 to 14.
                    Case 15
                        sWhere = ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        ' The to date comes from dteDateTo, read separately from dteDateFrom. The
                        ' two values are used exactly as picked.
                        sWhere &= "" & CStr(ReportForm.dteDateFrom.DateTime.Date) & ""
                        sWhere &= "" & CStr(ReportForm.dteDateTo.DateTime.Date) & ""
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= "" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= ""
                End Select

            ' Group 3 has types 0 to 9, all built from the two date editors and the same two
            ' optional filters. The dates are appended in every type regardless of the check
            ' boxes, always before the filter text.
            Case 3
                Select Case ReportForm.ccboReportType.SelectedIndex
                    ' Type 0 of group 3 follows the shared order: from date, to date, operator
                    ' text when ticked, then transmit condition when ticked.
                    Case 0
                        sWhere = ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        ' .Date removes any time part picked in the editor, so two picks on the
                        ' same day at different times give identical text.
                        sWhere &= "" & CStr(ReportForm.dteDateFrom.DateTime.Date) & ""
                        sWhere &= "" & CStr(ReportForm.dteDateTo.DateTime.Date) & ""
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            ' Doubling quotes keeps an apostrophe typed in the operator box inside
                            ' the literal. For example, ab'c is written as ab''c.
                            sWhere &= "" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= ""
                    ' Type 1 uses the same inputs as type 0. The transmit condition is added only
                    ' when ChkOnlyTranmittedClients is checked, not when it is unchecked or
                    ' indeterminate.
                    Case 1
                        sWhere = ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= "" & CStr(ReportForm.dteDateFrom.DateTime.Date) & ""
                        sWhere &= "" & CStr(ReportForm.dteDateTo.DateTime.Date) & ""
                        ' nchkOperator is also compared with CheckState.Checked, so an
                        ' indeterminate operator box adds no operator text.
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= "" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= ""
                    ' Type 2 follows the same pattern of dates first and then the two optional
                    ' filters, with the check boxes tested in that fixed order.
                    Case 2
                        sWhere = ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        ' The date text is culture-formatted by CStr, so the same picked day can
                        ' produce different text on machines with different short date settings.
                        sWhere &= "" & CStr(ReportForm.dteDateFrom.DateTime.Date) & ""
                        sWhere &= "" & CStr(ReportForm.dteDateTo.DateTime.Date) & ""
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= "" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= ""
                    ' Type 3 repeats the shared order of two dates, then operator text, then
                    ' transmit condition.
                    Case 3
                        sWhere = ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= "" & CStr(ReportForm.dteDateFrom.DateTime.Date) & ""
                        sWhere &= "" & CStr(ReportForm.dteDateTo.DateTime.Date) & ""
                        ' The operator name is read from ctxtOperatorname only inside this If, so
                        ' its contents are ignored unless the box is ticked.
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= "" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= ""
                    ' Type 4 uses the same date editors and filters as the rest of group 3.
                    Case 4
                        sWhere = ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        ' The from date is always appended first. Nothing here swaps a from date
                        ' that falls after the to date.
                        sWhere &= "" & CStr(ReportForm.dteDateFrom.DateTime.Date) & ""
                        sWhere &= "" & CStr(ReportForm.dteDateTo.DateTime.Date) & ""
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= "" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= ""
                    ' Type 5 reads the same inputs in the same order as types 0 to 4.
                    Case 5
                        sWhere = ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= "" & CStr(ReportForm.dteDateFrom.DateTime.Date) & ""
                        sWhere &= "" & CStr(ReportForm.dteDateTo.DateTime.Date) & ""
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= "" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= ""
                    ' Type 6 builds from the same two dates and the same optional operator and
                    ' transmit filters.
                    Case 6
                        sWhere = ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= "" & CStr(ReportForm.dteDateFrom.DateTime.Date) & ""
                        sWhere &= "" & CStr(ReportForm.dteDateTo.DateTime.Date) & ""
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= "" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= ""
                    ' Type 7 follows the same order of dates first and then filters.
                    Case 7
                        sWhere = ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= "" & CStr(ReportForm.dteDateFrom.DateTime.Date) & ""
                        sWhere &= "" & CStr(ReportForm.dteDateTo.DateTime.Date) & ""
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= "" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= ""
                    ' Type 8 uses the shared date range and the two optional filters, appended in
                    ' the usual order.
                    Case 8
                        sWhere = ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= "" & CStr(ReportForm.dteDateFrom.DateTime.Date) & ""
                        sWhere &= "" & CStr(ReportForm.dteDateTo.DateTime.Date) & ""
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= "" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= ""
                    ' Type 9, the last in group 3, reads the same inputs. Any report-type index
                    ' above 9 in this group matches no case.
                    Case 9
                        sWhere = ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        sWhere &= ""
                        ' As in every date line of groups 2 and 3, CStr runs on a
                        ' midnight-truncated Date, so only the date part appears.
                        sWhere &= "" & CStr(ReportForm.dteDateFrom.DateTime.Date) & ""
                        sWhere &= "" & CStr(ReportForm.dteDateTo.DateTime.Date) & ""
                        If ReportForm.nchkOperator.CheckState = CheckState.Checked Then
                            sOperatorname = ReportForm.ctxtOperatorname.Text
                            sWhere &= "" & sOperatorname.Trim.Replace("'", "''") & "%')"
                        End If
                        If ReportForm.ChkOnlyTranmittedClients.CheckState = CheckState.Checked Then
                            sWhere &= " And Transmit = '1' "
                        End If
                        sWhere &= ""
                End Select
        End Select

        ' Only when the user code equals the literal in this test is the built statement changed.
        ' Under Option Compare Text the comparison ignores letter case, so a differently cased
        ' code also matches. For every other user the plain text is returned unchanged.
        If GlobalVariables.UserCode = "DALROVIO" Then
            ' Rnd returns a Single from 0 up to but not including 1, and its text form is stored
            ' in GlobalVariables.QueryTag. Code reading that global sees the tag of the latest
            ' statement built for this user.
            GlobalVariables.QueryTag = CStr(Rnd())
            ' The tag follows --, which starts an SQL line comment, so the database ignores it. It
            ' must stay the last text appended to the readable statement, or anything added after
            ' it on the same line would also be commented out.
            sWhere &= " -- Done by :" & GlobalVariables.QueryTag
            ' The readable statement, tag included, is written to the Troubleshoot log before
            ' encryption, and the encrypted form is logged on the next line, so the log holds
            ' both.
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Troubleshoot, "GetQueryString: " & sWhere)
            ' From here sWhere holds whatever EncryptSql returns for the statement and key. That
            ' result, not the readable SQL, is what the caller receives for this user.
            sWhere = CCMService.Common.CommonCryptoEngine.EncryptSql(sWhere, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Troubleshoot, "GetQueryString2: " & sWhere)
        End If

        ' Returns the built text. An unmatched selection yields String.Empty for ordinary users,
        ' and for the tagged user the empty text plus tag goes through encryption like any other
        ' statement.
        Return sWhere

    End Function
End Class
End Namespace

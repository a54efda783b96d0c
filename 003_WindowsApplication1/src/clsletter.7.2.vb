' Builds Oracle SQL for three client letter reports, covering LD closures, DP closures and LD
' segment closures, and runs it through LD_DataTable. Each method assembles a WHERE suffix in the
' same order: the client selection (name range, code range or Uds list), the caller's extra report
' condition, a 'T' status check and an inclusive dd/mm/yyyy date window. That suffix is appended
' to a select list whose head comes from the shared gcGenquery text. When mbsetting is False the
' head is rebuilt; otherwise the caller's text is reused. Results and flags pass through
' class-level state (lodata, lodataset, lbrecfound, p_bRecordfound), which callers read after the
' call. Option Compare Text makes every string = and <> test in this file, such as "Screen" or
' "Uds", ignore case.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class clsletter
#Region "LD Closuer Letter"
    ''' <summary>
    ''' Returns clients whose closure date falls in the window, ordered by client code. When no rows
    ''' are found it sets p_bRecordfound False. For "Screen" output it then returns a one-row blank
    ''' placeholder; for any other output it returns whatever LD_DataTable gave, either Nothing or
    ''' an empty table.
    ''' </summary>
    Public Function LDClosure_Letter(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lsSql As String = ""
        Dim lsCondition As String = ""
        Try
            ' Client filters apply only when p_nEntireClient is 0; any other value selects all
            ' clients, and a selection value other than the three below adds no client filter.
            If p_nEntireClient = 0 Then
                If p_cClientSelection = "Alphabet" Then
                    ' Both bounds must be non-blank, otherwise the range is dropped without
                    ' notice. Bounds are inclusive string comparisons, so with From "A" and To "C"
                    ' a name starting "Cz" sorts after "C" and is excluded. And evaluates both
                    ' sides, so a Nothing bound throws and ends in the Catch.
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        lsCondition = lsCondition & " and ( tblclmast.cclientname  >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                        lsCondition = lsCondition & "  tblclmast.cclientname <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        lsCondition = lsCondition & " and ( tblclmast.cclientcode >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                        lsCondition = lsCondition & "  tblclmast.cclientcode <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If p_cUdsstr.Trim <> "" Then
                        ' A blank condition or "and" gives IN, and any other text gives NOT IN;
                        ' for example "or" produces "and tblclmast.cclientcode not In (...)".
                        ' p_cUdsstr is appended as it stands, so it must already be a
                        ' parenthesised list of quoted codes.
                        lsCondition = lsCondition & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        lsCondition = lsCondition & " In " & p_cUdsstr.Trim
                    End If
                End If
            End If
            ' Each "|" becomes a space and the result is appended verbatim, so "|and|x=1" becomes
            ' " and x=1". The text must be empty or begin with a connector.
            lsCondition = lsCondition & p_cReportcond.Replace("|", " ")
            lsCondition = lsCondition & " and tblclmast.cclientstatus = 'T'"
            ' Round-tripping through to_char and to_date drops the time of day, so a closure late
            ' on the To day still passes the <= test. Both dates must be dd/mm/yyyy text or Oracle
            ' rejects the query.
            lsCondition = lsCondition & " and (to_date(to_char(ddateofclosure,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
            lsCondition = lsCondition & " and to_date(to_char(ddateofclosure,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
            ' Rows whose firm number is a single space are left out.
            lsCondition = lsCondition & " and tblldcldetails.cfirmnumber!=' ' "
            lsSql = ""
            ' When mbsetting is True the head already in gcGenquery is reused unchanged, and it
            ' must end with a comma because the cowncode column is appended straight after it.
            If mbsetting = False Then
                gcGenquery = ""
                gcGenquery = "select distinct tblcldetails.NCOMMONCLIENTNUMBER,tblclmast.CCLIENTCODE,trim(tblcldetails.CPREFIX)||'  ' || trim(tblclmast.CCLIENTNAME) as CCLIENTNAME, "
                gcGenquery = gcGenquery & " tblcldetails.CCLIENTADDRESS1,tblcldetails.CCLIENTADDRESS2,tblcldetails.CCLIENTADDRESS3,"
                gcGenquery = gcGenquery & " tblcldetails.cclientstate,tblcldetails.cclientcountry,tblcldetails.cemailaddress,tblldcldetails.cfirmnumber,ldbo.tblfirmcreation.cfirmname as cfirmname,"
            End If
            ' nvl turns a missing own code or terminal id into a single space.
            lsSql = lsSql & gcGenquery & "nvl(tblldcldetails.cowncode,' ') as cowncode ,nvl(tblldcldetails.CTERMINALID,' ') as CTERMINALID, "
            lsSql = lsSql & " tblldclcostinfo.cstatus,to_char(tblldclcontactinfo.ddateofclosure,'dd/mm/yyyy') as ddateofclosure"
            ' tblfirmcreation is read through the cmldlink database link. The (+) markers below
            ' are Oracle outer joins, so a client without a cost-info or firm record still
            ' appears, with a null status or firm name.
            lsSql = lsSql & " from tblclmast,tblcldetails,tblldcldetails,tblldclcostinfo,tblldclcontactinfo,ldbo.tblfirmcreation@cmldlink  "
            lsSql = lsSql & " where tblcldetails.NCOMMONCLIENTNUMBER=tblclmast.NCOMMONCLIENTNUMBER "
            lsSql = lsSql & " and tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER "
            lsSql = lsSql & " and tblclmast.NCOMMONCLIENTNUMBER=tblldclcostinfo.NCOMMONCLIENTNUMBER(+) "
            lsSql = lsSql & " and tblclmast.NCOMMONCLIENTNUMBER=tblldclcontactinfo.NCOMMONCLIENTNUMBER "
            lsSql = lsSql & " and tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode(+) "
            lsSql = lsSql & " and tblldcldetails.cfirmnumber=tblldclcontactinfo.cfirmnumber(+) "
            lsSql = lsSql & lsCondition
            lsSql = lsSql & " order by cclientcode "

            lodata = New DataTable
            ' The text runs with the supplied credentials and lcErrormsg is passed along. A
            ' Nothing result and a zero-row result are both treated as no data.
            lodata = LD_DataTable(lsSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lbrecfound = True
            ' The message appears before any fallback, so the user sees it even when a placeholder
            ' is then shown on screen.
            If lodata Is Nothing Then
                XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                lbrecfound = False
            ElseIf lodata.Rows.Count <= 0 Then
                XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                lbrecfound = False
            End If
            If Not lbrecfound Then
                ' For screen output a one-row table from dual replaces the empty result so the
                ' viewer has a row to show. It holds blank text columns and NACCOUNTTYPE 0, a
                ' fixed set not matching the main query's columns.
                If p_cOutputoption = "Screen" Then
                    lsSql = "select ' ' as NCOMMONCLIENTNUMBER,' ' as CCLIENTCODE,' ' as CCLIENTNAME, "
                    lsSql = lsSql & " ' ' as CPANNUMBER,' ' as CEMAILADDRESS,' ' as CCLIENTADDRESS1, "
                    lsSql = lsSql & " ' ' as CCLIENTADDRESS2,' ' as CCLIENTADDRESS3,' ' as CCLIENTCOUNTRY , "
                    lsSql = lsSql & " ' ' as CCLIENTSTATE,' ' as CCLIENTCITY ,' ' as CCLIENTPIN  , "
                    lsSql = lsSql & " ' ' as CCORROSADDRESS1,' ' as CCORROSADDRESS2 ,' ' as CCORROSADDRESS3 , "
                    lsSql = lsSql & " ' ' as CCORROSCOUNTRY,' ' as CCORROSSTATE ,'  ' as CCORROSCITY, "
                    lsSql = lsSql & " ' ' as CCORROSPIN,' ' as CPREFIX  ,' ' as CRESNUMBER, "
                    lsSql = lsSql & " ' ' as DACCOUNTOPENDON,' ' as CCOMMONBRANCHCODE  ,' ' as cresnumber,' '  as cdealercode,' ' as cowncode  ,' ' as  CEMAILADDRESS ,' ' as ccdslboid,' ' as cnsdlboid ,0 as NACCOUNTTYPE,' ' as CTERMINALID, "
                    lsSql = lsSql & " ' ' as CBANKNAME  ,' ' as CBANKACCOUNTNUMBER,' ' as cBANKACCOUNTTYPE , "
                    lsSql = lsSql & " ' ' as cintroducername from dual "
                    lodata = New DataTable
                    lodata = LD_DataTable(lsSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
                End If
            End If
            ' The flag reports whether real rows were found, even when placeholder data is
            ' returned.
            p_bRecordfound = lbrecfound

            Return lodata
        Catch ex As Exception
            ' The Catch has no Return, so after CatchOperations the caller receives Nothing.
            CatchOperations(ex, Nothing)
        End Try
    End Function
    ''' <summary>
    ''' Follows the same steps as LDClosure_Letter with four differences. Dates are filtered on
    ''' tblcdslcldetails.daccountclosingdate, and the firm name comes from tblcompanymaster over the
    ''' cmcdsllink link. Every row carries the literal status 'Closed', and there is no firm-number
    ''' check.
    ''' </summary>
    Public Function DPClosure_Letter(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lsSql As String = ""
        Dim lsCondition As String = ""
        Try
            If p_nEntireClient = 0 Then
                If p_cClientSelection = "Alphabet" Then
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        lsCondition = lsCondition & " and ( tblclmast.cclientname  >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                        lsCondition = lsCondition & "  tblclmast.cclientname <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        lsCondition = lsCondition & " and ( tblclmast.cclientcode >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                        lsCondition = lsCondition & "  tblclmast.cclientcode <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If p_cUdsstr.Trim <> "" Then
                        lsCondition = lsCondition & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        lsCondition = lsCondition & " In " & p_cUdsstr.Trim
                    End If
                End If
            End If
            lsCondition = lsCondition & p_cReportcond.Replace("|", " ")
            lsCondition = lsCondition & " and tblclmast.cclientstatus = 'T'"
            lsCondition = lsCondition & " and (to_date(to_char(tblcdslcldetails.daccountclosingdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
            lsCondition = lsCondition & " and to_date(to_char(tblcdslcldetails.daccountclosingdate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
            lsSql = ""
            ' A head left in gcGenquery by an LD query names tblfirmcreation, which this query
            ' does not join, so mbsetting is forced False to rebuild it; the change also persists
            ' for later calls.
            If gcGenquery.IndexOf("tblfirmcreation.cfirmname") > 0 Then
                mbsetting = False
            End If
            If mbsetting = False Then
                gcGenquery = ""
                ' Unlike the LD head this one has no distinct, so duplicate joined rows are kept.
                gcGenquery = "select tblcldetails.NCOMMONCLIENTNUMBER,tblclmast.CCLIENTCODE,trim(tblcldetails.CPREFIX)||'  ' || trim(tblclmast.CCLIENTNAME) as CCLIENTNAME, "
                gcGenquery = gcGenquery & " tblcldetails.CCLIENTADDRESS1,tblcldetails.CCLIENTADDRESS2,tblcldetails.CCLIENTADDRESS3,"
                gcGenquery = gcGenquery & " tblcldetails.cclientstate,tblcldetails.cclientcountry,tblcldetails.cemailaddress,"
            End If
            lsSql = lsSql & gcGenquery & "nvl(tblcdslcldetails.cclientboid,' ') as cclientboid ,tblcdslcldetails.ndpid,tblcompanymaster.ccompanyname as cfirmname,tblcdslcldetails.cdpinternalreferenceno as cdprefno, "
            lsSql = lsSql & " 'Closed' as cstatus,to_char(tblcdslcldetails.daccountclosingdate,'dd/mm/yyyy') as ddateofclosure"
            lsSql = lsSql & " from tblclmast,tblcldetails,tblcdslcldetails,dpcdsl.tblcompanymaster@cmcdsllink  "
            lsSql = lsSql & " where tblcldetails.NCOMMONCLIENTNUMBER=tblclmast.NCOMMONCLIENTNUMBER "
            lsSql = lsSql & " and tblclmast.NCOMMONCLIENTNUMBER=tblcdslcldetails.NCOMMONCLIENTNUMBER(+) "
            ' ndpid links each depository row to its company name.
            lsSql = lsSql & " and tblcdslcldetails.ndpid=tblcompanymaster.ndpid "
            lsSql = lsSql & lsCondition
            lsSql = lsSql & " order by cclientcode "
            lodata = New DataTable
            lodata = LD_DataTable(lsSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lbrecfound = True
            If lodata Is Nothing Then
                XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                lbrecfound = False
            ElseIf lodata.Rows.Count <= 0 Then
                XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                lbrecfound = False
            End If
            If Not lbrecfound Then
                If p_cOutputoption = "Screen" Then
                    lsSql = "select ' ' as NCOMMONCLIENTNUMBER,' ' as CCLIENTCODE,' ' as CCLIENTNAME, "
                    lsSql = lsSql & " ' ' as CPANNUMBER,' ' as CEMAILADDRESS,' ' as CCLIENTADDRESS1, "
                    lsSql = lsSql & " ' ' as CCLIENTADDRESS2,' ' as CCLIENTADDRESS3,' ' as CCLIENTCOUNTRY , "
                    lsSql = lsSql & " ' ' as CCLIENTSTATE,' ' as CCLIENTCITY ,' ' as CCLIENTPIN  , "
                    lsSql = lsSql & " ' ' as CCORROSADDRESS1,' ' as CCORROSADDRESS2 ,' ' as CCORROSADDRESS3 , "
                    lsSql = lsSql & " ' ' as CCORROSCOUNTRY,' ' as CCORROSSTATE ,'  ' as CCORROSCITY, "
                    lsSql = lsSql & " ' ' as CCORROSPIN,' ' as CPREFIX  ,' ' as CRESNUMBER, "
                    lsSql = lsSql & " ' ' as DACCOUNTOPENDON,' ' as CCOMMONBRANCHCODE  ,' ' as cresnumber,' '  as cdealercode,' ' as cowncode  ,' ' as  CEMAILADDRESS ,' ' as ccdslboid,' ' as cnsdlboid ,0 as NACCOUNTTYPE,' ' as CTERMINALID, "
                    lsSql = lsSql & " ' ' as CBANKNAME  ,' ' as CBANKACCOUNTNUMBER,' ' as cBANKACCOUNTTYPE , "
                    lsSql = lsSql & " ' ' as cintroducername from dual "
                    lodata = New DataTable
                    lodata = LD_DataTable(lsSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
                End If
            End If
            p_bRecordfound = lbrecfound

            Return lodata
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Function
#End Region
#Region "LD Segment Letter"
    ''' <summary>
    ''' Fills the shared lodataset with two tables that both carry cuniquecode, so a report can
    ''' relate them. Table 0 holds one row per distinct client and firm; table 1 holds the matching
    ''' segment rows. On no data it returns early after adding only table 0, with no screen
    ''' placeholder.
    ''' </summary>
    Public Function LDSegment_Letter(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataSet
        Dim lsSql As String = ""
        Dim lsCondition As String = ""
        Try
            If p_nEntireClient = 0 Then
                If p_cClientSelection = "Alphabet" Then
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        lsCondition = lsCondition & " and ( tblclmast.cclientname  >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                        lsCondition = lsCondition & "  tblclmast.cclientname <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        lsCondition = lsCondition & " and ( tblclmast.cclientcode >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                        lsCondition = lsCondition & "  tblclmast.cclientcode <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If p_cUdsstr.Trim <> "" Then
                        lsCondition = lsCondition & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        lsCondition = lsCondition & " In " & p_cUdsstr.Trim
                    End If
                End If
            End If
            lsCondition = lsCondition & p_cReportcond.Replace("|", " ")
            lsCondition = lsCondition & " and tblclmast.cclientstatus = 'T'"
            ' The window uses tblldclsegment.dclosuredate with the same inclusive, time-free rule
            ' as the closure letters.
            lsCondition = lsCondition & " and (to_date(to_char(tblldclsegment.dclosuredate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
            lsCondition = lsCondition & " and to_date(to_char(tblldclsegment.dclosuredate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
            lsCondition = lsCondition & " and tblldcldetails.cfirmnumber!=' ' "

            lsSql = ""
            If mbsetting = False Then
                gcGenquery = ""
                gcGenquery = "select distinct tblcldetails.NCOMMONCLIENTNUMBER,tblclmast.CCLIENTCODE,trim(tblcldetails.CPREFIX)||'  ' || trim(tblclmast.CCLIENTNAME) as CCLIENTNAME, "
                gcGenquery = gcGenquery & " tblcldetails.CCLIENTADDRESS1,tblcldetails.CCLIENTADDRESS2,tblcldetails.CCLIENTADDRESS3,"
                gcGenquery = gcGenquery & " tblcldetails.cclientstate,tblcldetails.cclientcountry,tblcldetails.cemailaddress,tblldcldetails.cfirmnumber,ldbo.tblfirmcreation.cfirmname as cfirmname,"
            End If
            ' cuniquecode joins the trimmed client number to the trimmed firm number, so client
            ' 1045 with firm "F01" gives "1045F01".
            lsSql = lsSql & gcGenquery & "nvl(tblldcldetails.cowncode,' ') as cowncode ,nvl(tblldcldetails.CTERMINALID,' ') as CTERMINALID,TRIM(to_char(tblldcldetails.ncommonclientnumber))||trim(tblldcldetails.cfirmnumber) as cuniquecode "
            lsSql = lsSql & " from tblclmast,tblcldetails,tblldcldetails,tblldclsegment,ldbo.tblfirmcreation@cmldlink  "
            lsSql = lsSql & " where tblcldetails.NCOMMONCLIENTNUMBER=tblclmast.NCOMMONCLIENTNUMBER "
            lsSql = lsSql & " and tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER "
            lsSql = lsSql & " and tblclmast.NCOMMONCLIENTNUMBER=tblldclsegment.NCOMMONCLIENTNUMBER "
            lsSql = lsSql & " and tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode(+) "
            lsSql = lsSql & " and tblldcldetails.cfirmnumber=tblldclsegment.cfirmnumber(+) "

            lsSql = lsSql & lsCondition
            lsSql = lsSql & " order by cclientcode "
            lodata = New DataTable
            lodata = LD_DataTable(lsSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lbrecfound = True
            ' If() substitutes an empty table when LD_DataTable returns Nothing, so table 0 always
            ' exists on the early returns below.
            lodataset.Tables.Add(If(lodata, New DataTable))
            If lodata Is Nothing Then
                XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                lbrecfound = False
                p_bRecordfound = lbrecfound
                Return lodataset
            End If
            If lodata.Rows.Count <= 0 Then
                XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                lbrecfound = False
                p_bRecordfound = lbrecfound
                Return lodataset
            End If
            p_bRecordfound = lbrecfound

            ' The detail query reuses lsCondition, so it covers exactly the clients and window of
            ' table 0. It has no distinct and yields one row per segment record.
            lsSql = " "
            lsSql = lsSql & " select tblcldetails.NCOMMONCLIENTNUMBER,tblldcldetails.cfirmnumber,nvl(tblldcldetails.cowncode,' ') as cowncode ,nvl(tblldcldetails.CTERMINALID,' ') as CTERMINALID,TRIM(to_char(tblldcldetails.ncommonclientnumber))||trim(tblldcldetails.cfirmnumber) as cuniquecode, "
            ' Oracle format masks ignore case for MM, so these dates come out as dd/mm/yyyy text
            ' like the closure dates above.
            lsSql = lsSql & " tblldclsegment.cexchange,tblldclsegment.csegmentactivated,to_char(tblldclsegment.dagreementdate,'dd/MM/yyyy') as dagreementdate,to_char(tblldclsegment.dclosuredate,'dd/MM/yyyy') as dclosuredate"
            lsSql = lsSql & " from tblclmast,tblcldetails,tblldcldetails,tblldclsegment,ldbo.tblfirmcreation@cmldlink  "
            lsSql = lsSql & " where tblcldetails.NCOMMONCLIENTNUMBER=tblclmast.NCOMMONCLIENTNUMBER "
            lsSql = lsSql & " and tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER "
            lsSql = lsSql & " and tblclmast.NCOMMONCLIENTNUMBER=tblldclsegment.NCOMMONCLIENTNUMBER "
            lsSql = lsSql & " and tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode(+) "
            lsSql = lsSql & " and tblldcldetails.cfirmnumber=tblldclsegment.cfirmnumber(+) "
            lsSql = lsSql & lsCondition
            lsSql = lsSql & " order by cclientcode "
            lodataother = New DataTable
            lodataother = LD_DataTable(lsSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            ' Table 1 is added without a row check; p_bRecordfound depends only on table 0.
            lodataset.Tables.Add(lodataother)
            p_bRecordfound = lbrecfound

            Return lodataset
        Catch ex As Exception
            CatchOperations(ex, Nothing)
            ' The function then ends without a Return, so the caller gets Nothing rather than the
            ' partly filled lodataset.
            p_bRecordfound = False
        End Try
    End Function
#End Region
End Class

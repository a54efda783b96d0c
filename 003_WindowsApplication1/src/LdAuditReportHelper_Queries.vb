' Builds Oracle SQL for reports that compare client settings in local tables such as
' tblldcldetails and tblclmast with the same settings read through the @cmldlink database link
' from ldfibs, cldetail and clientbank. Each Get...Query method only returns a string; nothing
' here opens a connection or runs a statement. Every query takes a MINUS between the two sides and
' joins the leftover rows back to the other side, so each result row shows Ld values beside Ccm
' values for one firm and terminal. The bank and brokerage queries also bound
' tblclmast.dmodifieddate by dtefromdate and dtetodate when set.
Option Compare Text

''' <summary>
''' Holds no state besides the two date strings, and each Get...Query call re-reads them, so
''' changing the fields affects only queries built afterwards and one instance can be reused. The
''' query methods are Friend, so only code in this assembly can obtain the SQL. The bank method and
''' the four brokerage methods share the two private date helpers. Result columns use double-quoted
''' aliases, which Oracle keeps case-exact, so names such as LdTermCode and CcmTermCode reach the
''' caller exactly as spelled here, including LdFirM in the extra-charges and turnover queries.
''' </summary>
Public Class LdAuditReportHelper_Queries
    ''' <summary>
    ''' Lower bound for tblclmast.dmodifieddate, given as text laid out as two-digit day, two-digit
    ''' month and two-digit year separated by slashes, to suit the 'dd/MM/yy' mask in FromDateCondn.
    ''' Empty, the default, or Nothing means no lower bound. Nothing here parses the text: Oracle's
    ''' to_date reads it only when the statement runs, so text that does not fit the mask makes
    ''' execution fail rather than the string building.
    ''' </summary>
    Public dtefromdate As String = ""
    ''' <summary>
    ''' Upper bound for tblclmast.dmodifieddate in the same day/month/two-digit-year text form, read
    ''' by ToDateCondn. Empty or Nothing means no upper bound, so with both fields empty the bank
    ''' and brokerage queries return every differing row whatever its modification date. Like
    ''' dtefromdate it is read each time a query is built, so set it before the Get...Query call
    ''' that should use it.
    ''' </summary>
    Public dtetodate As String = ""
    ''' <summary>
    ''' Returns a fragment that begins with " and ", so it must follow an existing WHERE condition,
    ''' which each caller places before it. The column expression is spliced in unquoted; callers
    ''' pass " tblclmast.dmodifieddate " with padding spaces that Oracle ignores. Both sides pass
    ''' through to_date with the same 'dd/MM/yy' mask, so the test compares dates rather than
    ''' strings. With a column c and a field value v the fragment reads: and to_date( c ,'dd/MM/yy')
    ''' &gt;= to_date('v','dd/MM/yy').
    ''' </summary>
    Private ReadOnly Property FromDateCondn(ByVal lctabColumn As String) As String
        Get
            ' String.IsNullOrEmpty treats Nothing and an empty string alike, so an unset field
            ' drops the lower bound entirely instead of emitting a to_date call on it. Text made
            ' only of spaces is not empty by this test and is passed on to to_date.
            If String.IsNullOrEmpty(dtefromdate) Then Return String.Empty
            ' The >= makes the lower bound inclusive. Replace doubles every single quote in the
            ' field so the value cannot end the SQL literal early: a field holding ab'c is written
            ' as 'ab''c', which Oracle reads back as ab'c before to_date parses it.
            Return " and to_date(" & lctabColumn & ",'dd/MM/yy') >= to_date('" & dtefromdate.Replace("'", "''") & "','dd/MM/yy')"
        End Get
    End Property
    ''' <summary>
    ''' Mirror of FromDateCondn using &lt;=, so with both fields set the two fragments together form
    ''' an inclusive range on the same column. If dtetodate is earlier than dtefromdate the range is
    ''' empty and the query returns no rows rather than raising an error. The fragment also starts
    ''' with " and " and so needs a preceding WHERE condition.
    ''' </summary>
    Private ReadOnly Property ToDateCondn(ByVal lctabColumn As String) As String
        Get
            ' An empty or Nothing dtetodate leaves the range open at the top; with only
            ' dtefromdate set, every row modified on or after that date is kept.
            If String.IsNullOrEmpty(dtetodate) Then Return String.Empty
            ' The <= keeps rows whose converted date equals the upper bound. Single quotes are
            ' doubled exactly as in FromDateCondn, so the value stays one literal inside to_date.
            Return " and to_date(" & lctabColumn & ",'dd/MM/yy') <= to_date('" & dtetodate.Replace("'", "''") & "','dd/MM/yy')"
        End Get
    End Property
    ''' <summary>
    ''' Returns one statement that reports, per firm and terminal pair, differences in ten settings:
    ''' cash margin account, post-to-margin account, own code, branch code, dealer code, charge-MTM
    ''' flag, payout status quo, internet trading client, e-confirmation and interest. Each setting
    ''' has its own derived table, tblmargindiff through tblinterstratediff. They are chained with
    ''' FULL OUTER JOIN, so a terminal differing in any one setting yields a row even if the rest
    ''' match. It adds no date filter and no final ORDER BY, so dtefromdate and dtetodate have no
    ''' effect and row order is left to the database.
    ''' </summary>
    Friend Function GetMarginDetailsQuery() As String

        ' The result has four key columns and ten Ld/Ccm value pairs. Each key column takes the
        ' first non-null value across the derived tables in join order, so a row found only by
        ' tbldealercodediff still shows its firm and terminal. Pairs for matching settings stay
        ' null: a terminal that differs only in dealer code fills LdDealerCode and CcmDealerCode
        ' and leaves the other eighteen value columns null. LdChargeMtm is decode of
        ' cincludemtmmargin, giving 1 for 'Y', 0 for 'N' and null otherwise. LdeConfirmation gives
        ' 1 for 'Y' and 0 for anything else, so remote letters become 1/0 before comparison.
        Dim Str_Sql As String

        ' Most derived tables share one pattern. temp selects the local values for active clients
        ' (tblclmast.cclientstatus = 'T') outside firm 'ABM-000003', MINUS the same columns from
        ' the @cmldlink tables, which leaves local rows with no identical remote row. The
        ' enclosing select then joins temp back to ldfibs on firm and terminal to fetch the remote
        ' value beside it. MINUS also drops duplicate rows, so extra matches inside temp do not
        ' repeat a terminal. Worked case: local (T1, F1, X) against remote (T1, F1, Y) leaves (T1,
        ' F1, X) in temp, and the join pairs it with Y.
        Str_Sql = " select coalesce(tblmargindiff.ldfirm, " &
                  "                 tblpostmargintomargin.ldfirm, " &
                  "                 tblOwncodediff.ldfirm, " &
                  "                 tblBranchcodediff.ldfirm, " &
                  "                 tbldealercodediff.ldfirm, " &
                  "                 tblchargemtmdiff.ldfirm, " &
                  "                 tblpayoutstatuquodiff.ldfirm, " &
                  "                 tblinternettrdgcldiff.ldfirm, " &
                  "                 tbleconfirmationdiff.ldfirm, " &
                  "                 tblinterstratediff.ldfirm) As ""LdFirmNumber"", " &
                  "        coalesce(tblmargindiff.ccmfirm, " &
                  "                 tblpostmargintomargin.ccmfdirm, " &
                  "                 tblOwncodediff.ccmfirm, " &
                  "                 tblBranchcodediff.ccmfirm, " &
                  "                 tbldealercodediff.ccmfirm, " &
                  "                 tblchargemtmdiff.ccmfirm, " &
                  "                 tblpayoutstatuquodiff.ccmfirm, " &
                  "                 tblinternettrdgcldiff.ccmfdirm, " &
                  "                 tbleconfirmationdiff.ccmfdirm, " &
                  "                 tblinterstratediff.ccmfirm) as ""CcmFirmNumber"", " &
                  "        coalesce(tblmargindiff.ldtermcode, " &
                  "                 tblpostmargintomargin.ldtermcode, " &
                  "                 tblOwncodediff.ldtermcode, " &
                  "                 tblBranchcodediff.ctermcode, " &
                  "                 tbldealercodediff.ctermcode, " &
                  "                 tblchargemtmdiff.ldterminalid, " &
                  "                 tblpayoutstatuquodiff.ldtermcode, " &
                  "                 tblinternettrdgcldiff.ldtermcode, " &
                  "                 tbleconfirmationdiff.ldtermcode, " &
                  "                 tblinterstratediff.ldterm) as ""LdTermCode"", " &
                  "        coalesce(tblmargindiff.ccmtermcode, " &
                  "                 tblpostmargintomargin.ccmterminalid, " &
                  "                 tblOwncodediff.ccmterminalid, " &
                  "                 tblBranchcodediff.ccmterminalid, " &
                  "                 tbldealercodediff.ccmterminalid, " &
                  "                 tblchargemtmdiff.ccmterminal, " &
                  "                 tblpayoutstatuquodiff.ccmterminalid, " &
                  "                 tblinternettrdgcldiff.ccmterminalid, " &
                  "                 tbleconfirmationdiff.ccmterminalid, " &
                  "                 tblinterstratediff.ccmterm) as ""CcmTermCode"", " &
                  "        tblmargindiff.ldcashmargin as ""LdCashMargin"", " &
                  "        tblmargindiff.ccmcashmargin as ""CcmCashMargin"", " &
                  "        tblpostmargintomargin.ldpostmargin as ""LdPostMargin"", " &
                  "        tblpostmargintomargin.ccmpostmargin as ""CcmPostMargin"", " &
                  "        tblOwncodediff.ldowncode as ""LdOwnCode"", " &
                  "        tblOwncodediff.ccmowncode as ""CcmOwnCode"", " &
                  "        tblBranchcodediff.ldbrcode as ""LdBranchCode"", " &
                  "        tblBranchcodediff.ccmbranch as ""CcmBranchCode"", " &
                  "        tbldealercodediff.lddealercode as ""LdDealerCode"", " &
                  "        tbldealercodediff.ccmdealer as ""CcmDealerCode"", " &
                  "        tblchargemtmdiff.nchargemtmmargin as ""LdChargeMtm"", " &
                  "        tblchargemtmdiff.ccmchargemtm as ""CcmChargeMtm"", " &
                  "        tblpayoutstatuquodiff.ldpayoutstatusquo        as ""LdPayoutStatus"", " &
                  "        tblpayoutstatuquodiff.ccmpayoutstatus          as ""CcmPayoutStatus"", " &
                  "        tblinternettrdgcldiff.ldinternettradingclient  as ""LdInternetTradingClient"", " &
                  "        tblinternettrdgcldiff.ccminternettradingclient as ""CcmInternetTradingClient"", " &
                  "        tbleconfirmationdiff.ldeconfirmation           as ""LdeConfirmation"", " &
                  "        tbleconfirmationdiff.ccmneconfirmation         as ""CcmeConfirmation"", " &
                  "        tblinterstratediff.ldinterest                  as ""LdInterest"", " &
                  "        tblinterstratediff.ccminterest                 as ""CcmInterest"" " &
                  "   from (select b.firmnumber       as ldfirm, " &
                  "                temp.cfirmnumber   as ccmfirm, " &
                  "                ldfibs.ctermcode   as ldtermcode, " &
                  "                temp.cterminalid   as ccmtermcode, " &
                  "                b.Clifomarac       as ldcashmargin, " &
                  "                temp.ccashmarginac as ccmcashmargin " &
                  "           from Accountgensub@cmldlink b, " &
                  "                ldfibs@cmldlink ldfibs, " &
                  "                (select tblldcldetails.cterminalid, " &
                  "                        tblldcldetails.cfirmnumber, " &
                  "                        tblldcltradessettings.ccashmarginac as ccashmarginac " &
                  "                   from tblldcldetails        tblldcldetails, " &
                  "                        tblldcltradessettings tblldcltradessettings, " &
                  "                        tblclmast             tblclmast " &
                  "                  where tblldcldetails.ncommonclientnumber = " &
                  "                        tblldcltradessettings.ncommonclientnumber " &
                  "                    and tblldcldetails.ncommonclientnumber = " &
                  "                        tblclmast.ncommonclientnumber " &
                  "                    and tblldcldetails.cfirmnumber != 'ABM-000003' " &
                  "                    and tblclmast.cclientstatus = 'T' " &
                  "                 minus " &
                  "                 select ldfibs.ctermcode, Accountgensub.firmnumber, Clifomarac " &
                  "                   from Accountgensub@cmldlink Accountgensub, " &
                  "                        LDFIBS@CMLDLINK        ldfibs " &
                  "                  WHERE Accountgensub.oowncode = ldfibs.oowncode " &
                  "                    and Accountgensub.firmnumber = ldfibs.firmnumber ) temp " &
                  "          where b.oowncode = ldfibs.oowncode " &
                  "           and b.firmnumber = ldfibs.firmnumber " &
                  "            and b.firmnumber = temp.cfirmnumber " &
                  "            and ldfibs.ctermcode = temp.cterminalid " &
                  "          order by ldfibs.ctermcode) tblmargindiff" &
                  "    Full Outer Join (select ldfibs.ctermcode                    as ldtermcode, " &
                  "                           ldfibs.firmnumber                   as ldfirm, " &
                  "                           cldetail.cpostmargintomarginaccount as ldpostmargin, " &
                  "                           temp.cterminalid                    as ccmterminalid, " &
                  "                           temp.cfirmnumber                    as ccmfdirm, " &
                  "                           temp.cposttomarginaccount           as ccmpostmargin " &
                  "                      from ldfibs@cmldlink ldfibs, " &
                  "                           cldetail@cmldlink, " &
                  "                           tblldcldetails tblldcldetails, " &
                  "                           (select tblldcldetails.cterminalid, " &
                  "                                   tblldcldetails.cfirmnumber, " &
                  "                                   tblldclfirmnumber.cposttomarginaccount " &
                  "                              from tblldcldetails    tblldcldetails, " &
                  "                                   tblldclfirmnumber tblldclfirmnumber, " &
                  "                                   tblclmast         tblclmast, " &
                  "                                   tblldclchqprdet   tblldclchqprdet " &
                  "                             where tblldcldetails.ncommonclientnumber = " &
                  "                                   tblclmast.ncommonclientnumber  " &
                  "                               and tblldcldetails.ncommonclientnumber = " &
                  "                                   tblldclfirmnumber.ncommonclientnumber  " &
                  "                               and tblldcldetails.ncommonclientnumber = " &
                  "                                   tblldclchqprdet.ncommonclientnumber      " &
                  "                               and tblldcldetails.cfirmnumber = " &
                  "                                   tblldclfirmnumber.cfirmnumber  " &
                  "                               and tblldcldetails.cfirmnumber != " &
                  "                                   tblldclchqprdet.cfirmnumber " &
                  "                               and tblldcldetails.cfirmnumber != 'ABM-000003' " &
                  "                               and tblclmast.cclientstatus = 'T' " &
                  "                            minus " &
                  "                            select ldfibs.ctermcode, " &
                  "                                   ldfibs.firmnumber, " &
                  "                                   cldetail.cpostmargintomarginaccount " &
                  "                              from cldetail@cmldlink, ldfibs@cmldlink " &
                  "                             where ldfibs.oowncode = cldetail.oowncode " &
                  "                               and ldfibs.firmnumber = cldetail.firmnumber  ) temp " &
                  "                     where tblldcldetails.cterminalid = ldfibs.ctermcode " &
                  "                       and tblldcldetails.cfirmnumber = ldfibs.firmnumber " &
                  "                       and tblldcldetails.cfirmnumber = cldetail.firmnumber " &
                  "                       and tblldcldetails.cterminalid = temp.cterminalid " &
                  "                       and tblldcldetails.cfirmnumber = temp.cfirmnumber " &
                  "                       and ldfibs.oowncode = cldetail.oowncode " &
                  "                       and ldfibs.firmnumber = cldetail.firmnumber) tblpostmargintomargin on tblmargindiff.ldfirm = " &
                  "                                                                                             tblpostmargintomargin.ldfirm " &
                  "                                                                                         And tblmargindiff.ccmfirm = " &
                  "                                                                                             tblpostmargintomargin.ccmfdirm " &
                  "                                                                                         And tblmargindiff.ldtermcode = " &
                  "                                                                                             tblpostmargintomargin.ldtermcode " &
                  "                                                                                         And tblmargindiff.ccmtermcode = " &
                  "                                                                                             tblpostmargintomargin.ccmterminalid " &
                  "    Full Outer Join (select ldfibs.ctermcode  as ldtermcode, " &
                  "                           temp.cterminalid  as ccmterminalid, " &
                  "                           ldfibs.oowncode   as ldowncode, " &
                  "                           temp.cowncode     as ccmowncode, " &
                  "                           ldfibs.firmnumber as ldfirm, " &
                  "                           temp.cfirmnumber  as ccmfirm " &
                  "                      from ldfibs@cmldlink, " &
                  "                           tblldcldetails, " &
                  "                           (select tblldcldetails.cfirmnumber, " &
                  "                                   tblldcldetails.cowncode, " &
                  "                                   tblldcldetails.cterminalid " &
                  "                              from tblldcldetails, tblclmast " &
                  "                             where tblldcldetails.ncommonclientnumber = " &
                  "                                   tblclmast.ncommonclientnumber " &
                  "                               and tblclmast.cclientstatus = 'T' " &
                  "                               and tblldcldetails.cfirmnumber != 'ABM-000003' " &
                  "                            minus " &
                  "                            select ldfibs.firmnumber, " &
                  "                                   ldfibs.oowncode, " &
                  "                                   ldfibs.ctermcode " &
                  "                              from ldfibs@cmldlink ldfibs  ) temp " &
                  "                     where tblldcldetails.cfirmnumber = ldfibs.firmnumber " &
                  "                       and tblldcldetails.cterminalid = ldfibs.ctermcode " &
                  "                       and tblldcldetails.cowncode = temp.cowncode " &
                  "                       and tblldcldetails.cfirmnumber = temp.cfirmnumber) tblOwncodediff on tblOwncodediff.ldfirm = " &
                  "                                                                                            coalesce(tblmargindiff.ldfirm, " &
                  "                                                                                                     tblpostmargintomargin.ldfirm) " &
                  "                                                                                        and tblOwncodediff.ccmfirm = " &
                  "                                                                                            coalesce(tblmargindiff.ccmfirm, " &
                  "                                                                                                     tblpostmargintomargin.ccmfdirm) " &
                  "                                                                                        and tblOwncodediff.ldtermcode = " &
                  "                                                                                            coalesce(tblmargindiff.ldtermcode, " &
                  "                                                                                                     tblpostmargintomargin.ldtermcode) " &
                  "                                                                                        and tblOwncodediff.ccmterminalid = " &
                  "                                                                                            coalesce(tblmargindiff.ccmtermcode, " &
                  "                                                                                                     tblpostmargintomargin.ccmterminalid) " &
                  "    full Outer Join (select ldfibs.firmnumber as ldfirm, " &
                  "                           temp.cfirmnumber as ccmfirm, " &
                  "                           ldfibs.ctermcode, " &
                  "                           temp.cterminalid as ccmterminalid, " &
                  "                           ldfibs.brcode as ldbrcode, " &
                  "                           temp.cbranchcode as ccmbranch " &
                  "                      from ldfibs@cmldlink ldfibs, " &
                  "                           tblldcldpbank tblldcldpbank, " &
                  "                           tblldcldetails tblldcldetails, " &
                  "                           (select tblldcldetails.cterminalid, " &
                  "                                   tblldcldetails.cfirmnumber, " &
                  "                                   trim(tblldcldpbank.cbranchcode) as cbranchcode " &
                  "                              from tblldcldetails tblldcldetails, " &
                  "                                   tblldcldpbank  tblldcldpbank, " &
                  "                                   tblclmast      tblclmast " &
                  "                             where tblldcldetails.ncommonclientnumber = " &
                  "                                   tblldcldpbank.ncommonclientnumber " &
                  "                               and tblldcldetails.ncommonclientnumber = " &
                  "                                   tblclmast.ncommonclientnumber " &
                  "                               and tblldcldetails.cfirmnumber = " &
                  "                                   tblldcldpbank.cfirmnumber " &
                  "                               and tblldcldetails.cfirmnumber != 'ABM-000003' " &
                  "                               and tblclmast.cclientstatus = 'T' " &
                  "                            minus " &
                  "                            select ldfibs.ctermcode, " &
                  "                                   ldfibs.firmnumber, " &
                  "                                   trim(ldfibs.brcode) " &
                  "                              from LDFIBS@CMLDLINK ldfibs  ) temp " &
                  "                     where tblldcldetails.cterminalid = ldfibs.ctermcode " &
                  "                       and tblldcldetails.cfirmnumber = ldfibs.firmnumber " &
                  "                       and tblldcldetails.cterminalid = temp.cterminalid " &
                  "                       and tblldcldetails.cfirmnumber = temp.cfirmnumber " &
                  "                       and tblldcldetails.ncommonclientnumber = " &
                  "                           tblldcldpbank.ncommonclientnumber " &
                  "                       and tblldcldetails.cfirmnumber = " &
                  "                           tblldcldpbank.cfirmnumber) tblBranchcodediff on tblBranchcodediff.ldfirm = " &
                  "                                                                           coalesce(tblmargindiff.ldfirm, " &
                  "                                                                                    tblpostmargintomargin.ldfirm, " &
                  "                                                                                    tblOwncodediff.ldfirm) " &
                  "                                                                       and tblBranchcodediff.ccmfirm = " &
                  "                                                                           coalesce(tblmargindiff.ccmfirm, " &
                  "                                                                                    tblpostmargintomargin.ccmfdirm, " &
                  "                                                                                    tblOwncodediff.ccmfirm) " &
                  "                                                                       and tblBranchcodediff.ctermcode = " &
                  "                                                                           coalesce(tblmargindiff.ldtermcode, " &
                  "                                                                                    tblpostmargintomargin.ldtermcode, " &
                  "                                                                                    tblOwncodediff.ldtermcode) " &
                  "                                                                       and tblBranchcodediff.ccmterminalid = " &
                  "                                                                           coalesce(tblmargindiff.ccmtermcode, " &
                  "                                                                                    tblpostmargintomargin.ccmterminalid, " &
                  "                                                                                    tblOwncodediff.ccmterminalid) " &
                  "   full outer join (select ldfibs.firmnumber as ldfirm, " &
                  "                           temp.cfirmnumber as ccmfirm, " &
                  "                           ldfibs.ctermcode, " &
                  "                           temp.cterminalid as ccmterminalid, " &
                  "                           ldfibs.dealercode as lddealercode, " &
                  "                           temp.cdealercode as ccmdealer " &
                  "                      from ldfibs@cmldlink ldfibs, " &
                  "                           tblldcldetails tblldcldetails, " &
                  "                           (select tblldcldetails.cterminalid, " &
                  "                                   tblldcldetails.cfirmnumber, " &
                  "                                   trim(tblldcldetails.cdealercode) as cdealercode " &
                  "                              from tblldcldetails tblldcldetails, " &
                  "                                   tblclmast      tblclmast " &
                  "                             where tblldcldetails.ncommonclientnumber = " &
                  "                                   tblclmast.ncommonclientnumber " &
                  "                               and tblldcldetails.cfirmnumber != 'ABM-000003' " &
                  "                               and tblclmast.cclientstatus = 'T' " &
                  "                            minus " &
                  "                            select ldfibs.ctermcode, " &
                  "                                   ldfibs.firmnumber, " &
                  "                                   trim(ldfibs.dealercode) " &
                  "                              from LDFIBS@CMLDLINK ldfibs ) temp " &
                  "                     where tblldcldetails.cterminalid = ldfibs.ctermcode " &
                  "                       and tblldcldetails.cfirmnumber = ldfibs.firmnumber " &
                  "                       and tblldcldetails.cterminalid = temp.cterminalid " &
                  "                      and tblldcldetails.cfirmnumber = temp.cfirmnumber) tbldealercodediff on tbldealercodediff.ldfirm = " &
                  "                                                                                               coalesce(tblmargindiff.ldfirm, " &
                  "                                                                                                        tblpostmargintomargin.ldfirm, " &
                  "                                                                                                        tblOwncodediff.ldfirm, " &
                  "                                                                                                        tblBranchcodediff.ldfirm) " &
                  "                                                                                           and tbldealercodediff.ccmfirm = " &
                  "                                                                                               coalesce(tblmargindiff.ccmfirm, " &
                  "                                                                                                        tblpostmargintomargin.ccmfdirm, " &
                  "                                                                                                        tblOwncodediff.ccmfirm, " &
                  "                                                                                                        tblBranchcodediff.ccmfirm) " &
                  "                                                                                           and tbldealercodediff.ctermcode = " &
                  "                                                                                               coalesce(tblmargindiff.ldtermcode, " &
                  "                                                                                                        tblpostmargintomargin.ldtermcode, " &
                  "                                                                                                        tblOwncodediff.ldtermcode, " &
                  "                                                                                                        tblBranchcodediff.ctermcode) " &
                  "                                                                                           and tbldealercodediff.ccmterminalid = " &
                  "                                                                                               coalesce(tblmargindiff.ccmtermcode, " &
                  "                                                                                                        tblpostmargintomargin.ccmterminalid, " &
                  "                                                                                                        tblOwncodediff.ccmterminalid, " &
                  "                                                                                                        tblBranchcodediff.ccmterminalid) " &
                  "   full outer join (select tblldcldetails.cterminalid as ccmterminal, " &
                  "                           tblldcltradessettings.nchargemtmmargin as ccmchargemtm, " &
                  "                           tblldcldetails.cfirmnumber as ccmfirm, " &
                  "                           temp.ctermcode as ldterminalid, " &
                  "                           temp.firmnumber as ldfirm, " &
                  "                           temp.nchargemtmmargin " &
                  "                      from tblldcltradessettings tblldcltradessettings, " &
                  "                           tblldcldetails tblldcldetails, " &
                  "                           (select ldfibs.ctermcode, " &
                  "                                   cldetail.firmnumber, " &
                  "                                   decode(cldetail.cincludemtmmargin, " &
                  "                                          'Y', " &
                  "                                          1, " &
                  "                                          'N', " &
                  "                                          0) as nchargemtmmargin " &
                  "                              from cldetail@cmldlink cldetail, " &
                  "                                   LDFIBS@CMLDLINK   ldfibs " &
                  "                             WHERE cldetail.oowncode = ldfibs.oowncode " &
                  "                               and cldetail.firmnumber = ldfibs.firmnumber " &
                  "                            minus " &
                  "                            select tblldcldetails.cterminalid, " &
                  "                                   tblldcldetails.cfirmnumber, " &
                  "                                   tblldcltradessettings.nchargemtmmargin " &
                  "                              from tblldcldetails        tblldcldetails, " &
                  "                                   tblldcltradessettings tblldcltradessettings, " &
                  "                                   tblclmast             tblclmast " &
                  "                             where tblldcldetails.ncommonclientnumber = " &
                  "                                   tblldcltradessettings.ncommonclientnumber " &
                  "                               and tblldcldetails.ncommonclientnumber = " &
                  "                                   tblclmast.ncommonclientnumber " &
                  "                               and tblldcldetails.cfirmnumber != 'ABM-000003' " &
                  "                               and tblclmast.cclientstatus = 'T' ) temp " &
                  "                     where tblldcldetails.ncommonclientnumber = " &
                  "                           tblldcltradessettings.ncommonclientnumber " &
                  "                       and tblldcldetails.cterminalid = temp.ctermcode " &
                  "                       and tblldcldetails.cfirmnumber = temp.firmnumber) tblchargemtmdiff on tblchargemtmdiff.ldfirm = " &
                  "                                                                                             coalesce(tblmargindiff.ldfirm, " &
                  "                                                                                                      tblpostmargintomargin.ldfirm, " &
                  "                                                                                                      tblOwncodediff.ldfirm, " &
                  "                                                                                                      tblBranchcodediff.ldfirm, " &
                  "                                                                                                      tbldealercodediff.ldfirm) " &
                  "                                                                                         and tblchargemtmdiff.ccmfirm = " &
                  "                                                                                             coalesce(tblmargindiff.ccmfirm, " &
                  "                                                                                                      tblpostmargintomargin.ccmfdirm, " &
                  "                                                                                                      tblOwncodediff.ccmfirm, " &
                  "                                                                                                      tblBranchcodediff.ccmfirm, " &
                  "                                                                                                      tbldealercodediff.ccmfirm) " &
                  "                                                                                         and tblchargemtmdiff.ldterminalid = " &
                  "                                                                                             coalesce(tblmargindiff.ldtermcode, " &
                  "                                                                                                      tblpostmargintomargin.ldtermcode, " &
                  "                                                                                                      tblOwncodediff.ldtermcode, " &
                  "                                                                                                      tblBranchcodediff.ctermcode, " &
                  "                                                                                                      tbldealercodediff.ctermcode) " &
                  "                                                                                         and tblchargemtmdiff.ccmterminal = " &
                  "                                                                                             coalesce(tblmargindiff.ccmtermcode, " &
                  "                                                                                                      tblpostmargintomargin.ccmterminalid, " &
                  "                                                                                                      tblOwncodediff.ccmterminalid, " &
                  "                                                                                                      tblBranchcodediff.ccmterminalid, " &
                  "                                                                                                      tbldealercodediff.ccmterminalid) " &
                  "   full outer join (select ldfibs.firmnumber         as ldfirm, " &
                  "                           ldfibs.ctermcode          as ldtermcode, " &
                  "                           temp.cfirmnumber          as ccmfirm, " &
                  "                           temp.cterminalid          as ccmterminalid, " &
                  "                           cldetail.cpayoutstatusquo as ldpayoutstatusquo, " &
                  "                           temp.cpayoutstatusquo     as ccmpayoutstatus " &
                  "                      from ldfibs@cmldlink ldfibs, " &
                  "                           tblldcldetails tblldcldetails, " &
                  "                           cldetail@cmldlink cldetail, " &
                  "                           (select tblldcldetails.cterminalid, " &
                  "                                   tblldcldetails.cfirmnumber, " &
                  "                                   trim(tblldcldetails.cpayoutstatusquo) as cpayoutstatusquo " &
                  "                              from tblldcldetails tblldcldetails, " &
                  "                                   tblclmast      tblclmast " &
                  "                             where tblldcldetails.ncommonclientnumber = " &
                  "                                   tblclmast.ncommonclientnumber " &
                  "                               and tblldcldetails.cfirmnumber != 'ABM-000003' " &
                  "                               and tblclmast.cclientstatus = 'T' " &
                  "                            minus " &
                  "                            select ldfibs.ctermcode, " &
                  "                                   ldfibs.firmnumber, " &
                  "                                   trim(cldetail.cpayoutstatusquo) " &
                  "                              from LDFIBS@CMLDLINK ldfibs, cldetail@cmldlink " &
                  "                             where ldfibs.oowncode = cldetail.oowncode " &
                  "                               and ldfibs.firmnumber = cldetail.firmnumber) temp " &
                  "                     where tblldcldetails.cterminalid = ldfibs.ctermcode " &
                  "                       and tblldcldetails.cfirmnumber = ldfibs.firmnumber " &
                  "                       and tblldcldetails.cterminalid = temp.cterminalid " &
                  "                       and tblldcldetails.cfirmnumber = temp.cfirmnumber " &
                  "                       and ldfibs.oowncode = cldetail.oowncode " &
                  "                       and ldfibs.firmnumber = cldetail.firmnumber ) tblpayoutstatuquodiff on tblpayoutstatuquodiff.ldfirm = " &
                  "                                                                                             coalesce(tblmargindiff.ldfirm, " &
                  "                                                                                                      tblpostmargintomargin.ldfirm, " &
                  "                                                                                                      tblOwncodediff.ldfirm, " &
                  "                                                                                                      tblBranchcodediff.ldfirm, " &
                  "                                                                                                      tbldealercodediff.ldfirm, " &
                  "                                                                                                      tblchargemtmdiff.ldfirm) " &
                  "                                                                                         and tblpayoutstatuquodiff.ccmfirm = " &
                  "                                                                                             coalesce(tblmargindiff.ccmfirm, " &
                  "                                                                                                      tblpostmargintomargin.ccmfdirm, " &
                  "                                                                                                      tblOwncodediff.ccmfirm, " &
                  "                                                                                                      tblBranchcodediff.ccmfirm, " &
                  "                                                                                                      tbldealercodediff.ccmfirm, " &
                  "                                                                                                      tblchargemtmdiff.ccmfirm) " &
                  "                                                                                         and tblpayoutstatuquodiff.ldtermcode = " &
                  "                                                                                             coalesce(tblmargindiff.ldtermcode, " &
                  "                                                                                                      tblpostmargintomargin.ldtermcode, " &
                  "                                                                                                      tblOwncodediff.ldtermcode, " &
                  "                                                                                                      tblBranchcodediff.ctermcode, " &
                  "                                                                                                      tbldealercodediff.ctermcode, " &
                  "                                                                                                      tblchargemtmdiff.ldterminalid) " &
                  "                                                                                         and tblpayoutstatuquodiff.ccmterminalid = " &
                  "                                                                                             coalesce(tblmargindiff.ccmtermcode, " &
                  "                                                                                                      tblpostmargintomargin.ccmterminalid, " &
                  "                                                                                                      tblOwncodediff.ccmterminalid, " &
                  "                                                                                                      tblBranchcodediff.ccmterminalid, " &
                  "                                                                                                      tbldealercodediff.ccmterminalid, " &
                  "                                                                                                      tblchargemtmdiff.ccmterminal) " &
                  "   full outer join (select ldfibs.ctermcode                as ldtermcode, " &
                  "                           ldfibs.firmnumber               as ldfirm, " &
                  "                           cldetail.cinternettradingclient as ldinternettradingclient, " &
                  "                           temp.cterminalid                as ccmterminalid, " &
                  "                           temp.cfirmnumber                as ccmfdirm, " &
                  "                           temp.cinternettradingclient     as ccminternettradingclient " &
                  "                      from ldfibs@cmldlink ldfibs, " &
                  "                           cldetail@cmldlink, " &
                  "                           tblldcldetails tblldcldetails, " &
                  "                           (select tblldcldetails.cterminalid, " &
                  "                                   tblldcldetails.cfirmnumber, " &
                  "                                   tblldclfirmnumber.cinternettradingclient " &
                  "                              from tblldcldetails    tblldcldetails, " &
                  "                                   tblldclfirmnumber tblldclfirmnumber, " &
                  "                                   tblclmast         tblclmast, " &
                  "                                   tblldclchqprdet   tblldclchqprdet " &
                  "                             where tblldcldetails.ncommonclientnumber = " &
                  "                                   tblclmast.ncommonclientnumber " &
                  "                               and tblldcldetails.ncommonclientnumber = " &
                  "                                   tblldclfirmnumber.ncommonclientnumber " &
                  "                               and tblldcldetails.ncommonclientnumber = " &
                  "                                   tblldclchqprdet.ncommonclientnumber " &
                  "                               and tblldcldetails.cfirmnumber = " &
                  "                                   tblldclfirmnumber.cfirmnumber " &
                  "                               and tblldcldetails.cfirmnumber != " &
                  "                                   tblldclchqprdet.cfirmnumber " &
                  "                               and tblldcldetails.cfirmnumber != 'ABM-000003' " &
                  "                               and tblclmast.cclientstatus = 'T' " &
                  "                            minus " &
                  "                            select ldfibs.ctermcode, " &
                  "                                   ldfibs.firmnumber, " &
                  "                                   cldetail.cinternettradingclient " &
                  "                              from cldetail@cmldlink, ldfibs@cmldlink " &
                  "                             where ldfibs.oowncode = cldetail.oowncode " &
                  "                               and ldfibs.firmnumber = cldetail.firmnumber) temp " &
                  "                     where tblldcldetails.cterminalid = ldfibs.ctermcode " &
                  "                       and tblldcldetails.cfirmnumber = ldfibs.firmnumber " &
                  "                       and tblldcldetails.cfirmnumber = cldetail.firmnumber " &
                  "                       and tblldcldetails.cterminalid = temp.cterminalid " &
                  "                       and tblldcldetails.cfirmnumber = temp.cfirmnumber " &
                  "                       and ldfibs.oowncode = cldetail.oowncode " &
                  "                       and ldfibs.firmnumber = cldetail.firmnumber ) tblinternettrdgcldiff on tblinternettrdgcldiff.ldfirm = " &
                  "                                                                                             coalesce(tblmargindiff.ldfirm, " &
                  "                                                                                                      tblpostmargintomargin.ldfirm, " &
                  "                                                                                                      tblOwncodediff.ldfirm, " &
                  "                                                                                                      tblBranchcodediff.ldfirm, " &
                  "                                                                                                      tbldealercodediff.ldfirm, " &
                  "                                                                                                      tblchargemtmdiff.ldfirm, " &
                  "                                                                                                      tblpayoutstatuquodiff.ldfirm) " &
                  "                                                                                         and tblinternettrdgcldiff.ccmfdirm = " &
                  "                                                                                             coalesce(tblmargindiff.ccmfirm, " &
                  "                                                                                                      tblpostmargintomargin.ccmfdirm, " &
                  "                                                                                                      tblOwncodediff.ccmfirm, " &
                  "                                                                                                      tblBranchcodediff.ccmfirm, " &
                  "                                                                                                      tbldealercodediff.ccmfirm, " &
                  "                                                                                                      tblchargemtmdiff.ccmfirm, " &
                  "                                                                                                      tblpayoutstatuquodiff.ccmfirm) " &
                  "                                                                                         and tblinternettrdgcldiff.ldtermcode = " &
                  "                                                                                             coalesce(tblmargindiff.ldtermcode, " &
                  "                                                                                                      tblpostmargintomargin.ldtermcode, " &
                  "                                                                                                      tblOwncodediff.ldtermcode, " &
                  "                                                                                                      tblBranchcodediff.ctermcode, " &
                  "                                                                                                      tbldealercodediff.ctermcode, " &
                  "                                                                                                      tblchargemtmdiff.ldterminalid, " &
                  "                                                                                                      tblpayoutstatuquodiff.ldtermcode) " &
                  "                                                                                         and tblinternettrdgcldiff.ccmterminalid = " &
                  "                                                                                             coalesce(tblmargindiff.ccmtermcode, " &
                  "                                                                                                      tblpostmargintomargin.ccmterminalid, " &
                  "                                                                                                      tblOwncodediff.ccmterminalid, " &
                  "                                                                                                      tblBranchcodediff.ccmterminalid, " &
                  "                                                                                                      tbldealercodediff.ccmterminalid, " &
                  "                                                                                                      tblchargemtmdiff.ccmterminal, " &
                  "                                                                                                      tblpayoutstatuquodiff.ccmterminalid) " &
                  "   full outer join (select ldfibs.ctermcode as ldtermcode, " &
                  "                           ldfibs.firmnumber as ldfirm, " &
                  "                           decode(cldetail.ceconfirmation, 'Y', 1, 0) as ldeconfirmation, " &
                  "                           temp.cterminalid as ccmterminalid, " &
                  "                           temp.cfirmnumber as ccmfdirm, " &
                  "                           temp.neconfirmation as ccmneconfirmation " &
                  "                      from ldfibs@cmldlink ldfibs, " &
                  "                           cldetail@cmldlink, " &
                  "                           tblldcldetails tblldcldetails, " &
                  "                           (select tblldcldetails.cterminalid, " &
                  "                                   tblldcldetails.cfirmnumber, " &
                  "                                   tblldclfirmnumber.neconfirmation " &
                  "                              from tblldcldetails    tblldcldetails, " &
                  "                                   tblldclfirmnumber tblldclfirmnumber, " &
                  "                                   tblclmast         tblclmast, " &
                  "                                   tblldclchqprdet   tblldclchqprdet " &
                  "                             where tblldcldetails.ncommonclientnumber = " &
                  "                                   tblclmast.ncommonclientnumber " &
                  "                           and tblldcldetails.ncommonclientnumber = " &
                  "                               tblldclfirmnumber.ncommonclientnumber " &
                  "                           and tblldcldetails.ncommonclientnumber = " &
                  "                               tblldclchqprdet.ncommonclientnumber " &
                  "                           and tblldcldetails.cfirmnumber = " &
                  "                               tblldclfirmnumber.cfirmnumber " &
                  "                           and tblldcldetails.cfirmnumber != " &
                  "                               tblldclchqprdet.cfirmnumber " &
                  "                           and tblldcldetails.cfirmnumber != 'ABM-000003' " &
                  "                           and tblclmast.cclientstatus = 'T' " &
                  "                        minus " &
                  "                        select ldfibs.ctermcode, " &
                  "                               ldfibs.firmnumber, " &
                  "                               decode(cldetail.ceconfirmation, 'Y', 1, 0) as neconfirmation " &
                  "                          from cldetail@cmldlink, ldfibs@cmldlink " &
                  "                         where ldfibs.oowncode = cldetail.oowncode " &
                  "                           and ldfibs.firmnumber = cldetail.firmnumber) temp " &
                  "                 where tblldcldetails.cterminalid = ldfibs.ctermcode " &
                  "                   and tblldcldetails.cfirmnumber = ldfibs.firmnumber " &
                  "                   and tblldcldetails.cfirmnumber = cldetail.firmnumber " &
                  "                   and tblldcldetails.cterminalid = temp.cterminalid " &
                  "                   and tblldcldetails.cfirmnumber = temp.cfirmnumber " &
                  "                   and ldfibs.oowncode = cldetail.oowncode " &
                  "                   and ldfibs.firmnumber = cldetail.firmnumber ) tbleconfirmationdiff on tbleconfirmationdiff.ldfirm = " &
                  "                                                                                        coalesce(tblmargindiff.ldfirm, " &
                  "                                                                                                 tblpostmargintomargin.ldfirm, " &
                  "                                                                                                 tblOwncodediff.ldfirm, " &
                  "                                                                                                 tblBranchcodediff.ldfirm, " &
                  "                                                                                                 tbldealercodediff.ldfirm, " &
                  "                                                                                                 tblchargemtmdiff.ldfirm, " &
                  "                                                                                                 tblpayoutstatuquodiff.ldfirm, " &
                  "                                                                                                 tblinternettrdgcldiff.ldfirm) " &
                  "                                                                                    and tbleconfirmationdiff.ccmfdirm = " &
                  "                                                                                        coalesce(tblmargindiff.ccmfirm, " &
                  "                                                                                                 tblpostmargintomargin.ccmfdirm, " &
                  "                                                                                                 tblOwncodediff.ccmfirm, " &
                  "                                                                                                 tblBranchcodediff.ccmfirm, " &
                  "                                                                                                 tbldealercodediff.ccmfirm, " &
                  "                                                                                                 tblchargemtmdiff.ccmfirm, " &
                  "                                                                                                 tblpayoutstatuquodiff.ccmfirm, " &
                  "                                                                                                 tblinternettrdgcldiff.ccmfdirm) " &
                  "                                                                                    and tbleconfirmationdiff.ldtermcode = " &
                  "                                                                                        coalesce(tblmargindiff.ldtermcode, " &
                  "                                                                                                 tblpostmargintomargin.ldtermcode, " &
                  "                                                                                                 tblOwncodediff.ldtermcode, " &
                  "                                                                                                 tblBranchcodediff.ctermcode, " &
                  "                                                                                                 tbldealercodediff.ctermcode, " &
                  "                                                                                                 tblchargemtmdiff.ldterminalid, " &
                  "                                                                                                 tblpayoutstatuquodiff.ldtermcode, " &
                  "                                                                                                 tblinternettrdgcldiff.ldtermcode) " &
                  "                                                                                    and tbleconfirmationdiff.ccmterminalid = " &
                  "                                                                                        coalesce(tblmargindiff.ccmtermcode, " &
                  "                                                                                                 tblpostmargintomargin.ccmterminalid, " &
                  "                                                                                                 tblOwncodediff.ccmterminalid, " &
                  "                                                                                                 tblBranchcodediff.ccmterminalid, " &
                  "                                                                                                 tbldealercodediff.ccmterminalid, " &
                  "                                                                                                 tblchargemtmdiff.ccmterminal, " &
                  "                                                                                                 tblpayoutstatuquodiff.ccmterminalid, " &
                  "                                                                                                 tblinternettrdgcldiff.ccmterminalid) " &
                  "   full outer join (select temp.firmnumber                   as ldfirm, " &
                  "                           tblldcldetails.cfirmnumber        as ccmfirm, " &
                  "                           temp.ctermcode                    as ldterm, " &
                  "                           tblldcldetails.cterminalid        as ccmterm, " &
                  "                           temp.chargeinterest               as ldinterest, " &
                  "                           tblldclinterestinfo.ninterestrate as ccminterest " &
                  "                      from tblldcldetails, " &
                  "                           tblldclinterestinfo, " &
                  "                           (select cldetail.firmnumber, " &
                  "                                   ldfibs.ctermcode, " &
                  "                                   cldetail.chargeinterest " &
                  "                              from ldfibs@cmldlink        ldfibs, " &
                  "                                   accountgensub@cmldlink accountgensub, " &
                  "                                   cldetail@cmldlink      cldetail " &
                  "                             where ldfibs.firmnumber = " &
                  "                                   accountgensub.firmnumber " &
                  "                               and ldfibs.firmnumber = cldetail.firmnumber " &
                  "                               and ldfibs.oowncode = cldetail.oowncode " &
                  "                               and ldfibs.oowncode = accountgensub.oowncode " &
                  "                            minus " &
                  "                            select tblldcldetails.cfirmnumber, " &
                  "                                   tblldcldetails.cterminalid, " &
                  "                                   ninterestrate " &
                  "                              from tblldcldetails      tblldcldetails, " &
                  "                                   tblldclinterestinfo tblldclinterestinfo " &
                  "                             where tblldcldetails.ncommonclientnumber = " &
                  "                                   tblldclinterestinfo.ncommonclientnumber ) temp " &
                  "                     where tblldcldetails.cfirmnumber = temp.firmnumber " &
                  "                       and tblldcldetails.cterminalid = temp.ctermcode " &
                  "                       and tblldcldetails.ncommonclientnumber = " &
                  "                           tblldclinterestinfo.ncommonclientnumber) tblinterstratediff on tblinterstratediff.ldfirm = " &
                  "                                                                                          coalesce(tblmargindiff.ldfirm, " &
                  "                                                                                                   tblpostmargintomargin.ldfirm, " &
                  "                                                                                                   tblOwncodediff.ldfirm, " &
                  "                                                                                                   tblBranchcodediff.ldfirm, " &
                  "                                                                                                   tbldealercodediff.ldfirm, " &
                  "                                                                                                   tblchargemtmdiff.ldfirm, " &
                  "                                                                                                   tblpayoutstatuquodiff.ldfirm, " &
                  "                                                                                                   tblinternettrdgcldiff.ldfirm, " &
                  "                                                                                                   tbleconfirmationdiff.ldfirm) " &
                  "                                                                                      and tblinterstratediff.ccmfirm = " &
                  "                                                                                          coalesce(tblmargindiff.ccmfirm, " &
                  "                                                                                                   tblpostmargintomargin.ccmfdirm, " &
                  "                                                                                                   tblOwncodediff.ccmfirm, " &
                  "                                                                                                   tblBranchcodediff.ccmfirm, " &
                  "                                                                                                   tbldealercodediff.ccmfirm, " &
                  "                                                                                                   tblchargemtmdiff.ccmfirm, " &
                  "                                                                                                   tblpayoutstatuquodiff.ccmfirm, " &
                  "                                                                                                   tblinternettrdgcldiff.ccmfdirm, " &
                  "                                                                                                   tbleconfirmationdiff.ccmfdirm) " &
                  "                                                                                      and tblinterstratediff.ldterm = " &
                  "                                                                                          coalesce(tblmargindiff.ldtermcode, " &
                  "                                                                                                   tblpostmargintomargin.ldtermcode, " &
                  "                                                                                                   tblOwncodediff.ldtermcode, " &
                  "                                                                                                   tblBranchcodediff.ctermcode, " &
                  "                                                                                                   tbldealercodediff.ctermcode, " &
                  "                                                                                                   tblchargemtmdiff.ldterminalid, " &
                  "                                                                                                   tblpayoutstatuquodiff.ldtermcode, " &
                  "                                                                                                   tblinternettrdgcldiff.ldtermcode, " &
                  "                                                                                                   tbleconfirmationdiff.ldtermcode) " &
                  "                                                                                      and tblinterstratediff.ccmterm = " &
                  "                                                                                          coalesce(tblmargindiff.ccmtermcode, " &
                  "                                                                                                   tblpostmargintomargin.ccmterminalid, " &
                  "                                                                                                   tblOwncodediff.ccmterminalid, " &
                  "                                                                                                   tblBranchcodediff.ccmterminalid, " &
                  "                                                                                                   tbldealercodediff.ccmterminalid, " &
                  "                                                                                                   tblchargemtmdiff.ccmterminal, " &
                  "                                                                                                   tblpayoutstatuquodiff.ccmterminalid, " &
                  "                                                                                                   tblinternettrdgcldiff.ccmterminalid, " &
                  "                                                                                                   tbleconfirmationdiff.ccmterminalid) " &
                  " "
        ' tblchargemtmdiff and tblinterstratediff run the MINUS the other way, remote minus local,
        ' so they list remote rows lacking an identical local row; tblinterstratediff applies no
        ' client-status or 'ABM-000003' filter at all. tblpostmargintomargin,
        ' tblinternettrdgcldiff and tbleconfirmationdiff also need a tblldclchqprdet row for the
        ' client under a firm different from its tblldcldetails firm, so clients without one are
        ' not checked for those three settings. Each later derived table joins on the coalesced
        ' keys of all earlier ones. Because a null key never equals anything, rows with null keys
        ' stay separate.
        Return Str_Sql
    End Function

    ''' <summary>
    ''' Returns one row per bank record where an active client's local bank details differ from the
    ''' remote clientbank row in any of the fourteen compared columns. Each row shows both sides
    ''' with the client's own code, name and tblclmast.dmodifieddate. Date bounds from dtefromdate
    ''' and dtetodate apply to that modified date, and rows come back ordered by it.
    ''' </summary>
    Friend Function GetBankDetailsQuery() As String
        ' Both halves of the MINUS in temp select fourteen columns, and Oracle compares them by
        ' position, not by name. So cpoagiven is checked against clientbank.cpowerofattorney,
        ' crtgsname against CCHEQUEPRINTNAME, and NLDBROKTRANNUMBER against BROKTRANSACTIONNO.
        ' Adding or reordering a column in one half without the other either breaks the statement
        ' or compares unrelated fields. nbankaccounttype is first turned into 'Savings', 'Current'
        ' or 'Others' for codes 1, 2 and 3, or null for any other code, so the local side enters
        ' the comparison as that text.
        Dim Str_Sql As String
        ' In the outer select temp supplies the local values. clientbank supplies the remote
        ' record whose BROKTRANSACTIONNO equals temp.NLDBROKTRANNUMBER, for the same ldfibs own
        ' code, firm and terminal. A local record with no remote row under that number is
        ' therefore not reported. Worked case: transaction number 7 with IFSC X locally and Y
        ' remotely gives one row with LdIfscCode Y and CcmIfscCode X. Bank name, account number,
        ' MICR, RTGS name and IFSC are trimmed on both sides before the MINUS, so trailing spaces
        ' alone do not count as a difference; bank and branch codes are compared untrimmed.
        Str_Sql = " select trim(tblldcldetails.cowncode) as ""LD Client Code"", " &
                  " trim(tblclmast.cclientname) as ""Client Name"", " &
                  " trim(clientbank.firmnumber) as ""LdFirm"", " &
                  "       trim(temp.cfirmnumber) as ""CcmFirm"", " &
                  "       trim(ldfibs.ctermcode) as ""LdTermCode"", " &
                  "       trim(temp.cterminalid) as ""CcmTermCode"", " &
                  "       trim(clientbank.bankcode) as ""LdBankCode"", " &
                  "       trim(temp.cbankcode) as ""CcmBankCode"", " &
                  "       trim(clientbank.bankname) as ""LdBankName"", " &
                  "       trim(temp.cbankname) as ""CcmBankName"", " &
                  "       trim(clientbank.bankaccountnumber) as ""LdBankAcNo"", " &
                  "       trim(temp.cbankaccountnumber) as ""CcmBankAcNo"", " &
                  "       trim(clientbank.bankaccounttypE) as ""LdBankAcType"", " &
                  "       trim(temp.nbankaccounttype) as ""CcmBankAcType"", " &
                  "       trim(clientbank.bankbranchcode) as ""LdBankBranchCode"", " &
                  "       trim(temp.cbranchcode) as ""CcmBankBranchCode"", " &
                  "       trim(clientbank.cmicrbankcode) as ""LdMicrCode"", " &
                  "       trim(temp.cbankmicrcode) as ""CcmMicrCode"", " &
                  "       trim(clientbank.cpowerofattorney) as ""LdPoa"", " &
                  "       trim(temp.cpoagiven) as ""CcmPoa"", " &
                  "       trim(clientbank.CCHEQUEPRINTNAME) as ""LdRtgsName"", " &
                  "       trim(temp.crtgsname) as ""CcmRtgsName"", " &
                  "       trim(clientbank.cifsccode) as ""LdIfscCode"", " &
                  "       trim(temp.cifsccode) as ""CcmIfscCode"", " &
                  "       to_number(nvl(trim(clientbank.NPRODUCTCODE), 0)) as ""LdBankProductCode"", " &
                  "       trim(temp.nproductcode) as ""CcmBankProductCode"" ,  " &
                  "       trim(clientbank.CDEFAULTMODE) as ""LdBankDefaultMode"", " &
                  "       trim(temp.cdefaultmode) as ""CcmBankDefaultMode"", " &
                  "       trim(tblclmast.dmodifieddate) as ""ModifiedDate"" " &
                  "  from clientbank@cmldlink, " &
                  "       ldfibs@cmldlink, " &
                  "       tblldcldetails, " &
                  "       tblclmast, " &
                  "       (select tblldcldetails.cfirmnumber, " &
                  "               tblldcldetails.cterminalid, " &
                  "               cbankcode, " &
                  "               trim(cbankname) as cbankname, " &
                  "               trim(cbankaccountnumber) as cbankaccountnumber, " &
                  "               decode(nbankaccounttype, " &
                  "                      1, " &
                  "                      'Savings', " &
                  "                      2, " &
                  "                      'Current', " &
                  "                      3, " &
                  "                      'Others', " &
                  "                      NULL) AS nbankaccounttype, " &
                  "               cbranchcode, " &
                  "               trim(cbankmicrcode) as cbankmicrcode, " &
                  "               cpoagiven, " &
                  "               trim(crtgsname) as crtgsname, " &
                  "               trim(cifsccode) as cifsccode, " &
                  "               nproductcode, " &
                  "               cdefaultmode, " &
                  "               TBLLDCLBANKDETAILS.NLDBROKTRANNUMBER " &
                  "          from tblldcldetails     tblldcldetails, " &
                  "               tblldclbankdetails tblldclbankdetails, " &
                  "               tblclmast          tblclmast " &
                  "         where tblldcldetails.ncommonclientnumber = " &
                  "               tblldclbankdetails.ncommonclientnumber " &
                  "           and tblldcldetails.ncommonclientnumber = " &
                  "               tblclmast.ncommonclientnumber " &
                  "           and tblldcldetails.cfirmnumber = tblldclbankdetails.cfirmnumber " &
                  "           and tblclmast.cclientstatus = 'T' " &
                  "           AND TBLLDCLDETAILS.CFIRMNUMBER != 'ABM-000003' " &
                  "        minus " &
                  "        select clientbank.firmnumber, " &
                  "               ldfibs.ctermcode, " &
                  "               clientbank.bankcode, " &
                  "               trim(clientbank.bankname), " &
                  "               trim(clientbank.bankaccountnumber), " &
                  "               clientbank.bankaccounttype, " &
                  "               clientbank.bankbranchcode, " &
                  "               trim(clientbank.cmicrbankcode), " &
                  "               clientbank.cpowerofattorney, " &
                  "               trim(clientbank.CCHEQUEPRINTNAME), " &
                  "               trim(clientbank.cifsccode), " &
                  "               to_number(nvl(trim(clientbank.NPRODUCTCODE), 0)), " &
                  "               clientbank.CDEFAULTMODE, " &
                  "               CLIENTBANK.BROKTRANSACTIONNO " &
                  "          from ldfibs@cmldlink ldfibs, clientbank@cmldlink clientbank " &
                  "         where ldfibs.oowncode = clientbank.oowncode " &
                  "           and ldfibs.firmnumber = clientbank.firmnumber) temp " &
                  " where ldfibs.ctermcode = temp.cterminalid " &
                  "   and ldfibs.firmnumber = temp.cfirmnumber " &
                  "   and ldfibs.oowncode = clientbank.oowncode " &
                  "   AND clientbank.BROKTRANSACTIONNO = TEMP.NLDBROKTRANNUMBER " &
                  "   and ldfibs.ctermcode = tblldcldetails.cterminalid " &
                  "   and ldfibs.firmnumber = tblldcldetails.cfirmnumber " &
                  "   and tblldcldetails.ncommonclientnumber = tblclmast.ncommonclientnumber " &
                  FromDateCondn(" tblclmast.dmodifieddate ") &
                  ToDateCondn(" tblclmast.dmodifieddate ") &
                  " order by tblclmast.dmodifieddate "

        ' The two date fragments sit after the last join condition and before ORDER BY, so they
        ' narrow rows by tblclmast.dmodifieddate without touching the comparison itself. Sorting
        ' uses the raw column while the ModifiedDate output is trim() of it, which Oracle returns
        ' as text. On the remote side NPRODUCTCODE is trimmed, a null becomes 0 and the result is
        ' converted to a number, so a missing remote product code is compared as 0.
        Return Str_Sql
    End Function

    ''' <summary>
    ''' Returns local jobbing-brokerage rows that share firm, terminal, exchange, book code, product
    ''' and valid-upto date with a remote clientjob row yet are not identical to it. Since those six
    ''' match and the rows still differ, the seventh column, the brokerage code, is the one that
    ''' differs. temp4 is the remote list, built by joining clientjob to ldfibs on code and
    ''' firmnumber. temp is the local tblldcljobbingbrok list for active clients outside firm
    ''' 'ABM-000003', minus that same remote list. Each row shows both sides plus the client code,
    ''' name and tblclmast.dmodifieddate.
    ''' </summary>
    Friend Function GetJobBrokQuery() As String
        ' The MINUS compares seven columns by position: cfirmnumber with firmnumber, cterminalid
        ' with ctermcode, cexchcode with exchange, cgroupcode with bookcode, cjobbingbrokcode with
        ' brokcode, dvalidupto with dvalidupto, and nprouctcode with nproductcode. Any change to
        ' one half needs the same change, in the same position, in the other, and in the six-key
        ' join that follows.
        Dim Str_Sql As String
        ' Worked case: local (F1, T1, E1, B1, J1, V1, P1) against remote (F1, T1, E1, B1, J2, V1,
        ' P1) survives the MINUS. The six-key join then finds the remote row, giving one line with
        ' LdBrokCode J2 and CcmBrokCode J1. A local row that differs only in dvalidupto also
        ' survives the MINUS but is dropped by the join unless some remote row has that same date.
        ' A row with a null key column never joins. The ORDER BY clauses inside the derived tables
        ' do not fix the final order; only the closing ORDER BY does.
        Str_Sql = " select trim(tblldcldetails.cowncode) as ""LD Client Code"", " &
                  " trim(tblclmast.cclientname) as ""Client Name"", " &
                  "  tblclmast.dmodifieddate as ""ModifiedDate"", " &
                  "       temp4.firmnumber as ""LdFirm"", " &
                  "       temp.cfirmnumber as ""CcmFirm"", " &
                  "       temp4.ctermcode as ""LdTermCode"", " &
                  "       temp.cterminalid as ""CcmTermCode"", " &
                  "       temp4.exchange as ""LdExchange"", " &
                  "       temp.cexchcode as ""CcmExchange"", " &
                  "       temp4.bookcode as ""LdBookCode"", " &
                  "       temp.cgroupcode as ""CcmBookCode"", " &
                  "       temp4.brokcode as ""LdBrokCode"", " &
                  "       temp.cjobbingbrokcode as ""CcmBrokCode"", " &
                  "       temp4.dvalidupto as ""LdValidUpto"", " &
                  "       temp.dvalidupto as ""CcmValidUpto"", " &
                  "       temp4.nproductcode as ""LdProduct"", " &
                  "       temp.nprouctcode as ""CcmProduct"" " &
                  "  from tblclmast, " &
                  "       tblldcldetails, " &
                  "       (select ldfibs.firmnumber, " &
                  "               ldfibs.ctermcode, " &
                  "               clientjob.exchange, " &
                  "               clientjob.bookcode, " &
                  "               clientjob.brokcode, " &
                  "               clientjob.dvalidupto, " &
                  "               clientjob.nproductcode " &
                  "          from clientjob@cmldlink clientjob, ldfibs@cmldlink ldfibs " &
                  "         where ldfibs.code = clientjob.code " &
                  "           and ldfibs.firmnumber = clientjob.firmnumber " &
                  "         order by clientjob.code, " &
                  "                  clientjob.firmnumber, " &
                  "                  clientjob.exchange, " &
                  "                  clientjob.bookcode, " &
                  "                  Clientjob.nproductcode) temp4, " &
                  "       (select temp1.cfirmnumber, " &
                  "               temp1.cterminalid, " &
                  "               temp1.cexchcode, " &
                  "               temp1.cgroupcode, " &
                  "               temp1.cjobbingbrokcode, " &
                  "               temp1.dvalidupto, " &
                  "               temp1.nprouctcode " &
                  "          from (select tblldcldetails.cfirmnumber, " &
                  "                       tblldcldetails.cterminalid, " &
                  "                       tblldcljobbingbrok.cexchcode, " &
                  "                       tblldcljobbingbrok.cgroupcode, " &
                  "                       tblldcljobbingbrok.cjobbingbrokcode, " &
                  "                       tblldcljobbingbrok.dvalidupto, " &
                  "                       tblldcljobbingbrok.nprouctcode " &
                  "                  from tblldcldetails     tblldcldetails, " &
                  "                       tblldcljobbingbrok tblldcljobbingbrok, " &
                  "                       tblclmast          tblclmast " &
                  "                 where tblldcldetails.ncommonclientnumber = " &
                  "                       tblldcljobbingbrok.ncommonclientnumber " &
                  "                   and tblldcldetails.cfirmnumber = " &
                  "                       tblldcljobbingbrok.cfirmnumber " &
                  "                   and tblldcldetails.cfirmnumber != 'ABM-000003' " &
                  "                   and tblldcldetails.ncommonclientnumber = " &
                  "                       tblclmast.ncommonclientnumber " &
                  "                   and tblclmast.cclientstatus = 'T' " &
                  "                 order by tblldcldetails.cterminalid, " &
                  "                          tblldcljobbingbrok.cfirmnumber, " &
                  "                          tblldcljobbingbrok.cexchcode, " &
                  "                          tblldcljobbingbrok.cgroupcode, " &
                  "                          tblldcljobbingbrok.nprouctcode) temp1 " &
                  "        minus " &
                  "        select temp2.firmnumber, " &
                  "               temp2.ctermcode, " &
                  "               temp2.exchange, " &
                  "               temp2.bookcode, " &
                  "               temp2.brokcode, " &
                  "               temp2.dvalidupto, " &
                  "               temp2.nproductcode " &
                  "          from (select ldfibs.firmnumber, " &
                  "                       ldfibs.ctermcode, " &
                  "                       clientjob.exchange, " &
                  "                       clientjob.bookcode, " &
                  "                       clientjob.brokcode, " &
                  "                       clientjob.dvalidupto, " &
                  "                       clientjob.nproductcode " &
                  "                  from clientjob@cmldlink clientjob, ldfibs@cmldlink ldfibs " &
                  "                 where ldfibs.code = clientjob.code " &
                  "                   and ldfibs.firmnumber = clientjob.firmnumber " &
                  "                 order by clientjob.code, " &
                  "                          clientjob.firmnumber, " &
                  "                          clientjob.exchange, " &
                  "                          clientjob.bookcode, " &
                  "                          Clientjob.nproductcode) temp2) temp " &
                  " where temp.cfirmnumber = temp4.firmnumber " &
                  "   and temp.cterminalid = temp4.ctermcode " &
                  "   and temp.cexchcode = temp4.exchange " &
                  "   and temp.cgroupcode = temp4.bookcode " &
                  "   and temp.nprouctcode = temp4.nproductcode " &
                  "   and temp.dvalidupto = temp4.dvalidupto " &
                  "   and temp.cterminalid = tblldcldetails.cterminalid " &
                  "   and temp.cfirmnumber = tblldcldetails.cfirmnumber " &
                  "   and tblldcldetails.ncommonclientnumber = tblclmast.ncommonclientnumber " &
                  FromDateCondn(" tblclmast.dmodifieddate ") &
                  ToDateCondn(" tblclmast.dmodifieddate ") &
                  " order by tblclmast.dmodifieddate "

        ' temp4 is not de-duplicated, so if two remote rows share all six join keys, a single
        ' local row is listed once for each of them. The outer select does not re-check client
        ' status; every reported row comes from temp, which already applied it. Date bounds and
        ' ordering work as in GetBankDetailsQuery, except that ModifiedDate here is the untrimmed
        ' column.
        Return Str_Sql
    End Function

    ''' <summary>
    ''' Same comparison as GetJobBrokQuery applied to delivery brokerage. Remote rows come from
    ''' clientdel joined to ldfibs on code and firmnumber, local rows come from tblldcldeliverybrok,
    ''' and cdeliverybrokcode is matched by position with clientdel.brokcode. The final join is an
    ''' inner join on firm, terminal, exchange, book code, product and valid-upto date. So a local
    ''' row appears only when the remote side has a row with all six of those values and a different
    ''' brokerage code.
    ''' </summary>
    Friend Function GetDeliveryBrokQuery() As String
        ' Both halves of the MINUS list the seven columns in the same order: firm, terminal,
        ' exchange, book, brokerage code, valid-upto, product. That order is what lets Oracle pair
        ' them by position. The remote half repeats the temp4 select as temp2, so the two must be
        ' edited together to keep the subtraction and the join looking at the same remote rows.
        Dim Str_Sql As String
        ' Worked case: local delivery code D1 against remote D2, with the other six values equal,
        ' gives one line with LdBrokCode D2 and CcmBrokCode D1. A local row whose book code has no
        ' remote counterpart survives the MINUS but finds no temp4 partner, so it is not listed.
        ' GetTurnOverBrokQuery is the only brokerage query that keeps such rows.
        Str_Sql = " select trim(tblldcldetails.cowncode) as ""LD Client Code"", " &
                  " trim(tblclmast.cclientname) as ""Client Name"", " &
                  "  tblclmast.dmodifieddate as ""ModifiedDate"", " &
                  "       temp4.firmnumber as ""LdFirm"", " &
                  "       temp.cfirmnumber as ""CcmFirm"", " &
                  "       temp4.ctermcode as ""LdTermCode"", " &
                  "       temp.cterminalid as ""CcmTermCode"", " &
                  "       temp4.exchange as ""LdExchange"", " &
                  "       temp.cexchcode as ""CcmExchange"", " &
                  "       temp4.bookcode as ""LdBookCode"", " &
                  "       temp.cgroupcode as ""CcmBookCode"", " &
                  "       temp4.brokcode as ""LdBrokCode"", " &
                  "       temp.cdeliverybrokcode as ""CcmBrokCode"", " &
                  "       temp4.dvalidupto as ""LdValidUpto"", " &
                  "       temp.dvalidupto as ""CcmValidUpto"", " &
                  "       temp4.nproductcode as ""LdProduct"", " &
                  "       temp.nprouctcode as ""CcmProduct"" " &
                  "  from tblldcldetails, " &
                  "       tblclmast, " &
                  "       (select ldfibs.firmnumber, " &
                  "               ldfibs.ctermcode, " &
                  "               clientdel.exchange, " &
                  "               clientdel.bookcode, " &
                  "               clientdel.brokcode, " &
                  "               clientdel.dvalidupto, " &
                  "               clientdel.nproductcode " &
                  "          from clientdel@cmldlink clientdel, ldfibs@cmldlink ldfibs " &
                  "         where ldfibs.code = clientdel.code " &
                  "           and ldfibs.firmnumber = clientdel.firmnumber " &
                  "         order by clientdel.code, " &
                  "                  clientdel.firmnumber, " &
                  "                  clientdel.exchange, " &
                  "                  clientdel.bookcode, " &
                  "                  clientdel.nproductcode) temp4, " &
                  "       (select temp1.cfirmnumber, " &
                  "               temp1.cterminalid, " &
                  "               temp1.cexchcode, " &
                  "               temp1.cgroupcode, " &
                  "               temp1.cdeliverybrokcode, " &
                  "               temp1.dvalidupto, " &
                  "               temp1.nprouctcode " &
                  "          from (select tblldcldetails.cfirmnumber, " &
                  "                       tblldcldetails.cterminalid, " &
                  "                       tblldcldeliverybrok.cexchcode, " &
                  "                       tblldcldeliverybrok.cgroupcode, " &
                  "                       tblldcldeliverybrok.cdeliverybrokcode, " &
                  "                       tblldcldeliverybrok.dvalidupto, " &
                  "                       tblldcldeliverybrok.nprouctcode " &
                  "                  from tblldcldetails      tblldcldetails, " &
                  "                       tblldcldeliverybrok tblldcldeliverybrok, " &
                  "                       tblclmast           tblclmast " &
                  "                 where tblldcldetails.ncommonclientnumber = " &
                  "                       tblldcldeliverybrok.ncommonclientnumber " &
                  "                   and tblldcldetails.cfirmnumber = " &
                  "                       tblldcldeliverybrok.cfirmnumber " &
                  "                   and tblldcldetails.cfirmnumber != 'ABM-000003' " &
                  "                   and tblldcldetails.ncommonclientnumber = " &
                  "                       tblclmast.ncommonclientnumber " &
                  "                   and tblclmast.cclientstatus = 'T' " &
                  "                 order by tblldcldetails.cterminalid, " &
                  "                          tblldcldeliverybrok.cfirmnumber, " &
                  "                          tblldcldeliverybrok.cexchcode, " &
                  "                          tblldcldeliverybrok.cgroupcode, " &
                  "                          tblldcldeliverybrok.nprouctcode) temp1 " &
                  "        minus " &
                  "        select temp2.firmnumber, " &
                  "               temp2.ctermcode, " &
                  "               temp2.exchange, " &
                  "               temp2.bookcode, " &
                  "               temp2.brokcode, " &
                  "               temp2.dvalidupto, " &
                  "               temp2.nproductcode " &
                  "          from (select ldfibs.firmnumber, " &
                  "                       ldfibs.ctermcode, " &
                  "                       clientdel.exchange, " &
                  "                       clientdel.bookcode, " &
                  "                       clientdel.brokcode, " &
                  "                       clientdel.dvalidupto, " &
                  "                       clientdel.nproductcode " &
                  "                  from clientdel@cmldlink clientdel, ldfibs@cmldlink ldfibs " &
                  "                 where ldfibs.code = clientdel.code " &
                  "                   and ldfibs.firmnumber = clientdel.firmnumber " &
                  "                 order by clientdel.code, " &
                  "                          clientdel.firmnumber, " &
                  "                          clientdel.exchange, " &
                  "                          clientdel.bookcode, " &
                  "                          clientdel.nproductcode) temp2) temp " &
                  " where temp.cfirmnumber = temp4.firmnumber " &
                  "   and temp.cterminalid = temp4.ctermcode " &
                  "   and temp.cexchcode = temp4.exchange " &
                  "   and temp.cgroupcode = temp4.bookcode " &
                  "   and temp.nprouctcode = temp4.nproductcode " &
                  "   and temp.dvalidupto = temp4.dvalidupto " &
                  "   and temp.cfirmnumber = tblldcldetails.cfirmnumber " &
                  "   and temp.cterminalid = tblldcldetails.cterminalid " &
                  "   and tblldcldetails.ncommonclientnumber = tblclmast.ncommonclientnumber " &
                  FromDateCondn(" tblclmast.dmodifieddate ") &
                  ToDateCondn(" tblclmast.dmodifieddate ") &
                  " order by tblclmast.dmodifieddate "

        ' The date fragments follow the last inner-join condition and filter on
        ' tblclmast.dmodifieddate only. Rows come back sorted by that column, and the same
        ' duplicate-pairing rule as in GetJobBrokQuery applies when temp4 holds repeated keys.
        Return Str_Sql
    End Function

    ''' <summary>
    ''' Same comparison again for extra-charges brokerage. Remote rows come from clientextra joined
    ''' to ldfibs on code and firmnumber, local rows come from tblldclextracharges, and
    ''' cextrachargescode is matched by position with clientextra.brokcode. The firm column is
    ''' aliased "LdFirM"; Oracle keeps quoted alias case, so a case-sensitive lookup by name must
    ''' use that spelling.
    ''' </summary>
    Friend Function GetExtraChargesBrokQuery() As String
        Dim Str_Sql As String
        ' Worked case: local extra-charges code C1 against remote C2 for the same firm, terminal,
        ' exchange, book, product and valid-upto date gives LdBrokCode C2 and CcmBrokCode C1. Only
        ' the local half filters on client status and the excluded firm. The remote half is
        ' unfiltered, which only means more remote rows are available to subtract from local ones.
        ' A local row equal to a remote row in all seven columns is removed by the MINUS and never
        ' reported.
        Str_Sql = " select trim(tblldcldetails.cowncode) as ""LD Client Code"", " &
                  " trim(tblclmast.cclientname) as ""Client Name"", " &
                  " tblclmast.dmodifieddate as ""ModifiedDate"", " &
                  "       temp4.firmnumber        as ""LdFirM"", " &
                  "       temp.cfirmnumber        as ""CcmFirm"", " &
                  "       temp4.ctermcode         as ""LdTermCode"", " &
                  "       temp.cterminalid        as ""CcmTermCode"", " &
                  "       temp4.exchange          as ""LdExchange"", " &
                  "       temp.cexchcode          as ""CcmExchange"", " &
                  "       temp4.bookcode          as ""LdBookCode"", " &
                  "       temp.cgroupcode         as ""CcmBookCode"", " &
                  "       temp4.brokcode          as ""LdBrokCode"", " &
                  "       temp.cextrachargescode  as ""CcmBrokCode"", " &
                  "       temp4.dvalidupto        as ""LdValidUpto"", " &
                  "       temp.dvalidupto         as ""CcmValidUpto"", " &
                  "       temp4.nproductcode      as ""LdProduct"", " &
                  "       temp.nprouctcode        as ""CcmProduct"" " &
                  "  from tblldcldetails, " &
                  "       tblclmast, " &
                  "       (select ldfibs.firmnumber, " &
                  "               ldfibs.ctermcode, " &
                  "               clientextra.exchange, " &
                  "               clientextra.bookcode, " &
                  "               clientextra.brokcode, " &
                  "               clientextra.dvalidupto, " &
                  "               clientextra.nproductcode " &
                  "          from clientextra@cmldlink clientextra, ldfibs@cmldlink ldfibs " &
                  "         where ldfibs.code = clientextra.code " &
                  "           and ldfibs.firmnumber = clientextra.firmnumber " &
                  "         order by clientextra.code, " &
                  "                  clientextra.firmnumber, " &
                  "                  clientextra.exchange, " &
                  "                  clientextra.bookcode, " &
                  "                  clientextra.nproductcode) temp4, " &
                  "       (select temp1.cfirmnumber, " &
                  "               temp1.cterminalid, " &
                  "               temp1.cexchcode, " &
                  "               temp1.cgroupcode, " &
                  "               temp1.cextrachargescode, " &
                  "               temp1.dvalidupto, " &
                  "               temp1.nprouctcode " &
                  "          from (select tblldcldetails.cfirmnumber, " &
                  "                       tblldcldetails.cterminalid, " &
                  "                       tblldclextracharges.cexchcode, " &
                  "                       tblldclextracharges.cgroupcode, " &
                  "                       tblldclextracharges.cextrachargescode, " &
                  "                       tblldclextracharges.dvalidupto, " &
                  "                       tblldclextracharges.nprouctcode " &
                  "                  from tblldcldetails      tblldcldetails, " &
                  "                       tblldclextracharges tblldclextracharges, " &
                  "                       tblclmast           tblclmast " &
                  "                 where tblldcldetails.ncommonclientnumber = " &
                  "                       tblldclextracharges.ncommonclientnumber " &
                  "                   and tblldcldetails.cfirmnumber = " &
                  "                       tblldclextracharges.cfirmnumber " &
                  "                   and tblldcldetails.cfirmnumber != 'ABM-000003' " &
                  "                   and tblldcldetails.ncommonclientnumber = " &
                  "                       tblclmast.ncommonclientnumber " &
                  "                   and tblclmast.cclientstatus = 'T' " &
                  "                 order by tblldcldetails.cterminalid, " &
                  "                          tblldclextracharges.cfirmnumber, " &
                  "                          tblldclextracharges.cexchcode, " &
                  "                          tblldclextracharges.cgroupcode, " &
                  "                          tblldclextracharges.nprouctcode) temp1 " &
                  "        minus " &
                  "        select temp2.firmnumber, " &
                  "               temp2.ctermcode, " &
                  "               temp2.exchange, " &
                  "               temp2.bookcode, " &
                  "               temp2.brokcode, " &
                  "               temp2.dvalidupto, " &
                  "               temp2.nproductcode " &
                  "          from (select ldfibs.firmnumber, " &
                  "                       ldfibs.ctermcode, " &
                  "                       clientextra.exchange, " &
                  "                       clientextra.bookcode, " &
                  "                       clientextra.brokcode, " &
                  "                       clientextra.dvalidupto, " &
                  "                       clientextra.nproductcode " &
                  "                  from clientextra@cmldlink clientextra, " &
                  "                       ldfibs@cmldlink      ldfibs " &
                  "                 where ldfibs.code = clientextra.code " &
                  "                   and ldfibs.firmnumber = clientextra.firmnumber " &
                  "                 order by clientextra.code, " &
                  "                          clientextra.firmnumber, " &
                  "                          clientextra.exchange, " &
                  "                          clientextra.bookcode, " &
                  "                          clientextra.nproductcode) temp2) temp " &
                  " where temp.cfirmnumber = temp4.firmnumber " &
                  "   and temp.cterminalid = temp4.ctermcode " &
                  "   and temp.cexchcode = temp4.exchange " &
                  "   and temp.cgroupcode = temp4.bookcode " &
                  "   and temp.nprouctcode = temp4.nproductcode " &
                  "   and temp.dvalidupto = temp4.dvalidupto " &
                  "   and temp.cfirmnumber = tblldcldetails.cfirmnumber " &
                  "   and temp.cterminalid = tblldcldetails.cterminalid " &
                  "   and tblldcldetails.ncommonclientnumber = tblclmast.ncommonclientnumber " &
                  FromDateCondn(" tblclmast.dmodifieddate ") &
                  ToDateCondn(" tblclmast.dmodifieddate ") &
                  " order by tblclmast.dmodifieddate "

        ' The date bounds and ORDER BY on tblclmast.dmodifieddate behave as in the other brokerage
        ' queries. With both date fields empty, nothing but the column-by-column difference limits
        ' the rows returned.
        Return Str_Sql
    End Function
    ''' <summary>
    ''' Turnover-brokerage version of the comparison, using clientturn on the remote side and
    ''' tblldclturnover locally, with cturnoverbrokcode matched by position against
    ''' clientturn.brokcode. It is the one brokerage query whose final join keeps local rows that
    ''' have no remote row with the same six keys.
    ''' </summary>
    Friend Function GetTurnOverBrokQuery() As String
        ' Unlike the other brokerage methods, the final WHERE marks every temp4 condition with
        ' Oracle's (+) outer-join operator, so temp4 becomes the optional side. Each temp row is
        ' kept, and when no remote row matches all six keys, the Ld columns come back null. The
        ' joins to tblldcldetails and tblclmast stay inner, so a temp row still needs a local
        ' client record to appear.
        Dim Str_Sql As String
        ' Worked case: local (F1, T1, E1, B1, K1, V1, P1) against remote (F1, T1, E1, B1, K2, V1,
        ' P1) gives LdBrokCode K2 beside CcmBrokCode K1, as in the other queries. If the remote
        ' row instead carries valid-upto V2, the local row still survives the MINUS but has no
        ' six-key partner. It is then listed once with every Ld column null, and the remote V2 row
        ' does not appear at all. A local row with no remote turnover entry is listed the same
        ' way.
        Str_Sql = " select trim(tblldcldetails.cowncode) as ""LD Client Code"", " &
                  " trim(tblclmast.cclientname) as ""Client Name"", " &
                  "  tblclmast.dmodifieddate as ""ModifiedDate"", " &
                  "       temp4.firmnumber        as ""LdFirM"", " &
                  "       temp.cfirmnumber        as ""CcmFirm"", " &
                  "       temp4.ctermcode         as ""LdTermCode"", " &
                  "       temp.cterminalid        as ""CcmTermCode"", " &
                  "       temp4.exchange          as ""LdExchange"", " &
                  "       temp.cexchcode          as ""CcmExchange"", " &
                  "       temp4.bookcode          as ""LdBookCode"", " &
                  "       temp.cgroupcode         as ""CcmBookCode"", " &
                  "       temp4.brokcode          as ""LdBrokCode"", " &
                  "       temp.cturnoverbrokcode  as ""CcmBrokCode"", " &
                  "       temp4.dvalidupto        as ""LdValidUpto"", " &
                  "       temp.dvalidupto         as ""CcmValidUpto"", " &
                  "       temp4.nproductcode      as ""LdProduct"", " &
                  "       temp.nprouctcode        as ""CcmProduct"" " &
                  "  from tblldcldetails, " &
                  "       tblclmast, " &
                  "       (select ldfibs.firmnumber, " &
                  "               ldfibs.ctermcode, " &
                  "               clientturn.exchange, " &
                  "               clientturn.bookcode, " &
                  "               clientturn.brokcode, " &
                  "               clientturn.dvalidupto, " &
                  "               clientturn.nproductcode " &
                  "          from clientturn@cmldlink clientturn, ldfibs@cmldlink ldfibs " &
                  "         where ldfibs.code = clientturn.code " &
                  "           and ldfibs.firmnumber = clientturn.firmnumber " &
                  "         order by clientturn.code, " &
                  "                  clientturn.firmnumber, " &
                  "                  clientturn.exchange, " &
                  "                  clientturn.bookcode, " &
                  "                  clientturn.nproductcode) temp4, " &
                  "       (select temp1.cfirmnumber, " &
                  "               temp1.cterminalid, " &
                  "               temp1.cexchcode, " &
                  "               temp1.cgroupcode, " &
                  "               temp1.cturnoverbrokcode, " &
                  "               temp1.dvalidupto, " &
                  "               temp1.nprouctcode " &
                  "          from (select tblldcldetails.cfirmnumber, " &
                  "                       tblldcldetails.cterminalid, " &
                  "                       tblldclturnover.cexchcode, " &
                  "                       tblldclturnover.cgroupcode, " &
                  "                       tblldclturnover.cturnoverbrokcode, " &
                  "                       tblldclturnover.dvalidupto, " &
                  "                       tblldclturnover.nprouctcode " &
                  "                  from tblldcldetails  tblldcldetails, " &
                  "                       tblldclturnover tblldclturnover, " &
                  "                       tblclmast       tblclmast " &
                  "                 where tblldcldetails.ncommonclientnumber = " &
                  "                       tblldclturnover.ncommonclientnumber " &
                  "                   and tblldcldetails.cfirmnumber = " &
                  "                       tblldclturnover.cfirmnumber " &
                  "                   and tblldcldetails.cfirmnumber != 'ABM-000003' " &
                  "                   and tblldcldetails.ncommonclientnumber = " &
                  "                       tblclmast.ncommonclientnumber " &
                  "                   and tblclmast.cclientstatus = 'T' " &
                  "                 order by tblldcldetails.cterminalid, " &
                  "                          tblldclturnover.cfirmnumber, " &
                  "                          tblldclturnover.cexchcode, " &
                  "                          tblldclturnover.cgroupcode, " &
                  "                          tblldclturnover.nprouctcode) temp1 " &
                  "        minus " &
                  "        select temp2.firmnumber, " &
                  "               temp2.ctermcode, " &
                  "               temp2.exchange, " &
                  "               temp2.bookcode, " &
                  "               temp2.brokcode, " &
                  "               temp2.dvalidupto, " &
                  "               temp2.nproductcode " &
                  "          from (select ldfibs.firmnumber, " &
                  "                       ldfibs.ctermcode, " &
                  "                       clientturn.exchange, " &
                  "                       clientturn.bookcode, " &
                  "                       clientturn.brokcode, " &
                  "                       clientturn.dvalidupto, " &
                  "                       clientturn.nproductcode " &
                  "                  from clientturn@cmldlink clientturn, ldfibs@cmldlink ldfibs " &
                  "                 where ldfibs.code = clientturn.code " &
                  "                   and ldfibs.firmnumber = clientturn.firmnumber " &
                  "                 order by clientturn.code, " &
                  "                          clientturn.firmnumber, " &
                  "                          clientturn.exchange, " &
                  "                          clientturn.bookcode, " &
                  "                          clientturn.nproductcode) temp2) temp " &
                  " where temp.cfirmnumber = temp4.firmnumber(+) " &
                  "   and temp.cterminalid = temp4.ctermcode(+) " &
                  "   and temp.cexchcode = temp4.exchange(+) " &
                  "   and temp.cgroupcode = temp4.bookcode(+) " &
                  "   and temp.nprouctcode = temp4.nproductcode(+) " &
                  "   and temp.dvalidupto = temp4.dvalidupto(+) " &
                  "   and temp.cfirmnumber = tblldcldetails.cfirmnumber " &
                  "   and temp.cterminalid = tblldcldetails.cterminalid " &
                  "   and tblldcldetails.ncommonclientnumber = tblclmast.ncommonclientnumber " &
                  FromDateCondn(" tblclmast.dmodifieddate ") &
                  ToDateCondn(" tblclmast.dmodifieddate ") &
                  " order by tblclmast.dmodifieddate "

        ' The date fragments test tblclmast.dmodifieddate, a column of the inner-joined side, so
        ' they filter rows without turning the (+) join to temp4 back into an inner join. Rows are
        ' then sorted by that same column.
        Return Str_Sql
    End Function


End Class

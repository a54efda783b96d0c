' Builds the Oracle SQL text for a special brokerage report as one string and returns it without
' running it. An integer selector picks one of seven query shapes. The firm, account code and two
' date bounds are quote-escaped and spliced into that text. Each shape has three layers: an
' innermost select joins brokerage rows b to master tables, a middle layer sets servicetax to 0,
' and an outer distinct select sits on top. Some shapes also cross the result with a derived table
' T over enterprise.vtermCCNEW. When the last argument converts to 1, the text gets a random
' suffix, is logged, encrypted and logged again before it is returned.
Imports CCMService.Common


Partial Public Class clsClientReports


#Region "function getKsSpecialBrokDetails"

    'Function For Special Brokerage Report
    Public Function getKsSpecialBrokDetails(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, _
                                            ByVal tcFirm As String, ByVal dateselection As Integer, _
                                            ByVal tcFromdate As String, ByVal tcTodate As String, _
                                            ByVal tcexchange As String, ByVal tcldcode As String, _
                                            ByVal tccondition As String, Optional ByVal gcKSINSQL As String = Nothing)

        ' Every branch below appends to this one string, so a tnAngleselection outside 0 to 6 adds
        ' no clause at all and only the optional suffix and encryption step touches it. The
        ' function has no As clause, so callers receive the finished string typed as Object.
        Dim lcStr As String = ""

        lcStr = ""

        ' Doubling each single quote lets a value sit inside a SQL string literal: a firm value
        ' O'K becomes O''K, which Oracle reads back as O'K. These four values are the ones placed
        ' between quotes in every case below.
        tcFirm = Replace(tcFirm, "'", "''")
        tcldcode = Replace(tcldcode, "'", "''")
        ' The date strings go into to_date with the mask dd/mm/YYYY, so they must arrive in that
        ' day/month/year layout; text in another layout makes Oracle raise a conversion error when
        ' the statement runs, not here.
        tcFromdate = Replace(tcFromdate, "'", "''")
        tcTodate = Replace(tcTodate, "'", "''")

        ' Cases 0 and 1 apply no lot filtering and differ only in their outer column list. Cases
        ' 2, 3, 5 and 6 add strlot and endlot bounds plus the regso/mintable_/maxlot_ filter, and
        ' case 4 uses that filter without the bounds. Cases 0, 1, 4, 5 and 6 finish by listing
        ' derived table T beside econtract; cases 2 and 3 do not.
        Select Case tnAngleselection
            Case 0
                ' Outer layer of case 0. Distinct collapses identical result rows, which matters
                ' because econtract is listed with T and no join condition at this level, so each
                ' econtract row is paired with every T row. exchange, sdename and sdecode are
                ' qualified with econtract so they are read from the middle layer.
                lcStr = lcStr & " select distinct ldcodeo ,ldnameo ,econtract.exchange,branch_cd,"
                lcStr = lcStr & " subBrokerid,sbname,segment,ttype,compname,ldcode,"
                lcStr = lcStr & " ldname,castqty,entryqty,servicetax,"
                lcStr = lcStr & " nscharge,tradedate,posdate,ldcodeo,econtract.sdename,econtract.sdecode"
                ' Case 0 alone returns schgrpO, fromno, tono, trcost and totctcost in its outer
                ' list; the inner select supplies fromno, tono, trcost and totctcost from b.
                lcStr = lcStr & " ,scheme,schgroupo,schgroupn,schgrp,repto, RELTYPE, DECTYPE, Prebrok, postbrok, sbCode, remcatag, schgrpO,fromno, tono,trcost,totctcost "
                lcStr = lcStr & " from "
                lcStr = lcStr & " ("

                ' The middle layer passes the joined columns through but writes servicetax as the
                ' constant 0, so the report shows 0 whatever b.servicetax holds. Every case makes
                ' the same replacement in its middle layer.
                lcStr = lcStr & " select regso ,ldcodeo, ldnameo  ,exchange,branch_cd,subBrokerid,sbname, segment,ttype,compname,"
                lcStr = lcStr & " ldcode,ldname,castqty,entryqty,0 as servicetax,nscharge,"
                lcStr = lcStr & " tradedate,posdate,sdecode,sdename"
                lcStr = lcStr & " ,scheme,schgroupo,schgroupn,schgrp,remcatag"
                lcStr = lcStr & " , schgrpo,fromno, tono, trcost, totctcost "
                lcStr = lcStr & ",repto, RELTYPE, DECTYPE, Prebrok, postbrok, sbCode "
                lcStr = lcStr & " "
                lcStr = lcStr & " from "
                lcStr = lcStr & " ( "

                ' Innermost select. The tables are listed with commas and matched only through
                ' equality tests in the where clause. A brokerage row lacking a partner in a
                ' tested table therefore drops out rather than coming back with nulls.
                ' enum.reportingto becomes repto and maintab's code and name become ldcodeo and
                ' ldnameo, kept apart from b's own ldcode and ldname.
                lcStr = lcStr & " select b.fromno, b.tono,enum.reportingto as repto, enum.subbroker,  vtoc.regso,b.trcost,b.totctcost ,maintab.ldcode as ldcodeo ,maintab.ldname as ldnameo ,maintab.exchange,maintab.branch_cd,subbroker.subbrokerid,"
                lcStr = lcStr & " subbroker.sbname as sbname,maintab.segment,maintab.ttype,maintab.compname,b.ldcode,b.ldname,b.castqty as castqty"
                lcStr = lcStr & " , b.entryqty as entryqty,b.servicetax as servicetax,nscharge,b.tradedate,b.posdate,"
                lcStr = lcStr & " enum.sdecode,enum.sdename"
                ' vtoc.schgroup is exposed as schgroupo and the schgrp_master description as
                ' schgroupn; the where clause requires vtoc.schgroup to exist in schgrp_master.
                lcStr = lcStr & "  ,schgrp.scheme_name as scheme,vtoc.schgroup as schgroupo,schgrp.description as schgroupn,schgrp.schgrp ,terminal.remcatag"
                lcStr = lcStr & ", enum.reporting_type as RELTYPE, dectype, b.prebrok, b.postbrok, subbroker.sbCode"
                lcStr = lcStr & " from  subsub_"
                lcStr = lcStr & " enterprise.sbofc_master SubBroker,enterprise.sbofc_master reportingto ,enterprise.sbemp_master  enum"
                lcStr = lcStr & " , enterprise.schgrp_master schgrp, enterprise.terminal"

                ' Both sbofc_master aliases are tied to the same subBroker value, and maintab is
                ' tied to that sub-broker, so each row carries its sub-broker's id, name and code.
                lcStr = lcStr & "  where maintab.subBroker=subbroker.subbroker and  SubBroker.subBroker = reportingto.subBroker and vtoc.contdate>="
                ' b.ldcode is passed through to_char before it is compared with vtoc.ldcode, so
                ' that match is made on the text form of b's code.
                lcStr = lcStr & " and to_char(b.ldcode)=vtoc.ldcode "
                ' Only brokerage rows whose actby is 0 take part, and each must share its code
                ' with maintab.
                lcStr = lcStr & " and b.actby=0 and b.ldcode=maintab.ldcode  and vtoc.schgroup=schgrp.schgrp "
                lcStr = lcStr & " and b.ldcode=B.ldcode and B.entcomm=T.entcomm And B.ENTERMID=T.ENTERMID"
                ' Turning contdate into dd/mm/YYYY text and back drops its time of day, so both
                ' bounds are inclusive whole days. A contract stamped in the evening of the day
                ' given as tcTodate compares equal to that day and is kept.
                lcStr = lcStr & " and to_date(to_char(vtoc.contdate,'dd/mm/YYYY '),'dd/mm/YYYY ')>= to_date('" & tcFromdate & "','dd/mm/YYYY')  "
                ' The upper bound is OR'ed with T.ntrdate is null inside these parentheses. A row
                ' whose T.ntrdate is null therefore passes whatever tcTodate says, while the
                ' from-date and firm tests still apply to it.
                lcStr = lcStr & "  And (to_date(to_char(vtoc.contdate,'dd/mm/YYYY '),'dd/mm/YYYY ')<= to_date('" & tcTodate & "','dd/mm/YYYY')  "
                ' b.abid must equal the escaped firm value exactly; this is the one filter that
                ' always limits the report to a single firm.
                lcStr = lcStr & " or T.ntrdate is null)  and b.abid='" & tcFirm & "'"
                ' An empty tcldcode adds no code filter, so the report spans every code the firm
                ' has in range; otherwise only rows for that one code remain.
                If tcldcode <> "" Then
                    lcStr = lcStr & " and b.ldcode='" & tcldcode & "'"
                End If
                ' The innermost select is aliased enterprise and the middle layer econtract; the
                ' outer select's econtract-qualified names point at the middle layer.
                lcStr = lcStr & "  ) enterprise"

                lcStr = lcStr & " ) econtract"
                lcStr = lcStr & " ,("
                ' T is a distinct list from enterprise.vtermCCNEW. Its sdate1 is the same fixed
                ' far-future date on every row, fromno and tono are both copies of schgrpO, and
                ' termname is renamed remcatag.
                lcStr = lcStr & " select distinct regso, ldcode as sname,entactual as sdate ,to_date('01/01/3000','dd/mm/YYYY') as sdate1, "
                lcStr = lcStr & " to_Char('') as schgroupn, schgrp as schgrp, termname as remcatag, entact as entact, schgrpO, schgrpO as fromno, schgrpO as tono"
                lcStr = lcStr & " from enterprise.vtermCCNEW "
                lcStr = lcStr & " )T"

            ' Case 1 builds the same query as case 0, but its outer list ends at remcatag. The
            ' report therefore lacks schgrpO, fromno, tono, trcost and totctcost, even though the
            ' innermost select still reads them from b.
            Case 1
                lcStr = lcStr & " select distinct ldcodeo ,ldnameo ,econtract.exchange,branch_cd,"
                lcStr = lcStr & " subBrokerid,sbname,segment,ttype,compname,ldcode,"
                lcStr = lcStr & " ldname,castqty,entryqty,servicetax,"
                lcStr = lcStr & " nscharge,tradedate,posdate,ldcodeo,econtract.sdename,econtract.sdecode"
                lcStr = lcStr & " ,scheme,schgroupo,schgroupn,schgrp,repto, RELTYPE, DECTYPE, Prebrok, postbrok, sbCode, remcatag"
                lcStr = lcStr & " from "
                lcStr = lcStr & " ("

                lcStr = lcStr & " select regso ,ldcodeo, ldnameo  ,exchange,branch_cd,subBrokerid,sbname, segment,ttype,compname,"
                lcStr = lcStr & " ldcode,ldname,castqty,entryqty,"
                ' As in case 0, the middle layer replaces servicetax with 0.
                lcStr = lcStr & " 0 as servicetax,nscharge,"
                lcStr = lcStr & " tradedate,posdate,sdecode,sdename"
                lcStr = lcStr & " ,scheme,schgroupo,schgroupn,schgrp,remcatag"
                lcStr = lcStr & ",repto, RELTYPE, DECTYPE, Prebrok, postbrok, sbCode "

                lcStr = lcStr & " from "
                lcStr = lcStr & " ( "

                lcStr = lcStr & " select b.fromno, b.tono, enum.reportingto as repto,  vtoc.regso,b.trcost,b.totctcost ,maintab.ldcode as ldcodeo, maintab.ldname as ldnameo,maintab.exchange,maintab.branch_cd,subbroker.subbrokerid,"
                lcStr = lcStr & " subbroker.sbname as sbname,maintab.segment,maintab.ttype,maintab.compname,b.ldcode,b.ldname,b.castqty as castqty"
                lcStr = lcStr & " , b.entryqty as entryqty,b.servicetax as servicetax,nscharge,b.tradedate,b.posdate,enum.sdecode,enum.sdename"
                lcStr = lcStr & "  ,schgrp.scheme_name as scheme,vtoc.schgroup as schgroupo ,schgrp.description as schgroupn ,schgrp.schgrp,terminal.remcatag"
                lcStr = lcStr & ", enum.reporting_type as RELTYPE, dectype, b.prebrok, b.postbrok, subbroker.sbCode"
                lcStr = lcStr & " from  subsub_"

                lcStr = lcStr & " enterprise.sbofc_master SubBroker,enterprise.sbofc_master reportingto  ,enterprise.sbemp_master  enum"

                lcStr = lcStr & ", enterprise.schgrp_master schgrp, enterprise.terminal"
                lcStr = lcStr & "  where maintab.subBroker=subbroker.subbroker and  SubBroker.subBroker = reportingto.subBroker and b.ldcode=maintab.ldcode and vtoc.contdate>="

                lcStr = lcStr & " and to_char(b.ldcode)=vtoc.ldcode "
                ' Unlike case 0, case 1 also requires maintab.ldcode to equal vtoc.ldcode
                ' directly, in addition to b.ldcode matching both.
                lcStr = lcStr & " and b.actby=0 and maintab.ldcode=vtoc.ldcode and vtoc.schgroup=schgrp.schgrp "
                lcStr = lcStr & " and b.ldcode=B.ldcode and B.entcomm=T.entcomm And B.ENTERMID=T.ENTERMID"
                lcStr = lcStr & " and to_date(to_char(vtoc.contdate,'dd/mm/YYYY '),'dd/mm/YYYY ')>= to_date('" & tcFromdate & "','dd/mm/YYYY')  "
                lcStr = lcStr & "  And (to_date(to_char(vtoc.contdate,'dd/mm/YYYY '),'dd/mm/YYYY ')<= to_date('" & tcTodate & "','dd/mm/YYYY')  "
                lcStr = lcStr & " or T.ntrdate is null)  and b.abid='" & tcFirm & "'"
                If tcldcode <> "" Then
                    lcStr = lcStr & " and b.ldcode='" & tcldcode & "'"
                End If

                lcStr = lcStr & "  ) enterprise"

                lcStr = lcStr & " ) econtract"
                lcStr = lcStr & " ,("
                ' The T list here matches case 0's column for column.
                lcStr = lcStr & " select distinct regso, ldcode as sname,entactual as sdate, to_date('01/01/3000','dd/mm/YYYY') as sdate1, "
                lcStr = lcStr & " to_Char('') as schgroupn, schgrp as schgrp, termname as remcatag,entact as entact"
                lcStr = lcStr & ", schgrpO, schgrpO as fromno, schgrpO as tono"

                lcStr = lcStr & " from enterprise.vtermCCNEW "

                lcStr = lcStr & " )T"

            ' Case 2 is the first lot-based shape. The innermost select rewrites the quantities
            ' and adds lot bounds, and the middle layer keeps only rows passing the
            ' regso/mintable_/maxlot_ tests at its foot. No T sits beside the result.
            Case 2
                lcStr = lcStr & " select distinct ldcodeo ,ldnameo ,exchange,branch_cd,"
                lcStr = lcStr & " subBrokerid,sbname,segment,ttype,compname,ldcode,"
                lcStr = lcStr & " ldname,castqty,entryqty,servicetax,"
                lcStr = lcStr & " nscharge,tradedate,posdate,ldcodeo,sdename,sdecode"
                lcStr = lcStr & " ,scheme,schgroupo,schgroupn,schgrp,repto,strlot,endlot"
                lcStr = lcStr & " ,remcatag"

                lcStr = lcStr & " from "
                lcStr = lcStr & " ("
                lcStr = lcStr & " select ldcodeo ,ldnameo ,exchange,branch_cd,"
                lcStr = lcStr & " subBrokerid,sbname,segment,ttype,compname,ldcode,"
                lcStr = lcStr & " ldname,castqty,entryqty,0 as servicetax,"
                lcStr = lcStr & " nscharge,tradedate,posdate,ldcodeo,sdename,sdecode"
                lcStr = lcStr & " ,scheme,schgroupo,schgroupn,schgrp,repto,strlot,endlot"
                ' regso is carried in the middle layer so the filter below can test it; the outer
                ' list of case 2 leaves it out.
                lcStr = lcStr & " ,remcatag,regso"

                lcStr = lcStr & " from "

                lcStr = lcStr & " ( "
                ' The first item assigns maxlot_ one of two values. It is maxlot_ itself when
                ' vtoc.regso appears in tablenamemaxlot_ and vtoc.tradedate is earlier than
                ' maxlot_. Otherwise it is vtoc.regso.
                lcStr = lcStr & " select maxlot_= case when vtoc.regso in (tablenamemaxlot_) then "
                lcStr = lcStr & " case  when vtoc.tradedate<maxlot_ then maxlot_ else vtoc.regso end else vtoc.regso end "
                lcStr = lcStr & " ,maintab.ldcode as ldcodeo ,maintab.ldname as ldnameo ,maintab.exchange,maintab.branch_cd,subbroker.subbrokerid,"
                lcStr = lcStr & " subbroker.sbname as sbname,maintab.segment,maintab.ttype,maintab.compname"
                ' castqty becomes mintable_ when vtoc.regso is below mintable_, or equal to it
                ' with tradedate before mintable_; otherwise b.castqty passes through. With regso
                ' 3 and mintable_ 5, castqty is reported as 5.
                lcStr = lcStr & " ,b.ldcode,b.ldname,case when vtoc.regso<mintable_ then mintable_"
                lcStr = lcStr & " when vtoc.regso=mintable_ and vtoc.tradedate<mintable_ Then mintable_ else b.castqty end as castqty"
                ' entryqty follows the same rule as castqty, except that its first test reads
                ' vtoc.regno where castqty reads vtoc.regso.
                lcStr = lcStr & " ,case when vtoc.regno<mintable_ then mintable_ "
                lcStr = lcStr & " when vtoc.regso=mintable_ and vtoc.tradedate<mintable_ Then mintable_ else  b.entryqty end as entryqty"
                lcStr = lcStr & " ,nscharge,b.tradedate,b.posdate,enum.sdecode ,enum.sdename"
                lcStr = lcStr & " ,schgrp.scheme as scheme,vtoc.schgroup as schgroupo ,schgrp.description as schgroupn "
                lcStr = lcStr & " ,schgrp.schgrp ,enum.reportingto as repto"
                ' strlot and endlot take the exchange minimum and maximum when vtoc.iaid_type is 0
                ' and the commodity ones when it is 1. Any other type, or null, matches no decode
                ' branch and yields null, since no default is given.
                lcStr = lcStr & " ,decode(vtoc.iaid_type,0,vtoc.exchangemin,1,vtoc.commoditymin) as strlot"
                lcStr = lcStr & " , decode(vtoc.iaid_type,0,vtoc.exchangemax,1,vtoc.commoditymax) as endlot"
                lcStr = lcStr & " ,terminal.remcatag "

                lcStr = lcStr & " from  subsub_"
                lcStr = lcStr & " enterprise.sbofc_master SubBroker,enterprise.sbofc_master reportingto  ,enterprise.sbemp_master  enum"
                lcStr = lcStr & " , enterprise.schgrp_master schgrp, enterprise.terminal"

                lcStr = lcStr & "  where maintab.subBroker=subbroker.subbroker and  SubBroker.subBroker = reportingto.subBroker"
                lcStr = lcStr & " and vtoc.contdate>="

                lcStr = lcStr & " and to_char(b.ldcode)=vtoc.ldcode "
                lcStr = lcStr & " and b.actby=0 and maintab.ldcode=vtoc.ldcode and vtoc.schgroup=schgrp.schgrp "
                lcStr = lcStr & " and b.ldcode=B.ldcode and B.entcomm=T.entcomm And B.ENTERMID=T.ENTERMID"
                lcStr = lcStr & " and to_date(to_char(vtoc.contdate,'dd/mm/YYYY '),'dd/mm/YYYY ')>= to_date('" & tcFromdate & "','dd/mm/YYYY')  "
                lcStr = lcStr & "  And (to_date(to_char(vtoc.contdate,'dd/mm/YYYY '),'dd/mm/YYYY ')<= to_date('" & tcTodate & "','dd/mm/YYYY')  "
                lcStr = lcStr & " or T.ntrdate is null)  and b.abid='" & tcFirm & "'"
                If tcldcode <> "" Then
                    lcStr = lcStr & " and b.ldcode='" & tcldcode & "'"
                End If
                ' The middle layer keeps a row when any of three groups holds. The first is regso
                ' below mintable_ with tradedate before contdate. The second is regso equal to
                ' mintable_ with tradedate before contdate and schgroupN equal to schgroupO. The
                ' third is tradedate on or after contdate with regso at most a ceiling.
                lcStr = lcStr & "  ) where"

                lcStr = lcStr & " ("
                lcStr = lcStr & " regso<mintable_ and tradedate < contdate) "
                lcStr = lcStr & " or"
                lcStr = lcStr & " (regso=mintable_ and tradedate<contdate and schgroupN=schgroupO)"
                lcStr = lcStr & " or "
                ' The ceiling is mintable_, unless regso is in maxlot_. In that case it is the
                ' larger of maxlot_ and mintable_: maxlot_ 4 with mintable_ 6 gives 6, and maxlot_
                ' 8 gives 8.
                lcStr = lcStr & " (regso <= "
                lcStr = lcStr & " case when "
                lcStr = lcStr & " regso in  (maxlot_) then case when "
                lcStr = lcStr & " maxlot_<mintable_ Then mintable_ "
                lcStr = lcStr & " else maxlot_ end "
                lcStr = lcStr & " else mintable_ end   and tradedate >= contdate ) "

                ' Case 2 closes with the alias econtract and nothing listed beside it, so its
                ' outer select reads this filtered layer alone.
                lcStr = lcStr & " )econtract"

            ' Case 3 repeats case 2's columns, quantity rules, lot bounds and filter. Its middle
            ' layer also lists regso ahead of remcatag.
            Case 3
                lcStr = lcStr & " select distinct ldcodeo ,ldnameo ,exchange,branch_cd,"
                lcStr = lcStr & " subBrokerid,sbname,segment,ttype,compname,ldcode,"
                lcStr = lcStr & " ldname,castqty,entryqty,servicetax,"
                lcStr = lcStr & " nscharge,tradedate,posdate,ldcodeo,sdename,sdecode"
                lcStr = lcStr & " ,scheme,schgroupo,schgroupn,schgrp,repto,strlot,endlot"
                lcStr = lcStr & ",remcatag "

                lcStr = lcStr & "  from "
                lcStr = lcStr & " ("
                lcStr = lcStr & " select ldcodeo ,ldnameo ,exchange,branch_cd,"
                lcStr = lcStr & " subBrokerid,sbname,segment,ttype,compname,ldcode,"
                lcStr = lcStr & " ldname,castqty,entryqty,0 as servicetax,"
                lcStr = lcStr & " nscharge,tradedate,posdate,ldcodeo,sdename,sdecode"
                lcStr = lcStr & " ,scheme,schgroupo,schgroupn,schgrp,repto,strlot,endlot"
                lcStr = lcStr & ", regso,remcatag "

                lcStr = lcStr & "  from "
                lcStr = lcStr & " ( "
                lcStr = lcStr & " select  maxlot_= case when vtoc.regso in (tablenamemaxlot_) then"
                lcStr = lcStr & " case when  vtoc.tradedate < maxlot_ Then maxlot_ else vtoc.regso end else vtoc.regso end"

                lcStr = lcStr & " ,maintab.ldcode as ldcodeo ,maintab.ldname as ldnameo ,maintab.exchange,maintab.branch_cd,subbroker.subbrokerid,"
                lcStr = lcStr & " subbroker.sbname as sbname,maintab.segment,maintab.ttype,maintab.compname"
                ' As in case 2, castqty and entryqty are rewritten to mintable_ for rows below it
                ' or at it with an earlier tradedate.
                lcStr = lcStr & " ,b.ldcode,b.ldname,case when vtoc.regso<mintable_ then mintable_"
                lcStr = lcStr & " when vtoc.regso=mintable_ and vtoc.tradedate<mintable_ Then mintable_ else b.castqty end as castqty"
                lcStr = lcStr & " ,case when vtoc.regno<mintable_ then mintable_"
                lcStr = lcStr & " when vtoc.regso=mintable_ and vtoc.tradedate<mintable_ Then mintable_ else  b.entryqty end as entryqty"
                lcStr = lcStr & " ,nscharge,b.tradedate,b.posdate,enum.sdecode, enum.sdename"
                lcStr = lcStr & " ,schgrp.scheme as scheme,vtoc.schgroup as schgroupo ,schgrp.description as schgroupn "
                lcStr = lcStr & " ,schgrp.schgrp ,enum.reportingto as repto"
                lcStr = lcStr & " , decode(vtoc.iaid_type,0,vtoc.exchangemin,1,vtoc.commoditymin) as strlot"
                lcStr = lcStr & " , decode(vtoc.iaid_type,0,vtoc.exchangemax,1,vtoc.commoditymax) as endlot"
                lcStr = lcStr & " , terminal.remcatag   "

                lcStr = lcStr & " from  subsub_"
                lcStr = lcStr & " enterprise.sbofc_master SubBroker,enterprise.sbofc_master reportingto ,enterprise.sbemp_master  enum"
                lcStr = lcStr & " , enterprise.schgrp_master schgrp, enterprise.terminal"
                ' Case 3 adds an explicit maintab.ldcode=b.ldcode test that case 2's where clause
                ' does not carry.
                lcStr = lcStr & "  where maintab.subBroker=subbroker.subbroker and  SubBroker.subBroker = reportingto.subBroker and maintab.ldcode=b.ldcode And vtoc.contdate>="
                lcStr = lcStr & " and to_char(b.ldcode)=vtoc.ldcode "
                lcStr = lcStr & " and b.actby=0 and maintab.ldcode=vtoc.ldcode and vtoc.schgroup=schgrp.schgrp "
                lcStr = lcStr & " and b.ldcode=B.ldcode and B.entcomm=T.entcomm And B.ENTERMID=T.ENTERMID"
                lcStr = lcStr & " and to_date(to_char(vtoc.contdate,'dd/mm/YYYY '),'dd/mm/YYYY ')>= to_date('" & tcFromdate & "','dd/mm/YYYY')  "
                lcStr = lcStr & "  And (to_date(to_char(vtoc.contdate,'dd/mm/YYYY '),'dd/mm/YYYY ')<= to_date('" & tcTodate & "','dd/mm/YYYY')  "
                lcStr = lcStr & " or T.ntrdate is null)  and b.abid='" & tcFirm & "'"
                If tcldcode <> "" Then
                    lcStr = lcStr & " and b.ldcode='" & tcldcode & "'"
                End If
                ' Same three-group filter and ceiling as case 2: a row is kept when its regso is
                ' below mintable_, at mintable_ with matching groups, or within the ceiling once
                ' tradedate reaches contdate.
                lcStr = lcStr & " ) where "
                lcStr = lcStr & "("
                lcStr = lcStr & " "
                lcStr = lcStr & " regso<mintable_ and tradedate < contdate) "
                lcStr = lcStr & " or"
                lcStr = lcStr & " (regso=mintable_ and tradedate<contdate and schgroupN=schgroupO) "
                lcStr = lcStr & " or "
                lcStr = lcStr & "(regso <= "
                lcStr = lcStr & " case when "
                lcStr = lcStr & " regso in  (maxlot_) then case when "
                lcStr = lcStr & " maxlot_<mintable_ Then mintable_ "
                lcStr = lcStr & " else maxlot_ end "
                lcStr = lcStr & " else mintable_ "
                lcStr = lcStr & " end   and tradedate >= contdate ) )"

            ' Case 4 uses the filtering of cases 2 and 3 but computes no strlot or endlot. It
            ' returns regso in the outer list, and it lists the filtered rows beside T as cases 0
            ' and 1 do.
            Case 4

                lcStr = lcStr & " select distinct ldcodeo ,ldnameo ,exchange,branch_cd,"
                lcStr = lcStr & " subBrokerid,sbname,segment,ttype,compname,ldcode,"
                lcStr = lcStr & " ldname,castqty,entryqty,servicetax,"
                lcStr = lcStr & " nscharge,tradedate,posdate,ldcodeo,sdename,sdecode"
                lcStr = lcStr & " ,scheme,schgroupo,schgroupn,schgrp,repto,regso   "
                lcStr = lcStr & ",remcatag "

                lcStr = lcStr & "  from "
                lcStr = lcStr & " ("
                lcStr = lcStr & " select ldcodeo ,ldnameo ,exchange,branch_cd,"
                lcStr = lcStr & " subBrokerid,sbname,segment,ttype,compname,ldcode,"
                lcStr = lcStr & " ldname,castqty,entryqty,0 as servicetax,"
                lcStr = lcStr & " nscharge,tradedate,"
                lcStr = lcStr & " posdate,ldcodeo,sdename,sdecode"
                lcStr = lcStr & " ,scheme,schgroupo,schgroupn,schgrp,repto,regso   "
                lcStr = lcStr & ",remcatag "

                lcStr = lcStr & "  from "
                lcStr = lcStr & " ( "
                ' The maxlot_ item and quantity rewrites are built the same way as in case 2.
                lcStr = lcStr & " select  maxlot_= case when vtoc.regso in (tablenamemaxlot_) then"
                lcStr = lcStr & " case when  vtoc.tradedate < maxlot_ Then maxlot_ else vtoc.regso end else vtoc.regso end"

                lcStr = lcStr & " ,maintab.ldcode as ldcodeo ,maintab.ldname as ldnameo ,maintab.exchange,maintab.branch_cd,subbroker.subbrokerid,"
                lcStr = lcStr & " subbroker.sbname as sbname,maintab.segment,maintab.ttype,maintab.compname"
                lcStr = lcStr & " ,b.ldcode,b.ldname,case when vtoc.regso<mintable_ then mintable_"
                lcStr = lcStr & " when vtoc.regso=mintable_ and vtoc.tradedate<mintable_ Then mintable_ else b.castqty end as castqty"
                lcStr = lcStr & " ,case when vtoc.regno<mintable_ then mintable_"
                lcStr = lcStr & " when vtoc.regso=mintable_ and vtoc.tradedate<mintable_ Then mintable_ else  b.entryqty end as entryqty"
                lcStr = lcStr & " ,nscharge,b.tradedate,b.posdate,enum.sdecode, enum.sdename"
                lcStr = lcStr & " ,schgrp.scheme as scheme,vtoc.schgroup as schgroupo ,schgrp.description as schgroupn "
                lcStr = lcStr & " ,schgrp.schgrp ,enum.reportingto as repto"
                lcStr = lcStr & " ,terminal.remcatag   "

                lcStr = lcStr & " from  subsub_"
                lcStr = lcStr & " enterprise.sbofc_master SubBroker,enterprise.sbofc_master reportingto ,enterprise.sbemp_master  enum"
                lcStr = lcStr & " , enterprise.schgrp_master schgrp, enterprise.terminal"
                lcStr = lcStr & "  Where maintab.subBroker=subbroker.subbroker and  SubBroker.subBroker = reportingto.subBroker and maintab.ldcode=b.ldcode And vtoc.contdate>="
                lcStr = lcStr & "and to_char(b.ldcode)=vtoc.ldcode "
                lcStr = lcStr & " and b.actby=0 and maintab.ldcode=vtoc.ldcode and vtoc.schgroup=schgrp.schgrp "
                lcStr = lcStr & " and b.ldcode=B.ldcode and B.entcomm=T.entcomm And B.ENTERMID=T.ENTERMID"
                lcStr = lcStr & " and to_date(to_char(vtoc.contdate,'dd/mm/YYYY '),'dd/mm/YYYY ')>= to_date('" & tcFromdate & "','dd/mm/YYYY')  "
                lcStr = lcStr & "  And (to_date(to_char(vtoc.contdate,'dd/mm/YYYY '),'dd/mm/YYYY ')<= to_date('" & tcTodate & "','dd/mm/YYYY')  "
                lcStr = lcStr & " or T.ntrdate is null)  and b.abid='" & tcFirm & "'"
                If tcldcode <> "" Then
                    lcStr = lcStr & " and b.ldcode='" & tcldcode & "'"
                End If
                ' The three-group filter again decides which rows reach econtract; its ceiling is
                ' the larger of maxlot_ and mintable_ only for regso values in maxlot_.
                lcStr = lcStr & " )  where "
                lcStr = lcStr & "("
                lcStr = lcStr & " "
                lcStr = lcStr & " regSO<mintable_  and tradedate < contdate ) "
                lcStr = lcStr & " or"
                lcStr = lcStr & " (regso=mintable_ and tradedate<contdate and schgroupN=schgroupO) "
                lcStr = lcStr & " or "
                lcStr = lcStr & " (regso <= "
                lcStr = lcStr & " case when "
                lcStr = lcStr & " regso in (maxlot_) then case when "
                lcStr = lcStr & " maxlot_<mintable_ Then mintable_ "
                lcStr = lcStr & " else maxlot_ end "
                lcStr = lcStr & " else mintable_  "
                lcStr = lcStr & " end and "
                lcStr = lcStr & "  tradedate >= contdate  )"

                ' The filtered layer is aliased econtract and paired with every T row. The outer
                ' distinct then removes combinations whose selected columns are all equal.
                lcStr = lcStr & " )econtract"
                lcStr = lcStr & " ,("
                lcStr = lcStr & " select distinct regso, ldcode as sname,entactual as sdate, to_date('01/01/3000','dd/mm/YYYY') as sdate1, "
                lcStr = lcStr & " to_Char('') as schgroupn, schgrp as schgrp, termname as remcatag,entact as entact"
                lcStr = lcStr & " from enterprise.vtermCCNEW "
                lcStr = lcStr & " )T"

            ' Case 5 combines the lot bounds of cases 2 and 3 with the T pairing of case 4. It
            ' moves regso next to entryqty in both the middle and outer lists, so the report
            ' carries it.
            Case 5
                lcStr = lcStr & " select distinct ldcodeo ,ldnameo ,exchange,branch_cd,"
                lcStr = lcStr & " subBrokerid,sbname,segment,ttype,compname,ldcode,"
                lcStr = lcStr & " ldname,castqty,entryqty,regso, servicetax,"
                lcStr = lcStr & " nscharge,tradedate,posdate,ldcodeo,sdename,sdecode"
                lcStr = lcStr & " ,scheme,schgroupo,schgroupn,schgrp,repto,strlot,endlot"
                lcStr = lcStr & ",remcatag "

                lcStr = lcStr & "  from "
                lcStr = lcStr & " ("
                lcStr = lcStr & " select ldcodeo ,ldnameo ,exchange,branch_cd,"
                lcStr = lcStr & " subBrokerid,sbname,segment,ttype,compname,ldcode,"
                lcStr = lcStr & " ldname,castqty,entryqty,regso, 0 as servicetax,"
                lcStr = lcStr & " nscharge,tradedate,posdate,ldcodeo,sdename,sdecode"
                lcStr = lcStr & " ,scheme,schgroupo,schgroupn,schgrp,repto,strlot,endlot"
                lcStr = lcStr & ",remcatag "

                lcStr = lcStr & "  from "
                lcStr = lcStr & " ( "
                lcStr = lcStr & " select  maxlot_= case when vtoc.regso in (tablenamemaxlot_) then"
                lcStr = lcStr & " case when  vtoc.tradedate < maxlot_ Then maxlot_ else vtoc.regso end else vtoc.regso end"

                lcStr = lcStr & " ,maintab.ldcode as ldcodeo ,maintab.ldname as ldnameo ,maintab.exchange,maintab.branch_cd,subbroker.subbrokerid,"
                lcStr = lcStr & " subbroker.sbname as sbname,maintab.segment,maintab.ttype,maintab.compname"
                lcStr = lcStr & " ,b.ldcode,b.ldname,case when vtoc.regso<mintable_ then mintable_"
                lcStr = lcStr & " when vtoc.regso=mintable_ and vtoc.tradedate<mintable_ Then mintable_ else b.castqty end as castqty"
                lcStr = lcStr & " ,case when vtoc.regno<mintable_ then mintable_"
                lcStr = lcStr & " when vtoc.regso=mintable_ and vtoc.tradedate<mintable_ Then mintable_ else  b.entryqty end as entryqty"
                lcStr = lcStr & " ,nscharge,b.tradedate,b.posdate,enum.sdecode, enum.sdename"
                lcStr = lcStr & " ,schgrp.scheme as scheme,vtoc.schgroup as schgroupo ,schgrp.description as schgroupn "
                lcStr = lcStr & " ,schgrp.schgrp ,enum.reportingto as repto"
                ' Same iaid_type decode as case 2: 0 picks exchange bounds, 1 commodity bounds,
                ' anything else null.
                lcStr = lcStr & " , decode(vtoc.iaid_type,0,vtoc.exchangemin,1,vtoc.commoditymin) as strlot"
                lcStr = lcStr & " , decode(vtoc.iaid_type,0,vtoc.exchangemax,1,vtoc.commoditymax) as endlot"
                lcStr = lcStr & " , terminal.remcatag   "

                lcStr = lcStr & " from  subsub_"
                lcStr = lcStr & " enterprise.sbofc_master SubBroker,enterprise.sbofc_master reportingto ,enterprise.sbemp_master  enum"
                lcStr = lcStr & " , enterprise.schgrp_master schgrp, enterprise.terminal "
                lcStr = lcStr & "  Where maintab.subBroker=subbroker.subbroker and  SubBroker.subBroker = reportingto.subBroker and maintab.ldcode=b.ldcode And vtoc.contdate>="
                lcStr = lcStr & "and to_char(b.ldcode)=vtoc.ldcode "
                lcStr = lcStr & " and b.actby=0 and maintab.ldcode=vtoc.ldcode and vtoc.schgroup=schgrp.schgrp "
                lcStr = lcStr & " and b.ldcode=B.ldcode and B.entcomm=T.entcomm And B.ENTERMID=T.ENTERMID"
                lcStr = lcStr & " and to_date(to_char(vtoc.contdate,'dd/mm/YYYY '),'dd/mm/YYYY ')>= to_date('" & tcFromdate & "','dd/mm/YYYY')  "
                lcStr = lcStr & "  And (to_date(to_char(vtoc.contdate,'dd/mm/YYYY '),'dd/mm/YYYY ')<= to_date('" & tcTodate & "','dd/mm/YYYY')  "
                lcStr = lcStr & " or T.ntrdate is null)  and b.abid='" & tcFirm & "'"
                If tcldcode <> "" Then
                    lcStr = lcStr & " and b.ldcode='" & tcldcode & "'"
                End If

                ' Filter identical to cases 2 to 4, applied before the pairing with T.
                lcStr = lcStr & " ) where "
                lcStr = lcStr & "("
                lcStr = lcStr & " "
                lcStr = lcStr & " regSO<mintable_  and tradedate < contdate ) "
                lcStr = lcStr & " or"
                lcStr = lcStr & " (regso=mintable_ and tradedate<contdate and schgroupN=schgroupO)"
                lcStr = lcStr & " or "
                lcStr = lcStr & " (regso <= "
                lcStr = lcStr & " case when "
                lcStr = lcStr & " regso in (maxlot_) then case when "
                lcStr = lcStr & " maxlot_<mintable_ Then mintable_ "
                lcStr = lcStr & " else maxlot_ end "
                lcStr = lcStr & " else mintable_  "
                lcStr = lcStr & " end and "
                lcStr = lcStr & "  tradedate >= contdate  )"
                lcStr = lcStr & " )econtract"
                lcStr = lcStr & " ,("
                lcStr = lcStr & " select distinct regso, ldcode as sname,entactual as sdate, to_date('01/01/3000','dd/mm/YYYY') as sdate1, "
                lcStr = lcStr & " to_Char('') as schgroupn, schgrp as schgrp, termname as remcatag,entact as entact"
                lcStr = lcStr & " from enterprise.vtermCCNEW "
                lcStr = lcStr & " )T"


            ' Case 6 matches case 5 except that regso appears in neither the middle nor the outer
            ' list, so its rows carry no regso column.
            Case 6
                lcStr = lcStr & " select distinct ldcodeo ,ldnameo ,exchange,branch_cd,"
                lcStr = lcStr & " subBrokerid,sbname,segment,ttype,compname,ldcode,"
                lcStr = lcStr & " ldname,castqty,entryqty,servicetax,"
                lcStr = lcStr & " nscharge,tradedate,posdate,ldcodeo,sdename,sdecode"
                lcStr = lcStr & " ,scheme,schgroupo,schgroupn,schgrp,repto,strlot,endlot"
                lcStr = lcStr & ",remcatag  "

                lcStr = lcStr & "  from "
                lcStr = lcStr & " ("
                lcStr = lcStr & " select ldcodeo ,ldnameo ,exchange,branch_cd,"
                lcStr = lcStr & " subBrokerid,sbname,segment,ttype,compname,ldcode,"
                lcStr = lcStr & " ldname,castqty,entryqty,0 as servicetax,"
                lcStr = lcStr & " nscharge,tradedate,posdate,ldcodeo,sdename,sdecode"
                lcStr = lcStr & " ,scheme,schgroupo,schgroupn,schgrp,repto,strlot,endlot"

                lcStr = lcStr & ",remcatag "

                lcStr = lcStr & "  from "
                lcStr = lcStr & " ( "
                ' maxlot_, castqty and entryqty follow the same rules as in case 2.
                lcStr = lcStr & " select  maxlot_= case when vtoc.regso in (tablenamemaxlot_) then"
                lcStr = lcStr & " case when  vtoc.tradedate < maxlot_ Then maxlot_ else vtoc.regso end else vtoc.regso end"

                lcStr = lcStr & " ,maintab.ldcode as ldcodeo ,maintab.ldname as ldnameo ,maintab.exchange,maintab.branch_cd,subbroker.subbrokerid,"
                lcStr = lcStr & " subbroker.sbname as sbname,maintab.segment,maintab.ttype,maintab.compname"
                lcStr = lcStr & " ,b.ldcode,b.ldname,case when vtoc.regso<mintable_ then mintable_"
                lcStr = lcStr & " when vtoc.regso=mintable_ and vtoc.tradedate<mintable_ Then mintable_ else b.castqty end as castqty"
                lcStr = lcStr & " ,case when vtoc.regno<mintable_ then mintable_"
                lcStr = lcStr & " when vtoc.regso=mintable_ and vtoc.tradedate<mintable_ Then mintable_ else  b.entryqty end as entryqty"
                lcStr = lcStr & " ,nscharge,b.tradedate,b.posdate,enum.sdecode, enum.sdename"
                lcStr = lcStr & " ,schgrp.scheme as scheme,vtoc.schgroup as schgroupo ,schgrp.description as schgroupn "
                lcStr = lcStr & " ,schgrp.schgrp ,enum.reportingto as repto"
                lcStr = lcStr & " , decode(vtoc.iaid_type,0,vtoc.exchangemin,1,vtoc.commoditymin) as strlot"
                lcStr = lcStr & " , decode(vtoc.iaid_type,0,vtoc.exchangemax,1,vtoc.commoditymax) as endlot"
                lcStr = lcStr & " , terminal.remcatag   "

                lcStr = lcStr & " from  subsub_"
                lcStr = lcStr & " enterprise.sbofc_master SubBroker,enterprise.sbofc_master reportingto ,enterprise.sbemp_master  enum"
                lcStr = lcStr & " , enterprise.schgrp_master schgrp, enterprise.terminal"
                lcStr = lcStr & "  Where maintab.subBroker=subbroker.subbroker and  SubBroker.subBroker = reportingto.subBroker and maintab.ldcode=b.ldcode And vtoc.contdate>="
                lcStr = lcStr & " and to_char(b.ldcode)=vtoc.ldcode "
                lcStr = lcStr & " and b.actby=0 and maintab.ldcode=vtoc.ldcode and vtoc.schgroup=schgrp.schgrp "
                lcStr = lcStr & " and b.ldcode=B.ldcode and B.entcomm=T.entcomm And B.ENTERMID=T.ENTERMID"
                lcStr = lcStr & " and to_date(to_char(vtoc.contdate,'dd/mm/YYYY '),'dd/mm/YYYY ')>= to_date('" & tcFromdate & "','dd/mm/YYYY')  "
                lcStr = lcStr & "  And (to_date(to_char(vtoc.contdate,'dd/mm/YYYY '),'dd/mm/YYYY ')<= to_date('" & tcTodate & "','dd/mm/YYYY')  "
                lcStr = lcStr & " or T.ntrdate is null)  and b.abid='" & tcFirm & "'"
                If tcldcode <> "" Then
                    lcStr = lcStr & " and b.ldcode='" & tcldcode & "'"
                End If
                ' The same three-group filter and ceiling select the rows passed on to econtract.
                lcStr = lcStr & " ) where "
                lcStr = lcStr & "("
                lcStr = lcStr & " "
                lcStr = lcStr & " regSO<mintable_  and tradedate < contdate ) "
                lcStr = lcStr & " or"
                lcStr = lcStr & " (regso=mintable_ and tradedate<contdate and schgroupN=schgroupO)"
                lcStr = lcStr & " or "
                lcStr = lcStr & "(regso <="
                lcStr = lcStr & " case when "
                lcStr = lcStr & " regso in (maxlot_) then case when "
                lcStr = lcStr & " maxlot_<mintable_ Then mintable_ "
                lcStr = lcStr & " else maxlot_ end "
                lcStr = lcStr & " else mintable_  "
                lcStr = lcStr & "  end and "
                lcStr = lcStr & " tradedate >= contdate  )"
                lcStr = lcStr & " )econtract"
                lcStr = lcStr & " ,("
                ' T is rebuilt exactly as in cases 4 and 5.
                lcStr = lcStr & " select distinct regso, ldcode as sname,entactual as sdate, to_date('01/01/3000','dd/mm/YYYY') as sdate1, "
                lcStr = lcStr & " to_Char('') as schgroupn, schgrp as schgrp, termname as remcatag,entact as entact"
                lcStr = lcStr & " from enterprise.vtermCCNEW "
                lcStr = lcStr & " )T"

        End Select


        ' A gcKSINSQL that converts to 1, such as "1" or "1.0", turns on the suffix, logging and
        ' encryption path; any other number returns the plain text. Text that CDbl cannot read as
        ' a number raises InvalidCastException here, after all the SQL has been built.
        If CDbl(gcKSINSQL) = 1 Then
            ' Rnd gives the next Single of the Visual Basic random sequence, from 0 up to but not
            ' including 1, and CStr turns it to text. It is kept in the class field _randomSuffix,
            ' which every call reaching this line overwrites.
            _randomSuffix = CStr(Rnd())
            ' cgRandomAvoid and the suffix are appended after the complete query, before
            ' encryption, so repeated calls with identical report arguments usually produce
            ' different text to encrypt.
            lcStr = lcStr & cgRandomAvoid & _randomSuffix

            ' The first log entry records the plain statement with its suffix; the second, after
            ' encryption, records the exact value this function returns.
            Logger.WriteLog(LogCategory.SQLSTMT, "clsClientReports:my sql report" & lcStr)
            ' EncryptSql receives the text with its suffix. The returned value is ciphertext only
            ' on this path and plain SQL otherwise, so gcKSINSQL decides which form callers get
            ' back.
            lcStr = CommonCryptoEngine.EncryptSql(lcStr, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
            Logger.WriteLog(LogCategory.SQLSTMT, "clsClientReports:my sql report" & lcStr)
        End If
        Return lcStr
    End Function
#End Region 'function getKsSpecialBrokDetails for KSINS

End Class

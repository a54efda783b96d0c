' Builds Oracle report queries over client inward records and split-modification records, runs
' them through LD_DataTable with the caller's credentials and returns the rows as a DataTable.
' Both functions follow one path: double the single quotes in the date strings, concatenate the
' SQL, add a whole-day date range when p_CheckState is "0", run it, then show a "Data Not
' Available" box and set p_bRecordfound to False when nothing comes back. The quoted column
' aliases become the DataTable column names the caller sees. Option Compare Text makes string
' tests such as p_CheckState = "0" case-insensitive.
Option Compare Text
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports MainModule
Imports System.Data.SqlClient
Partial Public Class clsReport
    ''' <summary>
    ''' Returns one row per inward record, with its comma-separated rejection and document codes
    ''' turned into readable text by two WITH subqueries, plus the latest telecaller 'Active' date;
    ''' p_bRecordfound tells the caller whether any rows came back.
    ''' </summary>
    Public Function InwardDetailsRpt(ByVal p_nMenuindex As Int32, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Int32, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcQuery As String
        Dim llok As Boolean
        Dim lcOrder As String = ""
        llok = False
        lcQuery = ""
        ' Doubling each single quote keeps a quote typed into a date from ending the SQL literal
        ' the date is pasted into below.
        p_cFromDate = Replace(p_cFromDate, "'", "''")
        p_cTodate = Replace(p_cTodate, "'", "''")

        ' tblrejreason turns a crejectionid such as "3,7" into one row per code, looks each code
        ' up in tblreason, and joins the reason texts per nserialno with " , " in alphabetical
        ' order.
        lcQuery += " with tblrejreason as (select tbldata.nserialno,"
        lcQuery += " listagg(trim(tblreason.creason), ' , ') within group (order by tblreason.creason) as rejreason"
        lcQuery += " from tblreason,"
        lcQuery += " (select distinct"
        lcQuery += " t.nserialno, "
        ' regexp_substr picks the n-th run of non-comma characters, with n taken from the level
        ' list built below; trim drops spaces around each code.
        lcQuery += " trim(regexp_substr(t.crejectionid, '[^,]+', 1, levels.column_value))  as nreasoncode"
        lcQuery += " from "
        lcQuery += " ("
        lcQuery += " select nserialno,trim(tblclientinward.crejectionid) as crejectionid from tblclientinward "
        ' Only document type '1' rows with a rejection id inside the date range are split here;
        ' this range is applied even when p_CheckState is not "0", so outside it the Rejection ID
        ' column stays empty.
        lcQuery += " where Trim(tblclientinward.crejectionid) Is Not null"
        lcQuery += " and trim(cdoctype)='1'"
        ' Converting to text and back drops the time of day, so both ends of the range include the
        ' whole day.
        lcQuery += "    and (to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
        lcQuery += " " & vbTab & vbTab & "'dd/mm/yyyy') >= to_date('" + p_cFromDate + "', 'dd/mm/yyyy') and"
        lcQuery += "        to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
        lcQuery += " " & vbTab & vbTab & "'dd/mm/yyyy') <= to_date('" + p_cTodate + "', 'dd/mm/yyyy'))"
        lcQuery += " )  t,"
        ' The level count is the number of commas plus one: for "3,7", regexp_replace removes the
        ' codes and leaves ",", length 1, so levels 1 and 2 yield "3" and "7".
        lcQuery += " table(cast(multiset(select level from dual connect by  level <= length (regexp_replace(t.crejectionid, '[^,]+'))  + 1) as sys.OdciNumberList)) levels"
        lcQuery += " order by nserialno) tbldata"
        ' The outer join keeps codes with no tblreason entry; their reason is null and listagg
        ' leaves it out of the joined text.
        lcQuery += " where tbldata.nreasoncode=tblreason.nreasoncode(+)"
        lcQuery += " group by tbldata.nserialno), "

        ' tbldocument does the same split on cdocumentid, then keeps only the part of each element
        ' before the first '|' and matches it to tblcmproof.cproofid.
        lcQuery += " tbldocument as (select tbldata.nserialno, "
        lcQuery += " listagg(trim(tblcmproof.cproofdesc), ' , ') within group(order by tblcmproof.cproofdesc) as cdocdesc"
        lcQuery += "    from tblcmproof,"
        ' For an element "12|x", instr finds '|' at 3 and substr takes 2 characters, giving "12";
        ' an element without '|' gives instr 0 and no code to match.
        lcQuery += " (select nserialno,substr(ndoccode,1,instr(ndoccode,'|',1,1)-1) as ndoccode"
        lcQuery += " from ("
        lcQuery += " select distinct t.nserialno,"
        lcQuery += "   trim(regexp_substr(t.cdocumentid,"
        lcQuery += "     '[^,]+',"
        lcQuery += "     1,"
        lcQuery += "     levels.column_value)) as ndoccode"
        lcQuery += "    from (select nserialno,"
        lcQuery += " trim(tblclientinward.cdocumentid) as cdocumentid"
        lcQuery += "    from tblclientinward"
        lcQuery += "   where Trim(tblclientinward.cdocumentid) Is Not null"
        lcQuery += "     and trim(cdoctype) = '1'"
        lcQuery += "    and (to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
        lcQuery += " " & vbTab & vbTab & "'dd/mm/yyyy') >= to_date('" + p_cFromDate + "', 'dd/mm/yyyy') and"
        lcQuery += "        to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
        lcQuery += " " & vbTab & vbTab & "'dd/mm/yyyy') <= to_date('" + p_cTodate + "', 'dd/mm/yyyy'))"
        lcQuery += " )  t,"
        lcQuery += " table(cast(multiset(select level from dual connect by  level <= length (regexp_replace(t.cdocumentid, '[^,]+'))  + 1) as sys.OdciNumberList)) levels"
        lcQuery += "   order by nserialno)) tbldata"
        ' Both sides are trimmed so padded codes still match; the outer join keeps unmatched
        ' codes, which add nothing to cdocdesc.
        lcQuery += "   where trim(tbldata.ndoccode) = trim(tblcmproof.cproofid(+))"
        lcQuery += "   group by tbldata.nserialno)"

        ' Main select: each column alias is the caption shown in the report, and its trailing
        ' comment names the same field.
        lcQuery += " select tblclientinward.nserialno as ""Sr No.""," 'Sr No.
        lcQuery += " tblclientinward.cclientcode as ""Form Code""," 'Form Code
        ' Oracle's || treats a null part as empty text, so a missing middle name leaves two spaces
        ' rather than making the whole name null.
        lcQuery += " tblclientinward.cclientfirstname || ' ' ||tblclientinward.cclientmiddlename || ' ' ||tblclientinward.cclientlastname as ""Client Name""," 'Client Name
        ' HH:MI with AM gives a 12-hour time with an AM/PM marker; the same format is used for
        ' every date column below.
        lcQuery += " to_char(tblclientinward.dentrydate,'dd/MM/yyyy HH:MI:SS AM') as ""Inward Date""," 'Inward Date
        lcQuery += " tblclientinward.cpannumber as ""PAN""," 'PAN
        lcQuery += " tblclientinward.cmaker as ""Maker ID""," 'Maker ID
        lcQuery += " tblclientinward.cchecker as ""Checker 1""," 'Checker 1
        lcQuery += " tblclientinward.cchecker2 as ""Checker 2""," 'Checker 2
        lcQuery += " tblaccounttype.caccountdesc as ""Account Type""," 'Account Type
        lcQuery += " tblcmdocument.cdocumentdesc as ""Doc Type""," ' Doc Type
        lcQuery += " tblclientinward.cmodtype as ""Modification Type""," 'modification Type
        lcQuery += " tblclientinward.cmodifystatus as ""Modification Status""," 'Modification Status
        lcQuery += " tblclientinward.cbranchcode as ""Branch Code""," 'Branch code
        lcQuery += " tblclientinward.crmcode as ""RM Code""," 'RM Code
        lcQuery += " tblclientinward.csmcode as ""TL Code""," 'TL Code
        ' decode turns the one-letter status into a word; any other value is shown as stored,
        ' untrimmed.
        lcQuery += "    decode(trim(tblclientinward.cclientstatus),"
        lcQuery += "   'I',"
        lcQuery += "   'Inwarded',"
        lcQuery += "   'A',"
        lcQuery += "   'Active',"
        lcQuery += "   'V',"
        lcQuery += "   'Verified',"
        lcQuery += "   'T',"
        lcQuery += "   'Account Opened',"
        lcQuery += "   'R',"
        lcQuery += "   'Rejected',"
        lcQuery += "   'H',"
        lcQuery += "   'Hold',"
        lcQuery += "    tblclientinward.cclientstatus) as ""Client Status"","
        lcQuery += " tblclientinward.cbankmicrcode as ""Bank MICR Code""," 'Bank Micr code
        lcQuery += " tblclientinward.cbankname as ""Bank Name""," 'Bank Name
        lcQuery += " to_char(tblclientinward.dchequedate,'dd/MM/yyyy HH:MI:SS AM') as ""Cheque Date""," 'Cheque date
        lcQuery += " tblclientinward.cchequenumber as ""Cheque Number ""," 'Cheque Number
        lcQuery += " tblclientinward.namount as ""Amount""," ' Amount
        lcQuery += " tblclientinward.cdescription as ""Description""," 'Description
        lcQuery += " tblclientinward.cresnumber as ""Res Number""," 'Res Number
        lcQuery += " tblclientinward.cmobilenumber as ""Mobile Number""," 'Mobile Number
        lcQuery += " tblclientinward.cofficenumber as ""Office Number""," 'Office Number
        lcQuery += " tblclientinward.cemailaddress as ""Email Address""," 'Email Address
        lcQuery += " tblrejreason.rejreason as  ""Rejection ID""," 'Rejection ID
        lcQuery += " tbldocument.cdocdesc as ""Document ID""," 'Document ID
        lcQuery += " tblclientinward.Cacspecificcode as ""LD Code""," 'LD code
        lcQuery += " tblcourier.ccouriername as ""Courier Name""," 'Courier Name
        lcQuery += " tblclientinward.cremark as ""Remark""," 'Remark
        lcQuery += " tblclientinward.cregioncode as ""Region Code""," 'Region Code
        lcQuery += " tblclientinward.cinwardmode as ""Inward Mode""," 'Inward Mode
        lcQuery += " tblclientinward.cdpscheme as ""DP Scheme""," 'DP Scheme
        lcQuery += " tblclientinward.ctokenbypass as ""DP POA""," 'DP POA
        lcQuery += " tblclientinward.ckraflag as ""KRA Flag""," 'KRA Flag
        ' Same pattern for the inward/outward flag: 'I' and 'O' become words, anything else passes
        ' through.
        lcQuery += "    decode(trim(tblclientinward.cioflag),"
        lcQuery += "   'I',"
        lcQuery += "   'Inward',"
        lcQuery += "   'O',"
        lcQuery += "   'Outward',"
        lcQuery += "    tblclientinward.cioflag) as ""IO Flag"","
        lcQuery += " tblclientinward.cpodno  as ""POD No""," 'POD No
        lcQuery += " tblclientinward.ctelecaller as ""Telecaller""," 'Telecaller
        lcQuery += " tblclientinward.cauditor as ""Auditor""," 'Auditor
        lcQuery += " to_char(tblclientinward.dstatusdate,'dd/MM/yyyy HH:MI:SS AM') as ""Status Date""," 'Status Date
        lcQuery += " to_char(tblteleActive.dteleActivedate,'dd/MM/yyyy HH:MI:SS AM') as ""Telecaller Date""," 'Telecaller Date
        lcQuery += " to_char(tblclientinward.dauditordate,'dd/MM/yyyy HH:MI:SS AM') as ""Auditor Date""," 'Auditor Date
        lcQuery += " tblclientinward.cauditorremarks as ""Auditor Remark""," 'Auditor Remark
        lcQuery += " tblclientinward.ctelecollerremarks as ""Telecaller Remark""," 'Telecaller Remark
        ' Same pattern for the send/received flag.
        lcQuery += "    decode(trim(tblclientinward.csendrecflag),"
        lcQuery += "   'S',"
        lcQuery += "   'Send',"
        lcQuery += "   'R',"
        lcQuery += "   'Received',"
        lcQuery += "    tblclientinward.csendrecflag) as ""Send/Received Flag"","
        lcQuery += " tblclientinward.cavp as ""AVP""," 'Avp
        lcQuery += " tblclientinward.casm as ""ASM""," 'Asm
        lcQuery += " tblclientinward.creferenceno as ""Reference No""," 'Reference No
        lcQuery += " tblclientinward.noutbatchno as ""Out Batch No""," 'Outbatch code
        lcQuery += " tblclientinward.cotherrejreason as ""Telecaller Rejection Reason""," 'Telecaller rejection Reason
        lcQuery += " tblclientinward.cotherreject as ""Other Rejection Reason""," 'Other Rejection Reason
        lcQuery += " tblclientinward.nattempt as ""Attempt""," 'Attempt
        lcQuery += " tblclientinward.cattemptremark1 as ""Attempt & Remark 1""," 'Attempt & Remark 1
        lcQuery += " tblclientinward.cattemptremark2 as ""Attempt & Remark 2""," 'Attempt & Remark 2
        lcQuery += " tblclientinward.cattemptremark3 as ""Attempt & Remark 3""," 'Attempt & Remark 3
        lcQuery += " tblclientinward.cattemptremark4 as ""Attempt & Remark 4""," 'Attempt & Remark 4
        lcQuery += " tblclientinward.cattemptremark5 as ""Attempt & Remark 5""," 'Attempt & Remark 5
        lcQuery += " to_char(tblclientinward.dreceiveddate,'dd/MM/yyyy HH:MI:SS AM') as ""Received Date""," 'ReceivedDate
        lcQuery += " to_char(tblclientinward.dverifieddate,'dd/MM/yyyy HH:MI:SS AM') as ""Verify Date""," 'Verify date
        lcQuery += " to_char(tblclientinward.dtransmitdate,'dd/MM/yyyy HH:MI:SS AM') as ""Transmit Date""," 'Transmit Date
        lcQuery += " tblclientinward.ceqcommformcode as ""Eq/comm Form Code""," 'Eq/comm Form Code
        lcQuery += " tblclientinward.cdematcode as ""Demat Form Code""," ' Demat Form code
        lcQuery += " tblclientinward.crequestno as ""Request No.""," 'Request No
        lcQuery += " tblclientinward.cphysicaldocreceived as ""Physical Doc Received""," 'Physical Doc Recieve
        lcQuery += " to_char(tblclientinward.dphydocreceiveddate,'dd/MM/yyyy HH:MI:SS AM') as ""Phy Doc Recieve Date""," 'Phy Doc Recieve Date
        lcQuery += " tblclientinward.cphysicaldocverified as ""Physical Doc Verified""," 'Physical Doc verify
        lcQuery += " to_char(tblclientinward.dphydocverifieddate,'dd/MM/yyyy HH:MI:SS AM') as ""Phy Doc Verify Date""," 'Phy Doc verify Date
        lcQuery += " tblclientinward.cphydocrecivedby as ""Phy Doc Received By""," 'Phydoc received
        lcQuery += " tblclientinward.cphydocverifiedby as ""Phy Doc Verified By"""
        ' tblcmdocument and tblaccounttype are inner-joined below, so an inward row whose doc type
        ' or account type has no match is left out; courier, telecaller, rejection and document
        ' data are outer-joined and may be null.
        lcQuery += "  from  tblclientinward,tblcmdocument,tblaccounttype,tblcourier,tblrejreason,tbldocument, "
        ' tblteleActive takes, per serial number and user, the latest audit date on which the
        ' telecaller remark changed to 'Active'; because it groups by user too, a record made
        ' Active by two users can appear twice in the result.
        lcQuery += " (select tblclientinwardaudit.nserialno, max(dmoddate) as dteleActivedate, cusername as ctelactivename"
        lcQuery += "     from tblclientinwardaudit"
        ' nvl with a space lets a change from null to a value count as a change, since comparing
        ' null with <> is never true.
        lcQuery += "     where nvl(trim(oldctelecollerremarks),' ')<>nvl(trim(newctelecollerremarks),' ')"
        lcQuery += "     and newctelecollerremarks='Active'"
        lcQuery += "     group by tblclientinwardaudit.nserialno, tblclientinwardaudit.cusername"
        ' The extra row with serial number 0 and null values is added with union all; it only
        ' meets an inward row whose nserialno is 0.
        lcQuery += "     union all select 0 as nserialno,null as dteleActivedate, null as ctelactivename from dual"
        lcQuery += vbTab & " order by nserialno) tblteleActive   "
        lcQuery += "  where tblclientinward.cdoctype = tblcmdocument.ndocumentid"
        lcQuery += "  and tblclientinward.naccounttype = tblaccounttype.naccounttype"
        lcQuery += "  and tblclientinward.ccouriercode = tblcourier.ccouriercode(+)"
        lcQuery += "  and tblclientinward.nserialno = tblteleActive.nserialno(+)"
        lcQuery += "    and tblclientinward.nserialno = tblrejreason.nserialno(+)"
        lcQuery += "    and tblclientinward.nserialno = tbldocument.nserialno(+)"
        ' When p_CheckState is "0" the report is limited to inward records entered in the range,
        ' again by whole days; otherwise every record is returned.
        If p_CheckState = "0" Then
            lcQuery += " and (to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
            lcQuery += "  'dd/mm/yyyy') >= to_date('" + p_cFromDate + "', 'dd/mm/yyyy') and"
            lcQuery += "  to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
            lcQuery += "  'dd/mm/yyyy') <= to_date('" + p_cTodate + "', 'dd/mm/yyyy') )"
        End If
        ' Branch logins get an extra condition from Branchfilter, built on the branch code column,
        ' appended before the order by clause.
        If gLoginType = LoginType.Branch Then
            lcQuery += Branchfilter("tblclientinward.cbranchcode", "CCOMMONBRANCHCODE")
        End If
        lcQuery += "  order by tblclientinward.nserialno"
        lodata = New DataTable
        ' The DataTable from LD_DataTable replaces the one just created; any error text goes into
        ' lcErrormsg.
        lodata = LD_DataTable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
        llok = True
        ' A Nothing result shows the message and marks the report as having no records.
        If lodata Is Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            llok = False
        End If


        ' An empty but valid table is treated the same way as Nothing; this check is skipped when
        ' the result is Nothing, so the message is not shown twice.
        If lodata IsNot Nothing AndAlso lodata.Rows.Count <= 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            llok = False
        End If
        ' Callers read p_bRecordfound to decide whether to go on with output; lodata is returned
        ' either way and may be Nothing.
        p_bRecordfound = llok
        Return lodata
    End Function


    ''' <summary>
    ''' Lists split modifications with their client code and name, ordered by transaction number,
    ''' optionally limited by modification date, using the same run-and-check steps as
    ''' InwardDetailsRpt.
    ''' </summary>
    Public Function SplitModificationRpt(ByVal p_nMenuindex As Int32, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Int32, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcQuery As String
        Dim llok As Boolean
        Dim lcOrder As String = ""
        llok = False
        lcQuery = ""
        ' Quotes are doubled for the same reason as in InwardDetailsRpt.
        p_cFromDate = Replace(p_cFromDate, "'", "''")
        p_cTodate = Replace(p_cTodate, "'", "''")

        lcQuery += " select tblclmast.cclientcode as ""Client Code"", " 'Client Code
        lcQuery += " tblclmast.cclientname as ""Client Name"", " 'Client Name
        lcQuery += " tblccmclsplitmodification.NTRANNUMBER as ""Transaction No"","
        lcQuery += " tblccmclsplitmodification.CMODTYPE as ""Modification Type"","
        lcQuery += " tblccmclsplitmodification.CUSER as ""User"","
        lcQuery += " to_char(tblccmclsplitmodification.DMODDATE,'dd/MM/yyyy HH:MI:SS AM') as ""Modify Date"","
        lcQuery += " tblccmclsplitmodification.CTRANSMITSTATUS as ""Transmit Status"""
        lcQuery += "  from tblclmast, tblccmclsplitmodification"
        ' Inner join on the common client number, so a modification with no matching tblclmast row
        ' is not listed.
        lcQuery += " where tblclmast.ncommonclientnumber = tblccmclsplitmodification.ncommonclientnumber "
        ' When p_CheckState is "0" only modifications dated within the range are kept, comparing
        ' whole days; otherwise all are listed. No branch filter is applied in this report.
        If p_CheckState = "0" Then
            lcQuery += "  and (to_date(to_char(tblccmclsplitmodification.dmoddate, 'dd/mm/yyyy'),"
            lcQuery += "  'dd/mm/yyyy') >= to_date('" + p_cFromDate + "', 'dd/mm/yyyy') and"
            lcQuery += "  to_date(to_char(tblccmclsplitmodification.dmoddate, 'dd/mm/yyyy'),"
            lcQuery += "  'dd/mm/yyyy') <= to_date('" + p_cTodate + "', 'dd/mm/yyyy') )"
        End If
        lcQuery += "  order by tblccmclsplitmodification.ntrannumber"
        lodata = New DataTable
        ' As above, the query result replaces the new table and errors go into lcErrormsg.
        lodata = LD_DataTable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
        llok = True
        If lodata Is Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            llok = False
        End If


        ' Nothing and zero rows both show the message and set the flag to False.
        If lodata IsNot Nothing AndAlso lodata.Rows.Count <= 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            llok = False
        End If
        p_bRecordfound = llok
        Return lodata
    End Function
End Class

' Builds Oracle SQL text for client-master reports, runs it through LD_DataTable and returns the
' resulting DataTable. ComRpt1 serves three menus that differ in client status, date column and
' extra columns, while ComRptUti1 joins two account-type groups with a UNION and feeds each half
' its own part of a pipe-separated condition. Both store the result in the shared lodata field and
' record in p_bRecordfound whether real rows came back. When nothing is found, they can instead
' return a single placeholder row selected from dual under the same column aliases, so callers
' still get the expected columns. Option Compare Text makes string tests such as p_cOutputoption =
' "Screen" ignore case.
Option Compare Text
Imports System.Data.OleDb
Imports DevExpress
Imports DevExpress.XtraEditors
Imports WindowsApplication1.CLobjdatasource


Partial Public Class clsReport
    ''' <summary>
    ''' Shared by both report functions: each call replaces it, and it is the table handed back to
    ''' the caller.
    ''' </summary>
    Dim lodata As New DataTable
    ''' <summary>
    ''' Passed to LD_DataTable as its error-message argument on every query; nothing in these
    ''' functions reads it afterwards.
    ''' </summary>
    Dim lcErrormsg As String = String.Empty
    Dim lbRecordfound As Boolean
    Dim LayoutName As String = String.Empty

    ''' <summary>
    ''' Set at the end of both report functions, so callers read it after a call to tell real rows
    ''' (True) from the placeholder or an empty result (False).
    ''' </summary>
    Public Property p_bRecordfound() As Boolean
        Get
            Return lbRecordfound
        End Get
        Set(ByVal value As Boolean)
            lbRecordfound = value
        End Set
    End Property
    ''' <summary>
    ''' Queries real data only when p_cOutputoption is "Screen". For "Load", for any other option,
    ''' or when the query yields Nothing or zero rows, it returns a one-row placeholder instead.
    ''' p_nMenuindex 1, 2 or 3 picks client status T, V or A, along with the matching date filter
    ''' and extra columns.
    ''' </summary>
    Public Function ComRpt1(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, Optional ByVal p_CheckState As String = Nothing, Optional ByVal p_AccountOpen As Integer = 0) As DataTable
        'p_cdpid = Company ID  
        Dim lcQuery As String = ""
        ' Becomes True only when the Screen query returns rows. The test at the end depends on it
        ' to choose between real data and the placeholder.
        Dim lbAns As Boolean = False
        'Replace Pipe Symbol by Blank
        p_cReportcond = p_cReportcond.Replace("|", "")
        If p_cOutputoption = "Screen" Then
            lcQuery = ""
            'Client Code 
            lcQuery = " select "
            'Client Code 
            lcQuery += "  distinct tblclmast.cclientcode AS ""CLIENTCODE"",tblclmast.cclientname AS ""CLIENTNAME"","
            'Firm Number 
            lcQuery += "  tblldcldetails.Cfirmnumber as ""FIRMNUMBER"","
            'Co Branded Code
            lcQuery += " tblldcldetails.COWNCODE as ""OWNCODE"","
            'Branch Code
            lcQuery += " decode(tblaccounttype.NACCOUNTTYPE,2,nvl(tblCDSLClDetails.cbranchcode,' '),4,nvl(tblnsdlcldetails.cbranchcode,' '),6,nvl(tblCDSLClDetails.cbranchcode,' '),nvl(tbltemp.cbranchcode,' ')) as ""BRANCHCODE"","
            'Family Code
            lcQuery += "decode(tblaccounttype.NACCOUNTTYPE,2,nvl(tblCDSLClDetails.Cfamilycode,' '),4,nvl(tblnsdlcldetails.Cfamilycode,' '),6,nvl(tblCDSLClDetails.Cfamilycode,' '),nvl(tbltemp.Cfamilycode,' ')) as ""FAMILYCODE"","
            'Dealer Code
            lcQuery += " nvl(tblldcldetails.CDEALERCODE,' ') as ""DEALERCODE"","
            'Terminal ID
            lcQuery += " nvl(tblldcldetails.CTERMINALID,' ') as ""TERMINALID"","
            'CDSL BOID
            lcQuery += "tblcdslcldetails.cclientboid as ""CDSLClientBoid"","
            'Account Type
            lcQuery += " tblaccounttype.CACCOUNTDESC as ""ACCOUNTDESC"", "
            'PanNumber
            lcQuery += generalmodule.getmaskstr("PAN", "tblcldetails.cpannumber") + "  AS ""PANNUMBER"",  "
            'Account Open date 
            lcQuery += " to_date(to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy') as  ""ACCOUNTOPENDON"" "
            'User Id
            lcQuery += ",tblclmast.cmaker AS ""MAKER"",tblclmast.cchecker AS ""CHECKER"""

            ' Menu 1 adds document and transmission columns, menu 2 adds the verify date and
            ' mobile, and menu 3 adds mobile, bank name and an upload flag. Any other index adds
            ' none.
            If p_nMenuindex = 1 Then
                'Document Type
                lcQuery += ", tbltempdoc.cdocumentdesc as ""DOCUMENTTYPE"""
                'Transmitted Date
                lcQuery += ",to_date(to_char( tblclmast.dtransmitdate, 'dd/mm/yyyy'),"
                lcQuery += "'dd/mm/yyyy') as ""TRANSMITTEDDATE"""
                'First Transmit Date
                lcQuery += ",to_date(to_char( tblclmast.dfirsttransmitdate, 'dd/mm/yyyy'),"
                lcQuery += "'dd/mm/yyyy') as ""FIRSTTRANSMITTEDDATE"""
                'Transmit Dy
                lcQuery += ",tblclmast.ctransmittedby AS ""TRANSMITTEDBY"" "
            ElseIf p_nMenuindex = 2 Then
                'Verify Date
                lcQuery += ",to_date(to_char( tblclmast.dverifydate, 'dd/mm/yyyy'),"
                lcQuery += "'dd/mm/yyyy') as ""VERIFYDATE"""
                'Mobile
                lcQuery += "," + generalmodule.getmaskstr("MOBILE", "tblcldetails.cmobilenumber") & " as ""MOBILENUMBER"""
            ElseIf p_nMenuindex = 3 Then
                'Mobile
                lcQuery += "," + generalmodule.getmaskstr("MOBILE", "tblcldetails.cmobilenumber") & " as ""MOBILENUMBER"""
                'BankName
                lcQuery += ",substr(tbltemp.cbankname,1,16) as ""BANKNAME"""
                'Upload Document
                lcQuery += ",decode(nvl(trim(tbltempimg.ncount),''), '', 'NO', 'YES') as ""UPLOADDOCUMENT"""
            End If
            ' Repeats the account type, branch and family values under spaced aliases, placed
            ' after the menu-specific columns.
            lcQuery += " , tblaccounttype.caccountdesc as ""Account Type"","
            lcQuery += " decode(tblaccounttype.NACCOUNTTYPE,2,nvl(tblCDSLClDetails.cbranchcode,' '),4,nvl(tblnsdlcldetails.cbranchcode,' '),6,nvl(tblCDSLClDetails.cbranchcode,' ') ,nvl(tbltemp.cbranchcode,' '))  as ""Branch Code"","
            lcQuery += " decode(tblaccounttype.NACCOUNTTYPE,2,nvl(tblCDSLClDetails.Cfamilycode,' '),4,nvl(tblnsdlcldetails.Cfamilycode,' '),6,nvl(tblCDSLClDetails.Cfamilycode,' '),nvl(tbltemp.Cfamilycode,' '))   as ""Family Code"","
            'Region Code
            lcQuery += " tblldcldetails.crocode      as ""Region Code"","
            'Zonal Code
            lcQuery += " tblldcldetails.czocode      as ""Zonal Code"""

            ' The FROM list ends in a comma because the optional menu-1 tables and the
            ' always-present tbltemp subquery follow it.
            lcQuery += " From tblclmast, tblcldetails,tblldcldetails,tblaccounttype,tblCDSLClDetails,tblnsdlcldetails,"
            If p_nMenuindex = 1 Then
                ' Lists document descriptions per client from inward entries. The doc-type test
                ' below either keeps only type 1 (p_AccountOpen nonzero) or drops it
                ' (p_AccountOpen 0).
                lcQuery += " tblclientinward, (SELECT tblclientinward.cclientcode,tblcmdocument.cdocumentdesc,tblclientinward.cdoctype,tblcmdocument.ndocumentid from tblcmdocument, tblclientinward, tblclmast where tblclientinward.cdoctype = tblcmdocument.ndocumentid and tblclientinward.cclientcode = tblclmast.cclientcode "
                If p_AccountOpen = 0 Then
                    lcQuery += "and tblclientinward.cdoctype <> 1"
                Else
                    lcQuery += "and tblclientinward.cdoctype = 1"
                End If
                lcQuery += " ) tbltempdoc,"
            End If

            ' One distinct branch, family and bank row per common client number and firm, pairing
            ' cheque-print details with DP bank rows of the same firm.
            lcQuery += " (select distinct tblldclchqprdet.ncommonclientnumber as ncommonclientnumber1," _
              & "tblLDClDpBank.Cbranchcode,tblLDClDpBank.Cfamilycode,tblldcldpbank.cbankname,tblldclchqprdet.Cfirmnumber" _
              & " from tblldclchqprdet,tblLDClDpBank" _
              & " where tblldclchqprdet.ncommonclientnumber = tblLDClDpBank.ncommonclientnumber and tblldclchqprdet.Cfirmnumber=tblLDClDpBank.Cfirmnumber)  tbltemp "

            If p_nMenuindex = 3 Then
                ' Counts stored document images per client, limited to clients whose status is
                ' 'A'.
                lcQuery += ", (select count(*) as ncount, tblcmcldocimages.ncommonclientnumber from tblcmcldocimages, tblclmast where tblclmast.ncommonclientnumber = tblcmcldocimages.ncommonclientnumber and tblclmast.cclientstatus <> 'D' and tblclmast.cclientstatus = 'A' group by tblcmcldocimages.ncommonclientnumber) tbltempimg"
            End If

            ' The Oracle (+) marks outer joins, so a client stays in the result even without
            ' detail, bank, CDSL or NSDL rows.
            lcQuery += " Where tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER(+) "
            lcQuery += " and  tblclmast.NCOMMONCLIENTNUMBER=tbltemp.NCOMMONCLIENTNUMBER1(+) "
            lcQuery += " and  tblclmast.NCOMMONCLIENTNUMBER=tblCDSLClDetails.NCOMMONCLIENTNUMBER(+) "
            lcQuery += " and  tblclmast.NCOMMONCLIENTNUMBER=tblnsdlcldetails.NCOMMONCLIENTNUMBER(+) "
            ' This join has no (+), so clients whose account type has no tblaccounttype row are
            ' dropped.
            lcQuery += " and  tblclmast.NACCOUNTTYPE =tblaccounttype.NACCOUNTTYPE "
            lcQuery += " and tblclmast.NCOMMONCLIENTNUMBER=tblcldetails.NCOMMONCLIENTNUMBER(+)"
            If p_nMenuindex = 3 Then
                lcQuery += " and tblclmast.NCOMMONCLIENTNUMBER=tbltempimg.NCOMMONCLIENTNUMBER(+)"
            End If

            If p_nMenuindex = 1 Then
                lcQuery += " and tblclmast.cclientcode = tblclientinward.cclientcode(+) and tblclmast.cclientcode = tbltempdoc.cclientcode(+)"
            End If

            lcQuery += " and tblclmast.cclientstatus<>'D' "
            If p_AccountOpen = 1 Then
                ' With p_AccountOpen 1, only clients whose modified date is empty are kept.
                lcQuery += " and trim(tblclmast.dmodifieddate) is null "
            End If

            ' Dates arrive as dd/mm/yyyy text, and single quotes are doubled before embedding.
            ' Both bounds are inclusive because the stored dates are compared without their time.
            Select Case p_nMenuindex
                Case 1
                    lcQuery += " and tblclmast.cclientstatus = 'T'"
                    If p_AccountOpen = 0 Then
                        ' p_AccountOpen 0 filters on the latest transmit date; any other value
                        ' filters on the first transmit date.
                        lcQuery += " and (to_date(to_char(tblclmast.Dtransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
                        lcQuery += " and to_date(to_char(tblclmast.Dtransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
                    Else
                        lcQuery += " and (to_date(to_char(tblclmast.dfirsttransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
                        lcQuery += " and to_date(to_char(tblclmast.dfirsttransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
                    End If

                Case 2
                    lcQuery += " and tblclmast.cclientstatus = 'V'"
                    lcQuery += " and ( to_date(to_char(Dverifydate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
                    lcQuery += " and to_date(to_char(Dverifydate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
                Case 3
                    lcQuery += " and tblclmast.cclientstatus = 'A'"
                    ' The open-date range applies only when p_CheckState is "N". With Nothing or
                    ' any other value, every status-A client passes regardless of date.
                    If p_CheckState = "N" Then
                        lcQuery += " and ( to_date(to_char(DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
                        lcQuery += " and to_date(to_char(DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
                    End If
            End Select

            ' p_nEntireClient 0 means restrict the clients; any other value skips every client
            ' filter below. A name or code range applies only when both bounds are non-blank, and
            ' both ends are inclusive.
            If p_nEntireClient = 0 Then
                If p_cClientSelection = "Alphabet" Then
                    If Not (p_cClientFrom.Trim = "") And Not (p_cClientTo.Trim = "") Then
                        lcQuery += " and ( tblclmast.cclientname  >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                        lcQuery += "  tblclmast.cclientname <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If Not (p_cClientFrom.Trim = "") And Not (p_cClientTo.Trim = "") Then
                        lcQuery += " and ( tblclmast.cclientcode >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                        lcQuery += "  tblclmast.cclientcode <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    ' A blank p_cUdscond or "and" gives IN; any other value gives NOT IN.
                    ' p_cUdsstr is appended unchanged, so it must already be a parenthesised SQL
                    ' list.
                    If Not (p_cUdsstr.Trim = "") Then
                        lcQuery += IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        lcQuery += " In " + p_cUdsstr.Trim()
                    End If
                End If
            End If
            ' Appended unchanged after the built filters, so it must begin with its own connector
            ' such as " and ".
            lcQuery += p_cReportcond
            ' Branch logins get the extra fragment built by generalmodule.Branchfilter on the
            ' client's common branch code.
            If generalmodule.gLoginType = LoginType.Branch Then
                lcQuery += generalmodule.Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If
            lcQuery += " order by tblclmast.CCLIENTCODE "
            lodata = New DataTable
            ' LD_DataTable may return Nothing. Both Nothing and zero rows show the same message
            ' and leave lbAns False.
            lodata = LD_DataTable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lbAns = True
            If lodata Is Nothing Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbAns = False
            ElseIf lodata.Rows.Count <= 0 Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbAns = False
            End If
        End If
        ' The placeholder selects one row of blanks from dual under the same aliases as the real
        ' query, including the menu-specific ones. This keeps screens bound to these names
        ' supplied with columns.
        If lbAns = False Or p_cOutputoption = "Load" Then
            lcQuery = " select ' ' AS ""CLIENTCODE"",' ' AS ""CLIENTNAME"",'' AS ""FIRMNUMBER"","
            'Co Branded Code
            lcQuery += " ' ' as ""OWNCODE"", ' ' as ""BRANCHCODE"",' ' as ""FAMILYCODE"",' ' as ""DEALERCODE"", ' ' as ""TERMINALID"", ' ' as ""CDSLClientBoid"", "
            lcQuery += " ' ' as ""ACCOUNTDESC"",' ' AS ""PANNUMBER"",  "
            lcQuery += " '' as  ""ACCOUNTOPENDON"" ,' ' AS ""MAKER"",' ' AS ""CHECKER"",  "
            If p_nMenuindex = 1 Then
                lcQuery += "' ' as ""DOCUMENTTYPE"",' ' as ""FIRSTTRANSMITTEDDATE"", ' ' as ""TRANSMITTEDDATE"" ,' ' AS ""TRANSMITTEDBY"""
            ElseIf p_nMenuindex = 2 Then
                lcQuery += "' ' as ""VERIFYDATE"",' ' as  ""MOBILENUMBER"""
            ElseIf p_nMenuindex = 3 Then
                lcQuery += "' ' as ""MOBILENUMBER"",' ' as ""BANKNAME"",' ' as ""UPLOADDOCUMENT"""
            End If
            lcQuery += " , ' ' as ""Account Type"","
            lcQuery += " ' ' as ""Branch Code"","
            lcQuery += " ' ' as ""Family Code"","
            'Region Code
            lcQuery += " ' ' as ""Region Code"","
            'Zonal Code
            lcQuery += " ' ' as ""Zonal Code"""
            lcQuery += " from dual "
            lodata = New DataTable
            lodata = LD_DataTable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            ' Reached for "Load" as well as for failed Screen queries, so p_bRecordfound is False
            ' here in every case.
            p_bRecordfound = lbAns
            Return lodata
        Else
            ' Only a Screen query that returned rows reaches this branch.
            p_bRecordfound = lbAns
            Return lodata
        End If

    End Function
    ''' <summary>
    ''' Unions two client groups. Account types 1, 3, 5 and 7 must have cheque-print and DP bank
    ''' rows of the same firm. Types 2, 4 and 6 outer-join the bank and skip the cheque table. Both
    ''' halves need status 'T', form status 'A' and a transmit date within the range.
    ''' </summary>
    Public Function ComRptUti1(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lbAns As Boolean = False
        Dim clReportcond As String()
        Dim lcClientcond As String = ""
        ' The client filter is built once and appended to both union halves.
        If p_nEntireClient = 0 Then
            If p_cClientSelection = "Alphabet" Then
                If Not (p_cClientFrom.Trim = "") And Not (p_cClientTo.Trim = "") Then
                    lcClientcond += " and ( tblclmast.cclientname  >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                    lcClientcond += "  tblclmast.cclientname <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                End If
            ElseIf p_cClientSelection = "Code" Then
                If Not (p_cClientFrom.Trim = "") And Not (p_cClientTo.Trim = "") Then
                    lcClientcond += " and ( tblclmast.cclientcode >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                    lcClientcond += "  tblclmast.cclientcode <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                End If
            ElseIf p_cClientSelection = "Uds" Then
                If Not (p_cUdsstr.Trim = "") Then
                    lcClientcond += IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                    lcClientcond += " In " + p_cUdsstr.Trim()
                End If
            End If
        End If
        ' The condition must contain a pipe. The text before the first pipe goes to the first half
        ' and the text after it to the second. For example, " and a=1| and b=2" yields " and a=1"
        ' and " and b=2". Without a pipe, Split returns one element and indexing clReportcond(1)
        ' throws.
        clReportcond = p_cReportcond.Split("|")
        clReportcond(0) += lcClientcond
        clReportcond(1) += lcClientcond
        Dim lcQuery As String = ""

        lcQuery = " select "
        lcQuery += " to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy') as cInwarddate , tblclmast.cClientCode  as cFormno, "
        ' Oracle translate maps '-' to a space and deletes %, ~, !, the comma and the double
        ' quote, so "A-B,C" becomes "A BC".
        lcQuery += " translate(tblclmast.cclientname,'-%~!,""',' ') as cClientname , " + generalmodule.getmaskstr("EMAIL", "tblcldetails.CEMAILADDRESS") & " as cEmailId ,"
        lcQuery += " tblldcldpbank.cBranchCode as cBranchCode ,'Account Opened' as cStatus, "
        lcQuery += " to_char(tblclmast.dtransmitdate,'dd/mm/yyyy') as cStatusDate,translate(nvl(tblldcldpbank.cBankName,' '),'-%~!,""',' ') as cLinkbankname , "
        lcQuery += " tblldcldpbank.cBankAccountNumber  as cBankac,tblldcldpbank.cDpCode as cDpno, "
        lcQuery += " tblldcldpbank.cDpid as cDpid,tblldcldetails.COWNCODE as cEBcode,tblutispecific.CEMPLOYEECODE as cSMcode,tblutispecific.CAGENTCODE as cTraineecode, "
        lcQuery += " tblutispecific.CCHANNELCODE as cChannelcode,tblutispecific.CCHANNELPARTNERS as cChannelpartners, "
        lcQuery += " translate(tblutispecificbank.CBANKNAME,'-%~!,""',' ') as cAcopeningbank,tblutispecificbank.CCHEQUENUMBER as cChqno,to_char(tblutispecificbank.DCHEQUEDATE,'dd/mm/yyyy') AS cChqdate,tblutispecificbank.NAMOUNT as nAmount, "
        lcQuery += generalmodule.getmaskstr("PAN", "tblcldetails.cpannumber") & " as cPanno, "
        lcQuery += generalmodule.getmaskstr("MOBILE", "tblClDetails.cmobilenumber") + " as cMobile "
        lcQuery += " From tblclmast, tblcldetails, tblldcldpbank,tblutispecific,tblutispecificbank,tblLDClContactInfo,tblldcldetails,tblldclchqprdet  "
        lcQuery += " Where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber "
        lcQuery += " and tblclmast.ncommonclientnumber = tblldclchqprdet.ncommonclientnumber  "
        lcQuery += " and tblclmast.ncommonclientnumber = tblLDClContactInfo.ncommonclientnumber(+) "
        lcQuery += " and tblclmast.ncommonclientnumber = tblutispecific.ncommonclientnumber(+) "
        lcQuery += " and tblclmast.ncommonclientnumber = tblutispecificbank.ncommonclientnumber(+) "
        ' The (+) on this constant test keeps the outer join: clients without a transaction-1 bank
        ' row still appear, with null cheque columns.
        lcQuery += " and tblutispecificbank.NTRANSACTIONNO(+)=1 "
        lcQuery += " and tblclmast.ncommonclientnumber = tblldcldetails.NCOMMONCLIENTNUMBER(+) "
        lcQuery += " and tblclmast.ncommonclientnumber =tblldcldpbank.ncommonclientnumber  "
        ' Drops clients that have a rejection date but no drrdate in tblutispecificrej.
        lcQuery += " and tblclmast.ncommonclientnumber not in (select tblutispecificrej.ncommonclientnumber from tblutispecificrej where tblutispecificrej.drejectiondate is not null and tblutispecificrej.drrdate is null)"
        lcQuery += " and tblldcldpbank.cfirmnumber=tblldclchqprdet.cfirmnumber "
        lcQuery += " and tblldcldetails.cfirmnumber=tblldclchqprdet.cfirmnumber "
        lcQuery += " and tblclmast.naccounttype in (1,3,5,7) "
        lcQuery += " and tblclmast.CCLIENTSTATUS='T' "
        ' This test has no (+), so clients lacking a tblutispecific row fall out despite the outer
        ' join above.
        lcQuery += " and tblutispecific.cformstatus='A' "
        lcQuery += " and ( to_date(to_char(tblclmast.dtransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') and  to_date(to_char(tblclmast.dtransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) " + clReportcond(0)

        ' The branch filter is added before the UNION keyword so that the first half is restricted
        ' too. The second half gets its own copy later.
        If generalmodule.gLoginType = LoginType.Branch Then
            lcQuery += generalmodule.Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
        End If

        ' UNION also removes duplicate rows. The second column list must match the first in count
        ' and order.
        lcQuery += " union select "
        lcQuery += " to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy') as cInwarddate , tblclmast.cClientCode  as cFormno, "
        lcQuery += " translate(tblclmast.cclientname,'-%~!,""',' ') as cClientname , " + generalmodule.getmaskstr("EMAIL", "tblcldetails.CEMAILADDRESS") & " as cEmailId ,"
        lcQuery += " tblldcldpbank.cBranchCode as cBranchCode ,'Account Opened' as cStatus, "
        lcQuery += " to_char(tblclmast.dtransmitdate,'dd/mm/yyyy') as cStatusDate,translate(nvl(tblldcldpbank.cBankName,' '),'-%~!,""',' ') as cLinkbankname , "
        lcQuery += " tblldcldpbank.cBankAccountNumber  as cBankac,tblldcldpbank.cDpCode as cDpno, "
        lcQuery += " tblldcldpbank.cDpid as cDpid,tblldcldetails.COWNCODE as cEBcode,tblutispecific.CEMPLOYEECODE as cSMcode,tblutispecific.CAGENTCODE as cTraineecode, "
        lcQuery += " tblutispecific.CCHANNELCODE as cChannelcode,tblutispecific.CCHANNELPARTNERS as cChannelpartners, "
        lcQuery += " translate(tblutispecificbank.CBANKNAME,'-%~!,""',' ') as cAcopeningbank,tblutispecificbank.CCHEQUENUMBER as cChqno,to_char(tblutispecificbank.DCHEQUEDATE,'dd/mm/yyyy') AS cChqdate,tblutispecificbank.NAMOUNT as nAmount, "
        lcQuery += generalmodule.getmaskstr("PAN", "tblClDetails.cPANNumber") & "  as cPanno, "
        lcQuery += generalmodule.getmaskstr("MOBILE", "tblClDetails.cmobilenumber") + " as cMobile "
        lcQuery += " From tblclmast, tblcldetails, tblldcldpbank,tblutispecific,tblutispecificbank,tblLDClContactInfo,tblldcldetails  "
        lcQuery += " Where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber "
        lcQuery += " and tblclmast.ncommonclientnumber = tblLDClContactInfo.ncommonclientnumber(+) "
        lcQuery += " and tblclmast.ncommonclientnumber = tblutispecific.ncommonclientnumber(+) "
        lcQuery += " and tblclmast.ncommonclientnumber = tblutispecificbank.ncommonclientnumber(+) "
        lcQuery += " and tblclmast.ncommonclientnumber not in (select tblutispecificrej.ncommonclientnumber from tblutispecificrej where tblutispecificrej.drejectiondate is not null and tblutispecificrej.drrdate is null)"
        lcQuery += " and tblutispecificbank.NTRANSACTIONNO(+)=1 "
        lcQuery += " and tblclmast.ncommonclientnumber = tblldcldetails.NCOMMONCLIENTNUMBER(+) "
        lcQuery += " and tblclmast.ncommonclientnumber =tblldcldpbank.ncommonclientnumber(+) "
        lcQuery += " and tblclmast.naccounttype in (2,4,6) "
        lcQuery += " and tblclmast.CCLIENTSTATUS='T' "
        lcQuery += " and tblutispecific.cformstatus='A' "
        lcQuery += " and ( to_date(to_char(tblclmast.dtransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') and  to_date(to_char(tblclmast.dtransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) " + clReportcond(1)
        lcQuery += " and tblclmast.cclientstatus<>'D' "
        If generalmodule.gLoginType = LoginType.Branch Then
            lcQuery += generalmodule.Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
        End If
        ' Sorting by the alias applies to the combined union result.
        lcQuery += " order by cFormno "
        lodata = New DataTable
        lodata = LD_DataTable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
        lbAns = True
        ' Nothing and zero rows both show the message and mark the result as not found.
        If lodata Is Nothing Then
            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            lbAns = False
        ElseIf lodata.Rows.Count <= 0 Then
            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            lbAns = False
        End If
        ' A placeholder row is built only for Screen output. For any other option, the caller
        ' receives Nothing or the empty table as returned.
        If lbAns = False Then
            If p_cOutputoption = "Screen" Then
                lcQuery = " select ' ' as cInwarddate , ' '  as cFormno, "
                lcQuery += " ' ' as cClientname , ' ' as cEmailId ,"
                lcQuery += " ' ' as cBranchCode ,' ' as cStatus, "
                lcQuery += " ' ' as cStatusDate,' ' as cLinkbankname , "
                lcQuery += " ' '  as cBankac,' ' as cDpno, "
                lcQuery += " ' ' as cDpid,' ' as cEBcode,' ' as cSMcode,' ' as cTraineecode, "
                lcQuery += " ' ' as cChannelcode,' ' as cChannelpartners, "
                ' nAmount is 0 rather than blank, which keeps that column numeric in the
                ' placeholder.
                lcQuery += " ' ' as cAcopeningbank,' ' as cChqno,' ' AS cChqdate,0 as nAmount,' '  as cPanno,' ' as cMobile from dual "
                lodata = New DataTable
                lodata = LD_DataTable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            End If
        End If
        ' True only when the union query returned at least one row.
        p_bRecordfound = lbAns

        Return lodata
    End Function
End Class

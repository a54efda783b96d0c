' Builds one shared SQL filter from the client-selection, menu and date-range arguments, then runs
' a main query of client modification requests and nine detail queries through LD_DataTable. The
' filter is appended to each of those queries, and every result is collected as a table of one
' DataSet. The main table holds one row per request with the client's address, contact, firm and
' depository fields. Each detail table holds rows for one group of request types, keyed back to
' the main rows by ntrannumber and nreqtype. State is shared through lodata, lodataset,
' lbrecfound, lcErrormsg and p_bRecordfound, none of which is declared in this method. With Option
' Compare Text, every VB string comparison here ignores case, so "code" or "UDS" select the same
' branches as "Code" and "Uds".
Option Compare Text
Imports System.Data.OleDb
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports DevExpress.Data
Imports System.Text.RegularExpressions
Imports System.Data

Partial Public Class clsletter
    '' Declaring the Private variables with global scope Dataset,Datatable and Boolean, String variables
#Region "DataFetch"
    ''' <summary>
    ''' Adds up to ten tables to lodataset in a fixed order after whatever it already holds: main
    ''' requests, change rows for type 26, type 3 and type 4, DP rows for type 2, bank rows for type
    ''' 1, change rows for type 12, proxy change rows for type 25, change rows for the listed type
    ''' group, and segment rows for type 8. Starting from an empty DataSet these sit at indexes 0 to
    ''' 9, and readers by index depend on that order. When the main query finds nothing, only one
    ''' table is added.
    ''' </summary>
    Function Stock_ClmastModifyLet(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, ByVal P_filter As String) As System.Data.DataSet       ''data fetch of stockmodification updates
        Dim cCommand As String = ""
        ' Every clause appended to this string starts with " and", so it can follow any WHERE
        ' clause; the same text is appended to all ten queries, so a change here affects each of
        ' them.
        Dim lccondition As String = ""
        Try

            ' Only a value of 0 applies a client filter; any other value leaves the client range
            ' open and keeps just the menu and date conditions.
            If p_nEntireClient = 0 Then
                If p_cClientSelection = "Alphabet" Then
                    ' Both bounds must be non-blank; if either is blank no name range is added and
                    ' all clients pass this step.
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        ' Single quotes are doubled, so a value such as AB'C becomes 'AB''C'
                        ' inside the literal. The range is an inclusive string comparison: From
                        ' "A" To "C" keeps "Adams" and "Brown" but drops "Clark", because "Clark"
                        ' sorts after "C".
                        lccondition += " and ( tblclmast.cclientname  >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                        lccondition += "  tblclmast.cclientname <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        ' The same inclusive rule applies to codes, compared as strings: From "10"
                        ' To "20" also takes "100" and "1999", since both sort between the bounds.
                        lccondition += " and ( tblclmast.cclientcode >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                        lccondition += "  tblclmast.cclientcode <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If p_cUdsstr.Trim <> "" Then
                        ' The nested IIf picks the operator: an empty or "and" condition gives
                        ' "cclientcode In", anything else, for example "or", gives "cclientcode
                        ' not In"; under Option Compare Text "AND" also counts as "and".
                        lccondition += IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        ' p_cUdsstr is appended as given after " In ", so it must already be a
                        ' parenthesised list of quoted codes such as ('C1','C2'); it is not
                        ' wrapped or quoted here.
                        lccondition += " In " & p_cUdsstr.Trim
                    End If
                End If
            End If
            ' Menu index 24 further limits the requests to status flag 'T'; every other index
            ' leaves the status unrestricted.
            If p_nMenuindex = 24 Then
                lccondition += " and tblclupdaterequest.cstatusflag in ('T')"

            End If
            ' Turning dmoddate into dd/mm/yyyy text and back drops its time of day, so both bounds
            ' are inclusive whole days: the same day given as from and to returns modifications
            ' made at any hour of it. Both arguments must arrive as dd/mm/yyyy text.
            lccondition += " and (to_date(to_char(tblclupdaterequest.dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate.Replace("'", "''") & "','dd/mm/yyyy') "
            lccondition += " and to_date(to_char(tblclupdaterequest.dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & p_cTodate.Replace("'", "''") & "','dd/mm/yyyy') ) "

            cCommand = ""
            ' cstatus is the constant 'NEW' on every row.
            cCommand = cCommand & " Select tblclupdaterequest.NTRANNUMBER,tblclupdaterequest.NCOMMONCLIENTNUMBER,tblclupdaterequest.nreqtype,'NEW' as cstatus,tblclupdate.cpcrrequestno as CPCRNO ,"
            ' cuniquecode joins the trimmed common client number and firm number, so client 1234
            ' in firm F1 gives 1234F1; CCLIENTNAME is the trimmed prefix, two spaces, then the
            ' trimmed name.
            cCommand = cCommand & " tblclmast.CCLIENTCODE,tblldcldetails.cfirmnumber,TRIM(to_char(tblldcldetails.ncommonclientnumber))||trim(tblldcldetails.cfirmnumber) as cuniquecode,trim(tblcldetails.CPREFIX)||'  ' || trim(tblclmast.CCLIENTNAME) as CCLIENTNAME, "
            cCommand = cCommand & " tblcldetails.CCLIENTADDRESS1,tblcldetails.CCLIENTADDRESS2,tblcldetails.CCLIENTADDRESS3,"
            cCommand = cCommand & " tblcldetails.cclientstate,tblcldetails.cclientpin,tblcldetails.cclientcountry,tblcldetails.cemailaddress,ldbo.tblfirmcreation.cfirmname as cfirmname,"
            cCommand = cCommand & " tblcldetails.cstdisdcode, tblcldetails.cmobilenumber, tblcldetails.cofficenumber, tblcldetails.cfaxnumber, tblcldetails.cpannumber, tblcldetails.ddateofbirth,"
            cCommand = cCommand & " tblcldetails.ccorrosaddress1, tblcldetails.ccorrosaddress2, tblcldetails.ccorrosaddress3, tblcldetails.ccorroscountry, tblcldetails.ccorrosstate,"
            cCommand = cCommand & " tblcldetails.ccorroscity, tblcldetails.ccorrospin, tblcldetails.cresnumber, tblclmast.ccommonbranchcode, tblclmast.dtransmitdate,"
            ' nvl turns a missing dealer code, own code, BO IDs, NSDL DP ID or terminal ID into a
            ' single space, so those optional details arrive as ' ' rather than null; ccdsldpid
            ' has no nvl and can be null.
            cCommand = cCommand & " nvl(tblldcldetails.CDEALERCODE,' ') as cdealercode,nvl(tblldcldetails.cowncode,' ') as cowncode ,nvl(tblcdslcldetails.CCLIENTBOID,' ') as ccdslboid,tblcdslcldetails.NDPID as ccdsldpid,nvl(tblnsdlcldetails.CCLIENTBOID,' ') as cnsdlboid ,nvl(tblnsdlcldetails.CDPID,' ') as cnsdldpid,tblclmast.NACCOUNTTYPE,nvl(tblldcldetails.CTERMINALID,' ') as CTERMINALID, "
            cCommand = cCommand & " nvl(tblintroducer.cintroducername,' ') as cintroducername,tblldcldetails.cterminalid as cterminalid,"
            ' decode maps status flag 'E' and 'R' to the two rejection texts and any other flag to
            ' a single space.
            cCommand = cCommand & " decode(tblclupdaterequest.cstatusflag,'E','Physical document Rejection','R','Scan Rejection',' ') as crejecttype,tblclupdaterequest.crejectionreason as crejectionreason"
            ' The joins use the comma-list style with conditions in WHERE; tblfirmcreation is read
            ' across the database link cmldlink.
            cCommand = cCommand & " from tblclmast,tblcldetails,tblldcldetails,tblnsdlcldetails,tblcdslcldetails,tblintroducer,ldbo.tblfirmcreation@cmldlink,tblclupdaterequest,tblclupdate  "
            cCommand = cCommand & " where tblcldetails.NCOMMONCLIENTNUMBER=tblclmast.NCOMMONCLIENTNUMBER "
            cCommand = cCommand & " and tblldcldetails.cfirmnumber = tblclupdaterequest.cfirmnumber "
            ' The (+) marks an Oracle outer join, so a client without an NSDL or CDSL row is still
            ' returned with those columns null.
            cCommand = cCommand & " and tblcldetails.NCOMMONCLIENTNUMBER=tblnsdlcldetails.NCOMMONCLIENTNUMBER(+) "
            cCommand = cCommand & " and tblcldetails.NCOMMONCLIENTNUMBER=tblcdslcldetails.NCOMMONCLIENTNUMBER(+) "
            cCommand = cCommand & " and tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER(+) "
            cCommand = cCommand & " and tblldcldetails.cintroducercode=tblintroducer.cintroducercode(+) "
            cCommand = cCommand & " and tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode(+) "
            cCommand = cCommand & " and tblcldetails.NCOMMONCLIENTNUMBER=tblclupdaterequest.NCOMMONCLIENTNUMBER "
            cCommand = cCommand & " and tblclupdate.NTRANNUMBER=tblclupdaterequest.NTRANNUMBER "
            ' Request types 13, 19, 20 and 21 never appear in the main table.
            cCommand = cCommand & " and tblclupdaterequest.nreqtype not in (13,19,20,21) "
            ' nvl maps a null email to ' ', so null and blank addresses are both excluded; each
            ' detail query repeats this test against tblcldetails.
            cCommand = cCommand & " and nvl(trim(tblcldetails.cemailaddress),' ')!=' ' "
            ' The shared filter goes after the fixed joins and before p_cReportcond, which is why
            ' its clauses start with " and".
            cCommand = cCommand + lccondition
            ' p_cReportcond uses "|" in place of spaces and each pipe becomes a space, so
            ' "|and|x=1" becomes " and x=1"; it is added to this main query only, not to the
            ' detail queries.
            cCommand = cCommand & p_cReportcond.Replace("|", " ")
            ' Sorts by the first and third select columns, ntrannumber and then nreqtype.
            cCommand = cCommand & "  order by 1,3  "

            lodata = New DataTable
            ' A Nothing result from LD_DataTable is treated below the same way as an empty result.
            lodata = LD_DataTable(cCommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lbrecfound = True
            ' Both no-data paths show the same message, set p_bRecordfound to False and return
            ' after adding one table, so callers must check p_bRecordfound or the table count
            ' before reading detail tables by index.
            If lodata Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZensaTro Error")

                lbrecfound = False
                p_bRecordfound = lbrecfound
                ' An empty DataTable is added so the returned DataSet still gains a table at the
                ' main table's position.
                lodataset.Tables.Add(New DataTable)
                Return lodataset
            End If

            If lodata.Rows.Count <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZensaTro Error")

                lbrecfound = False
                p_bRecordfound = lbrecfound
                ' Here the zero-row result itself is added, so its columns are kept although it
                ' has no rows.
                lodataset.Tables.Add(lodata)
                Return lodataset
            End If


            If lbrecfound = False Then
                If p_cOutputoption = "Screen" Then
                    '' code to slect blank dataset
                    cCommand = "select ' ' as NCOMMONCLIENTNUMBER,' ' as CCLIENTCODE,' ' as CCLIENTNAME, "
                    cCommand = cCommand & " ' ' as CPANNUMBER,' ' as CEMAILADDRESS,' ' as CCLIENTADDRESS1, "
                    cCommand = cCommand & " ' ' as CCLIENTADDRESS2,' ' as CCLIENTADDRESS3,' ' as CCLIENTCOUNTRY , "
                    cCommand = cCommand & " ' ' as CCLIENTSTATE,' ' as CCLIENTCITY ,' ' as CCLIENTPIN  , "
                    cCommand = cCommand & " ' ' as CCORROSADDRESS1,' ' as CCORROSADDRESS2 ,' ' as CCORROSADDRESS3 , "
                    cCommand = cCommand & " ' ' as CCORROSCOUNTRY,' ' as CCORROSSTATE ,'  ' as CCORROSCITY, "
                    cCommand = cCommand & " ' ' as CCORROSPIN,' ' as CPREFIX  ,' ' as CRESNUMBER, "
                    cCommand = cCommand & " ' ' as DACCOUNTOPENDON,' ' as CCOMMONBRANCHCODE  ,' ' as cresnumber,' '  as cdealercode,' ' as cowncode  ,' ' as  CEMAILADDRESS ,' ' as ccdslboid,' ' as cnsdlboid ,0 as NACCOUNTTYPE,' ' as CTERMINALID, "
                    cCommand = cCommand & " ' ' as CBANKNAME  ,' ' as CBANKACCOUNTNUMBER,' ' as cBANKACCOUNTTYPE , "
                    cCommand = cCommand & " ' ' as cintroducername from dual "
                    lodata = New DataTable
                    lodata = LD_DataTable(cCommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

                End If
            End If

            ' p_bRecordfound is True from here on, since both empty cases have already returned.
            p_bRecordfound = lbrecfound
            ' The main table is added first; every later Tables.Add follows the fixed order that
            ' readers of the DataSet rely on.
            lodataset.Tables.Add(lodata)
            'datafetch execution
            ''fetching addressdetails from cldetails
            cCommand = ""
            cCommand = cCommand & " select  tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            ' The quoted aliases become the DataTable column names, spaces included, so consumers
            ' must read "Field Name", "Old Value" and "New Value" exactly as written.
            cCommand = cCommand & " tblpcrchangedetails.cfieldname as ""Field Name"","
            cCommand = cCommand & " tblpcrchangedetails.coldvalue as ""Old Value"","
            cCommand = cCommand & " tblpcrchangedetails.cnewvalue as ""New Value"""
            cCommand = cCommand & " from tblclupdaterequest, tblpcrchangedetails, tblcldetailsupdated,tblcldetails "
            ' Joining tblcldetailsupdated on both transaction and client number keeps only
            ' requests that have an updated-details row; tblpcrchangedetails supplies one row per
            ' changed field.
            cCommand = cCommand & " where tblclupdaterequest.ntrannumber=tblcldetailsupdated.ntrannumber "
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblcldetailsupdated.ncommonclientnumber "
            cCommand = cCommand & " and tblclupdaterequest.ntrannumber=tblpcrchangedetails.ntrannumber"
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblpcrchangedetails.ncommonclientnumber"
            cCommand = cCommand & " and tblclupdaterequest.nreqtype=tblpcrchangedetails.nreqtype"
            ' This table holds type 26 only; the next two tables repeat the same query for types 3
            ' and 4.
            cCommand = cCommand & " and tblclupdaterequest.nreqtype=26"
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblcldetails.ncommonclientnumber"
            cCommand = cCommand & " and nvl(trim(tblcldetails.cemailaddress),' ')!=' ' "
            ' No ORDER BY is added, so row order within this table is left to the database.
            cCommand = cCommand + lccondition
            Dim lodata1 As DataTable
            lodata1 = New DataTable
            lodata1 = LD_DataTable(cCommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

            lodataset.Tables.Add(lodata1)
            'fetching addressdetails from cldetails
            cCommand = ""
            cCommand = cCommand & " select  tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            cCommand = cCommand & " tblpcrchangedetails.cfieldname as ""Field Name"","
            cCommand = cCommand & " tblpcrchangedetails.coldvalue as ""Old Value"","
            cCommand = cCommand & " tblpcrchangedetails.cnewvalue as ""New Value"""
            cCommand = cCommand & " from tblclupdaterequest, tblpcrchangedetails, tblcldetailsupdated,tblcldetails "
            cCommand = cCommand & " where tblclupdaterequest.ntrannumber=tblcldetailsupdated.ntrannumber "
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblcldetailsupdated.ncommonclientnumber "
            cCommand = cCommand & " and tblclupdaterequest.ntrannumber=tblpcrchangedetails.ntrannumber"
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblpcrchangedetails.ncommonclientnumber"
            cCommand = cCommand & " and tblclupdaterequest.nreqtype=tblpcrchangedetails.nreqtype"
            ' Same query as the previous table, for request type 3.
            cCommand = cCommand & " and tblclupdaterequest.nreqtype=3"
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblcldetails.ncommonclientnumber"
            cCommand = cCommand & " and nvl(trim(tblcldetails.cemailaddress),' ')!=' ' "
            cCommand = cCommand + lccondition
            Dim lodata3 As DataTable
            lodata3 = New DataTable
            lodata3 = LD_DataTable(cCommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(lodata3)

            'fetching addressdetails from cldetails
            cCommand = ""
            cCommand = cCommand & " select  tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            cCommand = cCommand & " tblpcrchangedetails.cfieldname as ""Field Name"","
            cCommand = cCommand & " tblpcrchangedetails.coldvalue as ""Old Value"","
            cCommand = cCommand & " tblpcrchangedetails.cnewvalue as ""New Value"""
            cCommand = cCommand & " from tblclupdaterequest, tblpcrchangedetails, tblcldetailsupdated,tblcldetails "
            cCommand = cCommand & " where tblclupdaterequest.ntrannumber=tblcldetailsupdated.ntrannumber "
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblcldetailsupdated.ncommonclientnumber "
            cCommand = cCommand & " and tblclupdaterequest.ntrannumber=tblpcrchangedetails.ntrannumber"
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblpcrchangedetails.ncommonclientnumber"
            cCommand = cCommand & " and tblclupdaterequest.nreqtype=tblpcrchangedetails.nreqtype"
            ' Same query again, for request type 4.
            cCommand = cCommand & " and tblclupdaterequest.nreqtype=4"
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblcldetails.ncommonclientnumber"
            cCommand = cCommand & " and nvl(trim(tblcldetails.cemailaddress),' ')!=' ' "
            cCommand = cCommand + lccondition
            Dim lodata4 As DataTable
            lodata4 = New DataTable
            lodata4 = LD_DataTable(cCommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(lodata4)

            cCommand = ""
            cCommand = cCommand & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            ' The recovery date is converted to dd/mm/yyyy text, so that DataTable column holds
            ' strings, not dates.
            cCommand = cCommand & " tblcldpupdated.cdpid as ""DP ID"",tblcldpupdated.cdpcode as ""DP Code"",tblcldpupdated.cdefaultflag as ""Default Flag"",tblcldpupdated.cpoagiven as ""POA Flag"",tblcldpupdated.cdprecoveryflag  as ""DP recovery Flag"",to_char(tblcldpupdated.ddprecoverydate,'dd/MM/YYYY') as ""DP Recovery Dt"""
            cCommand = cCommand & " from tblclupdaterequest, tblcldpupdated ,tblcldetails"
            cCommand = cCommand & " where tblclupdaterequest.ntrannumber = tblcldpupdated.ntrannumber"
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblcldpupdated.ncommonclientnumber"
            ' Only DP rows whose cnewrec is 'Y' or 'M' are taken; any other value is left out.
            cCommand = cCommand & " and tblcldpupdated.cnewrec in ('Y','M')"
            cCommand = cCommand & " and tblclupdaterequest.nreqtype=2"
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblcldetails.ncommonclientnumber"
            cCommand = cCommand & " and nvl(trim(tblcldetails.cemailaddress),' ')!=' ' "
            cCommand = cCommand + lccondition
            ' Within each transaction the rows are sorted by default flag descending, so with
            ' flags 'Y' and 'N' the 'Y' row comes first.
            cCommand = cCommand & " order by ntrannumber asc,cdefaultflag desc"
            Dim lodata5 As DataTable
            lodata5 = New DataTable
            lodata5 = LD_DataTable(cCommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(lodata5)

            'bankdetails
            cCommand = ""
            cCommand = cCommand & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            cCommand = cCommand & " tblclbankupdated.cbankname as ""BankName"", tblclbankupdated.cbankaccountnumber as ""A/cNo"","
            ' Account type 1 gives 'Saving ' with a trailing space, 2 gives 'Current', and any
            ' other value, null included, gives 'Others'.
            cCommand = cCommand & " decode(tblclbankupdated.nbankaccounttype,1,'Saving ',2,'Current','Others') as ""A/cType"",tblclbankupdated.cbankmicrcode as ""MICRCode"", tblclbankupdated.cifsccode as ""IFSCCode"","
            ' Default flag '1' shows as 'Y'; every other value, null included, shows as 'N'.
            cCommand = cCommand & " decode(tblclbankupdated.cdefaultflag,'1','Y','N') as ""DefaultFlag"", tblclbankupdated.cdefaultmode as ""PaymentMode"" "
            cCommand = cCommand & " from tblclupdaterequest, tblclbankupdated ,tblcldetails"
            cCommand = cCommand & " where tblclupdaterequest.ntrannumber = tblclbankupdated.ntrannumber"
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblclbankupdated.ncommonclientnumber"
            cCommand = cCommand & " and tblclbankupdated.cnewrec in ('Y','M')"
            cCommand = cCommand & " and tblclupdaterequest.nreqtype=1"
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblcldetails.ncommonclientnumber"
            cCommand = cCommand & " and nvl(trim(tblcldetails.cemailaddress),' ')!=' ' "
            cCommand = cCommand + lccondition
            ' Sorting uses the raw cdefaultflag column rather than the Y/N alias, so a '1' row
            ' comes before a '0' row in the same transaction.
            cCommand = cCommand & " order by ntrannumber asc,cdefaultflag desc"
            Dim lodata2 As DataTable
            lodata2 = New DataTable
            lodata2 = LD_DataTable(cCommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(lodata2)
            'status
            cCommand = ""
            cCommand = cCommand & " select  tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            cCommand = cCommand & " tblpcrchangedetails.cfieldname as ""Field Name"","
            cCommand = cCommand & " tblpcrchangedetails.coldvalue as ""Old Value"","
            cCommand = cCommand & " tblpcrchangedetails.cnewvalue as ""New Value"""
            cCommand = cCommand & " from tblclupdaterequest, tblpcrchangedetails, tblcldetailsupdated ,tblcldetails"
            cCommand = cCommand & " where tblclupdaterequest.ntrannumber=tblcldetailsupdated.ntrannumber "
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblcldetailsupdated.ncommonclientnumber "
            cCommand = cCommand & " and tblclupdaterequest.ntrannumber=tblpcrchangedetails.ntrannumber"
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblpcrchangedetails.ncommonclientnumber"
            cCommand = cCommand & " and tblclupdaterequest.nreqtype=tblpcrchangedetails.nreqtype"
            ' Type 12 change rows, in the same shape as the earlier change-detail tables.
            cCommand = cCommand & " and tblclupdaterequest.nreqtype=12"
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblcldetails.ncommonclientnumber"
            cCommand = cCommand & " and nvl(trim(tblcldetails.cemailaddress),' ')!=' ' "
            cCommand = cCommand + lccondition

            Dim lodata6 As DataTable
            lodata6 = New DataTable
            lodata6 = LD_DataTable(cCommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(lodata6)

            cCommand = ""
            cCommand = cCommand & " select  tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            cCommand = cCommand & " tblpcrchangedetails.cfieldname as ""Field Name"","
            cCommand = cCommand & " tblpcrchangedetails.coldvalue as ""Old Value"","
            cCommand = cCommand & " tblpcrchangedetails.cnewvalue as ""New Value"""
            ' This variant joins tblclproxyupdated instead of tblcldetailsupdated, so a type 25
            ' request needs a proxy-updated row to appear.
            cCommand = cCommand & " from tblclupdaterequest, tblpcrchangedetails, tblclproxyupdated,tblcldetails "
            cCommand = cCommand & " where tblclupdaterequest.ntrannumber=tblclproxyupdated.ntrannumber "
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblclproxyupdated.ncommonclientnumber "
            cCommand = cCommand & " and tblclupdaterequest.ntrannumber=tblpcrchangedetails.ntrannumber"
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblpcrchangedetails.ncommonclientnumber"
            cCommand = cCommand & " and tblclupdaterequest.nreqtype=tblpcrchangedetails.nreqtype"
            cCommand = cCommand & " and tblclupdaterequest.nreqtype=25"
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblcldetails.ncommonclientnumber"
            cCommand = cCommand & " and nvl(trim(tblcldetails.cemailaddress),' ')!=' ' "
            cCommand = cCommand + lccondition
            Dim lodata7 As DataTable
            lodata7 = New DataTable
            lodata7 = LD_DataTable(cCommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(lodata7)

            cCommand = ""
            cCommand = cCommand & " select  tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            cCommand = cCommand & " tblpcrchangedetails.cfieldname as ""Field Name"","
            cCommand = cCommand & " tblpcrchangedetails.coldvalue as ""Old Value"","
            cCommand = cCommand & " tblpcrchangedetails.cnewvalue as ""New Value"""
            cCommand = cCommand & " from tblclupdaterequest, tblpcrchangedetails, tblcldetailsupdated,tblcldetails "
            cCommand = cCommand & " where tblclupdaterequest.ntrannumber=tblcldetailsupdated.ntrannumber "
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblcldetailsupdated.ncommonclientnumber "
            cCommand = cCommand & " and tblclupdaterequest.ntrannumber=tblpcrchangedetails.ntrannumber"
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblpcrchangedetails.ncommonclientnumber"
            cCommand = cCommand & " and tblclupdaterequest.nreqtype=tblpcrchangedetails.nreqtype"
            ' One table covers all of these request types together, so readers must split its rows
            ' by the nreqtype column.
            cCommand = cCommand & " and tblclupdaterequest.nreqtype in (7,16,21,22,24,27,28,29,30,31,32,34,35,36,38) "
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblcldetails.ncommonclientnumber"
            cCommand = cCommand & " and nvl(trim(tblcldetails.cemailaddress),' ')!=' ' "
            cCommand = cCommand + lccondition
            Dim lodata8 As DataTable
            lodata8 = New DataTable
            lodata8 = LD_DataTable(cCommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(lodata8)

            cCommand = ""
            cCommand = cCommand & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,cldetail.csegmentactivated   as ""SegmentType"","
            ' listagg joins the exchanges of each group into one comma list sorted by exchange, so
            ' exchanges "B" and "A" for the same segment and flag become "A,B".
            cCommand = cCommand & " listagg(cldetail.cexchange,',')  within group (order by cexchange) as  ""Exchange"","
            cCommand = cCommand & " decode(cldetail.cflag,'Y','Yes','No')   as ""Activated"""
            cCommand = cCommand & " from tblclsegmentupdated cldetail,tblclupdaterequest,tblclupdateaudit,tblldclsegmentaudit,tblcldetails"
            cCommand = cCommand & " where tblclupdaterequest.ntrannumber = cldetail.ntrannumber"
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=cldetail.ncommonclientnumber"
            cCommand = cCommand & " and tblclupdaterequest.nreqtype=8"
            cCommand = cCommand & " and tblclupdaterequest.ntrannumber=tblclupdateaudit.ntrannumber"
            cCommand = cCommand & " and tblclupdateaudit.newcstatusflag(+)='V'"
            cCommand = cCommand & " and tblclupdateaudit.ncommonclientnumber=tblldclsegmentaudit.ncommonclientnumber"
            cCommand = cCommand & " and tblclupdaterequest.cfirmnumber=tblldclsegmentaudit.cfirmnumber"
            ' Audit rows are matched to segment-audit rows of the same client and firm on the same
            ' calendar day; trunc drops the time so any hour of that day matches.
            cCommand = cCommand & " and trunc(tblclupdateaudit.dmoddate)=trunc(tblldclsegmentaudit.dmoddate)"
            cCommand = cCommand & " and cldetail.cexchange=tblldclsegmentaudit.oldcexchange"
            cCommand = cCommand & " and cldetail.csegmentactivated=tblldclsegmentaudit.oldcsegmentactivated"
            ' Only segments whose flag differs between the old and new audit values, after
            ' trimming, are listed.
            cCommand = cCommand & " and trim(tblldclsegmentaudit.oldcflag)!=trim(tblldclsegmentaudit.newcflag)"
            cCommand = cCommand & " and tblclupdaterequest.ncommonclientnumber=tblcldetails.ncommonclientnumber"
            cCommand = cCommand & " and nvl(trim(tblcldetails.cemailaddress),' ')!=' ' "
            ' The shared filter is added before GROUP BY because its clauses are WHERE conditions
            ' beginning with " and".
            cCommand = cCommand + lccondition
            ' Grouping by transaction, type, segment and flag lets listagg build one row per
            ' segment and activation state in each transaction.
            cCommand = cCommand & " group by tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,cldetail.csegmentactivated,cldetail.cflag              "
            Dim lodata9 As DataTable
            lodata9 = New DataTable
            lodata9 = LD_DataTable(cCommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(lodata9)

            SetWorkingSet()
            Return lodataset
        Catch ex As Exception
            ' After CatchOperations receives the exception, Exit Function returns Nothing, unlike
            ' the no-data paths, so callers must handle a Nothing DataSet as well as a one-table
            ' one.
            CatchOperations(ex, Nothing)
            Exit Function
        End Try


    End Function
#End Region

End Class

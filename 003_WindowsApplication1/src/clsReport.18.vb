' Builds and runs date-range report queries. Each public function assembles an Oracle SELECT as
' text, splices in From and To dates given as dd/mm/yyyy strings, and passes it with the caller's
' user, password and database string to LD_DataTable. It then returns the resulting DataTable.
' Every function follows the same sequence: double the single quotes in the dates, clear the
' shared p_bRecordfound flag, run the query, show "Data Not Available" when the table is Nothing
' or empty, then set the flag and return, sending exceptions to generalmodule.CatchOperations.
' Option Compare Text makes VB string comparisons here, such as the report option checks in
' ClientBankDetails, case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports CCMUpdate.tblauditlogAudit

Partial Public Class clsReport


    ''' <summary>
    ''' Returns the tblreekycdata rows whose ddate falls on any day from p_cFromDate to p_cTodate
    ''' inclusive. Each row carries index, back office code, request id, option, field name, field
    ''' value and date under double-quoted display headers.
    ''' </summary>
    Public Function UpdateReekycData(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String,
                                    ByVal p_cOutputoption As String, ByVal p_cFromDate As String,
                                    ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String,
                                     ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String,
                                     ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String,
                                     ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lccommand As String = ""
        Dim lcwhere As String = ""
        ' glResult starts False, so the flag means failure until a query has actually returned
        ' rows.
        Dim glResult As Boolean = False ' Fail
        Try
            ' Doubling each single quote keeps any quote in the date text inside the SQL string
            ' literal the date is spliced into. to_date then rejects the malformed date instead of
            ' the quote ending the literal early.
            p_cFromDate = Replace(p_cFromDate, "'", "''")
            p_cTodate = Replace(p_cTodate, "'", "''")
            lccommand = ""
            lccommand &= " select tblreekycdata.nindex as ""Index"","
            lccommand &= " tblreekycdata.cbackofficecode as ""Back Office Code"","
            lccommand &= " tblreekycdata.nrequestid as ""Request ID"","
            lccommand &= " tblreekycdata.coption as ""Option"","
            lccommand &= " tblreekycdata.cfieldname as ""Field Name"","
            lccommand &= " tblreekycdata.cfieldvalue as ""Field Value"","
            lccommand &= " tblreekycdata.ddate as ""Modified Date"""
            lccommand &= " from tblreekycdata"
            ' to_char followed by to_date drops the time of day, so the comparison works by
            ' calendar day. A row stamped late in the evening of the To day still satisfies <=,
            ' which a direct comparison with to_date(p_cTodate), which is midnight, would not.
            lccommand &= " where (to_date(to_char(tblreekycdata.ddate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate & "','dd/mm/yyyy') "
            lccommand &= " and to_date(to_char(tblreekycdata.ddate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & p_cTodate & "','dd/mm/yyyy') ) "


            ' Clearing the flag before the query means that if LD_DataTable throws, the caller
            ' still sees p_bRecordfound as False.
            p_bRecordfound = glResult
            lodata = New DataTable
            ' LD_DataTable receives the finished SQL, the caller's credentials and lcErrormsg. The
            ' New DataTable on the line above is replaced by whatever this call returns, Nothing
            ' included.
            lodata = LD_DataTable(lccommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

            ' Success is assumed here and withdrawn below for a Nothing or empty table. Both cases
            ' show the same message box and still return lodata, so the caller must check
            ' p_bRecordfound or the row count, since no exception is raised.
            glResult = True '- Sucessful
            If lodata Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                glResult = False
            ElseIf lodata.Rows.Count <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                glResult = False
            End If

            p_bRecordfound = glResult
            Return lodata
        Catch ex As Exception
            ' After CatchOperations the function ends without a Return, so the caller receives
            ' Nothing. p_bRecordfound stays False.
            generalmodule.CatchOperations(ex, Me)
        End Try


    End Function

    ''' <summary>
    ''' Lists TBLckycupdated records updated on any day in the range, with their name, entity,
    ''' address, contact and IPV update flags. Each record is joined to the client master and KRA
    ''' details and, where present, to the LD, CDSL and NSDL detail tables.
    ''' </summary>
    Public Function CkycModifiedData(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String,
                                    ByVal p_cOutputoption As String, ByVal p_cFromDate As String,
                                    ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String,
                                     ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String,
                                     ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String,
                                     ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lccommand As String = ""
        Dim lcwhere As String = ""
        Dim glResult As Boolean = False ' Fail
        Try
            p_cFromDate = Replace(p_cFromDate, "'", "''")
            p_cTodate = Replace(p_cTodate, "'", "''")
            lccommand = ""
            ' DISTINCT drops identical rows that the joins produce when a client has several
            ' detail rows with the same selected values. The decode maps NHOLDER 1 to 3 to '1st'
            ' to '3rd' and 4 to '4th-POA'. Any other value, NULL included, falls to the default
            ' '1st', so holder 5 also shows as '1st'.
            lccommand &= " SELECT distinct TBLckycupdated.NEDITTRANNUMBER     as ""Tran No"",TBLCLMAST.CCLIENTCODE as ""Client Code"",TBLLDCLDETAILS.COWNCODE AS ""LD Client Code"",tblldcldetails.cterminalid as ""Terminal Code"", TBLCLMAST.CCLIENTNAME as ""Client Name"",decode(TBLckycupdated.NHOLDER,1,'1st',2,'2nd',3,'3rd',4,'4th-POA','1st')  as ""Holder"",TBLCCMKRACLDETAILS.CENTITYCODE as ""KRA Entity"",TBLckycupdated.DUPDATEDON as ""Updated On"","
            lccommand &= " TBLCLMAST.naccounttype as ""Account Type"",TBLckycupdated.NCOMMONCLIENTNUMBER as ""Common Client No"", "
            ' Both BO ID columns come from outer-joined tables, so they are NULL for a client
            ' without a CDSL or NSDL row.
            lccommand &= " tblcdslcldetails.cclientboid AS ""CdslClientBoDpid"" , tblnsdlcldetails.cclientboid AS ""NsdlClientBoDpid"","
            lccommand &= "        TBLckycupdated.CMAKER              as ""User"","
            lccommand &= " 	      TBLckycupdated.CSTATUSFLAG         as ""Status Flag"","
            lccommand &= " 	      TBLckycupdated.CNAMEUPDATEFLAG     as ""Name Update Flag"","
            lccommand &= " 	      TBLckycupdated.CENTITYUPDATEFLAG   as ""Entity Update Flag"","
            lccommand &= " 	      TBLckycupdated.CADDRESSCHANGEFLAG  as ""Address Change Flag"","
            lccommand &= "    	  TBLckycupdated.CCONTACTCHANGEFLAG  as ""Contact Change Flag"","
            lccommand &= "        TBLckycupdated.CIPVUPDATEFLAG      as ""IPV Update Flag"" "
            lccommand &= " FROM TBLCLMAST,TBLLDCLDETAILS , tblcdslcldetails , tblnsdlcldetails,TBLckycupdated,TBLCCMKRACLDETAILS  "
            ' These joins are inner: an update row appears only if its client exists in TBLCLMAST
            ' and TBLCCMKRACLDETAILS has a row for the same client and the same holder number.
            lccommand &= "  where TBLckycupdated.NCOMMONCLIENTNUMBER = tblclmast.NCOMMONCLIENTNUMBER "
            lccommand &= "   and TBLCLMAST.NCOMMONCLIENTNUMBER = TBLCCMKRACLDETAILS.NCOMMONCLIENTNUMBER"
            lccommand &= "   and TBLckycupdated.nholder = TBLCCMKRACLDETAILS.nholder"
            ' The (+) marks make the LD, CDSL and NSDL tables Oracle outer joins. A client missing
            ' from any of them is kept with NULLs in those columns rather than dropped.
            lccommand &= " and TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER (+) "
            lccommand &= " and  TBLCLMAST.NCOMMONCLIENTNUMBER = tblcdslcldetails.NCOMMONCLIENTNUMBER (+) "
            lccommand &= " and  TBLCLMAST.NCOMMONCLIENTNUMBER = tblnsdlcldetails.NCOMMONCLIENTNUMBER (+) "
            ' Same whole-day comparison as in UpdateReekycData, applied to DUPDATEDON.
            lccommand &= "   and to_date(to_char(TBLckycupdated.DUPDATEDON , 'dd/MM/yyyy'),'dd/mm/yyyy')"
            lccommand &= "         >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy')"
            lccommand &= "  and to_date(to_char(TBLckycupdated.DUPDATEDON , 'dd/MM/yyyy'),'dd/mm/yyyy') "
            lccommand &= "  <= to_date('" & p_cTodate & "', 'dd/mm/yyyy')"


            p_bRecordfound = glResult
            lodata = New DataTable
            lodata = LD_DataTable(lccommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

            glResult = True '- Sucessful
            If lodata Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                glResult = False
            ElseIf lodata.Rows.Count <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                glResult = False
            End If

            p_bRecordfound = glResult
            Return lodata
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try


    End Function

    ''' <summary>
    ''' Lists SMS and e-mail log rows sent in the date range, with client identifiers. Two SELECTs
    ''' joined by UNION ALL split clients by tblclmast.naccounttype. Types 1, 3, 5 and 7 take back
    ''' office code and terminal ID from tblldcldetails, while types 2, 4 and 6 get a single space
    ''' in both. A log row whose client has any other account type appears in neither branch.
    ''' </summary>
    Public Function AutoEmailSMSLog(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String,
                                    ByVal p_cOutputoption As String, ByVal p_cFromDate As String,
                                    ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String,
                                     ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String,
                                     ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String,
                                     ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lccommand As String = ""
        Dim lcwhere As String = ""
        Dim glResult As Boolean = False ' Fail
        Try
            p_cFromDate = Replace(p_cFromDate, "'", "''")
            p_cTodate = Replace(p_cTodate, "'", "''")
            lccommand = ""
            lccommand &= " select tblclmast.cclientcode as ""Client Code"","
            lccommand &= " tblldcldetails.cowncode as ""Back office Code"","
            lccommand &= " tblldcldetails.cterminalid as ""Terminal ID"","
            lccommand &= " tblcdslcldetails.cclientboid as ""CDSL BO ID"","
            lccommand &= " tblnsdlcldetails.cclientboid as ""NSDL BO ID"","
            lccommand &= " tblsmsemaillog.csmsemailflag  as ""SMS/Email Flag"","
            lccommand &= " tblsmsemaillog.cemailmobile as ""Mobile/Email"","
            lccommand &= " tblsmsemaillog.nsmsprovider as ""SMS Provider"","
            lccommand &= " tblsmsemaillog.cmessagedesc as ""Message Description"","
            lccommand &= " tblsmsemaillog.nsmsreturnstatus as ""Return Status"","
            ' The sent date is truncated to the day in the output as well as in the filter. The
            ' final ORDER BY therefore sorts by day only, and rows sent on the same day come in no
            ' set order.
            lccommand &= " to_date(to_char(tblsmsemaillog.dsentdate,'dd/mm/yyyy'),'dd/mm/yyyy') as ""Sent Date"","
            lccommand &= " tblsmsemaillog.csendbyuser as ""Sent By"","
            lccommand &= " tblsmsemaillog.creturnmessage as ""Return Message"""
            ' tblldclchqprdet is joined but not selected. It limits this branch to clients that
            ' have a row there with the same firm number as their tblldcldetails row. A client
            ' with such rows for two firms yields each log entry twice.
            lccommand &= "  from tblsmsemaillog,tblclmast,tblldcldetails,tblldclchqprdet, tblcdslcldetails,tblnsdlcldetails"
            lccommand &= "  where tblsmsemaillog.ncommonclientnumber=tblclmast.ncommonclientnumber"
            lccommand &= "  and tblsmsemaillog.ncommonclientnumber=tblldcldetails.ncommonclientnumber"
            lccommand &= "  and tblsmsemaillog.ncommonclientnumber=tblldclchqprdet.ncommonclientnumber"
            lccommand &= "  and tblldcldetails.cfirmnumber=tblldclchqprdet.cfirmnumber"
            lccommand &= "  and tblsmsemaillog.ncommonclientnumber=tblcdslcldetails.ncommonclientnumber(+)"
            lccommand &= "  and tblsmsemaillog.ncommonclientnumber=tblnsdlcldetails.ncommonclientnumber(+)"
            lccommand &= "  and tblclmast.naccounttype in (1,3,5,7)"
            lccommand &= "   and to_date(to_char(tblsmsemaillog.dsentdate, 'dd/MM/yyyy'),'dd/mm/yyyy')"
            lccommand &= "         >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy')"

            lccommand &= "  and to_date(to_char(tblsmsemaillog.dsentdate , 'dd/MM/yyyy'),'dd/mm/yyyy') "
            lccommand &= "  <= to_date('" & p_cTodate & "', 'dd/mm/yyyy')"
            ' UNION ALL keeps duplicate rows and needs both SELECTs to have the same number of
            ' columns, in the same order and with compatible types. A column added to one branch
            ' must be added to the other, and the result headers come from the first branch.
            lccommand &= "  union all"
            lccommand &= "  select tblclmast.cclientcode as ""Client Code"","
            ' ' ' is a one-space string, not Oracle's empty string, which would be NULL. These
            ' columns are therefore blank text for this branch.
            lccommand &= " ' ' as ""Back office Code"","
            lccommand &= " ' ' as ""Terminal ID"","
            lccommand &= " tblcdslcldetails.cclientboid as ""CDSL BO ID"","
            lccommand &= " tblnsdlcldetails.cclientboid as ""NSDL BO ID"","
            lccommand &= " tblsmsemaillog.csmsemailflag  as ""SMS/Email Flag"","
            lccommand &= " tblsmsemaillog.cemailmobile as ""Mobile/Email"","
            lccommand &= " tblsmsemaillog.nsmsprovider as ""SMS Provider"","
            lccommand &= " tblsmsemaillog.cmessagedesc as ""Message Description"","
            lccommand &= " tblsmsemaillog.nsmsreturnstatus as ""Return Status"","
            lccommand &= " to_date(to_char(tblsmsemaillog.dsentdate,'dd/mm/yyyy'),'dd/mm/yyyy') as ""Sent Date"","
            lccommand &= " tblsmsemaillog.csendbyuser as ""Sent By"","
            lccommand &= " tblsmsemaillog.creturnmessage as ""Return Message"""
            ' This branch does not join tblldcldetails or tblldclchqprdet, so these clients need
            ' only a tblclmast row. CDSL and NSDL remain outer joins, as in the first branch.
            lccommand &= "  from tblsmsemaillog,tblclmast, tblcdslcldetails,tblnsdlcldetails"
            lccommand &= "  where tblsmsemaillog.ncommonclientnumber=tblclmast.ncommonclientnumber"
            lccommand &= "  and tblsmsemaillog.ncommonclientnumber=tblcdslcldetails.ncommonclientnumber(+)"
            lccommand &= "  and tblsmsemaillog.ncommonclientnumber=tblnsdlcldetails.ncommonclientnumber(+)"
            lccommand &= "  and tblclmast.naccounttype in (2,4,6)"
            lccommand &= "   and to_date(to_char(tblsmsemaillog.dsentdate , 'dd/MM/yyyy'),'dd/mm/yyyy')"
            lccommand &= "         >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy')"
            lccommand &= "  and to_date(to_char(tblsmsemaillog.dsentdate , 'dd/MM/yyyy'),'dd/mm/yyyy') "
            lccommand &= "  <= to_date('" & p_cTodate & "', 'dd/mm/yyyy')"
            ' ORDER BY after the last branch sorts the whole union. The double-quoted alias must
            ' match the first branch's header exactly, including case.
            lccommand &= " order by ""Sent Date"""
            p_bRecordfound = glResult
            lodata = New DataTable
            lodata = LD_DataTable(lccommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

            glResult = True '- Sucessful
            If lodata Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                glResult = False
            ElseIf lodata.Rows.Count <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                glResult = False
            End If

            p_bRecordfound = glResult
            Return lodata
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try


    End Function
    ''' <summary>
    ''' Lists client document images with client code, name, back office code, description, scan
    ''' date, export type and holder. A document is included when its scan date, or the client's
    ''' account opening date when the scan date is NULL, falls in the range.
    ''' </summary>
    Public Function DocumentDetails(ByVal p_cFromDate As String, ByVal p_cTodate As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String) As DataTable
        Dim lccommand As String
        Dim glResult As Boolean = False
        Try
            p_cFromDate = Replace(p_cFromDate, "'", "''")
            p_cTodate = Replace(p_cTodate, "'", "''")
            p_bRecordfound = glResult
            lccommand = ""
            lccommand = "select tblclmast.cclientcode ""Client Code"",tblclmast.cclientname ""Client Name"",tblldcldetails.cowncode ""Back Office Code"",tblcmcldocimages.cdocumentdescription ""Documents"","
            ' decode turns CEXPORTTYPE 'C' into 'CKYC' and 'N' into 'Normal'. It has no default,
            ' so any other value or NULL gives NULL. dscandate has no alias, so its column keeps
            ' the database column name.
            lccommand &= " tblcmcldocimages.dscandate,decode(CEXPORTTYPE,'C','CKYC','N','Normal') ""Export Type"","
            ' Holder numbers 1 to 4 map to the four labels and any other value maps to NULL.
            ' CkycModifiedData differs here, because its decode defaults to '1st'.
            lccommand &= " decode(tblcmcldocimages.nholder,1,'First Holder',2,'Second Holder',3,'Third Holder',4,'POA') Holder"
            lccommand &= " from tblcmcldocimages"
            ' Both joins are inner, so a document is listed only when its client has rows in
            ' tblclmast and tblldcldetails. It is listed once per tblldcldetails row of that
            ' client.
            lccommand &= " inner join tblclmast on tblcmcldocimages.ncommonclientnumber = tblclmast.ncommonclientnumber"
            lccommand &= " inner join tblldcldetails on tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber"

            ' nvl falls back to tblclmast.daccountopendon when dscandate is NULL, so an undated
            ' document is filtered by the account opening day. If both dates are NULL, the
            ' comparison is unknown and the row is left out.
            lccommand &= " where to_date(to_char(nvl(tblcmcldocimages.dscandate,tblclmast.daccountopendon),'dd/MM/yyyy'),'dd/MM/yyyy') >=to_date('" & p_cFromDate & "', 'dd/mm/yyyy')"
            lccommand &= " and to_date(to_char(nvl(tblcmcldocimages.dscandate,tblclmast.daccountopendon),'dd/MM/yyyy'),'dd/MM/yyyy') <=to_date('" & p_cTodate & "', 'dd/mm/yyyy')"

            lodata = New DataTable
            lodata = LD_DataTable(lccommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

            glResult = True '- Sucessful
            If lodata Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                glResult = False
            ElseIf lodata.Rows.Count <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                glResult = False
            End If

            p_bRecordfound = glResult
            Return lodata
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try

    End Function
    ''' <summary>
    ''' Lists client bank accounts with beneficiary code, payment mode, account number, IFSC, bank,
    ''' branch and account type code. p_ReportOption chooses the date filter. "Modified Date" keeps
    ''' clients with bank audit rows in the range, "Transmitted Date" filters by
    ''' tblclmast.dfirsttransmitdate, and any other value adds no date condition at all.
    ''' </summary>
    Public Function ClientBankDetails(ByVal p_cFromDate As String, ByVal p_cTodate As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String, p_ReportOption As String) As DataTable
        Dim lccommand As String
        Dim glResult As Boolean = False
        Try
            p_cFromDate = Replace(p_cFromDate, "'", "''")
            p_cTodate = Replace(p_cTodate, "'", "''")
            p_bRecordfound = glResult
            lccommand = ""
            lccommand = "select tblldcldetails.cterminalid as ""Beneficiary Code"","
            lccommand &= "      tblldcldpbank.cdefaultmode as ""Payment Method Name"" ,"
            ' generalmodule.getmaskstr receives the key "BANKACNO" and the column name, and its
            ' returned text goes straight into the select list. It must therefore form a valid SQL
            ' expression ahead of the alias that follows.
            lccommand &= generalmodule.getmaskstr("BANKACNO", "tblldcldpbank.cbankaccountnumber") & " as ""Bene Account No"","
            lccommand &= "      tblldclbankdetails.cifsccode as ""NEFT/RTGS IFSC Code"","
            lccommand &= "      tblldclbankdetails.cifsccode as ""NEFT/RTGS IFSC Code"","
            lccommand &= "      tblldcldpbank.cbankname as ""Bene Bank Name"","
            lccommand &= "      tblldclbankdetails.cbranchcode as ""Bene Branch Name"","
            ' Account type 1 maps to '10' and 2 maps to '11'; any other value or NULL gives NULL.
            lccommand &= "      DECODE (TBLLDCLBANKDETAILS.NBANKACCOUNTTYPE,1,'10',2 ,'11') as ""Bene Account Type Code"""
            lccommand &= " from tblldcldetails, tblldclbankdetails, tblldcldpbank, tblclmast"

            ' The inline view has to join the FROM list here, before the WHERE clause begins. For
            ' that reason the same option is tested again below to add its join conditions.
            If p_ReportOption = "Modified Date" Then
                lccommand &= " ,("
                ' For each client the inline view keeps the latest modification time among its
                ' audit rows in the date range. A client changed several times in the range
                ' therefore appears once in ModifiedData.
                lccommand &= "     select max(tblldclbankdetailsaudit.dmoddate) dmoddate,tblldclbankdetailsaudit.ncommonclientnumber"
                lccommand &= "     from tblldclbankdetailsaudit"
                lccommand &= "     where to_date(to_char(tblldclbankdetailsaudit.dmoddate,'dd/MM/yyyy'),'dd/MM/yyyy') >=to_date('" & p_cFromDate & "', 'dd/mm/yyyy')"
                lccommand &= "           and to_date(to_char(tblldclbankdetailsaudit.dmoddate,'dd/MM/yyyy'),'dd/MM/yyyy') <=to_date('" & p_cTodate & "', 'dd/mm/yyyy')"
                lccommand &= "     group by tblldclbankdetailsaudit.ncommonclientnumber"
                ' tblldclbankdetailsaudit is listed again outside the view, so the audit row
                ' carrying that latest time can be matched below by client, firm and date.
                lccommand &= ")ModifiedData, tblldclbankdetailsaudit"
            End If

            ' A bank detail row pairs with a DP bank row only when client, bank code, bank name,
            ' account number and firm all agree.
            lccommand &= " where tblldclbankdetails.ncommonclientnumber =  tblldcldpbank.ncommonclientnumber"
            lccommand &= "       and tblldclbankdetails.cbankcode = tblldcldpbank.cbankcode"
            lccommand &= "       and tblldclbankdetails.cbankname   =  tblldcldpbank.cbankname"
            lccommand &= "       and tblldclbankdetails.cbankaccountnumber =tblldcldpbank.cbankaccountnumber "
            lccommand &= "       and tblldcldetails.ncommonclientnumber = tblldclbankdetails.ncommonclientnumber"
            lccommand &= "       and tblldcldetails.cfirmnumber = tblldclbankdetails.cfirmnumber"
            lccommand &= "       and tblldcldetails.cfirmnumber = tblldcldpbank.cfirmnumber"
            lccommand &= "       and tblldcldetails.ncommonclientnumber = tblclmast.ncommonclientnumber"

            ' These conditions tie each bank row to its client's latest in-range audit time. Two
            ' audit rows with that same time and firm repeat the bank row.
            If p_ReportOption = "Modified Date" Then
                lccommand &= "   and tblldclbankdetails.ncommonclientnumber = ModifiedData.ncommonclientnumber"
                lccommand &= "   and tblldclbankdetailsaudit.cfirmnumber = tblldcldetails.cfirmnumber"
                lccommand &= "   and tblldclbankdetailsaudit.dmoddate = ModifiedData.dmoddate"
                lccommand &= "   and tblldclbankdetailsaudit.ncommonclientnumber = ModifiedData.ncommonclientnumber"
            End If

            ' This filters on the day of tblclmast.dfirsttransmitdate. The two option values
            ' cannot both match, so at most one date condition is ever added.
            If p_ReportOption = "Transmitted Date" Then
                lccommand &= "   and to_date(to_char(tblclmast.dfirsttransmitdate,'dd/MM/yyyy'),'dd/MM/yyyy') >=to_date('" & p_cFromDate & "', 'dd/mm/yyyy')"
                lccommand &= "   and to_date(to_char(tblclmast.dfirsttransmitdate,'dd/MM/yyyy'),'dd/MM/yyyy') <=to_date('" & p_cTodate & "', 'dd/mm/yyyy')"

            End If

            lodata = New DataTable
            lodata = LD_DataTable(lccommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

            glResult = True '- Sucessful
            If lodata Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                glResult = False
            ElseIf lodata.Rows.Count <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                glResult = False
            End If

            p_bRecordfound = glResult
            Return lodata
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try

    End Function
    ''' <summary>
    ''' Lists the terminal ID and client name of each client whose first transmit date falls in the
    ''' range, followed by empty address, contact and limit columns.
    ''' </summary>
    Public Function BeneficiaryDetails(ByVal p_cFromDate As String, ByVal p_cTodate As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String) As DataTable
        Dim lccommand As String
        Dim glResult As Boolean = False
        Try
            p_cFromDate = Replace(p_cFromDate, "'", "''")
            p_cTodate = Replace(p_cTodate, "'", "''")
            p_bRecordfound = glResult
            lccommand = ""
            lccommand = "select tblldcldetails.cterminalid as ""Beneficiary Code"","
            lccommand &= "      tblclmast.cclientname as ""Beneficiary Name"","
            ' In Oracle '' is NULL, so these nine columns are NULL in every row. They still
            ' appear, in this order and with their headers, in the returned DataTable.
            lccommand &= "'' as ""Address 1"","
            lccommand &= "'' as ""Address 2"","
            lccommand &= "'' as ""Address 3"","
            lccommand &= "'' as ""Location Name"","
            lccommand &= "'' as ""State Name"","
            lccommand &= "'' as ""Pin Code"","
            lccommand &= "'' as ""Email"","
            lccommand &= "'' as ""Mobile Number"","
            lccommand &= "'' as ""OverAll Limit"""
            lccommand &= " from tblldcldetails,tblclmast"
            lccommand &= " where tblldcldetails.ncommonclientnumber = tblclmast.ncommonclientnumber"
            ' A client with a NULL dfirsttransmitdate fails both comparisons and is not listed. A
            ' client with several tblldcldetails rows appears once per row.
            lccommand &= "   and to_date(to_char(tblclmast.dfirsttransmitdate,'dd/MM/yyyy'),'dd/MM/yyyy') >=to_date('" & p_cFromDate & "', 'dd/mm/yyyy')"
            lccommand &= "   and to_date(to_char(tblclmast.dfirsttransmitdate,'dd/MM/yyyy'),'dd/MM/yyyy') <=to_date('" & p_cTodate & "', 'dd/mm/yyyy')"
            lodata = New DataTable
            lodata = LD_DataTable(lccommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

            glResult = True '- Sucessful
            If lodata Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                glResult = False
            ElseIf lodata.Rows.Count <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                glResult = False
            End If

            p_bRecordfound = glResult
            Return lodata
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try

    End Function
End Class

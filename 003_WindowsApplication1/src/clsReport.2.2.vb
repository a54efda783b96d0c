' Builds and runs two Oracle report queries and returns each result as a DataTable. Both methods
' follow the same path. They turn the client-selection arguments into an extra WHERE fragment and
' split p_cReportcond on "|", so that its first part filters the union branch for account types 1,
' 3, 5 and 7 and its second part the branch for types 2, 4 and 6. They then pass the SQL text to
' LD_DataTable with the caller's credentials. Results go out through lodata and p_bRecordfound,
' which live outside these methods, so a caller reads p_bRecordfound after the call. Option
' Compare Text makes every = and <> string test in the file case-insensitive, so "screen" matches
' "Screen".
Option Compare Text
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports DevExpress.XtraPrinting
Imports System.util
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit.export
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports System.ServiceModel
Imports CCMService.Authentication
Imports CCMService.Common
Imports System.Math

Partial Public Class clsReport

    ''' <summary>
    ''' Lists clients whose account-opening date lies in the given range, with bank, PAN, mobile and
    ''' cheque details. For Screen output it returns one blank row when nothing is found.
    ''' </summary>
    Public Function ComRptUti2(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_cDecflag As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcCommand As String = ""
        Dim lcreportcond() As String = New String() {}, llRecordfound As Boolean = False, lcClcodestr As String = ""
        Dim lnTransactionno As Integer = 0
        ' Any value other than 0 leaves lcClcodestr empty, so no client restriction is added to
        ' either branch.
        If p_nEntireClient = 0 Then
            If p_cClientSelection = "Alphabet" Then
                ' Both bounds must be non-blank, otherwise the range is dropped and all clients
                ' pass. Bounds are inclusive, and quotes are doubled for SQL, so O'Neil becomes
                ' 'O''Neil'.
                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                    lcClcodestr = lcClcodestr & " and ( tblclmast.cclientname  >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                    lcClcodestr = lcClcodestr & "  tblclmast.cclientname <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                End If
            ElseIf p_cClientSelection = "Code" Then
                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                    lcClcodestr = lcClcodestr & " and ( tblclmast.cclientcode >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                    lcClcodestr = lcClcodestr & "  tblclmast.cclientcode <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                End If
            ElseIf p_cClientSelection = "Uds" Then
                ' p_cUdsstr is appended verbatim after " In ", so it must already be a bracketed
                ' SQL list such as ('C1','C2'). A blank p_cUdscond or "and" keeps matching codes,
                ' and any other value, such as "or", produces "not In" and excludes them.
                If p_cUdsstr.Trim <> "" Then
                    lcClcodestr = lcClcodestr & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                    lcClcodestr = lcClcodestr & " In " & p_cUdsstr.Trim
                End If
            End If
        End If


        ' p_cReportcond must contain at least one "|", or reading index 1 throws
        ' IndexOutOfRangeException; segments after the second are ignored. The same client
        ' fragment is appended to both parts, so each union branch is filtered alike.
        lcreportcond = p_cReportcond.Split("|")
        lcreportcond(0) = lcreportcond(0) & lcClcodestr
        lcreportcond(1) = lcreportcond(1) & lcClcodestr
        ' "A" or "a" selects bank transaction 1; any other value, blank included, selects 2.
        If p_cDecflag = "A" Then
            lnTransactionno = 1
        Else
            lnTransactionno = 2
        End If


        lcCommand = " select "
        ' translate turns "-" into a space and deletes % ~ ! , and the double quote, because the
        ' target string is shorter, so "A-B, Ltd" becomes "A B Ltd". The getmaskstr result is
        ' spliced in as a column expression, and the double-quoted aliases keep their mixed case
        ' in the result.
        lcCommand = lcCommand & " tblclmast.cclientcode  as ""Formno"",translate(tblclmast.cclientname,'-%~!,""',' ') as ""ClientName"" , " & getmaskstr("EMAIL", "tblcldetails.CEMAILADDRESS") & " as ""EmailId"" ,"
        ' decode picks by account type: 2 reads the first table, 4 the second, and anything else
        ' falls to the default. In this branch, types 1, 3, 5 and 7 therefore always use
        ' tblldcldpbank.
        lcCommand = lcCommand & " decode(tblclmast.naccounttype,2,tblcdslcldetails.cBranchCode,4,tblnsdlcldetails.cbranchcode,tblldcldpbank.cBranchCode) as ""BranchCode"" ,tblutispecific.CEMPLOYEECODE as ""Smcode"", "
        lcCommand = lcCommand & " tblutispecific.CAGENTCODE as ""Agentcode"", "
        lcCommand = lcCommand & " 'INWARD' as ""Status"",to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy') as ""Date"", "
        lcCommand = lcCommand & " translate(decode(tblclmast.naccounttype,2,dpcdsl.tblbankmaster.cdpbankname,4,tblnsdlclbkdetails.cbankname,tblldcldpbank.CBANKNAME),'-%~!,""',' ')  as ""Bankname"","
        lcCommand = lcCommand & " decode(tblclmast.naccounttype,2,tblcdslclbkdetails.caccountnumber,4,tblnsdlclbkdetails.caccountnumber,tblldcldpbank.CBANKACCOUNTNUMBER) as ""Bankaccountnumber"","
        lcCommand = lcCommand & getmaskstr("PAN", "tblClDetails.cPANNumber") & " as ""Panno"","
        lcCommand = lcCommand & getmaskstr("MOBILE", "tblClDetails.cmobilenumber") & " as ""Mobileno"" , "
        lcCommand = lcCommand & getmaskstr("PAN", "tblcdslclstholder.cshitpannumber") & " as ""ShPanno"", "
        lcCommand = lcCommand & getmaskstr("PAN", "tblcdslclstholder.cthitpannumber") & " as ""ThPanno"", "
        lcCommand = lcCommand & " tblutispecific.CCHANNELCODE as ""Channelcode"",tblutispecific.CCHANNELPARTNERS as ""Channelpartners"", "
        lcCommand = lcCommand & " translate(tblutispecificbank.CBANKNAME,'-%~!,""',' ') as ""Acopeningbank"",tblutispecificbank.CCHEQUENUMBER as ""Chqno"", "
        lcCommand = lcCommand & " to_char(tblutispecificbank.DCHEQUEDATE,'dd/mm/yyyy') AS ""ChqDate"",tblutispecificbank.NAMOUNT as ""Amount"" ,decode(trim(tblutispecificbank.CCHEQUENUMBER),null,' ',tblutispecificbank.cdescription) as ""BankDesc"""
        ' The @cmcdsllink suffix is an Oracle database link, so the bank master is read from the
        ' linked database.
        lcCommand = lcCommand & " From tblclmast, tblcldetails,tblldcldetails, tblldcldpbank,tblutispecific,tblutispecificbank,tblcdslclstholder,tblcdslcldetails,dpcdsl.tblbankmaster@cmcdsllink,tblcdslclbkdetails,tblnsdlcldetails,tblnsdlclbkdetails,tblldclchqprdet "
        lcCommand = lcCommand & " Where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber "
        ' (+) is Oracle's outer-join marker, so clients with no tblutispecific row still appear,
        ' with those columns null.
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblutispecific.ncommonclientnumber(+) "
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblldclchqprdet.ncommonclientnumber "
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblutispecificbank.ncommonclientnumber(+) "
        ' Putting (+) on the transaction filter keeps it inside the outer join. A client whose
        ' bank rows carry only the other transaction number still appears, with blank cheque
        ' fields, instead of being dropped.
        lcCommand = lcCommand & " and tblutispecificbank.NTRANSACTIONNO(+)= " & lnTransactionno
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber =tblldcldpbank.ncommonclientnumber "
        ' tblldcldpbank is inner-joined and must share its firm number with the tblldclchqprdet
        ' row, so only clients with a matching cheque-print row reach this branch.
        lcCommand = lcCommand & " and tblldcldpbank.cfirmnumber=tblldclchqprdet.cfirmnumber "
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber =tblcdslclstholder.ncommonclientnumber(+) "
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblcdslcldetails.ncommonclientnumber(+) "
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblcdslclbkdetails.ncommonclientnumber(+) "
        ' For type 2, the bank name comes from the master row matched by MICR code. An unmatched
        ' MICR leaves Bankname null.
        lcCommand = lcCommand & " and tblcdslclbkdetails.cbankmicrcode  = dpcdsl.tblbankmaster.cdpbankmicrcode(+) "
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblnsdlcldetails.ncommonclientnumber(+) "
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblnsdlclbkdetails.ncommonclientnumber(+) "
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)"
        lcCommand = lcCommand & " and tblldcldetails.cfirmnumber=tblldclchqprdet.cfirmnumber "
        lcCommand = lcCommand & " and tblclmast.naccounttype in (1,3,5,7) "
        ' The to_char/to_date round trip drops the time of day, so both whole days are inclusive;
        ' for example, an account opened in the evening of p_cTodate still counts. Both dates must
        ' be dd/mm/yyyy strings. lcreportcond(0) follows the closing bracket, so a non-empty part
        ' must start with its own "and".
        lcCommand = lcCommand & " and ( to_date(to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate.Replace("'", "''") & "','dd/mm/yyyy') and  to_date(to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & p_cTodate.Replace("'", "''") & "','dd/mm/yyyy') ) " & lcreportcond(0)
        lcCommand = lcCommand & " and tblclmast.cclientstatus<>'D' "
        ' Both branches must yield the same columns in the same order. UNION also removes rows
        ' that are identical in every column.
        lcCommand = lcCommand & " union select "
        lcCommand = lcCommand & " tblclmast.cclientcode  as ""Formno"", "
        lcCommand = lcCommand & " translate(tblclmast.cclientname,'-%~!,""',' ') as ""ClientName"" , " & getmaskstr("EMAIL", "tblcldetails.CEMAILADDRESS") & " as ""EmailId"" ,"
        lcCommand = lcCommand & " decode(tblclmast.naccounttype,2,tblcdslcldetails.cBranchCode,4,tblnsdlcldetails.cbranchcode,tblldcldpbank.cBranchCode) as ""BranchCode"" ,tblutispecific.CEMPLOYEECODE as ""Smcode"", "
        lcCommand = lcCommand & " tblutispecific.CAGENTCODE as ""Agentcode"", "
        lcCommand = lcCommand & " 'INWARD' as ""Status"",to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy') as ""Date"", "
        lcCommand = lcCommand & " translate(decode(tblclmast.naccounttype,2,dpcdsl.tblbankmaster.cdpbankname,4,tblnsdlclbkdetails.cbankname,tblldcldpbank.CBANKNAME),'-%~!,""',' ')  as ""Bankname"", "
        lcCommand = lcCommand & " decode(tblclmast.naccounttype,2,tblcdslclbkdetails.caccountnumber,4,tblnsdlclbkdetails.caccountnumber,tblldcldpbank.CBANKACCOUNTNUMBER) as ""Bankaccountnumber"","
        lcCommand = lcCommand & getmaskstr("PAN", "tblClDetails.cPANNumber") & " as ""Panno"", "
        lcCommand = lcCommand & getmaskstr("MOBILE", "tblClDetails.cmobilenumber") & " as ""Mobileno"" ,"
        lcCommand = lcCommand & getmaskstr("PAN", "tblcdslclstholder.cshitpannumber") & " as ""ShPanno"", "
        lcCommand = lcCommand & getmaskstr("PAN", "tblcdslclstholder.cthitpannumber") & " as ""ThPanno"", "
        lcCommand = lcCommand & " tblutispecific.CCHANNELCODE as ""Channelcode"",tblutispecific.CCHANNELPARTNERS as ""Channelpartners"", "
        lcCommand = lcCommand & " translate(tblutispecificbank.CBANKNAME,'-%~!,""',' ') as ""Acopeningbank"",tblutispecificbank.CCHEQUENUMBER as ""Chqno"", "
        lcCommand = lcCommand & " to_char(tblutispecificbank.DCHEQUEDATE,'dd/mm/yyyy') AS ""ChqDate"",tblutispecificbank.NAMOUNT as ""Amount"",decode(trim(tblutispecificbank.CCHEQUENUMBER),null,' ',tblutispecificbank.cdescription) as ""BankDesc"" "
        ' This branch has no tblldcldetails or tblldclchqprdet, so clients of types 2, 4 and 6
        ' need no cheque-print row. tblldcldpbank is outer-joined here, so a type 6 client without
        ' it keeps null bank columns.
        lcCommand = lcCommand & " From tblclmast, tblcldetails, tblldcldpbank,tblutispecific,tblutispecificbank,tblcdslclstholder,tblcdslcldetails,dpcdsl.tblbankmaster@cmcdsllink,tblcdslclbkdetails,tblnsdlcldetails,tblnsdlclbkdetails "
        lcCommand = lcCommand & " Where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber "
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblutispecific.ncommonclientnumber(+) "
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblutispecificbank.ncommonclientnumber(+) "
        lcCommand = lcCommand & " and tblutispecificbank.NTRANSACTIONNO(+)= " & lnTransactionno
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber =tblldcldpbank.ncommonclientnumber(+) "
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber =tblcdslclstholder.ncommonclientnumber(+) "
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblcdslcldetails.ncommonclientnumber(+) "
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblcdslclbkdetails.ncommonclientnumber(+) "
        lcCommand = lcCommand & " and tblcdslclbkdetails.cbankmicrcode  = dpcdsl.tblbankmaster.cdpbankmicrcode(+) "
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblnsdlcldetails.ncommonclientnumber(+) "
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblnsdlclbkdetails.ncommonclientnumber(+) "
        lcCommand = lcCommand & " and tblclmast.naccounttype in (2,4,6) "
        lcCommand = lcCommand & " and ( to_date(to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate.Replace("'", "''") & "','dd/mm/yyyy') and  to_date(to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & p_cTodate.Replace("'", "''") & "','dd/mm/yyyy') ) " & lcreportcond(1)
        lcCommand = lcCommand & " and tblclmast.cclientstatus<>'D' "

        lodata = New DataTable

        ' The result can be Nothing as well as an empty table; both cases are handled below.
        lodata = LD_DataTable(lcCommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

        llRecordfound = True
        If lodata Is Nothing Then
            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            llRecordfound = False
        End If

        ' AndAlso stops Rows from being read on Nothing, and because a Nothing result fails this
        ' test, only one message can appear.
        If lodata IsNot Nothing AndAlso lodata.Rows.Count <= 0 Then
            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            llRecordfound = False
        End If

        If llRecordfound = False Then
            ' Only Screen output gets a placeholder. Other options return the Nothing or empty
            ' table with the flag set to False.
            If p_cOutputoption = "Screen" Then
                ' One row of blanks and a zero amount is read from dual, so the screen has a row
                ' to bind even when no client matched.
                lcCommand = " select ' '  as cFormno, "
                lcCommand = lcCommand & " ' ' as cClientName , ' ' as cEmailId ,"
                lcCommand = lcCommand & " ' ' as cBranchCode ,' ' as cSmcode, "
                lcCommand = lcCommand & " ' ' as cAgentcode, "
                lcCommand = lcCommand & " ' ' as cStatus,' ' as cDate, "
                lcCommand = lcCommand & " ' ' as cBankname,"
                lcCommand = lcCommand & " ' ' as cBankaccountnumber,"
                lcCommand = lcCommand & " ' ' as cPanno,' ' as cMobileno ,' ' as cShPanno,' ' as cThPanno, "
                lcCommand = lcCommand & " ' ' as cChannelcode,' ' as cChannelpartners, "
                lcCommand = lcCommand & " ' ' as cAcopeningbank,' ' as cChqno, "
                lcCommand = lcCommand & " ' ' AS cChqDate,0 as nAmount from dual "

                lodata = New DataTable
                lodata = LD_DataTable(lcCommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            End If
        End If
        ' p_bRecordfound is True only when the main query returned at least one row, even if a
        ' placeholder table is returned.
        p_bRecordfound = llRecordfound
        Return lodata
    End Function

    ''' <summary>
    ''' Lists rejection records whose rejection date lies in the range, showing branch, PAN, status
    ''' and reason. It uses the same client filter, report-condition split and empty-result handling
    ''' as ComRptUti2.
    ''' </summary>
    Public Function ComRptUti3(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcCommand As String = ""
        Dim lcreportcond() As String = New String() {}, llRecordfound As Boolean = False, lcClcodestr As String = ""
        ' Same client restriction as in ComRptUti2: both bounds are needed for a range, and
        ' p_cUdsstr must be a ready SQL list.
        If p_nEntireClient = 0 Then
            If p_cClientSelection = "Alphabet" Then
                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                    lcClcodestr = lcClcodestr & " and ( tblclmast.cclientname  >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                    lcClcodestr = lcClcodestr & "  tblclmast.cclientname <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                End If
            ElseIf p_cClientSelection = "Code" Then
                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                    lcClcodestr = lcClcodestr & " and ( tblclmast.cclientcode >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                    lcClcodestr = lcClcodestr & "  tblclmast.cclientcode <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                End If
            ElseIf p_cClientSelection = "Uds" Then
                If p_cUdsstr.Trim <> "" Then
                    lcClcodestr = lcClcodestr & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                    lcClcodestr = lcClcodestr & " In " & p_cUdsstr.Trim
                End If
            End If
        End If

        ' As above, p_cReportcond needs at least one "|"; part 0 goes to the types 1, 3, 5 and 7
        ' branch and part 1 to the types 2, 4 and 6 branch.
        lcreportcond = p_cReportcond.Split("|")
        lcreportcond(0) = lcreportcond(0) & lcClcodestr
        lcreportcond(1) = lcreportcond(1) & lcClcodestr

        lcCommand = ""
        lcCommand = "select to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy') as cInwarddate,tblclmast.cclientcode  as cFormno,"
        lcCommand = lcCommand & " translate(tblclmast.cclientname,'-%~!,""',' ') as cclientName , " & getmaskstr("EMAIL", "tblcldetails.CEMAILADDRESS") & " as cEmailId , " & getmaskstr("PAN", "tblcldetails.CPANNUMBER") & " as CPANNUMBER,"
        ' The status joins the text REJECT with the transaction number, so rejection 3 shows as
        ' REJECT3.
        lcCommand = lcCommand & " decode(tblclmast.naccounttype,2,tblcdslcldetails.cBranchCode,4,tblnsdlcldetails.cbranchcode,tblldcldpbank.cBranchCode) as cBranchCode,'REJECT'||tblutispecificrej.ntransactionno as cStatus,to_char(tblutispecificrej.DREJECTIONDATE,'dd/mm/yyyy') as cRejectiondate,"
        lcCommand = lcCommand & " tblutispecific.cemployeecode as cSmcode,tblutispecific.cagentcode as  cEmployeecode,"
        ' chr(34) is the double quote, so any quotes in the special comment are removed from the
        ' reason.
        lcCommand = lcCommand & " replace(tblutispecificrej.cspecialcomment,chr(34),'') as cReason "
        lcCommand = lcCommand & " From tblclmast, tblcldetails,tblldcldetails, tblldcldpbank,tblutispecific,tblutispecificrej,tblcdslcldetails,tblnsdlcldetails,tblldclchqprdet "
        lcCommand = lcCommand & " Where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber"
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber"
        lcCommand = lcCommand & " and tblldcldetails.cfirmnumber=tblldclchqprdet.cfirmnumber"
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblldclchqprdet.ncommonclientnumber"
        ' tblutispecific and tblutispecificrej are inner-joined, so only clients that have both a
        ' specific row and a rejection row are listed, one row per rejection.
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblutispecific.ncommonclientnumber"
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber =tblldcldpbank.ncommonclientnumber"
        lcCommand = lcCommand & " and tblldcldpbank.cfirmnumber=tblldclchqprdet.cfirmnumber"
        lcCommand = lcCommand & " and tblclmast.naccounttype in (1,3,5,7) "
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblcdslcldetails.ncommonclientnumber(+)"
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblnsdlcldetails.ncommonclientnumber(+)"
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber =tblutispecificrej.ncommonclientnumber"
        ' Here the range applies to the rejection date, not the opening date. Time is dropped so
        ' both end days are inclusive, and the dates must be dd/mm/yyyy.
        lcCommand = lcCommand & " and ( to_date(to_char(tblutispecificrej.DREJECTIONDATE,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate.Replace("'", "''") & "','dd/mm/yyyy') and  to_date(to_char(tblutispecificrej.DREJECTIONDATE,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & p_cTodate.Replace("'", "''") & "','dd/mm/yyyy') )"
        lcCommand = lcCommand & lcreportcond(0)
        ' For branch logins, the text returned by Branchfilter is appended after the report
        ' condition in each branch, so both halves of the union are limited the same way.
        If gLoginType = LoginType.Branch Then
            lcCommand = lcCommand & Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
        End If
        lcCommand = lcCommand & " and tblclmast.cclientstatus<>'D' "
        ' GROUP BY over every selected source column collapses the duplicate rows that arise when
        ' a join matches several rows, such as several cheque-print rows for one firm. The
        ' fn_reason call is grouped too, since the second branch selects it.
        lcCommand = lcCommand & " group by tblclmast.DACCOUNTOPENDON,tblclmast.cclientcode,"
        lcCommand = lcCommand & " tblclmast.cclientname,tblcldetails.CEMAILADDRESS,tblcldetails.CPANNUMBER,"
        lcCommand = lcCommand & " tblclmast.naccounttype,tblcdslcldetails.cBranchCode,tblnsdlcldetails.cbranchcode,"
        lcCommand = lcCommand & " tblldcldpbank.cBranchCode,tblutispecificrej.DREJECTIONDATE,"
        lcCommand = lcCommand & " tblutispecific.CEMPLOYEECODE,tblutispecific.Cagentcode,tblutispecificrej.CSPECIALCOMMENT,"
        lcCommand = lcCommand & " tblutispecificrej.ntransactionno,"
        lcCommand = lcCommand & " zensatro.fn_reason(0,tblclmast.ncommonclientnumber,'P' )"
        ' This branch takes its reason from zensatro.fn_reason with 0, the client number and 'P',
        ' instead of the stored special comment.
        lcCommand = lcCommand & " Union select to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy') as cInwarddate,tblclmast.cclientcode  as cFormno,"
        lcCommand = lcCommand & " translate(tblclmast.cclientname,'-%~!,""',' ') as cClientName , " & getmaskstr("EMAIL", "tblcldetails.CEMAILADDRESS") & " as cEmailId , " & getmaskstr("PAN", "tblcldetails.CPANNUMBER") & " as CPANNUMBER,"
        lcCommand = lcCommand & " decode(tblclmast.naccounttype,2,tblcdslcldetails.cBranchCode,4,tblnsdlcldetails.cbranchcode,tblldcldpbank.cBranchCode) as cBranchCode,'REJECT'||tblutispecificrej.ntransactionno as cStatus,to_char(tblutispecificrej.DREJECTIONDATE,'dd/mm/yyyy') as cRejectiondate,"
        lcCommand = lcCommand & " tblutispecific.cemployeecode as cSmcode,tblutispecific.cagentcode as  cEmployeecode,"
        lcCommand = lcCommand & " zensatro.fn_reason(0,tblclmast.ncommonclientnumber,'P' ) as cReason "
        ' As in ComRptUti2, types 2, 4 and 6 skip the firm and cheque-print tables, and
        ' tblldcldpbank is outer-joined.
        lcCommand = lcCommand & " From tblclmast, tblcldetails, tblldcldpbank,tblutispecific,tblutispecificrej,tblcdslcldetails,tblnsdlcldetails "
        lcCommand = lcCommand & " Where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber"
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblutispecific.ncommonclientnumber"
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber =tblldcldpbank.ncommonclientnumber(+)"
        lcCommand = lcCommand & " and tblclmast.naccounttype in (2,4,6) "
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblcdslcldetails.ncommonclientnumber(+)"
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber = tblnsdlcldetails.ncommonclientnumber(+)"
        lcCommand = lcCommand & " and tblclmast.ncommonclientnumber =tblutispecificrej.ncommonclientnumber"
        lcCommand = lcCommand & " and ( to_date(to_char(tblutispecificrej.DREJECTIONDATE,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate.Replace("'", "''") & "','dd/mm/yyyy') and  to_date(to_char(tblutispecificrej.DREJECTIONDATE,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & p_cTodate.Replace("'", "''") & "','dd/mm/yyyy') )"
        lcCommand = lcCommand & lcreportcond(1)
        If gLoginType = LoginType.Branch Then
            lcCommand = lcCommand & Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
        End If
        lcCommand = lcCommand & " and tblclmast.cclientstatus<>'D' "
        lcCommand = lcCommand & " group by tblclmast.DACCOUNTOPENDON,tblclmast.cclientcode,"
        lcCommand = lcCommand & " tblclmast.cclientname,tblcldetails.CEMAILADDRESS,tblcldetails.CPANNUMBER,"
        lcCommand = lcCommand & " tblclmast.naccounttype,tblcdslcldetails.cBranchCode,tblnsdlcldetails.cbranchcode,"
        lcCommand = lcCommand & " tblldcldpbank.cBranchCode,tblutispecificrej.DREJECTIONDATE,"
        lcCommand = lcCommand & " tblutispecific.CEMPLOYEECODE,tblutispecific.Cagentcode,tblutispecificrej.CSPECIALCOMMENT,"
        lcCommand = lcCommand & " tblutispecificrej.ntransactionno,"
        lcCommand = lcCommand & " zensatro.fn_reason(0,tblclmast.ncommonclientnumber,'P' )"
        ' ORDER BY sorts the whole union result by the branch code alias taken from the first
        ' branch.
        lcCommand = lcCommand & " Order by cBranchCode "

        lodata = New DataTable

        lodata = LD_DataTable(lcCommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

        llRecordfound = True
        If lodata Is Nothing Then
            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            llRecordfound = False
        End If

        If lodata IsNot Nothing AndAlso lodata.Rows.Count <= 0 Then
            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            llRecordfound = False
        End If
        ' Placeholder handling matches ComRptUti2: only Screen output gets the blank row, and the
        ' flag stays False.
        If llRecordfound = False Then
            If p_cOutputoption = "Screen" Then
                ' The placeholder has the same eleven column names as the main query, so screen
                ' bindings find every column.
                lcCommand = "select ' ' as cInwarddate,' ' as cFormno,"
                lcCommand = lcCommand & " ' ' as cclientName , ' ' as cEmailId ,' ' as cpannumber,"
                lcCommand = lcCommand & " ' ' as cBranchCode,' ' as cStatus,' ' as cRejectiondate,"
                lcCommand = lcCommand & " ' ' as cSmcode,' ' as  cEmployeecode,"
                lcCommand = lcCommand & " ' '  as cReason from dual "
                lodata = New DataTable
                lodata = LD_DataTable(lcCommand, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            End If
        End If
        ' p_bRecordfound is True only when real rejection rows were returned.
        p_bRecordfound = llRecordfound
        Return lodata
    End Function


End Class

' Runs one of several Oracle client-report queries, chosen by a menu index, and returns the result
' as a DataTable. Norbeno_rpt first turns the client-selection inputs and a free report condition
' into one SQL fragment. It then splices that fragment and the quote-escaped date range into both
' halves of a UNION; the halves split clients by tblclmast.naccounttype. The text goes to
' LD_DataTable with the caller's credentials. A missing or empty result raises a message box, sets
' p_bRecordfound in cases 11 and 21, and for "Screen" output may swap in a one-row blank table.
' Option Compare Text makes every VB string test below, such as the "Alphabet" or "Screen" checks,
' ignore letter case.
Option Compare Text

Imports DevExpress.XtraSpreadsheet.Functions
Imports System.Data
Imports System.Data.OleDb
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors

Partial Public Class clsletter

    ''' <summary>
    ''' Returns the rows for the report chosen by p_nMenuindex (11, 12, 13 or 21), or Nothing after
    ''' an exception. Dates must be dd/mm/yyyy text because every to_date call uses that mask;
    ''' Oracle rejects a value in another layout, and control lands in the Catch. p_nEntireClient =
    ''' 0 enables the client filter; any other value leaves only p_cReportcond. Besides its return
    ''' value, the method writes p_bRecordfound in cases 11 and 21. It also replaces lodata, which
    ''' is declared outside this method and so keeps the last result between calls.
    ''' </summary>
    Public Function Norbeno_rpt(ByVal p_cdpid As String, _
                          ByVal p_nMenuindex As Integer, _
                          ByVal p_cFilename As String, _
                          ByVal p_cOutputoption As String, _
                          ByVal p_cFromDate As String, _
                          ByVal p_cTodate As String, _
                          ByVal p_nEntireClient As Integer, _
                          ByVal p_cClientSelection As String, _
                          ByVal p_cClientFrom As String, _
                          ByVal p_cClientTo As String, _
                          ByVal p_cUdsstr As String, _
                          ByVal p_cUdscond As String, _
                          ByVal p_cReportcond As String, _
                          ByVal p_cLocalOutput As String, _
                          ByVal p_cServeroutput As String, _
                          ByVal p_cUserid As String, _
                          ByVal p_cUserPassword As String, _
                          ByVal p_cDatabaseString As String) As DataTable

        ' Accumulates extra WHERE text. Every piece starts with " and", so it can be appended
        ' after any complete condition. It stays empty when no client filter and no report
        ' condition apply, which leaves the base queries untouched.
        Dim lcCondstring As String = ""
        ' Holds the SQL under construction. Each case rebuilds it from scratch, and cases 11 and
        ' 21 reuse it for the blank placeholder query.
        Dim lcQuery As String = ""
        ' Any exception from string handling, the database call or an unparsable date goes to the
        ' single Catch at the end, and the method then returns Nothing instead of a partial table.
        Try
            ' Doubling each single quote keeps the date text inside its SQL literal. For example
            ' ab'c becomes ab''c, which Oracle reads back as the text ab'c and then fails to parse
            ' as a date, instead of the literal ending early.
            p_cFromDate = Replace(p_cFromDate, "'", "''")
            p_cTodate = Replace(p_cTodate, "'", "''")

            ' Only 0 turns on client filtering; every other value skips this block. Inside it, an
            ' unknown selection mode or a blank bound also adds nothing, so the report then covers
            ' all clients in the date range.
            If p_nEntireClient = 0 Then 'Specific Client
                ' Under Option Compare Text, "alphabet" or "ALPHABET" also match here, as do any
                ' case variants of "Code" and "Uds".
                If p_cClientSelection = "Alphabet" Then

                    ' Both bounds must be non-blank. If only one is supplied, no name filter is
                    ' added at all; the code never builds an open-ended range.
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then

                        ' Oracle compares the bounds as strings, and both are inclusive. With From
                        ' "A" and To "C", "Adams" and "C" pass, but "Carter" is dropped because it
                        ' sorts after "C". Quotes inside a bound are doubled the same way as the
                        ' dates.
                        lcCondstring = lcCondstring & " and ( tblclmast.cclientname  >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                        lcCondstring = lcCondstring & "  tblclmast.cclientname <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        ' Client codes are compared as text, not numbers. The range "100" to "200"
                        ' also keeps "1500", which sorts between them character by character,
                        ' while "99" is excluded because "9" sorts after "2".
                        lcCondstring = lcCondstring & " and ( tblclmast.cclientcode >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                        lcCondstring = lcCondstring & "  tblclmast.cclientcode <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    ' The UDS value is appended as it stands after trimming, so it must already be
                    ' a complete parenthesised SQL list. For example ('C001','C002') yields " and
                    ' tblclmast.cclientcode In ('C001','C002')".
                    If p_cUdsstr.Trim <> "" Then
                        ' A blank condition or "and" gives an inclusion test. Any other text, such
                        ' as "not", turns it into NOT IN and excludes the listed codes. Because of
                        ' the Trim calls, " and " with spaces still counts as "and", and Option
                        ' Compare Text also accepts "AND".
                        lcCondstring = lcCondstring & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        lcCondstring = lcCondstring & " In " & p_cUdsstr.Trim
                    End If

                End If
            End If

            ' The report condition is appended whether or not client filtering ran, with every "|"
            ' turned into a space; "and|x=1" becomes "and x=1". It is raw SQL, so it must begin
            ' with its own connector and balance its own quotes and parentheses. Both UNION halves
            ' of every case receive the same text.
            lcCondstring = lcCondstring & p_cReportcond.Replace("|", " ")

            ' Each recognised index builds a two-part UNION. The first part takes naccounttype 1,
            ' 3, 5 and 7, and the second takes 2, 4 and 6. An index with no matching Case falls
            ' through to the Return after End Select; that returns whatever lodata already held
            ' and leaves p_bRecordfound untouched.
            Select Case p_nMenuindex

                ' Almost every text column is wrapped in nvl, so nulls come back as a single
                ' space. NAMOUNT falls back to 0 instead. cowncode, cclientstatus and Income_range
                ' are taken as they are and can be null.
                Case 11 'CM Data

                    ' These aliases are the column names the caller receives. The second half and
                    ' the blank placeholder repeat them in the same order, and UNION matches
                    ' columns by position. Adding, removing or reordering a column therefore means
                    ' changing all three lists together.
                    lcQuery = " select tblclmast.NCOMMONCLIENTNUMBER as NCOMMONCLIENTNUMBER,tblclmast.CCLIENTCODE as CCLIENTCODE,"
                    lcQuery = lcQuery & "nvl(tblclmast.cclientname,' ') as cclientname,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CFATHERSNAME,' ') as cFatherHusbandName,"
                    ' chr(160) puts the character with code 160 in front of the formatted birth
                    ' date. The bank account number, the MICR code and every other dd/mm/yyyy date
                    ' below get the same prefix, so even a missing value comes back as that
                    ' character followed by a space.
                    lcQuery = lcQuery & "chr(160)||nvl(to_char(tblNSDLClDetails.dDateofbirth,'dd/mm/yyyy'),' ') as cmdDateofbirth,"
                    lcQuery = lcQuery & "tblldcldetails.cowncode as cowncode ,tblclmast.cclientstatus as cclientstatus,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CPANNUMBER,' ')          as cpannumber,"
                    lcQuery = lcQuery & "nvl(dpnsdl.TBLBANKACCOUNTTYPELOOKUP.cBankaccounttypedesc,' ')  as cAccounttype,"


                    lcQuery = lcQuery & "nvl(tblcldetails.CCORROSADDRESS1,' ') as CCORROSADDRESS1,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCORROSADDRESS2,' ') as CCORROSADDRESS2,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCORROSADDRESS3,' ') as CCORROSADDRESS3,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCORROSCOUNTRY,' ') as CCORROSCOUNTRY,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCORROSSTATE,' ')    as CCORROSSTATE,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCORROSCITY,' ')   as CCORROSCITY,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCORROSPIN,' ') as CCORROSPIN,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCLIENTADDRESS1,' ') as CPERMANENTADDRESS1,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCLIENTADDRESS2,' ') as CPERMANENTADDRESS2,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCLIENTADDRESS3,' ') as CPERMANENTADDRESS3,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCLIENTCITY,' ') as CPERMANENTCITY,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCLIENTCOUNTRY,' ') as CPERMANENTCOUNTRY,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCLIENTPIN ,' ') as CPERMANENTPINCODE,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCLIENTSTATE,' ') as CPERMANENTSTATE,"

                    lcQuery = lcQuery & "nvl(tblcldetails.CSTDISDCODE,' ')   as  CSTDISDCODe,"

                    ' The three mobile numbers come from tblldclcustodian. The Where clause joins
                    ' it without (+), so a client with no custodian row is absent from both
                    ' halves.
                    lcQuery = lcQuery & "nvl(tblldclcustodian.CINCOMINGNO1,' ') as CMOBILENUMBER1,"
                    lcQuery = lcQuery & "nvl(tblldclcustodian.CINCOMINGNO2,' ') as CMOBILENUMBER2,"
                    lcQuery = lcQuery & "nvl(tblldclcustodian.CINCOMINGNO3,' ') as CMOBILENUMBER3,"
                    lcQuery = lcQuery & "nvl(tblcldetails.COFFICENUMBER,' ')  as COFFICENUMBER,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CFAXNUMBER,' ')  as  CFAXNUMBER,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CEMAILADDRESS,' ')  as Emailid,"
                    lcQuery = lcQuery & "nvl(dpnsdl.TBLCUSTOMEROCCUPATIONLOOKUP.ccustomeroccupationtype,' ') as occupation,"
                    ' Income_range is the summed nincome from the networth inline view. No nvl is
                    ' applied, so a client with no networth row gets null here.
                    lcQuery = lcQuery & "networth.nincome as Income_range,"
                    ' translate maps "-" to a space and deletes the characters % ~ ! , and the
                    ' double quote, because they have no partner in the one-character target. For
                    ' example "ABC-BANK, LTD." becomes "ABC BANK LTD.". The doubled "" in the VB
                    ' literal is a single double quote in the SQL.
                    lcQuery = lcQuery & "translate(nvl(tblLDClDpBank.cBankName,' '),'-%~!,""',' ') as CBANKNAME,"
                    lcQuery = lcQuery & "chr(160)||nvl(tblLDClDpBank.CBANKACCOUNTNUMBER,' ')  as CBANKACCOUNTNUMBER ,"
                    lcQuery = lcQuery & "chr(160)||nvl(tblLDClDpBank.CBANKMICRCODE,' ') as CBANKMICRCODE,"

                    ' The same character clean-up is applied to the bank name held in
                    ' tblidbispecific, published separately as CacBANKNAME.
                    lcQuery = lcQuery & "translate(nvl(tblidbispecific.CBANKNAME,' '),'-%~!,""',' ') as CacBANKNAME,"
                    lcQuery = lcQuery & "nvl(tblidbispecific.CCHEQUENO,' ') as CCHEQUENUMBER,"
                    ' The fallback here is the number 0, not a space, so NAMOUNT keeps a numeric
                    ' value in both halves.
                    lcQuery = lcQuery & "nvl(tblidbispecific.NAMOUNT,0)  as NAMOUNT,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHMAPINID,' ') as CSHMAPINID,"
                    lcQuery = lcQuery & "chr(160)||nvl(to_char(tblnsdlclstholder.CsHDOB,'dd/mm/yyyy'),' ')  as CSHdob,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHFIRSTNAME,' ')  as  CSHFIRSTNAME,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHFATHERNAME,' ')  as CSHFATHERNAME,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHITPANNUMBER,' ')  as CSHITPANNUMBER,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHADDR1,' ') as CSHADDRESS1,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHADDR2,' ')  as CSHADDRESS2,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHADDR3,' ')  as CSHADDRESS3,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHCITY  ,' ') as CSHCITY,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHPINCODE ,' ')  as CSHPIN,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHMOBILENUMBER,' ')  as CSHMOBILE,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHEMAILADDRESS,' ') as CSHemail,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CtHMAPINID,' ') as  CTHMAPINID ,"
                    lcQuery = lcQuery & "chr(160)||nvl(to_char(tblnsdlclstholder.CtHDOB,'dd/mm/yyyy'),' ')  as CTHdob,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CTHFIRSTNAME ,' ') as CTHFIRSTNAME,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CTHFATHERNAME ,' ') as  CTHFATHERNAME,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CTHITPANNUMBER,' ')  as CTHITPANNUMBER,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CTHADDR1 ,' ') as CTHADDRESS1,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CTHADDR2,' ') as CTHADDRESS2,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CTHADDR3,' ') as CTHADDRESS3,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CTHCITY,' ')  as CTHCITY,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CTHPINCODE,' ') as CTHPIN,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CTHMOBILENUMBER,' ')  as CTHmobile,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CTHEMAILADDRESS ,' ')    as CTHemail,"
                    ' The nominee and guardian tables are joined without (+) in both halves, so
                    ' each listed client must have a row in each. The nvl calls only cover null
                    ' columns within a row that exists.
                    lcQuery = lcQuery & "nvl(tblnsdlclnominee.CNOMINEENAME,' ') as CNOMINEENAME,"
                    lcQuery = lcQuery & "chr(160)||nvl(to_char(tblnsdlclnominee.DNOMINEEMINORDOB,'dd/mm/yyyy'),' ') as cMINORDATEOFBIRTH,"
                    lcQuery = lcQuery & "nvl(tblnsdlclnominee.CNOMINEEADDRESS1,' ') as CNOMINEEADDRESS1,"
                    lcQuery = lcQuery & "nvl(tblnsdlclnominee.CNOMINEEADDRESS2,' ') as CNOMINEEADDRESS2,"
                    lcQuery = lcQuery & "nvl(tblnsdlclnominee.CNOMINEEADDRESS3,' ') as CNOMINEEADDRESS3,"
                    lcQuery = lcQuery & "nvl(tblnsdlclnominee.CNOMINEEADDRESS4 ,' ') as CNOMINEEADDRESS4,"
                    lcQuery = lcQuery & "nvl(tblnsdlclnominee.CNOMINEEPINCODE,' ') as CNOMINEEPIN,"
                    lcQuery = lcQuery & "nvl(tblnsdlclguardian.CGUARDIANNAME,' ') as CGUARDIANNAME,"
                    lcQuery = lcQuery & "chr(160)||nvl(to_char(tblnsdlclguardian.DDATEOFBIRTH,'dd/mm/yyyy'),' ')   as cGUARDIANdob,"
                    lcQuery = lcQuery & "nvl(tblnsdlclguardian.CGUARDIANADDRESS1,' ') as CGUARDIANADDRESS1,"
                    lcQuery = lcQuery & "nvl(tblnsdlclguardian.CGUARDIANADDRESS2,' ') as CGUARDIANADDRESS2,"
                    lcQuery = lcQuery & "nvl(tblnsdlclguardian.CGUARDIANADDRESS3,' ') as CGUARDIANADDRESS3,"
                    lcQuery = lcQuery & "nvl(tblnsdlclguardian.CGUARDIANADDRESS4,' ') as CGUARDIANADDRESS4,"
                    lcQuery = lcQuery & "nvl(tblnsdlclguardian.CGIARDIANPINCODE,' ') as CGUARDIANPINCODE,"

                    ' The closing block of twelve columns comes from tblidbispecific, which is
                    ' also a required join in both halves of case 11.
                    lcQuery = lcQuery & "nvl(tblidbispecific.CDSTCODE,' ') as CDSTCODE, "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CDSACODE,' ') as CDSACODE, "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CPROFILECODE,' ') as CPROFILECODE, "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CSOURCEBRANCH ,' ') as CSOURCEBRANCH , "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CICMSDSTCODE ,' ') as CICMSDSTCODE , "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CICMSAGENTCODE ,' ') as CICMSAGENTCODE , "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CICMSDEALERCODE ,' ') as CICMSDEALERCODE , "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CICMSACCESSBRANCH ,' ') as CICMSACCESSBRANCH , "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CTEAMDSTCODE,' ') as CTEAMDSTCODE  , "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CTEAMAGENTCODE,' ') as CTEAMAGENTCODE,  "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CFRANCHISEECODE  ,' ') as CFRANCHISEECODE  , "
                    ' The last select item has no trailing comma because From follows directly. A
                    ' column appended after it needs a comma added here, in the second half, and
                    ' in the placeholder list.
                    lcQuery = lcQuery & "nvl(tblidbispecific.CTEAMSOURCEBRANCH ,' ') as CTEAMSOURCEBRANCH  "


                    ' Tables are listed with commas and joined in the Where clause using Oracle's
                    ' older syntax, where (+) marks the side that may be missing. The two lookup
                    ' tables are reached over the cmnsdllink database link. tblldclchqprdet
                    ' appears only in this first half.
                    lcQuery = lcQuery & " From tblclmast,tblcldetails,tblnsdlclstholder,tblnsdlclnominee,tblNSDLClDetails,tblldcldetails,"
                    lcQuery = lcQuery & " tblLDClDpBank,tblldclcustodian,tblidbispecific,tblnsdlclguardian,tblNSDLClBkDetails,"
                    lcQuery = lcQuery & " dpnsdl.TBLCUSTOMEROCCUPATIONLOOKUP@cmnsdllink,dpnsdl.TBLBANKACCOUNTTYPELOOKUP@cmnsdllink,tblldclchqprdet,"
                    ' The networth view sums nincome per client code and client number, counting
                    ' only rows whose cyear equals the single largest cyear over all clients. The
                    ' inner max has no link to the outer client. A client whose rows all carry an
                    ' earlier year therefore drops out of the view, and the outer join then gives
                    ' it a null Income_range.
                    lcQuery = lcQuery & " (select sum(nincome) as nincome,tblclmast.cclientcode as netcclientcode,"
                    lcQuery = lcQuery & " tblLDClNetWorth.NCOMMONCLIENTNUMBER as netNCOMMONCLIENTNUMBER"
                    lcQuery = lcQuery & " from tblLDClNetWorth,tblclmast where"
                    lcQuery = lcQuery & " tblclmast.NCOMMONCLIENTNUMBER = tblLDClNetWorth.NCOMMONCLIENTNUMBER"
                    lcQuery = lcQuery & "  and tblLDClNetWorth.cyear = "
                    lcQuery = lcQuery & "  (select max(cyear) from tblLDClNetWorth,tblclmast where"
                    lcQuery = lcQuery & "  tblclmast.NCOMMONCLIENTNUMBER = tblLDClNetWorth.NCOMMONCLIENTNUMBER )"
                    lcQuery = lcQuery & "  group by tblclmast.cclientcode,tblLDClNetWorth.NCOMMONCLIENTNUMBER ) networth "
                    lcQuery = lcQuery & " Where"
                    ' The occupation and account-type lookups are required joins. A client whose
                    ' NSDL occupation code or bank-details account type finds no lookup row is
                    ' left out of this half.
                    lcQuery = lcQuery & " dpnsdl.TBLCUSTOMEROCCUPATIONLOOKUP.ncustomeroccupation=tblnsdlcldetails.NOCCUPATIONCODE "
                    lcQuery = lcQuery & " and dpnsdl.TBLBANKACCOUNTTYPELOOKUP.NBANKACCOUNTTYPE=tblNSDLClBkDetails.NACCOUNTTYPE "
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER = tblNSDLClBkDetails.NCOMMONCLIENTNUMBER"
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER=tblcldetails.NCOMMONCLIENTNUMBER"
                    ' The networth view is outer-joined on both client code and client number, so
                    ' clients without income data still appear.
                    lcQuery = lcQuery & " and tblclmast.CCLIENTCODE = networth.netCCLIENTCODE(+)"
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER=networth.netNCOMMONCLIENTNUMBER(+)"
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER=tblldclcustodian.NCOMMONCLIENTNUMBER"
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER=tblLDClDpBank.NCOMMONCLIENTNUMBER"
                    ' These two conditions tie each client to a cheque-print detail row whose firm
                    ' number equals that of its DP bank row. Both are required joins, so a client
                    ' without such a pair is absent. A client with several matching pairs gives
                    ' several rows, unless UNION finds them identical.
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER=tblldclchqprdet.NCOMMONCLIENTNUMBER"
                    lcQuery = lcQuery & " and tblldcldpbank.cfirmnumber=tblldclchqprdet.cfirmnumber"
                    ' This half takes only account types 1, 3, 5 and 7, and the second half takes
                    ' 2, 4 and 6. Each client therefore falls in at most one half, and any other
                    ' account type value appears in neither.
                    lcQuery = lcQuery & " and tblclmast.naccounttype in (1,3,5,7)"
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER=tblidbispecific.NCOMMONCLIENTNUMBER"
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER=tblnsdlclstholder.NCOMMONCLIENTNUMBER"
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER=tblnsdlclnominee.NCOMMONCLIENTNUMBER"
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER=tblnsdlclguardian.NCOMMONCLIENTNUMBER"
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER=tblNSDLClDetails.NCOMMONCLIENTNUMBER"
                    ' Apart from networth, tblldcldetails is the only optional join in this half;
                    ' every other table listed must hold a row for the client.
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)"

                    ' The to_char/to_date round trip strips the time of day from DTRANSMITDATE
                    ' before comparing, so whole days are inclusive. A row transmitted late in the
                    ' evening on the To date still passes. Only status "T" is kept, and
                    ' lcCondstring goes last so that its leading " and" continues this condition.
                    lcQuery = lcQuery & " and (to_date(to_char(tblclmast.DTRANSMITDATE ,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate & "','dd/mm/yyyy') and " & _
                                                " to_date(to_char(tblclmast.DTRANSMITDATE ,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & p_cTodate & "','dd/mm/yyyy') )" & _
                                                " and tblclmast.cclientstatus='T' " & lcCondstring


                    ' UNION, not UNION ALL: rows that are identical in every column collapse into
                    ' one, across or within the halves. This half must keep its column count and
                    ' order in step with the first.
                    lcQuery = lcQuery & " union select tblclmast.NCOMMONCLIENTNUMBER as NCOMMONCLIENTNUMBER,tblclmast.CCLIENTCODE as CCLIENTCODE,"
                    lcQuery = lcQuery & "nvl(tblclmast.cclientname,' ') as cclientname,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CFATHERSNAME,' ') as cFatherHusbandName,"
                    lcQuery = lcQuery & "chr(160)||nvl(to_char(tblNSDLClDetails.dDateofbirth,'dd/mm/yyyy'),' ') as cmdDateofbirth,"
                    lcQuery = lcQuery & "tblldcldetails.cowncode as cowncode ,tblclmast.cclientstatus as cclientstatus,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CPANNUMBER,' ')          as cpannumber,"
                    lcQuery = lcQuery & "nvl(dpnsdl.TBLBANKACCOUNTTYPELOOKUP.cBankaccounttypedesc,' ')  as cAccounttype,"


                    lcQuery = lcQuery & "nvl(tblcldetails.CCORROSADDRESS1,' ') as CCORROSADDRESS1,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCORROSADDRESS2,' ') as CCORROSADDRESS2,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCORROSADDRESS3,' ') as CCORROSADDRESS3,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCORROSCOUNTRY,' ') as CCORROSCOUNTRY,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCORROSSTATE,' ')    as CCORROSSTATE,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCORROSCITY,' ')   as CCORROSCITY,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCORROSPIN,' ') as CCORROSPIN,"

                    lcQuery = lcQuery & "nvl(tblcldetails.CCLIENTADDRESS1,' ') as CPERMANENTADDRESS1,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCLIENTADDRESS2,' ') as CPERMANENTADDRESS2,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCLIENTADDRESS3,' ') as CPERMANENTADDRESS3,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCLIENTCITY,' ') as CPERMANENTCITY,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCLIENTCOUNTRY,' ') as CPERMANENTCOUNTRY,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCLIENTPIN ,' ') as CPERMANENTPINCODE,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CCLIENTSTATE,' ') as CPERMANENTSTATE,"

                    lcQuery = lcQuery & "nvl(tblcldetails.CSTDISDCODE,' ')   as  CSTDISDCODe,"

                    lcQuery = lcQuery & "nvl(tblldclcustodian.CINCOMINGNO1,' ') as CMOBILENUMBER1,"
                    lcQuery = lcQuery & "nvl(tblldclcustodian.CINCOMINGNO2,' ') as CMOBILENUMBER2,"
                    lcQuery = lcQuery & "nvl(tblldclcustodian.CINCOMINGNO3,' ') as CMOBILENUMBER3,"
                    lcQuery = lcQuery & "nvl(tblcldetails.COFFICENUMBER,' ')  as COFFICENUMBER,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CFAXNUMBER,' ')  as  CFAXNUMBER,"
                    lcQuery = lcQuery & "nvl(tblcldetails.CEMAILADDRESS,' ')  as Emailid,"
                    lcQuery = lcQuery & "nvl(dpnsdl.TBLCUSTOMEROCCUPATIONLOOKUP.ccustomeroccupationtype,' ') as occupation,"

                    lcQuery = lcQuery & "networth.nincome as Income_range,"
                    lcQuery = lcQuery & "translate(nvl(tblLDClDpBank.cBankName,' '),'-%~!,""',' ') as CBANKNAME,"
                    lcQuery = lcQuery & "chr(160)||nvl(tblLDClDpBank.CBANKACCOUNTNUMBER,' ')  as CBANKACCOUNTNUMBER ,"
                    lcQuery = lcQuery & "chr(160)||nvl(tblLDClDpBank.CBANKMICRCODE,' ') as CBANKMICRCODE,"

                    lcQuery = lcQuery & "translate(nvl(tblidbispecific.CBANKNAME,' '),'-%~!,""',' ') as CacBANKNAME,"
                    lcQuery = lcQuery & "nvl(tblidbispecific.CCHEQUENO,' ') as CCHEQUENUMBER,"
                    lcQuery = lcQuery & "nvl(tblidbispecific.NAMOUNT,0)  as NAMOUNT,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHMAPINID,' ') as CSHMAPINID,"
                    lcQuery = lcQuery & "chr(160)||nvl(to_char(tblnsdlclstholder.CsHDOB,'dd/mm/yyyy'),' ')  as CSHdob,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHFIRSTNAME,' ')  as  CSHFIRSTNAME,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHFATHERNAME,' ')  as CSHFATHERNAME,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHITPANNUMBER,' ')  as CSHITPANNUMBER,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHADDR1,' ') as CSHADDRESS1,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHADDR2,' ')  as CSHADDRESS2,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHADDR3,' ')  as CSHADDRESS3,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHCITY  ,' ') as CSHCITY,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHPINCODE ,' ')  as CSHPIN,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHMOBILENUMBER,' ')  as CSHMOBILE,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CSHEMAILADDRESS,' ') as CSHemail,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CtHMAPINID,' ') as  CTHMAPINID ,"
                    lcQuery = lcQuery & "chr(160)||nvl(to_char(tblnsdlclstholder.CtHDOB,'dd/mm/yyyy'),' ')  as CTHdob,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CTHFIRSTNAME ,' ') as CTHFIRSTNAME,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CTHFATHERNAME ,' ') as  CTHFATHERNAME,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CTHITPANNUMBER,' ')  as CTHITPANNUMBER,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CTHADDR1 ,' ') as CTHADDRESS1,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CTHADDR2,' ') as CTHADDRESS2,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CTHADDR3,' ') as CTHADDRESS3,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CTHCITY,' ')  as CTHCITY,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CTHPINCODE,' ') as CTHPIN,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CTHMOBILENUMBER,' ')  as CTHmobile,"
                    lcQuery = lcQuery & "nvl(tblnsdlclstholder.CTHEMAILADDRESS ,' ')    as CTHemail,"
                    lcQuery = lcQuery & "nvl(tblnsdlclnominee.CNOMINEENAME,' ') as CNOMINEENAME,"
                    lcQuery = lcQuery & "chr(160)||nvl(to_char(tblnsdlclnominee.DNOMINEEMINORDOB,'dd/mm/yyyy'),' ') as cMINORDATEOFBIRTH,"
                    lcQuery = lcQuery & "nvl(tblnsdlclnominee.CNOMINEEADDRESS1,' ') as CNOMINEEADDRESS1,"
                    lcQuery = lcQuery & "nvl(tblnsdlclnominee.CNOMINEEADDRESS2,' ') as CNOMINEEADDRESS2,"
                    lcQuery = lcQuery & "nvl(tblnsdlclnominee.CNOMINEEADDRESS3,' ') as CNOMINEEADDRESS3,"
                    lcQuery = lcQuery & "nvl(tblnsdlclnominee.CNOMINEEADDRESS4 ,' ') as CNOMINEEADDRESS4,"
                    lcQuery = lcQuery & "nvl(tblnsdlclnominee.CNOMINEEPINCODE,' ') as CNOMINEEPIN,"
                    lcQuery = lcQuery & "nvl(tblnsdlclguardian.CGUARDIANNAME,' ') as CGUARDIANNAME,"
                    lcQuery = lcQuery & "chr(160)||nvl(to_char(tblnsdlclguardian.DDATEOFBIRTH,'dd/mm/yyyy'),' ')   as cGUARDIANdob,"
                    lcQuery = lcQuery & "nvl(tblnsdlclguardian.CGUARDIANADDRESS1,' ') as CGUARDIANADDRESS1,"
                    lcQuery = lcQuery & "nvl(tblnsdlclguardian.CGUARDIANADDRESS2,' ') as CGUARDIANADDRESS2,"
                    lcQuery = lcQuery & "nvl(tblnsdlclguardian.CGUARDIANADDRESS3,' ') as CGUARDIANADDRESS3,"
                    lcQuery = lcQuery & "nvl(tblnsdlclguardian.CGUARDIANADDRESS4,' ') as CGUARDIANADDRESS4,"
                    lcQuery = lcQuery & "nvl(tblnsdlclguardian.CGIARDIANPINCODE,' ') as CGUARDIANPINCODE,"

                    lcQuery = lcQuery & "nvl(tblidbispecific.CDSTCODE,' ') as CDSTCODE, "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CDSACODE,' ') as CDSACODE, "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CPROFILECODE,' ') as CPROFILECODE, "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CSOURCEBRANCH ,' ') as CSOURCEBRANCH , "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CICMSDSTCODE ,' ') as CICMSDSTCODE , "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CICMSAGENTCODE ,' ') as CICMSAGENTCODE , "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CICMSDEALERCODE ,' ') as CICMSDEALERCODE , "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CICMSACCESSBRANCH ,' ') as CICMSACCESSBRANCH , "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CTEAMDSTCODE,' ') as CTEAMDSTCODE  , "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CTEAMAGENTCODE,' ') as CTEAMAGENTCODE,  "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CFRANCHISEECODE  ,' ') as CFRANCHISEECODE  , "
                    lcQuery = lcQuery & "nvl(tblidbispecific.CTEAMSOURCEBRANCH ,' ') as CTEAMSOURCEBRANCH  "


                    ' This half uses the same tables as the first, except tblldclchqprdet, which
                    ' it neither lists nor joins.
                    lcQuery = lcQuery & " From tblclmast,tblcldetails,tblnsdlclstholder,tblnsdlclnominee,tblNSDLClDetails,tblldcldetails,"
                    lcQuery = lcQuery & " tblLDClDpBank,tblldclcustodian,tblidbispecific,tblnsdlclguardian,tblNSDLClBkDetails,"
                    lcQuery = lcQuery & " dpnsdl.TBLCUSTOMEROCCUPATIONLOOKUP@cmnsdllink,dpnsdl.TBLBANKACCOUNTTYPELOOKUP@cmnsdllink,"
                    lcQuery = lcQuery & " (select sum(nincome) as nincome,tblclmast.cclientcode as netcclientcode,"
                    lcQuery = lcQuery & " tblLDClNetWorth.NCOMMONCLIENTNUMBER as netNCOMMONCLIENTNUMBER"
                    lcQuery = lcQuery & " from tblLDClNetWorth,tblclmast where"
                    lcQuery = lcQuery & " tblclmast.NCOMMONCLIENTNUMBER = tblLDClNetWorth.NCOMMONCLIENTNUMBER"
                    lcQuery = lcQuery & "   and tblLDClNetWorth.cyear ="
                    lcQuery = lcQuery & "  (select max(cyear) from tblLDClNetWorth,tblclmast where"
                    lcQuery = lcQuery & "  tblclmast.NCOMMONCLIENTNUMBER = tblLDClNetWorth.NCOMMONCLIENTNUMBER )"
                    lcQuery = lcQuery & "  group by tblclmast.cclientcode,tblLDClNetWorth.NCOMMONCLIENTNUMBER ) networth "
                    lcQuery = lcQuery & " Where"
                    lcQuery = lcQuery & " dpnsdl.TBLCUSTOMEROCCUPATIONLOOKUP.ncustomeroccupation=tblnsdlcldetails.NOCCUPATIONCODE "
                    lcQuery = lcQuery & " and dpnsdl.TBLBANKACCOUNTTYPELOOKUP.NBANKACCOUNTTYPE=tblNSDLClBkDetails.NACCOUNTTYPE "
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER = tblNSDLClBkDetails.NCOMMONCLIENTNUMBER"
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER=tblcldetails.NCOMMONCLIENTNUMBER"
                    lcQuery = lcQuery & " and tblclmast.CCLIENTCODE = networth.netCCLIENTCODE(+)"
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER=networth.netNCOMMONCLIENTNUMBER(+)"
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER=tblldclcustodian.NCOMMONCLIENTNUMBER"
                    ' Here tblLDClDpBank is optional, so clients of these account types appear
                    ' even without a DP bank row. The bank name, account and MICR columns then
                    ' take their nvl defaults.
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER=tblLDClDpBank.NCOMMONCLIENTNUMBER(+)"
                    lcQuery = lcQuery & " and tblclmast.naccounttype in (2,4,6) "
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER=tblidbispecific.NCOMMONCLIENTNUMBER"
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER=tblnsdlclstholder.NCOMMONCLIENTNUMBER"
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER=tblnsdlclnominee.NCOMMONCLIENTNUMBER"
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER=tblnsdlclguardian.NCOMMONCLIENTNUMBER"
                    lcQuery = lcQuery & " and tblclmast.NCOMMONCLIENTNUMBER=tblNSDLClDetails.NCOMMONCLIENTNUMBER"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)"

                    ' Same whole-day transmit-date range, status test and condition string as the
                    ' first half, so a filter change reaches both halves.
                    lcQuery = lcQuery & " and (to_date(to_char(tblclmast.DTRANSMITDATE ,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate & "','dd/mm/yyyy') and " & _
                                                " to_date(to_char(tblclmast.DTRANSMITDATE ,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & p_cTodate & "','dd/mm/yyyy') )" & _
                                                " and tblclmast.cclientstatus='T' " & lcCondstring
                    ' ORDER BY sorts the combined UNION result by the output column CCLIENTCODE.
                    ' The other cases return rows in whatever order the database produces.
                    lcQuery = lcQuery & " order by  CCLIENTCODE "


                    lodata = New DataTable
                    ' LD_DataTable runs the text with the caller's user id, password and
                    ' connection string, and lcErrormsg is passed along with them. The result
                    ' replaces lodata, which outlives this call.
                    lodata = LD_DataTable(lcQuery, p_cUserid, p_cUserPassword, p_cDatabaseString, lcErrormsg)

                    ' Nothing and zero rows are handled alike: one modal DevExpress message box,
                    ' then lbrecfound is set False. The box appears before the method returns, so
                    ' the caller resumes only after the user dismisses it.
                    lbrecfound = True
                    If lodata Is Nothing Then
                        XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                        lbrecfound = False
                    ElseIf lodata.Rows.Count <= 0 Then
                        XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                        lbrecfound = False
                    End If
                    If lbrecfound = False Then

                        ' Only the "Screen" option gets the placeholder, in any letter case. Every
                        ' other output returns the Nothing or empty table exactly as it came back.
                        If p_cOutputoption = "Screen" Then

                            ' The placeholder selects from dual using the same aliases as the data
                            ' query, with every value a single space, so a screen bound to these
                            ' names finds its columns. All its columns are text, including NAMOUNT
                            ' and Income_range, which are numeric in the data query.
                            lcQuery = " select ' ' as  NCOMMONCLIENTNUMBER,' ' as CCLIENTCODE,' ' as cclientname,"
                            lcQuery = lcQuery & "' ' as cFatherHusbandName,"
                            lcQuery = lcQuery & "' ' as cmdDateofbirth,"
                            lcQuery = lcQuery & "' ' as cowncode ,' ' as cclientstatus,"
                            lcQuery = lcQuery & "' '          as cpannumber,"
                            lcQuery = lcQuery & "' '  as cAccounttype,"


                            lcQuery = lcQuery & "' ' as CCORROSADDRESS1,"
                            lcQuery = lcQuery & "' ' as CCORROSADDRESS2,"
                            lcQuery = lcQuery & "' ' as CCORROSADDRESS3,"
                            lcQuery = lcQuery & "' ' as CCORROSCOUNTRY,"
                            lcQuery = lcQuery & "' '    as CCORROSSTATE,"
                            lcQuery = lcQuery & "' '   as CCORROSCITY,"
                            lcQuery = lcQuery & "' ' as CCORROSPIN,"
                            lcQuery = lcQuery & "' ' as CPERMANENTADDRESS1,"
                            lcQuery = lcQuery & "' ' as CPERMANENTADDRESS2,"
                            lcQuery = lcQuery & "' ' as CPERMANENTADDRESS3,"
                            lcQuery = lcQuery & "' ' as CPERMANENTCITY,"
                            lcQuery = lcQuery & "' ' as CPERMANENTCOUNTRY,"
                            lcQuery = lcQuery & "' ' as CPERMANENTPINCODE,"
                            lcQuery = lcQuery & "' ' as CPERMANENTSTATE,"

                            lcQuery = lcQuery & "' '   as  CSTDISDCODe,"

                            lcQuery = lcQuery & "' ' as CMOBILENUMBER1,"
                            lcQuery = lcQuery & "' ' as CMOBILENUMBER2,"
                            lcQuery = lcQuery & "' ' as CMOBILENUMBER3,"
                            lcQuery = lcQuery & "' '  as COFFICENUMBER,"
                            lcQuery = lcQuery & "' '  as  CFAXNUMBER,"
                            lcQuery = lcQuery & "' '  as Emailid,"
                            lcQuery = lcQuery & "' ' as occupation,"
                            lcQuery = lcQuery & "' ' as Income_range,"
                            lcQuery = lcQuery & "' ' as CBANKNAME,"
                            lcQuery = lcQuery & "' '  as CBANKACCOUNTNUMBER ,"
                            lcQuery = lcQuery & "' ' as CBANKMICRCODE,"

                            lcQuery = lcQuery & "' ' as CacBANKNAME,"
                            lcQuery = lcQuery & "' ' as CCHEQUENUMBER,"
                            lcQuery = lcQuery & "' '  as NAMOUNT,"
                            lcQuery = lcQuery & "' ' as CSHMAPINID,"
                            lcQuery = lcQuery & "' '  as CSHdob,"
                            lcQuery = lcQuery & "' '  as  CSHFIRSTNAME,"
                            lcQuery = lcQuery & "' '  as CSHFATHERNAME,"
                            lcQuery = lcQuery & "' '  as CSHITPANNUMBER,"
                            lcQuery = lcQuery & "' ' as CSHADDRESS1,"
                            lcQuery = lcQuery & "' '  as CSHADDRESS2,"
                            lcQuery = lcQuery & "' '  as CSHADDRESS3,"
                            lcQuery = lcQuery & "' ' as CSHCITY,"
                            lcQuery = lcQuery & "' '  as CSHPIN,"
                            lcQuery = lcQuery & "' '  as CSHMOBILE,"
                            lcQuery = lcQuery & "' ' as CSHemail,"
                            lcQuery = lcQuery & "' ' as  CTHMAPINID ,"
                            lcQuery = lcQuery & "' '  as CTHdob,"
                            lcQuery = lcQuery & "' ' as CTHFIRSTNAME,"
                            lcQuery = lcQuery & "' ' as  CTHFATHERNAME,"
                            lcQuery = lcQuery & "' '  as CTHITPANNUMBER,"
                            lcQuery = lcQuery & "' ' as CTHADDRESS1,"
                            lcQuery = lcQuery & "' ' as CTHADDRESS2,"
                            lcQuery = lcQuery & "' ' as CTHADDRESS3,"
                            lcQuery = lcQuery & "' '  as CTHCITY,"
                            lcQuery = lcQuery & "' ' as CTHPIN,"
                            lcQuery = lcQuery & "' '  as CTHmobile,"
                            lcQuery = lcQuery & "' '    as CTHemail,"
                            lcQuery = lcQuery & "' ' as CNOMINEENAME,"
                            lcQuery = lcQuery & "' ' as cMINORDATEOFBIRTH,"
                            lcQuery = lcQuery & "' ' as CNOMINEEADDRESS1,"
                            lcQuery = lcQuery & "' ' as CNOMINEEADDRESS2,"
                            lcQuery = lcQuery & "' ' as CNOMINEEADDRESS3,"
                            lcQuery = lcQuery & "' ' as CNOMINEEADDRESS4,"
                            lcQuery = lcQuery & "' ' as CNOMINEEPIN,"
                            lcQuery = lcQuery & "' ' as CGUARDIANNAME,"
                            lcQuery = lcQuery & "' '  as cGUARDIANdob,"
                            lcQuery = lcQuery & "' ' as CGUARDIANADDRESS1,"
                            lcQuery = lcQuery & "' ' as CGUARDIANADDRESS2,"
                            lcQuery = lcQuery & "' ' as CGUARDIANADDRESS3,"
                            lcQuery = lcQuery & "' ' as CGUARDIANADDRESS4,"
                            lcQuery = lcQuery & "' ' as CGUARDIANPINCODE,"

                            lcQuery = lcQuery & "' ' as CDSTCODE, "
                            lcQuery = lcQuery & "' ' as CDSACODE, "
                            lcQuery = lcQuery & "' ' as CPROFILECODE, "
                            lcQuery = lcQuery & "' ' as CSOURCEBRANCH , "
                            lcQuery = lcQuery & "' '  as CICMSDSTCODE , "
                            lcQuery = lcQuery & "' ' as CICMSAGENTCODE , "
                            lcQuery = lcQuery & "' ' as CICMSDEALERCODE , "
                            lcQuery = lcQuery & "' ' as CICMSACCESSBRANCH , "
                            lcQuery = lcQuery & "' ' as CTEAMDSTCODE  , "
                            lcQuery = lcQuery & "' ' as CTEAMAGENTCODE,  "
                            lcQuery = lcQuery & "' ' as CFRANCHISEECODE  , "
                            lcQuery = lcQuery & "' ' as CTEAMSOURCEBRANCH  "


                            ' dual holds exactly one row, so this query yields a single blank row.
                            lcQuery = lcQuery & " From dual "
                            lodata = New DataTable
                            lodata = LD_DataTable(lcQuery, p_cUserid, p_cUserPassword, p_cDatabaseString, lcErrormsg)

                        End If
                        ' p_bRecordfound stays False even when the placeholder table is returned,
                        ' so the caller can tell a blank row from real data.
                        p_bRecordfound = lbrecfound
                        Return lodata
                    End If

                    ' This is reached only when data was found, so the flag written here is True.
                    p_bRecordfound = lbrecfound
                    Return lodata

                ' Case 12 lists clients whose DACCOUNTOPENDON falls in the range, with the
                ' correspondence address columns renamed to CCLIENT aliases. Nominee,
                ' user-defined, contact and NSDL detail rows are outer-joined, so when they are
                ' missing the client keeps a row with nulls instead of dropping out.
                Case 12

                    lcQuery = ""

                    ' Columns without nvl, such as cclientboid, cxuserdefined8, cemailaddress and
                    ' cmobilenumber, pass database nulls straight into the DataTable.
                    lcQuery = " select tblldcldetails.cowncode,tblclmast.ncommonclientnumber,tblclmast.cclientcode, tblnsdlcldetails.cclientboid, tblldcluserdefind.cxuserdefined8, tblcldetails.cemailaddress, "
                    lcQuery = lcQuery & " tblnsdlclnominee.cnomineename, tblclmast.cclientname, nvl(tblcldetails.CCORROSADDRESS1,' ') as CCLIENTADDRESS1, nvl(tblcldetails.CCORROSADDRESS2,' ') as CCLIENTADDRESS2,"
                    lcQuery = lcQuery & " nvl(tblcldetails.CCORROSADDRESS3,' ') as CCLIENTADDRESS3, nvl(tblcldetails.CCORROSCITY,' ') as CCLIENTCITY, nvl(tblcldetails.CCORROSPIN,' ') as CCLIENTPIN, nvl(tblcldetails.CCORROSSTATE,' ') as CCLIENTSTATE,"
                    lcQuery = lcQuery & " nvl(tblcldetails.CCORROSCOUNTRY,' ') as CCLIENTCOUNTRY,tblcldetails.cmobilenumber,tblcldetails.cresnumber, tblldcldpbank.cbankname,tblldcldpbank.cdpcode,tblldcldpbank.cdpid,"
                    lcQuery = lcQuery & " tblldclcontactinfo.ddateofagreement , tblldcldpbank.cbranchcode  , tblldcldpbank.cbankaccountnumber , tblclmast.naccounttype"
                    lcQuery = lcQuery & " From tblclmast, tblcldetails, tblnsdlcldetails, tblnsdlclnominee, tblldcldetails, tblldcluserdefind, tblldcldpbank, tblldclcontactinfo,tblldclchqprdet"
                    lcQuery = lcQuery & " Where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblldclchqprdet.ncommonclientnumber"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber=tblldcldpbank.ncommonclientnumber (+)"
                    ' The firm-number match is written without (+). A client in this half
                    ' therefore needs a DP bank row whose firm number equals that of one of its
                    ' cheque-print rows, even though the client-number join to tblldcldpbank
                    ' carries (+).
                    lcQuery = lcQuery & " and tblldcldpbank.cfirmnumber = tblldclchqprdet.cfirmnumber"
                    lcQuery = lcQuery & " and tblclmast.naccounttype in (1,3,5,7) "
                    ' Contact info is optional in this case, so ddateofagreement can be null; case
                    ' 21 requires it.
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber=tblldclcontactinfo.ncommonclientnumber (+)"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblnsdlcldetails.ncommonclientnumber(+)"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblnsdlclnominee.ncommonclientnumber(+)"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblldcluserdefind.ncommonclientnumber(+)"
                    lcQuery = lcQuery & " and tblclmast.cclientstatus='T'"

                    ' The account opening date is compared with the same time-stripping round
                    ' trip, so the To day counts in full. lcCondstring follows the closing
                    ' parenthesis.
                    lcQuery = lcQuery & " and (to_date(to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate & "','dd/mm/yyyy') and " & _
                                                " to_date(to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & p_cTodate & "','dd/mm/yyyy') ) " & lcCondstring

                    ' This half drops tblldclchqprdet, so account types 2, 4 and 6 need no
                    ' cheque-print row, and their DP bank row stays optional.
                    lcQuery = lcQuery & " union select tblldcldetails.cowncode,tblclmast.ncommonclientnumber,tblclmast.cclientcode, tblnsdlcldetails.cclientboid, tblldcluserdefind.cxuserdefined8, tblcldetails.cemailaddress, "
                    lcQuery = lcQuery & " tblnsdlclnominee.cnomineename, tblclmast.cclientname, nvl(tblcldetails.CCORROSADDRESS1,' ') as CCLIENTADDRESS1, nvl(tblcldetails.CCORROSADDRESS2,' ') as CCLIENTADDRESS2,"
                    lcQuery = lcQuery & " nvl(tblcldetails.CCORROSADDRESS3,' ') as CCLIENTADDRESS3, nvl(tblcldetails.CCORROSCITY,' ') as CCLIENTCITY, nvl(tblcldetails.CCORROSPIN,' ') as CCLIENTPIN, nvl(tblcldetails.CCORROSSTATE,' ') as CCLIENTSTATE,"
                    lcQuery = lcQuery & " nvl(tblcldetails.CCORROSCOUNTRY,' ') as CCLIENTCOUNTRY,tblcldetails.cmobilenumber,tblcldetails.cresnumber, tblldcldpbank.cbankname,tblldcldpbank.cdpcode,tblldcldpbank.cdpid,"
                    lcQuery = lcQuery & " tblldclcontactinfo.ddateofagreement , tblldcldpbank.cbranchcode  , tblldcldpbank.cbankaccountnumber , tblclmast.naccounttype"
                    lcQuery = lcQuery & " From tblclmast, tblcldetails, tblnsdlcldetails, tblnsdlclnominee, tblldcldetails, tblldcluserdefind, tblldcldpbank, tblldclcontactinfo"
                    lcQuery = lcQuery & " Where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber=tblldcldpbank.ncommonclientnumber (+)"
                    lcQuery = lcQuery & " and tblclmast.naccounttype in (2,4,6) "
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber=tblldclcontactinfo.ncommonclientnumber (+)"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblnsdlcldetails.ncommonclientnumber(+)"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblnsdlclnominee.ncommonclientnumber(+)"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblldcluserdefind.ncommonclientnumber(+)"
                    lcQuery = lcQuery & " and tblclmast.cclientstatus='T'"
                    lcQuery = lcQuery & " and (to_date(to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate & "','dd/mm/yyyy') and " & _
                                                 " to_date(to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & p_cTodate & "','dd/mm/yyyy') ) " & lcCondstring

                    lodata = New DataTable
                    lodata = LD_DataTable(lcQuery, p_cUserid, p_cUserPassword, p_cDatabaseString, lcErrormsg)

                    lbrecfound = True
                    ' Case 12 shows the message but returns straight after. It neither writes
                    ' p_bRecordfound nor builds a placeholder, so with no data the caller gets
                    ' Nothing or an empty table.
                    If lodata Is Nothing Then
                        XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                        lbrecfound = False
                    ElseIf lodata.Rows.Count <= 0 Then
                        XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                        lbrecfound = False
                    End If
                    Return lodata

                ' Case 13 is case 12 plus three extras: the bank name again under CBANKNAME, a
                ' branch name from ldbo.branchho over the cmldlink database link, and an online
                ' flag. It uses the same opening-date range and the same account-type split.
                Case 13

                    lcQuery = ""

                    lcQuery = " select tblldcldetails.cowncode,tblclmast.ncommonclientnumber,tblclmast.cclientcode, tblnsdlcldetails.cclientboid, tblldcluserdefind.cxuserdefined8, tblcldetails.cemailaddress, "
                    lcQuery = lcQuery & " tblnsdlclnominee.cnomineename, tblclmast.cclientname, nvl(tblcldetails.CCORROSADDRESS1,' ') as CCLIENTADDRESS1, nvl(tblcldetails.CCORROSADDRESS2,' ') as CCLIENTADDRESS2,"
                    lcQuery = lcQuery & " nvl(tblcldetails.CCORROSADDRESS3,' ') as CCLIENTADDRESS3, nvl(tblcldetails.CCORROSCITY,' ') as CCLIENTCITY, nvl(tblcldetails.CCORROSPIN,' ') as CCLIENTPIN, nvl(tblcldetails.CCORROSSTATE,' ') as CCLIENTSTATE,"
                    lcQuery = lcQuery & " nvl(tblcldetails.CCORROSCOUNTRY,' ') as CCLIENTCOUNTRY,tblcldetails.cmobilenumber,tblcldetails.cresnumber, tblldcldpbank.cbankname,tblldcldpbank.cdpcode,tblldcldpbank.cdpid,"
                    ' decode maps CINTERNETTRADINGCLIENT "Y" to "OnLine" and every other value,
                    ' null included, to "OffLine".
                    lcQuery = lcQuery & " tblldclcontactinfo.ddateofagreement , tblldcldpbank.cbranchcode  , tblldcldpbank.cbankaccountnumber ,tblldcldpbank.CBANKNAME , tblclmast.naccounttype,ldbo.branchho.branchname as cbranchname,decode(tblldcldetails.CINTERNETTRADINGCLIENT,'Y','OnLine','OffLine') as cinternettradingclient "
                    lcQuery = lcQuery & " From tblclmast, tblcldetails, tblnsdlcldetails, tblnsdlclnominee, tblldcldetails, tblldcluserdefind, tblldcldpbank, tblldclcontactinfo,tblldclchqprdet,ldbo.branchho@cmldlink"
                    lcQuery = lcQuery & " Where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber=tblldcldpbank.ncommonclientnumber (+)"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber=tblldclcontactinfo.ncommonclientnumber (+)"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblnsdlcldetails.ncommonclientnumber(+)"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblnsdlclnominee.ncommonclientnumber(+)"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblldcluserdefind.ncommonclientnumber(+)"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber=tblldclchqprdet.ncommonclientnumber"
                    lcQuery = lcQuery & " and tblldcldpbank.cfirmnumber=tblldclchqprdet.cfirmnumber"
                    ' The branch lookup matches both the firm number and the branch code of the DP
                    ' bank row, with no (+). A client appears only if its DP bank row exists and
                    ' names a branch present in ldbo.branchho, and this holds in both halves.
                    lcQuery = lcQuery & " and tblldcldpbank.cfirmnumber=ldbo.branchho.firmnumber"
                    lcQuery = lcQuery & " and tblldcldpbank.cbranchcode=ldbo.branchho.branchcode"
                    lcQuery = lcQuery & " and tblclmast.naccounttype in (1,3,5,7) "
                    lcQuery = lcQuery & " and tblclmast.cclientstatus='T'"

                    lcQuery = lcQuery & " and (to_date(to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate & "','dd/mm/yyyy') and " & _
                                                " to_date(to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & p_cTodate & "','dd/mm/yyyy') ) " & lcCondstring

                    lcQuery = lcQuery & " union select tblldcldetails.cowncode,tblclmast.ncommonclientnumber,tblclmast.cclientcode, tblnsdlcldetails.cclientboid, tblldcluserdefind.cxuserdefined8, tblcldetails.cemailaddress, "
                    lcQuery = lcQuery & " tblnsdlclnominee.cnomineename, tblclmast.cclientname, nvl(tblcldetails.CCORROSADDRESS1,' ') as CCLIENTADDRESS1, nvl(tblcldetails.CCORROSADDRESS2,' ') as CCLIENTADDRESS2,"
                    lcQuery = lcQuery & " nvl(tblcldetails.CCORROSADDRESS3,' ') as CCLIENTADDRESS3, nvl(tblcldetails.CCORROSCITY,' ') as CCLIENTCITY, nvl(tblcldetails.CCORROSPIN,' ') as CCLIENTPIN, nvl(tblcldetails.CCORROSSTATE,' ') as CCLIENTSTATE,"
                    lcQuery = lcQuery & " nvl(tblcldetails.CCORROSCOUNTRY,' ') as CCLIENTCOUNTRY,tblcldetails.cmobilenumber,tblcldetails.cresnumber, tblldcldpbank.cbankname,tblldcldpbank.cdpcode,tblldcldpbank.cdpid,"
                    lcQuery = lcQuery & " tblldclcontactinfo.ddateofagreement , tblldcldpbank.cbranchcode  , tblldcldpbank.cbankaccountnumber ,tblldcldpbank.CBANKNAME , tblclmast.naccounttype,ldbo.branchho.branchname as cbranchname,decode(tblldcldetails.CINTERNETTRADINGCLIENT,'Y','OnLine','OffLine') as cinternettradingclient "
                    lcQuery = lcQuery & " From tblclmast, tblcldetails, tblnsdlcldetails, tblnsdlclnominee, tblldcldetails, tblldcluserdefind, tblldcldpbank, tblldclcontactinfo,ldbo.branchho@cmldlink"
                    lcQuery = lcQuery & " Where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber=tblldcldpbank.ncommonclientnumber (+)"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber=tblldclcontactinfo.ncommonclientnumber (+)"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblnsdlcldetails.ncommonclientnumber(+)"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblnsdlclnominee.ncommonclientnumber(+)"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)"
                    lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblldcluserdefind.ncommonclientnumber(+)"
                    lcQuery = lcQuery & " and tblclmast.naccounttype in (2,4,6) "
                    lcQuery = lcQuery & " and tblldcldpbank.cfirmnumber=ldbo.branchho.firmnumber"
                    lcQuery = lcQuery & " and tblldcldpbank.cbranchcode=ldbo.branchho.branchcode"

                    lcQuery = lcQuery & " and tblclmast.cclientstatus='T'"
                    lcQuery = lcQuery & " and (to_date(to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate & "','dd/mm/yyyy') and " & _
                                                " to_date(to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & p_cTodate & "','dd/mm/yyyy') ) " & lcCondstring

                    lodata = New DataTable
                    lodata = LD_DataTable(lcQuery, p_cUserid, p_cUserPassword, p_cDatabaseString, lcErrormsg)

                    lbrecfound = True
                    ' As in case 12, the message is shown but p_bRecordfound is not written and no
                    ' placeholder is built before returning.
                    If lodata Is Nothing Then
                        XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                        lbrecfound = False
                    ElseIf lodata.Rows.Count <= 0 Then
                        XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                        lbrecfound = False
                    End If
                    Return lodata

                ' Case 21 selects by agreement date. decode turns naccounttype 1 into "Tr", 5 into
                ' "TD" and every other value into "DM", so types 3 and 7 here and all of 2, 4 and
                ' 6 below come out as "DM". substr(cfamilycode,4,7) keeps seven characters
                ' starting at the fourth, so "ABC1234567Z" yields "1234567".
                Case 21
                    ' Unlike cases 12 and 13, the address comes from the client address fields,
                    ' not the correspondence ones. The single-space literal columns sep22, sep21,
                    ' sep13 and sep4 sit at fixed positions between data fields, and both halves
                    ' must keep them in the same places.
                    lcQuery = " select tblldcldetails.cowncode, tblclmast.cclientcode, " & _
                              " tblclmast.cclientname, tblcldetails.cclientaddress1, tblcldetails.cclientaddress2, " & _
                              " tblcldetails.cclientaddress3,tblcldetails.cclientcity,tblcldetails.cclientstate,tblcldetails.cclientcountry," & _
                              " tblcldetails.cclientpin,tblcldetails.cemailaddress,tblcldetails.cofficenumber, tblcldetails.cfaxnumber, tblcldetails.cmobilenumber, " & _
                              " tblcldetails.cfathersname ,tblcldetails.ddateofbirth,tblcldetails.cpannumber,tblldcldpbank.cbankaccountnumber,tblldcldpbank.cbankcode," & _
                              "' ' as sep22,tblldcldpbank.cbankname,tblldcldpbank.cbankbranchcode,' ' as sep21,tblldcldpbank.CDPCODE as CDPCODE,tblldcldpbank.cdpid,substr(tblldcldpbank.cfamilycode,4,7) as cfamilycode, " & _
                              "tblidbispecific.cdstcode,tblldcldetails.cteamleadercode,tblidbispecific.cicmsdstcode,tblldcldetails.cintroducercode,' ' as sep13,tblLDClDetails.cSubCode,' ' as sep4, " & _
                              "tblidbispecific.csourcebranch,tblLDClContactInfo.dDateofAgreement,decode(tblclmast.naccounttype,1,'Tr',5,'TD','DM') as caccounttype,tblidbispecific.CCORPORATENAME ,tblidbispecific.cpaymentmode " & _
                              " from tblclmast, tblcldetails,tblidbispecific,tblnsdlcldetails, tblnsdlclstholder, tblnsdlclnominee, tblldcldpbank,tblLDClContactInfo ," & _
                              " tblldcldetails, tblaccounttype, tblldcluserdefind,  tblldclchqprdet " & _
                              " Where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber" & _
                              " and tblclmast.ncommonclientnumber = tblLDClContactInfo.ncommonclientnumber" & _
                              " and tblclmast.ncommonclientnumber = tblidbispecific.ncommonclientnumber(+)" & _
                              " and tblclmast.ncommonclientnumber = tblnsdlcldetails.ncommonclientnumber(+)" & _
                              " and tblclmast.ncommonclientnumber = tblnsdlclstholder.ncommonclientnumber(+)" & _
                              " and tblclmast.ncommonclientnumber = tblnsdlclnominee.ncommonclientnumber(+)" & _
                              " and tblclmast.ncommonclientnumber = tblldcldpbank.ncommonclientnumber(+)" & _
                              " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)" & _
                              " and tblclmast.ncommonclientnumber = tblldcluserdefind.ncommonclientnumber(+)" & _
                              " and tblclmast.ncommonclientnumber=tblldclchqprdet.ncommonclientnumber " & _
                              " and tblldcldpbank.cfirmnumber=tblldclchqprdet.cfirmnumber " & _
                              " and tblclmast.naccounttype in (1,3,5,7) "

                    ' The agreement date is compared as stored, without the to_char round trip
                    ' used in the other cases, so its raw value must lie between midnight of the
                    ' From date and midnight of the To date. tblLDClContactInfo is joined without
                    ' (+), so clients without a contact row are excluded.
                    lcQuery = lcQuery & " and tblLDClContactInfo.ddateofagreement >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy')"
                    lcQuery = lcQuery & " and tblLDClContactInfo.ddateofagreement <= to_date('" & p_cTodate & "', 'dd/mm/yyyy')"
                    ' tblaccounttype is a required join on account type, so a client whose type
                    ' has no row there is excluded. None of its columns are selected.
                    lcQuery = lcQuery & " and tblclmast.naccounttype = tblaccounttype.naccounttype"
                    lcQuery = lcQuery & " and tblclmast.cclientstatus = 'T'" & lcCondstring


                    ' The second half covers account types 2, 4 and 6 with the same columns in the
                    ' same order. It leaves out the cheque-print table, so these clients need no
                    ' cheque-print row.
                    lcQuery = lcQuery & " union select tblldcldetails.cowncode, tblclmast.cclientcode, " & _
                              " tblclmast.cclientname, tblcldetails.cclientaddress1, tblcldetails.cclientaddress2, " & _
                              " tblcldetails.cclientaddress3,tblcldetails.cclientcity,tblcldetails.cclientstate,tblcldetails.cclientcountry," & _
                              " tblcldetails.cclientpin,tblcldetails.cemailaddress,tblcldetails.cofficenumber, tblcldetails.cfaxnumber, tblcldetails.cmobilenumber, " & _
                              " tblcldetails.cfathersname ,tblcldetails.ddateofbirth,tblcldetails.cpannumber,tblldcldpbank.cbankaccountnumber,tblldcldpbank.cbankcode," & _
                              "' ' as sep22,tblldcldpbank.cbankname,tblldcldpbank.cbankbranchcode,' ' as sep21,tblldcldpbank.CDPCODE as CDPCODE,tblldcldpbank.cdpid,substr(tblldcldpbank.cfamilycode,4,7) as cfamilycode, " & _
                              "tblidbispecific.cdstcode,tblldcldetails.cteamleadercode,tblidbispecific.cicmsdstcode,tblldcldetails.cintroducercode,' ' as sep13,tblLDClDetails.cSubCode,' ' as sep4, " & _
                              "tblidbispecific.csourcebranch,tblLDClContactInfo.dDateofAgreement,decode(tblclmast.naccounttype,1,'Tr',5,'TD','DM') as caccounttype,tblidbispecific.CCORPORATENAME ,tblidbispecific.cpaymentmode " & _
                              " from tblclmast, tblcldetails,tblidbispecific,tblnsdlcldetails, tblnsdlclstholder, tblnsdlclnominee, tblldcldpbank,tblLDClContactInfo ," & _
                              " tblldcldetails, tblaccounttype, tblldcluserdefind " & _
                              " Where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber" & _
                              " and tblclmast.ncommonclientnumber = tblLDClContactInfo.ncommonclientnumber" & _
                              " and tblclmast.ncommonclientnumber = tblidbispecific.ncommonclientnumber(+)" & _
                              " and tblclmast.ncommonclientnumber = tblnsdlcldetails.ncommonclientnumber(+)" & _
                              " and tblclmast.ncommonclientnumber = tblnsdlclstholder.ncommonclientnumber(+)" & _
                              " and tblclmast.ncommonclientnumber = tblnsdlclnominee.ncommonclientnumber(+)" & _
                              " and tblclmast.ncommonclientnumber = tblldcldpbank.ncommonclientnumber(+)" & _
                              " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)" & _
                              " and tblclmast.ncommonclientnumber = tblldcluserdefind.ncommonclientnumber(+)" & _
                              " and tblclmast.naccounttype in (2,4,6) "

                    lcQuery = lcQuery & " and tblLDClContactInfo.ddateofagreement >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy')"
                    lcQuery = lcQuery & " and tblLDClContactInfo.ddateofagreement <= to_date('" & p_cTodate & "', 'dd/mm/yyyy')"
                    lcQuery = lcQuery & " and tblclmast.naccounttype = tblaccounttype.naccounttype"
                    lcQuery = lcQuery & " and tblclmast.cclientstatus = 'T'" & lcCondstring

                    lodata = New DataTable
                    lodata = LD_DataTable(lcQuery, p_cUserid, p_cUserPassword, p_cDatabaseString, lcErrormsg)

                    lbrecfound = True
                    If lodata Is Nothing Then
                        XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                        lbrecfound = False
                    ElseIf lodata.Rows.Count <= 0 Then
                        XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                        lbrecfound = False
                    End If
                    If lbrecfound = False Then

                        ' As in case 11, only "Screen" output gets a one-row blank table from
                        ' dual. It carries every alias of the data query in the same order, each
                        ' valued as a single space. ddateofbirth and dDateofAgreement are text
                        ' here, although they are dates in the real query.
                        If p_cOutputoption = "Screen" Then

                            lcQuery = "select ' ' as cowncode, ' ' as cclientcode, " & _
                                      " ' ' as cclientname, ' ' as cclientaddress1, ' ' as cclientaddress2, " & _
                                      " ' ' as cclientaddress3,' ' as cclientcity,' ' as cclientstate,' ' as cclientcountry," & _
                                      " ' ' as cclientpin,' ' as cemailaddress,' ' as cofficenumber, ' ' as cfaxnumber, ' ' as cmobilenumber, " & _
                                      " ' ' as cfathersname ,' ' as ddateofbirth,' ' as cpannumber,' ' as cbankaccountnumber,' ' as cbankcode," & _
                                      "' ' as sep22,' ' as cbankname,' ' as cbankbranchcode,' ' as sep21,' '  as CDPCODE,' ' as cdpid,' ' as cfamilycode, " & _
                                      "' ' as cdstcode,' ' as cteamleadercode,' ' as cicmsdstcode,' ' as cintroducercode,' ' as sep13,' ' as cSubCode,' ' as sep4, " & _
                                      "' ' as csourcebranch,' ' as dDateofAgreement,' ' as caccounttype,' ' as CCORPORATENAME ,' ' as cpaymentmode from dual "

                            lodata = New DataTable
                            lodata = LD_DataTable(lcQuery, p_cUserid, p_cUserPassword, p_cDatabaseString, lcErrormsg)


                        End If

                    End If

                    ' The flag is written once for both outcomes, so it is False whenever the
                    ' placeholder or an empty result is returned.
                    p_bRecordfound = lbrecfound

                    Return lodata

            End Select

            ' This is reached only when p_nMenuindex matched no Case, because every Case returns.
            ' lodata is then whatever an earlier call or other class code left in it.
            Return lodata

        Catch ex As Exception

            ' GeneralModule.CatchOperations receives the exception with Nothing as its second
            ' argument. Execution then falls through to return Nothing, so callers must test for
            ' Nothing as well as for zero rows.
            GeneralModule.CatchOperations(ex, Nothing)
        End Try
        Return Nothing
    End Function


End Class

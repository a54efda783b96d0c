' Builds Oracle SQL query text for client-master screens and returns it as a String without
' running it. Each public function uses tnAngleselection to pick one statement, concatenates the
' caller's client number, client code, firm code, dates or search values into the text, and
' returns the result. The clsconnection argument is the only collaborator the methods share. Each
' method logs its own name and angle through WriteLog on entry, and many queries append
' loclsconnect.Branchfilter when gnlogintype is 1. Any exception goes to catchoperation, after
' which the function returns Nothing; the class keeps no fields, so calls are independent and may
' come in any order. Many statements read remote tables through the Oracle database links
' cmldlink, cmnsdllink and cmcdsllink using table@link syntax.
Imports Oracle.ManagedDataAccess.Client
Public Class clsClientMaster_new
    ''' <summary>
    ''' Returns a query that finds other clients already using the given email address or mobile
    ''' number, leaving out rows that share the caller's pan or client code. tcEmailMobileflag
    ''' chooses email or mobile, tcEmailMobiledata carries the value, and tcEmailMobilefamily
    ''' narrows matches to one family value, but only in angle 1. Angle 1 searches the core detail
    ''' tables. Angle 2 reports matches with their tblccmnsdlcldetails box id and status
    ''' description, and angle 3 does the same through tblccmcdslcldetails.
    ''' </summary>
    Public Function getDuplicateEmailMobile(loclsconnect As clsconnection, tnAngleselection As Integer, tcEmailMobileflag As String, tcEmailMobiledata As String, tcPannumber As String, tcClientcode As String, tncommonclientnumber As String, tcEmailMobilefamily As String) As String
        Try

            Dim lcsql As String
            lcsql = String.Empty
            ' The log line takes the method name by reflection and adds the angle, so a single log
            ' entry identifies which numbered statement was built. The same opening line appears
            ' in each method of the class.
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            ' Each Case builds a complete statement in lcsql. An angle outside 1 to 3 matches no
            ' Case, and the method returns the String.Empty it started with.
            Select Case tnAngleselection
                Case 1

                    lcsql = ""
                    ' The family and terminal columns come from tblccmldcldetails, which is
                    ' left-joined. A matching client without such a row still appears, with nulls
                    ' in those columns.
                    lcsql = lcsql & "     Select tblccmcldetails.ncommonclientnumber , cpannumber ,cemailaddress , "
                    lcsql = lcsql & "             tblccmldcldetails.Cemailfamily,tblccmldcldetails.cterminalid"
                    lcsql = lcsql & "       from tblccmclmast"
                    lcsql = lcsql & "            inner join tblccmcldetails"
                    lcsql = lcsql & "            on tblccmclmast.ncommonclientnumber =tblccmcldetails.ncommonclientnumber"
                    lcsql = lcsql & "            left outer join tblccmldcldetails"
                    lcsql = lcsql & "            on tblccmclmast.ncommonclientnumber =tblccmldcldetails.ncommonclientnumber"
                    lcsql = lcsql & "            left outer join tblldclcostinfo"
                    lcsql = lcsql & "            on tblccmclmast.ncommonclientnumber =tblldclcostinfo.ncommonclientnumber"
                    ' The pan is padded to 10 characters and single quotes are doubled so the
                    ' value stays inside the SQL literal. For example, "ABC" is compared as 'ABC'
                    ' followed by seven spaces. PadRight never shortens, so a longer value is
                    ' compared in full.
                    lcsql = lcsql & "      where tblccmcldetails.cpannumber <>  '" & tcPannumber.PadRight(10, " ").Replace("'", "''") & "'"
                    ' The two exclusions are joined with AND, so a row is kept only if it differs
                    ' from the caller on both pan and client code. A different client code that
                    ' carries the same pan is therefore still left out.
                    lcsql = lcsql & "        and tblccmclmast.cclientcode  <>  '" & tcClientcode.PadRight(10, " ").Replace("'", "''") & "'"
                    ' Only an upper-case "E" selects the email column. Any other flag, including
                    ' "e", falls through to the mobile branch.
                    If (tcEmailMobileflag = "E") Then
                        lcsql = lcsql & "     and upper(tblccmcldetails.cemailaddress) ='" & tcEmailMobiledata.Trim.ToUpper.Replace("'", "''") & "'"
                        ' An empty family value adds no condition. A non-empty one tests a column
                        ' of a left-joined table, so clients without a tblccmldcldetails row drop
                        ' out, because null never equals the given value.
                        If Not tcEmailMobilefamily.ToString = "" Then
                            lcsql = lcsql & "     and tblccmldcldetails.Cemailfamily='" & tcEmailMobilefamily.Replace("'", "''") & "'"
                        End If
                    Else
                        ' This has the same shape as the email branch. Upper-casing leaves digits
                        ' unchanged, so for plain numbers the test is an exact match on the
                        ' trimmed input.
                        lcsql = lcsql & "     and upper(tblccmcldetails.cmobilenumber) ='" & tcEmailMobiledata.Trim.ToUpper.Replace("'", "''") & "'"
                        If Not tcEmailMobilefamily.ToString = "" Then
                            lcsql = lcsql & "     and tblccmldcldetails.cmobilefamily='" & tcEmailMobilefamily.Replace("'", "''") & "'"
                        End If
                    End If

                ' Angle 2 appends to the still-empty lcsql. It reports each conflicting client
                ' with box id, client name, own code, status description and the tblldclcostinfo
                ' status.
                Case 2
                    lcsql = lcsql & "       Select tblccmnsdlcldetails.cclientboid, "
                    lcsql = lcsql & "                       tblccmclmast.cclientname, "
                    lcsql = lcsql & "                       cowncode, "
                    lcsql = lcsql & "                       Tblnsdpstatuslookup.Cdpstatusdescription, "
                    lcsql = lcsql & "                       tblldclcostinfo.cstatus "
                    lcsql = lcsql & "         from tblccmclmast "
                    lcsql = lcsql & "        inner join tblccmcldetails "
                    lcsql = lcsql & "           on tblccmclmast.ncommonclientnumber = "
                    lcsql = lcsql & "              tblccmcldetails.ncommonclientnumber "
                    lcsql = lcsql & "         left outer join tblccmnsdlcldetails "
                    lcsql = lcsql & "           on tblccmclmast.ncommonclientnumber = "
                    lcsql = lcsql & "              tblccmnsdlcldetails.ncommonclientnumber "
                    lcsql = lcsql & "         left outer join tblccmldcldetails "
                    lcsql = lcsql & "           on tblccmclmast.ncommonclientnumber = "
                    lcsql = lcsql & "              tblccmldcldetails.ncommonclientnumber "
                    ' The status lookup is a remote table reached over the cmnsdllink database
                    ' link. Its owner-qualified name is reused in the ON clause below.
                    lcsql = lcsql & "         left outer join dpnsdl.Tblnsdpstatuslookup@cmnsdllink  "
                    lcsql = lcsql & "           on tblccmnsdlcldetails.cnsdlclstatus = Tblnsdpstatuslookup.cDpstatus "
                    lcsql = lcsql & "         left outer join tblldclcostinfo "
                    lcsql = lcsql & "           on tblccmclmast.ncommonclientnumber = "
                    lcsql = lcsql & "              tblldclcostinfo.ncommonclientnumber "
                    ' The status test reads a left-joined column, so a client with no
                    ' tblccmnsdlcldetails row has a null status; NOT IN on null is unknown, which
                    ' excludes that client. The three listed codes are excluded as written.
                    lcsql = lcsql & "        where tblccmnsdlcldetails.cnsdlclstatus not in ('04', '05', '10') "
                    lcsql = lcsql & "          and tblccmcldetails.cpannumber <>  '" & tcPannumber.PadRight(10, " ").Replace("'", "''") & "'"
                    lcsql = lcsql & "          and tblccmclmast.cclientcode  <>  '" & tcClientcode.PadRight(10, " ").Replace("'", "''") & "'"
                    ' Angles 2 and 3 never read tcEmailMobilefamily, so the family narrowing
                    ' happens only in angle 1.
                    If (tcEmailMobileflag = "E") Then
                        lcsql = lcsql & "     and upper(tblccmcldetails.cemailaddress) ='" & tcEmailMobiledata.Trim.ToUpper.Replace("'", "''") & "'"
                    Else
                        lcsql = lcsql & "     and upper(tblccmcldetails.cmobilenumber) ='" & tcEmailMobiledata.Trim.ToUpper.Replace("'", "''") & "'"
                    End If
                ' Angle 3 repeats angle 2 against tblccmcdslcldetails and its status lookup over
                ' cmcdsllink. The column order is the same, so a caller can read both results
                ' alike.
                Case 3
                    lcsql = lcsql & "       Select tblccmcdslcldetails.cclientboid, "
                    lcsql = lcsql & "                       tblccmclmast.cclientname, "
                    lcsql = lcsql & "                       cowncode, "
                    lcsql = lcsql & "                       tblcdsldpstatuslookup.Cdpstatusdescription, "
                    lcsql = lcsql & "                       tblldclcostinfo.cstatus "
                    lcsql = lcsql & "         from tblccmclmast "
                    lcsql = lcsql & "        inner join tblccmcldetails "
                    lcsql = lcsql & "           on tblccmclmast.ncommonclientnumber = "
                    lcsql = lcsql & "              tblccmcldetails.ncommonclientnumber "
                    lcsql = lcsql & "         left outer join tblccmcdslcldetails "
                    lcsql = lcsql & "           on tblccmclmast.ncommonclientnumber = "
                    lcsql = lcsql & "              tblccmcdslcldetails.ncommonclientnumber "
                    lcsql = lcsql & "         left outer join tblccmldcldetails "
                    lcsql = lcsql & "           on tblccmclmast.ncommonclientnumber = "
                    lcsql = lcsql & "              tblccmldcldetails.ncommonclientnumber "
                    lcsql = lcsql & "         left outer join dpcdsl.tblcdsldpstatuslookup@cmcdsllink  "
                    lcsql = lcsql & "           on tblccmcdslcldetails.Ccdslstatus = tblcdsldpstatuslookup.cDpstatus "
                    lcsql = lcsql & "         left outer join tblldclcostinfo "
                    lcsql = lcsql & "           on tblccmclmast.ncommonclientnumber = "
                    lcsql = lcsql & "              tblldclcostinfo.ncommonclientnumber "
                    ' As in angle 2, a client without a tblccmcdslcldetails row has a null status
                    ' and fails this test. Among clients with a row, only status 'C' is excluded.
                    lcsql = lcsql & "        where tblccmcdslcldetails.Ccdslstatus not in ('C') "
                    lcsql = lcsql & "          and tblccmcldetails.cpannumber <>  '" & tcPannumber.PadRight(10, " ").Replace("'", "''") & "'"
                    lcsql = lcsql & "          and tblccmclmast.cclientcode  <>  '" & tcClientcode.PadRight(10, " ").Replace("'", "''") & "'"
                    If (tcEmailMobileflag = "E") Then
                        lcsql = lcsql & "     and upper(tblccmcldetails.cemailaddress) ='" & tcEmailMobiledata.Trim.ToUpper.Replace("'", "''") & "'"
                    Else
                        lcsql = lcsql & "     and upper(tblccmcldetails.cmobilenumber) ='" & tcEmailMobiledata.Trim.ToUpper.Replace("'", "''") & "'"
                    End If

            End Select
            Return lcsql
        Catch ex As Exception
            ' catchoperation receives the exception, and no Return follows. Execution reaches End
            ' Function, so the caller gets Nothing rather than an empty string and must treat the
            ' two cases differently.
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns a query for client summary rows: client number and code, name, account type, open
    ''' date, status and its text, the linked trading and depository ids, and their remote status
    ''' descriptions. Angle 1 yields an empty string. Angle 2 builds a two-part UNION ALL filtered
    ''' by client number, client code and branch. Angle 3 lists clients ordered by code.
    ''' </summary>
    Public Function getclientbasicdetails(loclsconnect As clsconnection, tnAngleselection As Integer, tcClientcode As String, tncommonclientnumber As String) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)

            Select Case tnAngleselection
                ' Case 1 has no body, so angle 1 returns String.Empty.
                Case 1
                Case 2
                    lcsql = ""
                    ' This first half of angle 2 covers account types 1, 3, 5 and 7 and takes the
                    ' firm number from tblccmldcldetails.
                    lcsql = lcsql & " select tblccmclmast.ncommonclientnumber,   "
                    lcsql = lcsql & "        tblccmclmast.cclientcode,   "
                    lcsql = lcsql & "        tblccmclmast.cclientname,   "
                    lcsql = lcsql & "        tblccmaccounttype.naccounttype,   "
                    lcsql = lcsql & "        tblccmaccounttype.caccountdesc,   "
                    lcsql = lcsql & "        tblccmclmast.cclientstatus,   "
                    ' Converting to dd/mm/yyyy text and parsing it back drops the time of day. An
                    ' open date of 15/03/2021 14:30 comes back as 15/03/2021 00:00.
                    lcsql = lcsql & "        to_date(to_char(tblccmclmast.daccountopendon, 'dd/mm/yyyy'),   "
                    lcsql = lcsql & "                'dd/mm/yyyy') as daccountopendon,   "
                    lcsql = lcsql & "        tblccmclmast.cmaker,   "
                    lcsql = lcsql & "        tblccmclmast.cformstatus,   "
                    lcsql = lcsql & "        tblccmclmast.cclientstatus,   "
                    ' decode turns the six listed status letters into words. Any other letter, or
                    ' null, gives null in cstatusdesc.
                    lcsql = lcsql & "        decode(tblccmclmast.cclientstatus,   "
                    lcsql = lcsql & "               'A',   "
                    lcsql = lcsql & "               'Active',   "
                    lcsql = lcsql & "               'V',   "
                    lcsql = lcsql & "               'Verified',   "
                    lcsql = lcsql & "               'D',   "
                    lcsql = lcsql & "               'Dummy',   "
                    lcsql = lcsql & "               'I',   "
                    lcsql = lcsql & "               'In-Active',   "
                    lcsql = lcsql & "               'T',   "
                    lcsql = lcsql & "               'Transmitted',   "
                    lcsql = lcsql & "               'R',   "
                    lcsql = lcsql & "               'Rejected') as cstatusdesc,   "
                    lcsql = lcsql & "        tblccmldcldetails.cfirmnumber as cfirmnumber, "
                    lcsql = lcsql & "        tblccmldcldetails.cowncode as cldclientcode,   "
                    lcsql = lcsql & "        tblccmcdslcldetails.cclientboid as cdslclientbodpid,   "
                    lcsql = lcsql & "        tblccmnsdlcldetails.cclientboid as nsdlclientbodpid,   "
                    lcsql = lcsql & "        tblccmcldetails.cgstno,   "
                    lcsql = lcsql & "        tblccmcldetails.cservicestate,   "
                    lcsql = lcsql & "        tblldclcostinfo.cstatus as cldstatus,   "
                    lcsql = lcsql & "        nvl(tblnsdlstatuslookup.cdpstatusdescription, ' ') as cnsdlstatus,   "
                    lcsql = lcsql & "        nvl(tblcdsldplookup.cdpstatusdescription, ' ') as ccdslstatus   "
                    lcsql = lcsql & "   from tblccmclmast   "
                    lcsql = lcsql & "  inner join tblccmcldetails   "
                    lcsql = lcsql & "     on tblccmclmast.ncommonclientnumber =   "
                    lcsql = lcsql & "        tblccmcldetails.ncommonclientnumber   "
                    lcsql = lcsql & "  inner join tblccmaccounttype   "
                    lcsql = lcsql & "     on tblccmclmast.naccounttype = tblccmaccounttype.naccounttype   "
                    lcsql = lcsql & "   left outer join tblccmldcldetails   "
                    lcsql = lcsql & "     on tblccmclmast.ncommonclientnumber =   "
                    lcsql = lcsql & "        tblccmldcldetails.ncommonclientnumber   "
                    lcsql = lcsql & "   left outer join tblccmcdslcldetails   "
                    lcsql = lcsql & "     on tblccmclmast.ncommonclientnumber =   "
                    lcsql = lcsql & "        tblccmcdslcldetails.ncommonclientnumber   "
                    lcsql = lcsql & "   left outer join tblccmnsdlcldetails   "
                    lcsql = lcsql & "     on tblccmclmast.ncommonclientnumber =   "
                    lcsql = lcsql & "        tblccmnsdlcldetails.ncommonclientnumber   "
                    lcsql = lcsql & "   left outer join tblldclcostinfo   "
                    lcsql = lcsql & "     on tblccmclmast.ncommonclientnumber =   "
                    lcsql = lcsql & "        tblldclcostinfo.ncommonclientnumber   "
                    ' This inner join tests columns of the left-joined tblccmldcldetails. In this
                    ' half a client therefore needs both that row and a tblldclchqprdet row with
                    ' the same firm number, and a client with two firms returns two rows.
                    lcsql = lcsql & "   inner join tblldclchqprdet"
                    lcsql = lcsql & "     on tblccmldcldetails.ncommonclientnumber ="
                    lcsql = lcsql & "        tblldclchqprdet.ncommonclientnumber"
                    lcsql = lcsql & "     and tblccmldcldetails.cfirmnumber ="
                    lcsql = lcsql & "        tblldclchqprdet.cfirmnumber"
                    ' The remote lookup tables get local aliases, so the select list can name them
                    ' as tblnsdlstatuslookup and tblcdsldplookup.
                    lcsql = lcsql & "   left outer join dpnsdl.tblnsdpstatuslookup@cmnsdllink tblnsdlstatuslookup   "
                    lcsql = lcsql & "     on tblccmnsdlcldetails.cnsdlclstatus = tblnsdlstatuslookup.cdpstatus   "
                    lcsql = lcsql & "   left outer join dpcdsl.tblcdsldpstatuslookup@cmcdsllink tblcdsldplookup   "
                    lcsql = lcsql & "     on tblccmcdslcldetails.ccdslstatus = tblcdsldplookup.cdpstatus   "
                    ' The optional filters below are ANDed onto this WHERE. Each half of the UNION
                    ' ALL has its own WHERE, so the same filters are repeated for the second half.
                    lcsql = lcsql & " where tblccmclmast.naccounttype in (1,3,5,7)"
                    ' The String parameter is compared with the number 0, so VB converts it at run
                    ' time. "0" adds no filter, and text that cannot convert raises an exception
                    ' that ends in the Catch.
                    If tncommonclientnumber <> 0 Then
                        lcsql = lcsql & "  and tblccmclmast.ncommonclientnumber = " & tncommonclientnumber
                    End If
                    ' The filter is added only when the code is not blank after trimming. The
                    ' untrimmed argument is what gets inserted, so any surrounding spaces become
                    ' part of the comparison.
                    If tcClientcode.Trim <> String.Empty Then
                        lcsql = lcsql & "  and tblccmclmast.cclientcode = '" & tcClientcode & "'"
                    End If
                    ' For login type 1, the fragment Branchfilter returns for
                    ' tblccmclmast.Ccommonbranchcode is appended straight after the existing
                    ' conditions. Other login types get no branch restriction.
                    If loclsconnect.gnlogintype = 1 Then
                        lcsql = lcsql & loclsconnect.Branchfilter("tblccmclmast.Ccommonbranchcode", "CCOMMONBRANCHCODE")
                    End If

                    ' The second half must return the same number of columns, in the same order
                    ' and with compatible types, as the first. UNION ALL keeps both result sets
                    ' without removing duplicates.
                    lcsql = lcsql & " Union all select tblccmclmast.ncommonclientnumber,   "
                    lcsql = lcsql & "        tblccmclmast.cclientcode,   "
                    lcsql = lcsql & "        tblccmclmast.cclientname,   "
                    lcsql = lcsql & "        tblccmaccounttype.naccounttype,   "
                    lcsql = lcsql & "        tblccmaccounttype.caccountdesc,   "
                    lcsql = lcsql & "        tblccmclmast.cclientstatus,   "
                    lcsql = lcsql & "        to_date(to_char(tblccmclmast.daccountopendon, 'dd/mm/yyyy'),   "
                    lcsql = lcsql & "                'dd/mm/yyyy') as daccountopendon,   "
                    lcsql = lcsql & "        tblccmclmast.cmaker,   "
                    lcsql = lcsql & "        tblccmclmast.cformstatus,   "
                    lcsql = lcsql & "        tblccmclmast.cclientstatus,   "
                    lcsql = lcsql & "        decode(tblccmclmast.cclientstatus,   "
                    lcsql = lcsql & "               'A',   "
                    lcsql = lcsql & "               'Active',   "
                    lcsql = lcsql & "               'V',   "
                    lcsql = lcsql & "               'Verified',   "
                    lcsql = lcsql & "               'D',   "
                    lcsql = lcsql & "               'Dummy',   "
                    lcsql = lcsql & "               'I',   "
                    lcsql = lcsql & "               'In-Active',   "
                    lcsql = lcsql & "               'T',   "
                    lcsql = lcsql & "               'Transmitted',   "
                    lcsql = lcsql & "               'R',   "
                    lcsql = lcsql & "               'Rejected') as cstatusdesc,   "
                    ' This half has no tblldclchqprdet join, so a blank literal stands in the
                    ' firm-number position to keep the column lists aligned.
                    lcsql = lcsql & "        ' ' as cfirmnumber, "
                    lcsql = lcsql & "        tblccmldcldetails.cowncode as cldclientcode,   "
                    lcsql = lcsql & "        tblccmcdslcldetails.cclientboid as cdslclientbodpid,   "
                    lcsql = lcsql & "        tblccmnsdlcldetails.cclientboid as nsdlclientbodpid,   "
                    lcsql = lcsql & "        tblccmcldetails.cgstno,   "
                    lcsql = lcsql & "        tblccmcldetails.cservicestate,   "
                    lcsql = lcsql & "        tblldclcostinfo.cstatus as cldstatus,   "
                    lcsql = lcsql & "        nvl(tblnsdlstatuslookup.cdpstatusdescription, ' ') as cnsdlstatus,   "
                    lcsql = lcsql & "        nvl(tblcdsldplookup.cdpstatusdescription, ' ') as ccdslstatus   "
                    lcsql = lcsql & "   from tblccmclmast   "
                    lcsql = lcsql & "  inner join tblccmcldetails   "
                    lcsql = lcsql & "     on tblccmclmast.ncommonclientnumber =   "
                    lcsql = lcsql & "        tblccmcldetails.ncommonclientnumber   "
                    lcsql = lcsql & "  inner join tblccmaccounttype   "
                    lcsql = lcsql & "     on tblccmclmast.naccounttype = tblccmaccounttype.naccounttype   "
                    lcsql = lcsql & "   left outer join tblccmldcldetails   "
                    lcsql = lcsql & "     on tblccmclmast.ncommonclientnumber =   "
                    lcsql = lcsql & "        tblccmldcldetails.ncommonclientnumber   "
                    lcsql = lcsql & "   left outer join tblccmcdslcldetails   "
                    lcsql = lcsql & "     on tblccmclmast.ncommonclientnumber =   "
                    lcsql = lcsql & "        tblccmcdslcldetails.ncommonclientnumber   "
                    lcsql = lcsql & "   left outer join tblccmnsdlcldetails   "
                    lcsql = lcsql & "     on tblccmclmast.ncommonclientnumber =   "
                    lcsql = lcsql & "        tblccmnsdlcldetails.ncommonclientnumber   "
                    lcsql = lcsql & "   left outer join tblldclcostinfo   "
                    lcsql = lcsql & "     on tblccmclmast.ncommonclientnumber =   "
                    lcsql = lcsql & "        tblldclcostinfo.ncommonclientnumber   "
                    lcsql = lcsql & "   left outer join dpnsdl.tblnsdpstatuslookup@cmnsdllink tblnsdlstatuslookup   "
                    lcsql = lcsql & "     on tblccmnsdlcldetails.cnsdlclstatus = tblnsdlstatuslookup.cdpstatus   "
                    lcsql = lcsql & "   left outer join dpcdsl.tblcdsldpstatuslookup@cmcdsllink tblcdsldplookup   "
                    lcsql = lcsql & "     on tblccmcdslcldetails.ccdslstatus = tblcdsldplookup.cdpstatus   "
                    ' This half covers account types 2, 4 and 6. The two IN lists do not overlap,
                    ' so a tblccmclmast row can satisfy only one half.
                    lcsql = lcsql & " where tblccmclmast.naccounttype in (2,4,6)"
                    ' These are the same client and branch filters as in the first half, needed
                    ' again because this half has its own WHERE.
                    If tncommonclientnumber <> 0 Then
                        lcsql = lcsql & "  and tblccmclmast.ncommonclientnumber = " & tncommonclientnumber
                    End If
                    If tcClientcode.Trim <> String.Empty Then
                        lcsql = lcsql & "  and tblccmclmast.cclientcode = '" & tcClientcode & "'"
                    End If
                    If loclsconnect.gnlogintype = 1 Then
                        lcsql = lcsql & loclsconnect.Branchfilter("tblccmclmast.Ccommonbranchcode", "CCOMMONBRANCHCODE")
                    End If

                ' Angle 3 lists all clients, limited only by the branch filter. DISTINCT removes
                ' repeats that the optional detail tables would otherwise produce.
                Case 3

                    lcsql = lcsql & "   select distinct tblccmclmast.cclientcode,   "
                    lcsql = lcsql & "                   tblccmclmast.ncommonclientnumber,   "
                    lcsql = lcsql & "                   tblccmclmast.cclientname ,   "
                    ' This decode uses lower-case labels and has no entry for 'T' or 'R'. Every
                    ' status other than A, V, D and I, null included, is shown as 'transmitted'.
                    lcsql = lcsql & "                   decode(tblccmclmast.cclientstatus,   "
                    lcsql = lcsql & "                          'A',   "
                    lcsql = lcsql & "                          'active',   "
                    lcsql = lcsql & "                          'V',   "
                    lcsql = lcsql & "                          'verified',   "
                    lcsql = lcsql & "                          'D',   "
                    lcsql = lcsql & "                          'dummy',   "
                    lcsql = lcsql & "                          'I',   "
                    lcsql = lcsql & "                          'in-active',   "
                    lcsql = lcsql & "                          'transmitted') as cclientstatus ,   "
                    lcsql = lcsql & "                   tblccmaccounttype.caccountdesc ,   "
                    lcsql = lcsql & "                   tblccmldcldetails.cowncode ,   "
                    lcsql = lcsql & "                   tblccmclmast.naccounttype ,   "
                    lcsql = lcsql & "                   tblccmcdslcldetails.cclientboid as ccdslboid,   "
                    lcsql = lcsql & "                   tblccmnsdlcldetails.cclientboid as cnsdlboid   "
                    ' Oracle comma-join syntax is used here. The (+) marks below make the three
                    ' detail tables optional, while the account-type condition stays an inner
                    ' join.
                    lcsql = lcsql & "     from tblccmclmast,   "
                    lcsql = lcsql & "          tblccmldcldetails,   "
                    lcsql = lcsql & "          tblccmaccounttype,   "
                    lcsql = lcsql & "          tblccmcdslcldetails,   "
                    lcsql = lcsql & "          tblccmnsdlcldetails   "
                    lcsql = lcsql & "    where tblccmclmast.ncommonclientnumber =   "
                    lcsql = lcsql & "          tblccmldcldetails.ncommonclientnumber(+)   "
                    lcsql = lcsql & "      and tblccmclmast.ncommonclientnumber =   "
                    lcsql = lcsql & "          tblccmcdslcldetails.ncommonclientnumber(+)   "
                    lcsql = lcsql & "      and tblccmclmast.ncommonclientnumber =   "
                    lcsql = lcsql & "          tblccmnsdlcldetails.ncommonclientnumber(+)   "
                    ' Without (+), this condition is an inner join, so a client whose account type
                    ' has no tblccmaccounttype row is left out.
                    lcsql = lcsql & "      and tblccmclmast.naccounttype = tblccmaccounttype.naccounttype   "
                    If loclsconnect.gnlogintype = 1 Then
                        lcsql = lcsql & loclsconnect.Branchfilter("tblccmclmast.Ccommonbranchcode", "CCOMMONBRANCHCODE")
                    End If
                    ' ORDER BY has to close the statement, so it is added after the optional
                    ' branch fragment. Appending it earlier would leave the branch condition after
                    ' ORDER BY.
                    lcsql = lcsql & "   order by cclientcode"

            End Select
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Returns a query for a client's general information. Angle 1 reads personal, address and
    ''' contact fields for a client matched by both number and code. Angle 2 reads address, email
    ''' copies, family, verification and income fields by client number. Angle 3 maps a client code
    ''' to its number and account type. Angles 1 and 2 add the branch filter for login type 1.
    ''' </summary>
    Public Function getgeneralinfo(loclsconnect As clsconnection, tnAngleselection As Integer, tcClientcode As String, tncommonclientnumber As String) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            Select Case tnAngleselection
                Case 1

                    ' Angle 1 returns one client's personal and address data together with the
                    ' holder-1 address flag from tblccmkracldetails.
                    lcsql = lcsql & "   select tblccmclmast.cclientcode,  "
                    lcsql = lcsql & "          tblccmclmast.cassigneddummyrecord,  "
                    lcsql = lcsql & "          tblccmcldetails.cclientfirstname,  "
                    lcsql = lcsql & "          tblccmcldetails.cclientmiddlename,  "
                    lcsql = lcsql & "          tblccmcldetails.cclientlastname,  "
                    lcsql = lcsql & "          tblccmcldetails.cstdisdcode,  "
                    lcsql = lcsql & "          tblccmcldetails.cmobilenumber,  "
                    lcsql = lcsql & "          tblccmcldetails.cofficenumber,  "
                    lcsql = lcsql & "          tblccmcldetails.cfaxnumber,  "
                    lcsql = lcsql & "          tblccmcldetails.cpannumber,  "
                    lcsql = lcsql & "          tblccmcldetails.cemailaddress,  "
                    ' Dates come back as dd/mm/yyyy text rather than date values, so ddateofbirth
                    ' and daccountopendon arrive in the result as strings.
                    lcsql = lcsql & "          to_char(tblccmcldetails.ddateofbirth, 'DD/MM/YYYY') as ddateofbirth,  "
                    lcsql = lcsql & "          tblccmcldetails.cclientaddress1,  "
                    lcsql = lcsql & "          tblccmcldetails.cclientaddress2,  "
                    lcsql = lcsql & "          tblccmcldetails.cclientaddress3,  "
                    lcsql = lcsql & "          tblccmcldetails.cclientcountry,  "
                    lcsql = lcsql & "          tblccmcldetails.cclientstate,  "
                    lcsql = lcsql & "          tblccmcldetails.cclientcity,  "
                    lcsql = lcsql & "          tblccmcldetails.cclientpin,  "
                    lcsql = lcsql & "          tblccmcldetails.ccorrosaddress1,  "
                    lcsql = lcsql & "          tblccmcldetails.ccorrosaddress2,  "
                    lcsql = lcsql & "          tblccmcldetails.ccorrosaddress3,  "
                    lcsql = lcsql & "          tblccmcldetails.ccorroscountry,  "
                    lcsql = lcsql & "          tblccmcldetails.ccorrosstate,  "
                    ' The correspondence state is returned twice, as ccorrosstate and as cstate,
                    ' so a consumer can read it under either name.
                    lcsql = lcsql & "          tblccmcldetails.ccorrosstate as cstate,  "
                    lcsql = lcsql & "          tblccmcldetails.ccorroscity,  "
                    lcsql = lcsql & "          tblccmcldetails.ccorrospin,  "
                    lcsql = lcsql & "          tblccmcldetails.cprefix,  "
                    lcsql = lcsql & "          tblccmcldetails.cresnumber,  "
                    lcsql = lcsql & "          tblccmcldetails.cfathersname,  "
                    lcsql = lcsql & "          tblccmcldetails.cisdcode,  "
                    lcsql = lcsql & "          to_char(tblccmclmast.daccountopendon, 'DD/MM/YYYY') as daccountopendon,  "
                    lcsql = lcsql & "          tblccmclmast.cformstatus,  "
                    lcsql = lcsql & "          tblccmclmast.cclientstatus,  "
                    lcsql = lcsql & "          tblccmclmast.cmothersmaidenname,  "
                    lcsql = lcsql & "          tblccmclmast.ccommonbranchcode,  "
                    lcsql = lcsql & "          tblccmcldetails.calahabadclient,  "
                    lcsql = lcsql & "          tblccmcldetails.cnameasperpan,  "
                    lcsql = lcsql & "          tblccmcldetails.cgstno,  "
                    lcsql = lcsql & "          tblccmcldetails.cservicestate,  "
                    lcsql = lcsql & "          tblccmcldetails.cinstitutionclient,  "
                    lcsql = lcsql & "          tblccmcldetails.cspousesname,  "
                    lcsql = lcsql & "          tblccmkracldetails.naddressflag,  "
                    lcsql = lcsql & "          tblccmclmast.cminor  "
                    lcsql = lcsql & "     from tblccmclmast  "
                    lcsql = lcsql & "    inner join tblccmcldetails  "
                    lcsql = lcsql & "       on tblccmclmast.ncommonclientnumber =  "
                    lcsql = lcsql & "          tblccmcldetails.ncommonclientnumber  "
                    lcsql = lcsql & "    left outer join tblccmkracldetails  "
                    lcsql = lcsql & "       on tblccmclmast.ncommonclientnumber =  "
                    lcsql = lcsql & "          tblccmkracldetails.ncommonclientnumber  "
                    ' Placing nholder = 1 in the ON clause keeps the client even when no holder-1
                    ' tblccmkracldetails row exists; naddressflag is then null.
                    lcsql = lcsql & "      and tblccmkracldetails.nholder = 1  "
                    ' The client number is inserted unquoted and the code quoted. Both must match
                    ' the same tblccmclmast row, otherwise no row returns.
                    lcsql = lcsql & "    where tblccmcldetails.ncommonclientnumber = " & tncommonclientnumber
                    lcsql = lcsql & "      and tblccmclmast.cclientcode = '" & tcClientcode & "'  "

                    If loclsconnect.gnlogintype = 1 Then
                        lcsql = lcsql & loclsconnect.Branchfilter("tblccmclmast.Ccommonbranchcode", "CCOMMONBRANCHCODE")
                    End If

                ' Angle 2 collects addresses, email copies, referral, verification flags, family
                ' fields, income, net worth and e-confirmation for one client number.
                Case 2
                    lcsql = ""
                    lcsql = lcsql & "   select tblccmclmast.cclientcode,   "
                    lcsql = lcsql & "          tblccmclmast.naccounttype,   "
                    lcsql = lcsql & "          tblccmcldetails.cclientaddress1,   "
                    lcsql = lcsql & "          tblccmcldetails.cclientaddress2,   "
                    lcsql = lcsql & "          tblccmcldetails.cclientaddress3,   "
                    lcsql = lcsql & "          tblccmcldetails.cclientstate,   "
                    lcsql = lcsql & "          tblccmcldetails.cclientcity,   "
                    lcsql = lcsql & "          tblccmcldetails.cclientcountry,   "
                    lcsql = lcsql & "          tblccmcldetails.cclientpin,   "
                    lcsql = lcsql & "          tblccmcldetails.ccorrosaddress1,   "
                    lcsql = lcsql & "          tblccmcldetails.ccorrosaddress2,   "
                    lcsql = lcsql & "          tblccmcldetails.ccorrosaddress3,   "
                    lcsql = lcsql & "          tblccmcldetails.ccorrosstate,   "
                    lcsql = lcsql & "          tblccmcldetails.ccorroscity,   "
                    lcsql = lcsql & "          tblccmcldetails.ccorroscountry,   "
                    lcsql = lcsql & "          tblccmcldetails.ccorrospin,   "
                    lcsql = lcsql & "          tblccmcldetails.cemailaddress,   "
                    lcsql = lcsql & "          tblccmcldetails.cresnumber,   "
                    lcsql = lcsql & "          tblccmcldetails.cstdisdcode,   "
                    lcsql = lcsql & "          tblccmcldetails.cmobilenumber,   "
                    lcsql = lcsql & "          tblccmcldetails.cofficenumber,   "
                    lcsql = lcsql & "          tblccmcldetails.cfaxnumber,   "
                    lcsql = lcsql & "          tblldcldocuments.cccemailaddress,   "
                    lcsql = lcsql & "          tblldcldocuments.cbccemailaddress,   "
                    lcsql = lcsql & "          tblldclcontactinfo.creferredby,   "
                    lcsql = lcsql & "          tblccmcldetails.cmobileverifyflag,   "
                    lcsql = lcsql & "          tblccmcldetails.cemailverifyflag,   "
                    lcsql = lcsql & "          tblccmldcldetails.cemailfamily,   "
                    lcsql = lcsql & "          tblccmldcldetails.cmobilefamily,   "
                    lcsql = lcsql & "          tblccmldcldetails.cfamilyflag,   "
                    lcsql = lcsql & "          tblccmkracldetails.caicode,   "
                    lcsql = lcsql & "          tblccmkraannualincome.caidesc,   "
                    lcsql = lcsql & "          tblldcltradessettings.neconfirmation,   "
                    lcsql = lcsql & "          tblccmkracldetails.dnetworthdate,   "
                    lcsql = lcsql & "          tblccmldcldetails.cmobileauthperson,   "
                    lcsql = lcsql & "          tblccmldcldetails.cemailauthperson,   "
                    lcsql = lcsql & "          tblccmcldetails.cpannumber ,"
                    lcsql = lcsql & "          tblccmkracldetails.nnetworth,"
                    lcsql = lcsql & "         tblccmkracldetails.dincomedate "
                    lcsql = lcsql & "     from tblccmclmast   "
                    lcsql = lcsql & "    inner join tblccmcldetails   "
                    lcsql = lcsql & "       on tblccmcldetails.ncommonclientnumber =   "
                    lcsql = lcsql & "          tblccmclmast.ncommonclientnumber   "
                    lcsql = lcsql & "     left outer join tblldcldocuments   "
                    lcsql = lcsql & "       on tblccmcldetails.ncommonclientnumber =   "
                    lcsql = lcsql & "          tblldcldocuments.ncommonclientnumber   "
                    lcsql = lcsql & "     left outer join tblccmldcldetails   "
                    lcsql = lcsql & "       on tblccmcldetails.ncommonclientnumber =   "
                    lcsql = lcsql & "          tblccmldcldetails.ncommonclientnumber   "
                    lcsql = lcsql & "     left outer join tblldclcontactinfo   "
                    lcsql = lcsql & "       on tblccmcldetails.ncommonclientnumber =   "
                    lcsql = lcsql & "          tblldclcontactinfo.ncommonclientnumber   "
                    ' The contact table is matched on the firm number taken from
                    ' tblccmldcldetails. A client without that row gets null contact columns
                    ' rather than being dropped.
                    lcsql = lcsql & "      and tblccmldcldetails.cfirmnumber = tblldclcontactinfo.cfirmnumber   "
                    lcsql = lcsql & "     left outer join tblccmkracldetails   "
                    lcsql = lcsql & "       on tblccmcldetails.ncommonclientnumber =   "
                    lcsql = lcsql & "          tblccmkracldetails.ncommonclientnumber   "
                    lcsql = lcsql & "     left outer join tblccmkraannualincome   "
                    lcsql = lcsql & "       on tblccmkracldetails.caicode = tblccmkraannualincome.caicode   "
                    lcsql = lcsql & "     left outer join tblldcltradessettings   "
                    lcsql = lcsql & "       on tblccmcldetails.ncommonclientnumber =   "
                    lcsql = lcsql & "          tblldcltradessettings.ncommonclientnumber   "
                    ' Unlike angle 1, the holder test sits in WHERE. A client with no holder-1
                    ' tblccmkracldetails row therefore returns no row at all, and the left join on
                    ' that table acts as an inner join.
                    lcsql = lcsql & "    where tblccmkracldetails.nholder = 1   "
                    lcsql = lcsql & "    and tblccmcldetails.ncommonclientnumber =" & tncommonclientnumber
                    If loclsconnect.gnlogintype = 1 Then
                        lcsql = lcsql & loclsconnect.Branchfilter("tblccmclmast.Ccommonbranchcode", "CCOMMONBRANCHCODE")
                    End If

                ' Angle 3 looks up the client number and account type for a client code. The code
                ' is inserted exactly as given, without trimming.
                Case 3
                    lcsql = ""
                    lcsql = lcsql & "   select tblccmclmast.ncommonclientnumber,   "
                    lcsql = lcsql & "          tblccmclmast.naccounttype   "
                    lcsql = lcsql & "          from tblccmclmast   "
                    lcsql = lcsql & " where tblccmclmast.cclientcode ='" & tcClientcode & "'"

            End Select

            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns trading-side detail queries keyed by client number. Angle 1 builds one wide row per
    ''' firm of the client by joining local detail, bank, document, contact, rates, interest,
    ''' custodian, cost, trade, nominee, guardian and holder tables with remote lookups. Angle 2
    ''' returns nominee and guardian data only.
    ''' </summary>
    Public Function getldclientdetails(loclsconnect As clsconnection, tnAngleselection As Integer, tcClientcode As String, tncommonclientnumber As String) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    ' Angle 1 drives from tblccmldcldetails. Because the cheque-print and bank
                    ' joins are keyed by firm number, a client with several firm rows gets one
                    ' result row per firm.
                    lcsql = lcsql & "select tblccmldcldetails.cowncode,tblccmldcldetails.cterminalid,tblccmldcldetails.csubcode, "
                    lcsql = lcsql & " tblccmldcldetails.cdealercode,tblccmldcldetails.cteamleadercode,tblccmldcldetails.cintroducercode, "
                    ' The ids are trimmed before concatenation, so padding in the stored values
                    ' does not appear in nsdlid or cdslid. For example, 'AB12 ' and '345 ' give
                    ' 'AB12345'.
                    lcsql = lcsql & " trim(tblccmldcldetails.cnsdlpoadpid) as cnsdlpoadpid , trim(tblccmldcldetails.cnsdlpoadpcode) as cnsdlpoadpcode, trim(tblccmldcldetails.cnsdlpoadpid)||trim(tblccmldcldetails.cnsdlpoadpcode) as nsdlid , "
                    lcsql = lcsql & " trim(tblccmldcldetails.ccdslpoadpid) as ccdslpoadpid, trim(tblccmldcldetails.ccdslpoadpcode) as ccdslpoadpcode ,trim(tblccmldcldetails.ccdslpoadpid)||trim(tblccmldcldetails.ccdslpoadpcode) as cdslid , "
                    lcsql = lcsql & " tblccmldcldetails.conesidebrokerage,tblccmldcldetails.cdeliverybrokerage,tblccmldcldetails.cinternettradingclient, "
                    lcsql = lcsql & " tblccmldcldetails.cservicetax,tblccmldcldetails.cchargecarryforward,tblccmldcldetails.cchargeturnover,  "
                    ' decode compares exactly, so only lower-case m, f and o become words.
                    ' Upper-case letters and null give null.
                    lcsql = lcsql & " decode(tblccmldcldetails.cgender,'m','male','f','female','o','others') as cgender,  tblccmldcldetails.cpositionheld, "
                    lcsql = lcsql & " tblccmldcldetails.cothercharge,tblccmldcldetails.cstampcharge ,tblccmldcldetails.cchargeturnoverbrokerage, "
                    lcsql = lcsql & " tblccmldcldetails.cfoturnoverbrokerage,tblccmldcldetails.corderpercentagehighlow,tblccmldcldetails.cprintbill,tblccmldcldetails.cprintcontractatho, "
                    lcsql = lcsql & " tblccmldcldetails.cprintbillatho, tblccmldcldetails.cdematgrade,tblccmldcldetails.cpayoutstatusquo,tblccmldcldetails.cldfirmname, "
                    lcsql = lcsql & " tblccmldcldetails.cpoacategorycode as ccategorycode, tblccmldcldetails.cstateoforigin, tblccmldcldetails.coccupation, "
                    ' fn_decrypt gets the stored value and the key held in loclsconnect.gcencrkey,
                    ' inserted as a quoted literal. Its result is returned under the column name
                    ' cuniqueidentification.
                    lcsql = lcsql & " zensatro.fn_decrypt(tblccmldcldetails.cuniqueidentification, '" & loclsconnect.gcencrkey & "') as cuniqueidentification,tblccmldcldetails.cmaritalstatus, tblccmldcldetails.npoliticalexposed, npoliticalrelation, "
                    lcsql = lcsql & " tblccmldcldetails.norderbrok,tblccmldcldetails.nconsolidatedelivery,tblccmldcldetails.npassonlotwise, "
                    lcsql = lcsql & " tblccmldcldetails.ccorporatewithcinflag,tblccmldcldetails.ccinnumber,tblccmldcldetails.czocode,tblccmldcldetails.crocode,tblccmldcldetails.crelationshipcode,"
                    lcsql = lcsql & " tblccmldcldetails.cpartnersuid,tblccmldcldetails.ncorrisdnumber,tblccmldcldetails.ccorrstdno,tblccmldcldetails.ccorrtel1,tblccmldcldetails.nnoofdirectors,tblccmldcldetails.ccurdealercode,"
                    lcsql = lcsql & " tblccmldcldetails.nsebi10000retain, tblccmldcldetails.cinvestorgroup, trim(tblccmldcldetails.cemailfamily) as cemailfamily  ,trim(tblccmldcldetails.cmobilefamily) as cmobilefamily , tblccmldcldetails.cfamilyflag ,tblccmldcldetails.nshowinclgstval,tblccmldcldetails.ndirectctclsebimtf, "
                    lcsql = lcsql & " tblldclsettings.cinstbackoffcode,tblldclsettings.cposttomarginaccount,tblldclsettings.cenableexchmarginrules, "
                    lcsql = lcsql & " tblldclsettings.cftpdir,tblldclsettings.csmsnumber1,tblldclsettings.csmsnumber2, "
                    lcsql = lcsql & " tblldclsettings.csmsnumber3,tblldclsettings.csmspassword,tblldclsettings.csmsconfirm, "
                    lcsql = lcsql & " tblldclsettings.ninstparentscheme,tblldclsettings.nignoreofflineactivity,tblldclsettings.nomgeoclient, "
                    lcsql = lcsql & " tblldclsettings.comgeoacronym,tblldclsettings.ninterexchangejv,tblldclsettings.narbitageclient, "
                    lcsql = lcsql & " tblldclsettings.nmarginalclient,tblldclsettings.ncreditinterest, tblldclsettings.cshortname, "
                    lcsql = lcsql & " tblccmldcldpbank.cclientlevelpassword,tblccmldcldpbank.cconfirmclientpassword,tblccmldcldpbank.cuccclientcategory, "
                    lcsql = lcsql & " tblccmldcldpbank.ccashsegment,tblccmldcldpbank.cfuturetrades,tblccmldcldpbank.coptiontrades, "
                    lcsql = lcsql & " tblccmldcldpbank.cbranchcode,tblccmldcldpbank.cfamilycode,tblccmldcldpbank.cenableclientaccess, "
                    lcsql = lcsql & " tblccmldcldpbank.cdpcode, tblccmldcldpbank.cdpid,tblccmldcldpbank.cbenificiaryaccount,tblccmldcldpbank.cbankcode, "
                    lcsql = lcsql & " tblccmldcldpbank.cbankname,tblccmldcldpbank.cbankaccountnumber,tblccmldcldpbank.nbankaccounttype, "
                    lcsql = lcsql & " tblccmldcldpbank.cbankbranchcode,tblccmldcldpbank.cbankmicrcode,tblccmldcldpbank.cpoagiven,tblccmldcldpbank.csdoniftybaseorfloor,tblccmldcldpbank.csdobankbaseorfloor,tblccmldcldpbank.csdostockbaseorfloor, "
                    lcsql = lcsql & " tblccmldcldpbank.cbankcode6a7a,tblldcldocuments.cpassportno,tblldcldocuments.cplaseofissue, "
                    lcsql = lcsql & " tblccmldcldpbank.nspaninterest,tblccmldcldpbank.cspanstkben,tblccmldcldpbank.nniftyspanbenpercent, "
                    lcsql = lcsql & " tblccmldcldpbank.nomgeoautoallocate,tblccmldcldpbank.nbankinvestclient,tblccmldcldpbank.nageingclient,tblccmldcldpbank.nmargin,tblccmldcldpbank.nptst,tblccmldcldpbank.nmarginplus, "
                    lcsql = lcsql & " tblccmldcldpbank.nibtdiet,tblccmldcldpbank.nibtwebportal,tblccmldcldpbank.nibtmobile,tblccmldcldpbank.nibtablet, tblccmldcldpbank.dpoafundsdate,tblccmldcldpbank.dpoasecuritiesdate,tblccmldcldpbank.cspanchargecode, tblccmldcldpbank.csubscriptioncode , tblccmldcldpbank.crelid , "
                    lcsql = lcsql & " tblldcldocuments.dpassportissuedate,tblldcldocuments.dpassportexpdate,tblldcldocuments.clicenseno, "
                    lcsql = lcsql & " tblldcldocuments.cpleaceofissue,tblldcldocuments.ddrivinglicenseissuedate,tblldcldocuments.ddrivinglicenseexpdate, "
                    lcsql = lcsql & " tblldcldocuments.cregistrationno,tblldcldocuments.cregistrationplace,tblldcldocuments.dregistrationdate, "
                    lcsql = lcsql & " tblldcldocuments.cregistrationauthority,tblldcldocuments.cvoterid,tblldcldocuments.cplaceofissue, "
                    lcsql = lcsql & " tblldcldocuments.dvotersidissuedate,tblldcldocuments.cccemailaddress,tblldcldocuments.cbccemailaddress, "
                    lcsql = lcsql & " tblldcldocuments.cstpprovided,tblldcldocuments.cstptradebreakup,tblldcldocuments.cclientexchangecode, "
                    lcsql = lcsql & " tblldcldocuments.cfundsexchangecode,tblldcldocuments.ccustodiansebi,tblldcldocuments.crationcardno, "
                    lcsql = lcsql & " tblldcldocuments.crationcardpleaseofissue,tblldcldocuments.drationcardissuedate,tblldcldocuments.ninpersonverification, "
                    lcsql = lcsql & " tblldcldocuments.cregisteredleaseno,tblldcldocuments.cplaceofregistration,  "
                    lcsql = lcsql & " tblldcldocuments.ddateofregistration,tblldcldocuments.cregdsaleagreementno,  "
                    lcsql = lcsql & " tblldcldocuments.cplaceofsaleregistration ,tblldcldocuments.ddateofsaleagreement,   "
                    lcsql = lcsql & " tblldcldocuments.cflatmaintrecptorbillno,tblldcldocuments.csocietyname ,  "
                    lcsql = lcsql & " tblldcldocuments.ddateofmaintenance,tblldcldocuments.cinsurancecompanyname,  "
                    lcsql = lcsql & " tblldcldocuments.cinsurancepolicyno,tblldcldocuments.ddateofpremium,  "
                    lcsql = lcsql & " tblldcldocuments.ctelephoneserviceprovider ,tblldcldocuments.ctelbillno,  "
                    lcsql = lcsql & " tblldcldocuments.ddateofbill,tblldcldocuments.celectricityprovider ,   "
                    lcsql = lcsql & " tblldcldocuments.celecbillno ,tblldcldocuments.ddateofelecbill,   "
                    lcsql = lcsql & " tblldcldocuments.cgasserviceprovider,tblldcldocuments.cgasbillno,  "
                    lcsql = lcsql & " tblldcldocuments.dgasbilldate ,tblldcldocuments.dbankstatementdate , "
                    lcsql = lcsql & " tblldcldocuments.cotherserviceprovider,tblldcldocuments.cotherbillno, "
                    lcsql = lcsql & " tblldcldocuments.dotherbilldate,tblldcldocuments.cuccservicerequired,tblldcldocuments.camlcategory, "
                    lcsql = lcsql & " tblldcldocuments.cmasterpancode,tblldcldocuments.cmasterpanrelationship, "
                    lcsql = lcsql & " tblldcldocuments.catlasid,tblldcldocuments.ccountryofdomicle,tblldcldocuments.noptoutflag, "
                    lcsql = lcsql & " tblldclcontactnonind.cnameofnonindclient,tblldclcontactnonind.ccontactperson,tblldclcontactnonind.caddress1, "
                    lcsql = lcsql & " tblldclcontactnonind.caddress2,tblldclcontactnonind.caddrees3,tblldclcontactnonind.cstate, "
                    lcsql = lcsql & " tblldclcontactnonind.ccountry,tblldclcontactnonind.ccity,tblldclcontactnonind.cpincode, "
                    lcsql = lcsql & " tblldclcontactnonind.ctelephoneno,tblldclcontactnonind.cfaxno as nonindfax,tblldclcontactnonind.cmobilenumber as nonindmobile, "
                    lcsql = lcsql & " tblldclcontactnonind.cemailaddress as nonindemail, tblldclcontactnonind.cpangirnumber as nonindpan,tblldclcontactnonind.cdesignation, "
                    lcsql = lcsql & " tblldclcontactinfo.ddateofagreement,tblldclcontactinfo.ddateofbirth,tblldclcontactinfo.cisdstdno, "
                    lcsql = lcsql & " tblldclcontactinfo.ctelephoneno1,tblldclcontactinfo.ctelephoneno2,tblldclcontactinfo.ctelephoneno3, "
                    lcsql = lcsql & " tblldclcontactinfo.cfaxno,tblldclcontactinfo.cmobilenumber,tblldclcontactinfo.cpager, tblldclcontactinfo.coraefincode,  "
                    lcsql = lcsql & " tblldclcontactinfo.cemailaddress,tblldclcontactinfo.cpangirnumber,tblldclcontactinfo.csebiregno, "
                    lcsql = lcsql & " tblldclcontactinfo.creferredby,tblldclcontactinfo.cactiveclient,tblldclcontactinfo.cmicrcode, tblldclcontactinfo.ddateofclosure, "
                    lcsql = lcsql & " tblccmldclratesinfo.dvaliduptodate,tblccmldclratesinfo.csubcd1,tblccmldclratesinfo.njobbingrate1, "
                    lcsql = lcsql & " tblccmldclratesinfo.cjobbingtype1,tblccmldclratesinfo.ndeliveryrate1,tblccmldclratesinfo.cdeliverytype1, "
                    lcsql = lcsql & " tblccmldclratesinfo.nfuturesrate1,tblccmldclratesinfo.cfuturestype1,tblccmldclratesinfo.noptionsrate1, "
                    lcsql = lcsql & " tblccmldclratesinfo.coptionstype1,tblccmldclratesinfo.csubcd2,tblccmldclratesinfo.njobbingrate2, "
                    lcsql = lcsql & " tblccmldclratesinfo.cjobbingtype2,tblccmldclratesinfo.ndeliveryrate2,tblccmldclratesinfo.cdeliverytype2, "
                    lcsql = lcsql & " tblccmldclratesinfo.nfuturesrate2,tblccmldclratesinfo.cfuturestype2,tblccmldclratesinfo.noptionsrate2, "
                    lcsql = lcsql & " tblccmldclratesinfo.coptionstype2,tblccmldclratesinfo.csubcd3,tblccmldclratesinfo.njobbingrate3, "
                    lcsql = lcsql & " tblccmldclratesinfo.cjobbingtype3,tblccmldclratesinfo.ndeliveryrate3,tblccmldclratesinfo.cdeliverytype3, "
                    lcsql = lcsql & " tblccmldclratesinfo.nfuturesrate3,tblccmldclratesinfo.cfuturestype3,tblccmldclratesinfo.noptionsrate3, "
                    lcsql = lcsql & " tblccmldclratesinfo.coptionstype3,tblccmldclratesinfo.csubcd4,tblccmldclratesinfo.njobbingrate4, "
                    lcsql = lcsql & " tblccmldclratesinfo.cjobbingtype4,tblccmldclratesinfo.ndeliveryrate4,tblccmldclratesinfo.cdeliverytype4, "
                    lcsql = lcsql & " tblccmldclratesinfo.nfuturesrate4,tblccmldclratesinfo.cfuturestype4,tblccmldclratesinfo.noptionsrate4, "
                    lcsql = lcsql & " tblccmldclratesinfo.coptionstype4,tblldclinterestinfo.cclientpaycategory,tblldclinterestinfo.nclientriskprofile, "
                    lcsql = lcsql & " tblldclinterestinfo.nchargebrokeragecess,tblldclinterestinfo.ninterestrate,tblldclinterestinfo.ngraceperiod, tblldclinterestinfo.cinterestfrequency, "
                    lcsql = lcsql & " tblldclinterestinfo.nnbfcpaymentratio,tblldclinterestinfo.nlimitpendingperscrip,tblldclinterestinfo.ntotalsanctionedlimit,tblldclinterestinfo.nfointerestrate,tblldclinterestinfo.ncurinterestrate,"
                    lcsql = lcsql & " tblldclinterestinfo.cnbfcfinancialpickup,tblldclcustodian.ccontractdelivery,tblldclcustodian.cbilldelivery, "
                    lcsql = lcsql & " tblldclcustodian.csharesdelivery,tblldclcustodian.cbsecustodian,tblldclcustodian.cnsecustodian,tblldclcustodian.cnsecurrparticipant,tblldclcustodian.cbsecurrparticipant, "
                    lcsql = lcsql & " tblldclcustodian.nenablewapservices, tblldclcustodian.cwappassword,tblldclcustodian.creconfirmpassword, "
                    lcsql = lcsql & " tblldclcustodian.cincomingno1,tblldclcustodian.cincomingno2,tblldclcustodian.cincomingno3, "
                    lcsql = lcsql & " tblldclcustodian.cparticipantcode1,tblldclcustodian.cparticipantcode2,tblldclcustodian.cparticipantcode3, "
                    lcsql = lcsql & " tblldclcustodian.cparticipantcode4,tblldclcustodian.cparticipantcode5,tblldclcustodian.ntaxesallinclusive, "
                    lcsql = lcsql & " tblldclcustodian.nsendstockprices,tblldclcustodian.nenablecompanyreport,tblldclcustodian.nsebimtfallowed, tblldclcustodian.dsebimtfdate , "
                    lcsql = lcsql & " tblldclcustodian.nleinapplicable,tblldclcustodian.nbtstclient,tblldclcustodian.nnbfctransfer, "
                    lcsql = lcsql & " tblldclcustodian.cbankforcms,tblldclcostinfo.cparentbroker,tblldclcostinfo.croundoffbrok,tblldclcustodian.cmcxcashparticipant,tblldclcustodian.cmcxfoparticipant,"
                    lcsql = lcsql & " tblldclcostinfo.nroundoffamount,tblldclcostinfo.cmailinglistinclusion,tblldclcostinfo.cowntradingac, "
                    lcsql = lcsql & " tblldclcostinfo.cinstitutionclient,tblldclcostinfo.cfiiclient,tblldclcostinfo.cwarehousingclient, "
                    lcsql = lcsql & " tblldclcostinfo.cconsolidatebill,tblldclcostinfo.cchargecfmargininbill,tblldclcostinfo.cshowmarginseperately, "
                    lcsql = lcsql & " tblldclcostinfo.cshowbadlaseperately,tblldclcostinfo.cchargedailymargininbill,tblldclcostinfo.cchargevolmargininbill, "
                    lcsql = lcsql & " tblldclcostinfo.cscripwisebill,tblldclcostinfo.cchargestt,tblldclcostinfo.nturnoverlimit, "
                    lcsql = lcsql & " tblldclcostinfo.nnetexposure,tblldclcostinfo.nmarktomarket,tblldclcostinfo.nturnovermargin, "
                    lcsql = lcsql & " tblldclcostinfo.nnetmargin,tblldclcostinfo.nnetworth,tblldclcostinfo.nturnovertimes, "
                    lcsql = lcsql & " tblldclcostinfo.cfinancialmargin,tblldclcostinfo.ndrcostmin,tblldclcostinfo.ndrcostminpercent, "
                    lcsql = lcsql & " tblldclcostinfo.npledgecostmin,tblldclcostinfo.npledgecostminpercent,tblldclcostinfo.ncrcostmin, "
                    lcsql = lcsql & " tblldclcostinfo.ncrcostminpercent,tblldclcostinfo.nunpledgecostmin,tblldclcostinfo.nunpledgecostminpercent, "
                    lcsql = lcsql & " tblldclcostinfo.nholdingcost,tblldclcostinfo.ccontpagebreak,tblldclcostinfo.cmaintainportfolio,tblldclcostinfo.cstatus, "
                    lcsql = lcsql & " tblldclcostinfo.conesidebrokon,tblldclcostinfo.cbsefoparticipant,tblldclcostinfo.cnsefoparticipant,tblldclcostinfo.dauthorizationdate,tblldclcostinfo.ndietcharges,"
                    lcsql = lcsql & " tblldclcostinfo.creferredcode1,tblldclcostinfo.creferredcode2,tblldclcostinfo.creferredcode3,tblldclcostinfo.cauthorizationtype, "
                    lcsql = lcsql & " tblldcltradessettings.ccashmarginac,tblldcltradessettings.nenablewriterbrokerage,tblldcltradessettings.ncontractwisebrokerage, "
                    lcsql = lcsql & " tblldcltradessettings.nexasapplydelbrokerage,tblldcltradessettings.nchargeextraspanmargin,tblldcltradessettings.nchargemtmmargin, "
                    lcsql = lcsql & " tblldcltradessettings.nstorenetratein4digit,tblldcltradessettings.nvarpercentage,tblldcltradessettings.ntradingmember, "
                    lcsql = lcsql & " tblldcltradessettings.ninternettradingclient,tblldcltradessettings.neconfirmation,tblldcltradessettings.nlasclient, "
                    lcsql = lcsql & " tblldcltradessettings.cbuytrades,tblldcltradessettings.csaletrades,tblldcltradessettings.ncashpercentageratio, "
                    lcsql = lcsql & " tblldcltradessettings.cclientmapinid,tblldcltradessettings.ninternetsoftwareprovider,tblldcltradessettings.noptioncontractbrokerage, "
                    lcsql = lcsql & " tblldclchqprdet.cclientprefix,tblldclchqprdet.cchequeprintname,tblldclchqprdet.nbsewebx, "
                    lcsql = lcsql & " tblldclchqprdet.cfirmnumber,tblldcluserdefind.cxuserdefined1,tblldcluserdefind.cxuserdefined2, "
                    lcsql = lcsql & " tblldcluserdefind.cxuserdefined3,tblldcluserdefind.cxuserdefined4,tblldcluserdefind.cxuserdefined5,tblldcluserdefind.cxuserdefined6, "
                    lcsql = lcsql & " tblldcluserdefind.cxuserdefined7,tblldcluserdefind.cxuserdefined8,tblldcluserdefind.cxuserdefined9,tblldcluserdefind.cxuserdefined10, "
                    lcsql = lcsql & " tblldcluserdefind.cxuserdefined11,tblldcluserdefind.cxuserdefined12,tblldcluserdefind.cxuserdefined13,tblldcluserdefind.cxuserdefined14,tblldcluserdefind.cxuserdefined15, "
                    lcsql = lcsql & " tblldcluserdefind.cxuserdefined16,tblldcluserdefind.cxuserdefined17,tblldcluserdefind.cxuserdefined18,tblldcluserdefind.cxuserdefined19,tblldcluserdefind.cxuserdefined20, "
                    lcsql = lcsql & " tblldcluserdefind.cxuserdefined21,tblldcluserdefind.cxuserdefined22,tblldcluserdefind.cxuserdefined23,tblldcluserdefind.cxuserdefined24,tblldcluserdefind.cxuserdefined25, "
                    lcsql = lcsql & " tblldcluserdefind.cxuserdefined26,tblldcluserdefind.cxuserdefined27,tblldcluserdefind.cxuserdefined28,tblldcluserdefind.cxuserdefined29,tblldcluserdefind.cxuserdefined30, "
                    ' A null note becomes one space, and translate replaces each '|' with a space,
                    ' so the returned notes contain no pipe characters.
                    lcsql = lcsql & " translate(nvl(tblldcluserdefind.cclientnotes, ' '), '|', ' ') as cclientnotes,"
                    ' The firm name and user firm code are trimmed and joined by a hyphen. For
                    ' example, 'FIRM A' and '01' give 'FIRM A-01'.
                    lcsql = lcsql & " trim(ldbo.tblfirmcreation.cfirmname)||'-'||trim(ldbo.tblfirmcreation.cuserfirmcode) as cfirmname,  "
                    lcsql = lcsql & " tblldclnominee.cnameofnominee,tblldclnominee.crelationship, tblldclnominee.cpannumber as nomineepan ,tblldclnominee.ddateofbirth as nomineedob,  "
                    lcsql = lcsql & " tblldclnominee.cprefix as nomineeprefix,tblldclnominee.caddress1 as nomineeadd1,tblldclnominee.caddress2 as nomineeadd2,  "
                    lcsql = lcsql & " tblldclnominee.caddress3 as nomineeadd3,tblldclnominee.ccity as nomineecity,tblldclnominee.npincode as nomineepin, "
                    lcsql = lcsql & " tblldclnominee.ccountry as nomineecountry,tblldclnominee.ctelephone1 as nomineetelephone1, tblldclnominee.cmobile  as nomineemobile, "
                    lcsql = lcsql & " tblldclnominee.ctelephone2  as nomineetelephone2,tblldclnominee.ctelephone3  as nomineetelephone3, tblldclnominee.cfaxnumber  as nomineefax, "
                    lcsql = lcsql & " tblldclnominee.cpager  as nomineepager,tblldclnominee.cstate  as nomineestate,tblldclnominee.nminorflag as nnomineeminorflag, tblldclnominee.nadharuidnumber as nomineeuid , "
                    lcsql = lcsql & " tblldclnominee.cnomineenemailid as nomineeemail,tblldclnominee.cnomineesharepercentage as nomineeshare,tblldclnominee.cnomineevid as nomineevid, tblldclnominee.cidnomproof as nomproof, "
                    lcsql = lcsql & " tblldclguardian.cnameofguardian,tblldclguardian.cpannumber as guardianpan,tblldclguardian.ddateofbirth as guardiandob, tblldclguardian.nadharuidnumber  as guardianuid , "
                    lcsql = lcsql & " tblldclguardian.cprefix  as guardianprefix,tblldclguardian.caddress1 as guardianadd1,tblldclguardian.caddress2 as guardianadd2, "
                    lcsql = lcsql & " tblldclguardian.caddress3 as guardianadd3,tblldclguardian.ccity as guardiancity,tblldclguardian.npincode as guardianpin, "
                    lcsql = lcsql & " tblldclguardian.ccountry  as guardiancountry,tblldclguardian.ctelephone1 as guardiantel1,tblldclguardian.ctelephone2  as guardiantel2, "
                    lcsql = lcsql & " tblldclguardian.ctelephone3  as guardiantel3,tblldclguardian.cfaxnumber as guardianfax,tblldclguardian.cmobile  as guardianmobile, "
                    lcsql = lcsql & " tblldclguardian.cpager as guardianpager,tblldclguardian.cstate  as guardianstate,  tblldclshdet.cnameofsh as shname, tblldclshdet.crelationship  as shrelation, "
                    lcsql = lcsql & " tblldclguardian.cguaremailid as guaremailid,tblldclguardian.cguardianvid  as guardianvid, "
                    lcsql = lcsql & " tblldclshdet.cpannumber  as shpan,tblldclshdet.ddateofbirth as shdob, tblldclshdet.cprefix as shprefix, tblldclshdet.caddress1  as shadd1, tblldclshdet.caddress2  as shadd2,"
                    lcsql = lcsql & " tblldclshdet.caddress3 as shadd3, tblldclshdet.ccity  as shcity, tblldclshdet.npincode  as shpin, tblldclshdet.ccountry  as shcountry,tblldclshdet.cfaxnumber  as shfax,tblldclshdet.cemail as shemail,"
                    lcsql = lcsql & " tblldclshdet.ctelephone1 as shtel1, tblldclshdet.ctelephone2 as shtel2, tblldclshdet.ctelephone3  as shtel3, tblldclshdet.cmobile  as shmobile, tblldclshdet.cpager as shpager, tblldclshdet.cstate  as shstate, "
                    lcsql = lcsql & " tblldclshdet.cpassportno as shpassportno,tblldclshdet.cpassportissueplace as shpassportissuedplace, tblldclshdet.dpassportissuedate  as shpassportissuedon, tblldclshdet.dpassportexpirydate as shpassportexpiredon, "
                    ' A blank or null gender is trimmed and turned into one space by nvl, which
                    ' decode then maps to null, as it does any letter other than m, f or o.
                    lcsql = lcsql & " decode(nvl(trim(tblldclshdet.cgender),' '),'m','male','f','female','o','others') as shgender, tblldclshdet.cmaritalstatus as shmaritalstatus, tblldclshdet.cnationality as shnationality, tblldclthdet.cnameofth as thname, tblldclthdet.crelationship  as threlation, "
                    lcsql = lcsql & " tblldclthdet.cpannumber  as thpan,tblldclthdet.ddateofbirth  as thdob,tblldclthdet.cprefix  as thprefix,tblldclthdet.caddress2  as thadd2, tblldclthdet.cstate  as thstate, "
                    lcsql = lcsql & " tblldclthdet.caddress3  as thadd3, tblldclthdet.ccity   as thcity, tblldclthdet.npincode  as thpin, tblldclthdet.ccountry  as thcountry,tblldclthdet.cfaxnumber  as thfax,tblldclthdet.cemail  as themail, "
                    lcsql = lcsql & " tblldclthdet.ctelephone1  as thtel1, tblldclthdet.ctelephone2  as thtel2, tblldclthdet.ctelephone3  as thtel3, tblldclthdet.cmobile  as thmobile, tblldclthdet.cpager  as thpager, "
                    lcsql = lcsql & " tblldclthdet.cpassportno  as thpassportno,tblldclthdet.caddress1 as thadd1, decode(nvl(trim(tblldclthdet.cgender),' '),'m','male','f','female','o','others') as thgender,tblldclthdet.cmaritalstatus as thmaritalstatus,tblldclthdet.cnationality as thnationality, "
                    lcsql = lcsql & " tblldclthdet.cpassportissueplace  as thpassportissuedplace,  tblldclthdet.dpassportissuedate  as thpassportissuedon,tblldclthdet.dpassportexpirydate   as thpassportexpiredon, ldbo.dealermaster.fibsacct as dealerfibs,"
                    lcsql = lcsql & " ldbo.tblintroducermaster.cintroducername, ldbo.bankaccts.fibsacct as bankfibs,ldbo.branchho.branchname as branchname,ldbo.famaccts.fibsacct as cfamilyname, "
                    lcsql = lcsql & " ldbo.tblteamleader.cteamleadername, ldbo.subfamaccts.fibsacct as familyacct,tblldclcontactinfo.cfirstname,tblldclcontactinfo.cmiddlename,tblldclcontactinfo.clastname,tblccmclmast.cmaker ,tblccmldcldetails.chrtclient , tblccmldcldetails.norderhistory , tblccmldcldetails.noptioncommodity , tblccmldcldetails.nstockholddr ,tblccmldcldetails.cmobileauthperson ,tblccmldcldetails.cemailauthperson , "
                    lcsql = lcsql & " tblccmldcldpbank.cmarginshortfallcode,tblccmldcldpbank.nspanshortfallper, tblldclnominee.crelid as ""ldnomrelid"" ,tblldclguardian.crelid as ""ldguarrelid"" , tblccmldcldpbank.cbankstatus , tblccmldcldpbank.cupiid , "
                    lcsql = lcsql & " tblccmldcldpbank.nibtdotnet,tblccmldcldpbank.nibtdotnetlite,tblccmldcldpbank.nibtdotplus,tblccmldcldpbank.nibtlbs,tblccmldcldpbank.nibtdotnetapp, "
                    lcsql = lcsql & " tblccmldcldpbank.nibtmobileex, tblccmldcldpbank.nibtdotnetht, tblccmldcldpbank.nibtdotnethttab, tblccmldcldpbank.nibtdotnethtmob ,tblccmldcldpbank.nwavemobile , tblccmldcldpbank.nwavetablet , tblccmldcldetails.cefeflag ,tblccmldcldetails.nleinumber , tblccmldcldpbank.cuccclientsubcategory as csubcatcode ,tbllduccsubcategory.csubcatdesc , tblccmldcldetails.ntdsonbrokerage , tblldclcostinfo.dreactivationdate,tblccmldcldpbank.ccommoditycategory,tblldcommcategory.ccategorydesc as ccommcategorydesc, "
                    lcsql = lcsql & " tblccmldcldetails.crealfamilycode,tblrealfamily.crealfamilyname,tblccmldcldetails.conlineorderbrokerage  "
                    ' tblccmldcldetails is the driving table. Every other table contributes only
                    ' rows that join to it, and the WHERE at the end limits the result to one
                    ' client number.
                    lcsql = lcsql & "  from tblccmldcldetails "
                    ' This required join is keyed on both client number and firm number. A firm
                    ' with no cheque-print row is dropped from the result.
                    lcsql = lcsql & "     inner join tblldclchqprdet            "
                    lcsql = lcsql & "     on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldclchqprdet.ncommonclientnumber "
                    lcsql = lcsql & "     and tblccmldcldetails.cfirmnumber = "
                    lcsql = lcsql & "         tblldclchqprdet.cfirmnumber            "
                    lcsql = lcsql & "     inner join tblccmclmast      "
                    lcsql = lcsql & "     on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblccmclmast.ncommonclientnumber    "
                    lcsql = lcsql & "     left outer join tblldclsettings "
                    lcsql = lcsql & "      on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldclsettings.ncommonclientnumber      "
                    ' This join is also required and keyed on client and firm, so a firm appears
                    ' only when it has a tblccmldcldpbank row too.
                    lcsql = lcsql & "     inner join tblccmldcldpbank        "
                    lcsql = lcsql & "     on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblccmldcldpbank.ncommonclientnumber    "
                    lcsql = lcsql & "     and  tblccmldcldetails.cfirmnumber=tblccmldcldpbank.cFirmnumber "
                    lcsql = lcsql & "     left outer join tblldcldocuments              "
                    lcsql = lcsql & "     on  tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldcldocuments.ncommonclientnumber "
                    lcsql = lcsql & "     left outer join tblldclcontactinfo               "
                    lcsql = lcsql & "     on  tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldclcontactinfo.ncommonclientnumber "
                    lcsql = lcsql & "     and tblccmldcldetails.cfirmnumber= "
                    lcsql = lcsql & "         tblldclcontactinfo.cfirmnumber "
                    lcsql = lcsql & "     left outer join tblccmldclratesinfo         "
                    lcsql = lcsql & "     on  tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblccmldclratesinfo.ncommonclientnumber "
                    lcsql = lcsql & "     and tblccmldcldetails.cfirmnumber= "
                    lcsql = lcsql & "         tblccmldclratesinfo.cfirmnumber     "
                    ' Only the rates row whose exchange column is blank or null after trimming is
                    ' joined. Rows tied to a specific exchange are kept out, so they cannot repeat
                    ' the client row.
                    lcsql = lcsql & "     and trim(tblccmldclratesinfo.cexch) is null     "
                    lcsql = lcsql & "     left outer join tblldclinterestinfo             "
                    lcsql = lcsql & "     on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldclinterestinfo.ncommonclientnumber "
                    lcsql = lcsql & "     left outer join tblldclcustodian              "
                    lcsql = lcsql & "     on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldclcustodian.ncommonclientnumber "
                    lcsql = lcsql & "     left outer join tblldclcostinfo          "
                    lcsql = lcsql & "     on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldclcostinfo.ncommonclientnumber "
                    lcsql = lcsql & "     left outer join tblldcltradessettings        "
                    lcsql = lcsql & "     on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldcltradessettings.ncommonclientnumber "
                    lcsql = lcsql & "     left outer join tblccmcldetails                "
                    lcsql = lcsql & "     on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblccmcldetails.ncommonclientnumber "
                    lcsql = lcsql & "     left outer join tblldclcontactnonind                     "
                    lcsql = lcsql & "     on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldclcontactnonind.ncommonclientnumber "
                    lcsql = lcsql & "     left outer join tblldcluserdefind                                 "
                    lcsql = lcsql & "     on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldcluserdefind.ncommonclientnumber "
                    lcsql = lcsql & "     and tblccmldcldetails.cfirmnumber=tblldcluserdefind.cfirmnumber "
                    lcsql = lcsql & "     left outer join tblldclnominee        "
                    lcsql = lcsql & "     on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldclnominee.ncommonclientnumber "
                    ' Only the first nominee is joined. nvl counts a null nominee number as 1, so
                    ' such a row is treated as the first.
                    lcsql = lcsql & "         and nvl(tblldclnominee.nnomineeno,1) = 1 "
                    lcsql = lcsql & "     left outer join tblldclguardian            "
                    lcsql = lcsql & "     on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldclguardian.ncommonclientnumber "
                    ' The same first-only rule applies to the guardian through nguardianno.
                    lcsql = lcsql & "         and nvl(tblldclguardian.nguardianno,1) = 1 "
                    ' The second- and third-holder tables join on client number alone. Several
                    ' rows in either table would repeat the whole result row once for each.
                    lcsql = lcsql & "     left outer join tblldclshdet                 "
                    lcsql = lcsql & "     on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldclshdet.ncommonclientnumber "
                    lcsql = lcsql & "     left outer join tblldclthdet         "
                    lcsql = lcsql & "     on  tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldclthdet.ncommonclientnumber "
                    ' The remote lookups over cmldlink supply firm name, dealer, team leader,
                    ' introducer, bank, branch, family, sub-family, sub-category, commodity
                    ' category and real family. All are left-joined, so a missing lookup leaves
                    ' nulls instead of removing the row.
                    lcsql = lcsql & "     left outer join ldbo.tblfirmcreation@cmldlink  tblfirmcreation            "
                    lcsql = lcsql & "     on tblldclchqprdet.cfirmnumber = ldbo.tblfirmcreation.cuserfirmcode "
                    lcsql = lcsql & "     left outer join ldbo.dealermaster@cmldlink dealermaster "
                    lcsql = lcsql & "     on tblccmldcldetails.cdealercode = ldbo.dealermaster.oowncode "
                    lcsql = lcsql & "     and  tblccmldcldetails.cfirmnumber = ldbo.dealermaster.firmnumber "
                    lcsql = lcsql & "     left outer join ldbo.tblteamleader@cmldlink "
                    lcsql = lcsql & "     on tblccmldcldetails.cteamleadercode = "
                    lcsql = lcsql & "         ldbo.tblteamleader.cteamleadercode "
                    lcsql = lcsql & "     and tblccmldcldetails.cfirmnumber = ldbo.tblteamleader.cfirmnumber     "
                    lcsql = lcsql & "     left outer join ldbo.tblintroducermaster@cmldlink tblintroducermaster  "
                    lcsql = lcsql & "     on tblccmldcldetails.cintroducercode = "
                    lcsql = lcsql & "         ldbo.tblintroducermaster.cintroducercode "
                    lcsql = lcsql & "     and tblccmldcldetails.cfirmnumber = ldbo.tblintroducermaster.cfirmnumber     "
                    lcsql = lcsql & "     left outer join ldbo.bankaccts@cmldlink bankaccts      "
                    lcsql = lcsql & "     on tblccmldcldetails.cowncode = ldbo.bankaccts.oowncode  "
                    lcsql = lcsql & "     and tblccmldcldetails.cfirmnumber= ldbo.bankaccts.firmnumber "
                    lcsql = lcsql & "     left outer join ldbo.branchho@cmldlink branchho     "
                    lcsql = lcsql & "     on tblccmldcldpbank.cbranchcode = ldbo.branchho.branchcode  "
                    lcsql = lcsql & "     and tblccmldcldetails.cfirmnumber = ldbo.branchho.firmnumber "
                    lcsql = lcsql & "     left outer join ldbo.famaccts@cmldlink famaccts     "
                    lcsql = lcsql & "     on tblccmldcldpbank.cfamilycode = ldbo.famaccts.oowncode  "
                    lcsql = lcsql & "     and tblccmldcldetails.cfirmnumber = ldbo.famaccts.firmnumber "
                    lcsql = lcsql & "     left outer join ldbo.subfamaccts@cmldlink subfamaccts     "
                    lcsql = lcsql & "     on tblccmldcldetails.csubcode = ldbo.subfamaccts.oowncode  "
                    lcsql = lcsql & "     and tblccmldcldetails.cfirmnumber = ldbo.subfamaccts.firmnumber "
                    lcsql = lcsql & "     left outer join tbllduccsubcategory@cmldlink tbllduccsubcategory     "
                    lcsql = lcsql & "     on tblccmldcldpbank.cuccclientsubcategory = "
                    lcsql = lcsql & "         tbllduccsubcategory.csubcatcode "
                    lcsql = lcsql & "     left outer join tblldcommcategory@cmldlink tblldcommcategory       "
                    lcsql = lcsql & "     on tblccmldcldpbank.ccommoditycategory = "
                    lcsql = lcsql & "         tblldcommcategory.ccategorycode "
                    lcsql = lcsql & "     left outer join tblrealfamily@cmldlink tblrealfamily     "
                    lcsql = lcsql & "     on tblccmldcldetails.crealfamilycode = tblrealfamily.crealfamilycode "
                    lcsql = lcsql & "     and tblccmldcldetails.cfirmnumber = tblrealfamily.cfirmnumber "
                    ' The client number is concatenated without quotes, so it must be numeric text
                    ' for the statement to parse.
                    lcsql = lcsql & "   where tblccmldcldetails.ncommonclientnumber = " & tncommonclientnumber
                ' Angle 2 uses inner joins to nominee and guardian on client number alone. A
                ' client lacking either gets no row, and two nominees with two guardians yield
                ' four rows.
                Case 2
                    lcsql = lcsql & "  select tblccmldcldetails.cowncode, "
                    lcsql = lcsql & "         tblldclnominee.cnameofnominee, "
                    lcsql = lcsql & "         tblldclnominee.crelationship, "
                    lcsql = lcsql & "         tblldclnominee.cpannumber       as nomineepan, "
                    lcsql = lcsql & "         tblldclnominee.ddateofbirth     as nomineedob, "
                    lcsql = lcsql & "         tblldclnominee.cprefix          as nomineeprefix, "
                    lcsql = lcsql & "         tblldclnominee.caddress1        as nomineeadd1, "
                    lcsql = lcsql & "         tblldclnominee.caddress2        as nomineeadd2, "
                    lcsql = lcsql & "         tblldclnominee.caddress3        as nomineeadd3, "
                    lcsql = lcsql & "         tblldclnominee.ccity            as nomineecity, "
                    lcsql = lcsql & "         tblldclnominee.npincode         as nomineepin, "
                    lcsql = lcsql & "         tblldclnominee.ccountry         as nomineecountry, "
                    lcsql = lcsql & "         tblldclnominee.ctelephone1      as nomineetelephone1, "
                    lcsql = lcsql & "         tblldclnominee.cmobile          as nomineemobile, "
                    lcsql = lcsql & "         tblldclnominee.ctelephone2      as nomineetelephone2, "
                    lcsql = lcsql & "         tblldclnominee.ctelephone3      as nomineetelephone3, "
                    lcsql = lcsql & "         tblldclnominee.cfaxnumber       as nomineefax, "
                    lcsql = lcsql & "         tblldclnominee.cpager           as nomineepager, "
                    lcsql = lcsql & "         tblldclnominee.cstate           as nomineestate, "
                    lcsql = lcsql & "         tblldclnominee.nminorflag       as nnomineeminorflag, "
                    lcsql = lcsql & "         tblldclnominee.nadharuidnumber  as nomineeuid, "
                    lcsql = lcsql & "         tblldclguardian.cnameofguardian, "
                    lcsql = lcsql & "         tblldclguardian.cpannumber      as guardianpan, "
                    lcsql = lcsql & "         tblldclguardian.ddateofbirth    as guardiandob, "
                    lcsql = lcsql & "         tblldclguardian.nadharuidnumber as guardianuid, "
                    lcsql = lcsql & "         tblldclguardian.cprefix         as guardianprefix, "
                    lcsql = lcsql & "         tblldclguardian.caddress1       as guardianadd1, "
                    lcsql = lcsql & "         tblldclguardian.caddress2       as guardianadd2, "
                    lcsql = lcsql & "         tblldclguardian.caddress3       as guardianadd3, "
                    lcsql = lcsql & "         tblldclguardian.ccity           as guardiancity, "
                    lcsql = lcsql & "         tblldclguardian.npincode        as guardianpin, "
                    lcsql = lcsql & "         tblldclguardian.ccountry        as guardiancountry, "
                    lcsql = lcsql & "         tblldclguardian.ctelephone1     as guardiantel1, "
                    lcsql = lcsql & "         tblldclguardian.ctelephone2     as guardiantel2, "
                    lcsql = lcsql & "         tblldclguardian.ctelephone3     as guardiantel3, "
                    lcsql = lcsql & "         tblldclguardian.cfaxnumber      as guardianfax, "
                    lcsql = lcsql & "         tblldclguardian.cmobile         as guardianmobile, "
                    lcsql = lcsql & "         tblldclguardian.cpager          as guardianpager, "
                    lcsql = lcsql & "         tblldclguardian.cstate          as guardianstate "
                    lcsql = lcsql & "    from tblccmldcldetails "
                    lcsql = lcsql & "   inner join tblldclnominee "
                    lcsql = lcsql & "      on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldclnominee.ncommonclientnumber "
                    lcsql = lcsql & "   inner join tblldclguardian "
                    lcsql = lcsql & "      on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldclguardian.ncommonclientnumber "
                    lcsql = lcsql & "   where tblccmldcldetails.ncommonclientnumber = " & tncommonclientnumber

            End Select
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns a query listing the other clients that share the given client's pan, with account
    ''' description, own code and both box ids. tnAngleselection is only logged and selects nothing.
    ''' </summary>
    Public Function getpanwiseclientlist(loclsconnect As clsconnection, tnAngleselection As Integer, tcClientcode As String, tncommonclientnumber As String) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            lcsql = ""
            ' A constant '0' fills nSelect on every row. DISTINCT removes repeats produced by the
            ' optional detail joins.
            lcsql = lcsql & "   select distinct '0' as nSelect,   "
            lcsql = lcsql & "                   tblccmclmast.cclientcode as ClientCode,   "
            lcsql = lcsql & "                   tblccmaccounttype.caccountdesc,   "
            lcsql = lcsql & "                   tblccmldcldetails.cowncode,   "
            lcsql = lcsql & "                   tblccmcdslcldetails.cclientboid as ccdslboid,   "
            lcsql = lcsql & "                   tblccmnsdlcldetails.cclientboid as cnsdlboid  "
            lcsql = lcsql & "     from tblccmclmast   "
            lcsql = lcsql & "    inner join tblccmaccounttype   "
            lcsql = lcsql & "       on tblccmclmast.naccounttype = tblccmaccounttype.naccounttype   "
            lcsql = lcsql & "    inner join tblccmcldetails   "
            lcsql = lcsql & "       on tblccmclmast.ncommonclientnumber =   "
            lcsql = lcsql & "          tblccmcldetails.ncommonclientnumber   "
            lcsql = lcsql & "     left outer join tblccmldcldetails   "
            lcsql = lcsql & "       on tblccmclmast.ncommonclientnumber =   "
            lcsql = lcsql & "          tblccmldcldetails.ncommonclientnumber   "
            lcsql = lcsql & "     left outer join tblccmnsdlcldetails   "
            lcsql = lcsql & "       on tblccmclmast.ncommonclientnumber =   "
            lcsql = lcsql & "          tblccmnsdlcldetails.ncommonclientnumber   "
            lcsql = lcsql & "     left outer join tblccmcdslcldetails   "
            lcsql = lcsql & "       on tblccmclmast.ncommonclientnumber =   "
            lcsql = lcsql & "          tblccmcdslcldetails.ncommonclientnumber   "
            ' The subquery reads the pan stored for the given client. IN, rather than =, still
            ' works when that client has more than one detail row.
            lcsql = lcsql & "    where tblccmcldetails.cpannumber in   "
            lcsql = lcsql & "          (select cpannumber   "
            lcsql = lcsql & "             from tblccmcldetails   "
            lcsql = lcsql & "            where tblccmcldetails.ncommonclientnumber = " & tncommonclientnumber & ")   "
            ' The given client itself is removed, so a pan that belongs to one client only returns
            ' no rows.
            lcsql = lcsql & "      and tblccmclmast.ncommonclientnumber != " & tncommonclientnumber
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Returns depository-side queries built on tblccmcdslcldetails. Angle 1 gives blank text,
    ''' angle 2 addresses, contacts and flag settings, and angle 3 bank and dividend details with
    ''' remote bank, currency and account-type names. A branch filter is appended after the Select
    ''' for login type 1 on any angle except 1.
    ''' </summary>
    Public Function getcdslclientdetails(loclsconnect As clsconnection, tnAngleselection As Integer, tcClientcode As String, tncommonclientnumber As String) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            Select Case tnAngleselection
                Case 1

                    ' Angle 1 yields three spaces, not an empty string, and the branch condition
                    ' below skips angle 1.
                    lcsql = lcsql & "   "


                Case 2

                    ' Angle 2 requires rows in both tblccmcdslcldetails and tblcdslclbkdetails.
                    ' The foreign, general, flag and back-office tables are optional.
                    lcsql = ""
                    lcsql = lcsql & " select tblccmcdslcldetails.caddressline1, "
                    lcsql = lcsql & "        tblccmcdslcldetails.caddressline2, "
                    lcsql = lcsql & "        tblccmcdslcldetails.caddressline3, "
                    lcsql = lcsql & "        tblccmcdslcldetails.ccity, "
                    lcsql = lcsql & "        tblccmcdslcldetails.cstate, "
                    lcsql = lcsql & "        tblccmcdslcldetails.ccountry, "
                    lcsql = lcsql & "        tblccmcdslcldetails.cpincode, "
                    lcsql = lcsql & "        tblccmcdslcldetails.ctelindicator, "
                    lcsql = lcsql & "        tblccmcdslcldetails.cclienttelephoneno, "
                    lcsql = lcsql & "        tblccmcdslcldetails.cclientfaxno, "
                    lcsql = lcsql & "        tblccmcdslcldetails.cemailaddress, "
                    lcsql = lcsql & "        tblccmcdslcldetails.csmartregind, "
                    lcsql = lcsql & "        tblcdslclbkdetails.cpermanentaddress1, "
                    lcsql = lcsql & "        tblcdslclbkdetails.cpermanentaddress2, "
                    lcsql = lcsql & "        tblcdslclbkdetails.cpermanentaddress3, "
                    lcsql = lcsql & "        tblcdslclbkdetails.cpermanentcity, "
                    lcsql = lcsql & "        tblcdslclbkdetails.cpermanentstate, "
                    lcsql = lcsql & "        tblcdslclbkdetails.cpermanentcountry, "
                    lcsql = lcsql & "        tblcdslclbkdetails.cpermanentpincode, "
                    lcsql = lcsql & "        tblcdslclbkdetails.cpermanenttelno, "
                    lcsql = lcsql & "        tblcdslclbkdetails.cpermanentfaxno, "
                    lcsql = lcsql & "        tblcdslclbkdetails.cpermanenttelindicator, "
                    lcsql = lcsql & "        tblcdslclbkdetails.cpermanentemail, "
                    lcsql = lcsql & "        tblcdslclforeign.cforeignaddress1, "
                    lcsql = lcsql & "        tblcdslclforeign.cforeignaddress2, "
                    lcsql = lcsql & "        tblcdslclforeign.cforeignaddress3, "
                    lcsql = lcsql & "        tblcdslclforeign.cforeigncity, "
                    lcsql = lcsql & "        tblcdslclforeign.cforeignstate, "
                    lcsql = lcsql & "        tblcdslclforeign.cforeigncountry, "
                    lcsql = lcsql & "        tblcdslclforeign.cforeignphone, "
                    lcsql = lcsql & "        tblcdslclforeign.cforeignfax, "
                    lcsql = lcsql & "        tblcdslclforeign.cforeignzip, "
                    lcsql = lcsql & "        tblcdslclgeneraldetails.cmobilenumber1, "
                    lcsql = lcsql & "        tblcdslclgeneraldetails.cmobilenumber2, "
                    lcsql = lcsql & "        tblcdslclgeneraldetails.cmobilenumber3, "
                    lcsql = lcsql & "        tblccmcdslcldetails.ncustomerproductno, "
                    lcsql = lcsql & "        tblccmcdslcldetails.cclientgstno, "
                    lcsql = lcsql & "        tblccmcdslcldetails.cclientservicestate, "
                    lcsql = lcsql & "        tblccmcdslclflagdetails.cmobilefamily         as cdslmobilefamily, "
                    lcsql = lcsql & "        tblccmcdslclflagdetails.cemailfamily          as cdslemailfamily, "
                    lcsql = lcsql & "        tblccmcdslclflagdetails.cfamilyflag           as cdslfamilyflag, "
                    lcsql = lcsql & "        tblccmcdslcldetails.nisdcode                  as nisdcode1, "
                    lcsql = lcsql & "        tblccmcdslclbackoffdetails.cemailforsms, "
                    lcsql = lcsql & "        tblccmcdslclflagdetails.cemailstmt, "
                    lcsql = lcsql & "        tblccmcdslclflagdetails.ccasmode, "
                    lcsql = lcsql & "        tblccmcdslclflagdetails.nartype, "
                    lcsql = lcsql & "        tblccmcdslclflagdetails.cdownloademailidtorta "
                    lcsql = lcsql & "  from tblccmclmast "
                    lcsql = lcsql & "        inner join tblccmcdslcldetails "
                    lcsql = lcsql & "        on tblccmclmast.ncommonclientnumber = "
                    lcsql = lcsql & "        tblccmcdslcldetails.ncommonclientnumber "
                    ' Because this is an inner join, a client without a tblcdslclbkdetails row
                    ' returns nothing from angle 2.
                    lcsql = lcsql & "        inner join tblcdslclbkdetails "
                    lcsql = lcsql & "        on tblccmcdslcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "        tblcdslclbkdetails.ncommonclientnumber "
                    lcsql = lcsql & "        left outer join tblcdslclforeign "
                    lcsql = lcsql & "        on tblccmcdslcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "        tblcdslclforeign.ncommonclientnumber "
                    lcsql = lcsql & "        left outer join tblcdslclgeneraldetails "
                    lcsql = lcsql & "        on tblccmcdslcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "        tblcdslclgeneraldetails.ncommonclientnumber "
                    lcsql = lcsql & "        left outer join tblccmcdslclflagdetails "
                    lcsql = lcsql & "        on tblccmcdslcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "        tblccmcdslclflagdetails.ncommonclientnumber "
                    lcsql = lcsql & "        left outer join tblccmcdslclbackoffdetails "
                    lcsql = lcsql & "         on tblccmcdslcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "        tblccmcdslclbackoffdetails.ncommonclientnumber "
                    lcsql = lcsql & "  where tblccmcdslcldetails.ncommonclientnumber = " & tncommonclientnumber

                Case 3

                    ' Appending "" leaves lcsql unchanged. Angle 3 joins tblccmclmast, so the
                    ' branch column used by the filter appended after the Select is available.
                    lcsql = lcsql & ""
                    lcsql = lcsql & "  select tblcdslclbkdetails.nclientbankid,"
                    lcsql = lcsql & "         tblcdslclbkdetails.cbankmicrcode,"
                    lcsql = lcsql & "         tblcdslclbkdetails.cbankbranch,"
                    lcsql = lcsql & "         tblcdslclbkdetails.caccountnumber,"
                    lcsql = lcsql & "         tblcdslclbkdetails.ndividendbankaccounttype,"
                    lcsql = lcsql & "         tblcdslclbkdetails.ncurrency,"
                    lcsql = lcsql & "         tblcurrencylookup.ccurrencydescription               as ccurrencydescription,"
                    lcsql = lcsql & "         tblcdslclbkdetails.ndividendbankid,"
                    lcsql = lcsql & "         tblcdslclbkdetails.cdividendflag,"
                    lcsql = lcsql & "         tblcdslclbkdetails.cdividendbankcode,"
                    lcsql = lcsql & "         tblcdslclbkdetails.cdividendbankbranch,"
                    lcsql = lcsql & "         tblcdslclbkdetails.cdividendbankaccountnumber,"
                    lcsql = lcsql & "         tblcdslclbkdetails.ndividendbankaccounttype          as actype,"
                    lcsql = lcsql & "         tblcdslclbkdetails.cecs,"
                    lcsql = lcsql & "         dpcdsl.tblbankmaster.cdpbankname,"
                    lcsql = lcsql & "         dpcdsl.tblbankaccounttypelookup.cbankaccounttypedesc"
                    lcsql = lcsql & "    from tblcdslclbkdetails"
                    lcsql = lcsql & "   inner join tblccmclmast"
                    lcsql = lcsql & "      on tblcdslclbkdetails.ncommonclientnumber = tblccmclmast.ncommonclientnumber"
                    ' The remote bank master is matched on the dividend bank branch value. All
                    ' three remote lookups are optional, so a missing entry leaves nulls.
                    lcsql = lcsql & "   left outer join dpcdsl.tblcdslbankmaster@cmcdsllink tblbankmaster"
                    lcsql = lcsql & " on tblcdslclbkdetails.cdividendbankbranch = tblbankmaster.cdpbranch"
                    lcsql = lcsql & "   left outer join dpcdsl.tblcdslcurrencylookup@cmcdsllink tblcurrencylookup"
                    lcsql = lcsql & "      on tblcdslclbkdetails.ncurrency = tblcurrencylookup.ncurrency"
                    lcsql = lcsql & "   left outer join dpcdsl.tblcdslbankaccounttypelookup@cmcdsllink tblbankaccounttypelookup"
                    lcsql = lcsql & "      on tblcdslclbkdetails.ndividendbankaccounttype ="
                    lcsql = lcsql & "         dpcdsl.tblbankaccounttypelookup.nbankaccounttype"
                    lcsql = lcsql & "   where tblcdslclbkdetails.ncommonclientnumber = " & tncommonclientnumber

            End Select
            ' Because it comes after End Select, this adds the branch fragment for every angle
            ' except 1, including an unmatched angle whose text is otherwise empty.
            If loclsconnect.gnlogintype = 1 AndAlso tnAngleselection <> 1 Then
                lcsql = lcsql & loclsconnect.Branchfilter("tblccmclmast.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns depository-side queries built on tblccmnsdlcldetails. Angle 1 gives blank text,
    ''' angle 2 local and foreign correspondence addresses, angle 3 bank details with the remote
    ''' account-type name, and angle 4 up to three nominees and guardians laid out in columns.
    ''' </summary>
    Public Function getnsdlclientdetails(loclsconnect As clsconnection, tnAngleselection As Integer, tcClientcode As String, tncommonclientnumber As String) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    ' Angle 1 yields three spaces rather than an empty string.
                    lcsql = lcsql & "   "
                Case 2
                    ' Angle 2 starts from two spaces. Oracle ignores leading whitespace, so the
                    ' statement parses unchanged.
                    lcsql = "  "


                    lcsql = lcsql & " select tblccmnsdlcldetails.caddressline1, "
                    lcsql = lcsql & "        tblccmnsdlcldetails.caddressline2, "
                    lcsql = lcsql & "        tblccmnsdlcldetails.caddressline3, "
                    lcsql = lcsql & "        tblccmnsdlcldetails.caddressline4, "
                    lcsql = lcsql & "        tblccmnsdlcldetails.cpincode, "
                    lcsql = lcsql & "        tblccmnsdlcldetails.ctelephone, "
                    lcsql = lcsql & "        tblccmnsdlcldetails.cfaxnumber as nsdl1faxnumber, "
                    lcsql = lcsql & "        tblccmnsdlcldetails.cmobilenumber as nsdl1mobilenumber, "
                    lcsql = lcsql & "        tblccmnsdlcldetails.cemailaddress as nsdl1emailaddress, "
                    lcsql = lcsql & "        tblnsdlclforeign.cforcorraddress1, "
                    lcsql = lcsql & "        tblnsdlclforeign.cforcorraddress2, "
                    lcsql = lcsql & "        tblnsdlclforeign.cforcorraddress3, "
                    lcsql = lcsql & "        tblnsdlclforeign.cforcorraddress4, "
                    lcsql = lcsql & "        tblnsdlclforeign.cforcorrpincode, "
                    lcsql = lcsql & "        tblnsdlclforeign.cforcorrphoneno, "
                    lcsql = lcsql & "        tblnsdlclforeign.cforcorrfaxno, "
                    lcsql = lcsql & "        tblnsdlclforeign.cforcorrflag, "
                    lcsql = lcsql & "        tblccmnsdlcldetails.cclientgstno, "
                    lcsql = lcsql & "        tblccmnsdlcldetails.cclientservicestate, "
                    lcsql = lcsql & "        trim(tblccmnsdlcldetails.cstate) as cstate, "
                    lcsql = lcsql & "        trim(tblnsdlclforeign.cforcorrstate) as cforcorrstate "
                    lcsql = lcsql & "   from tblccmclmast "
                    lcsql = lcsql & "  inner join tblccmnsdlcldetails "
                    lcsql = lcsql & "     on tblccmclmast.ncommonclientnumber = "
                    lcsql = lcsql & "        tblccmnsdlcldetails.ncommonclientnumber "
                    ' This inner join means a client without a tblnsdlclforeign row returns no
                    ' angle 2 row.
                    lcsql = lcsql & "  inner join tblnsdlclforeign "
                    lcsql = lcsql & "     on tblccmnsdlcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "        tblnsdlclforeign.ncommonclientnumber "
                    lcsql = lcsql & "  where tblccmclmast.ncommonclientnumber = " & tncommonclientnumber
                    ' In this method only angle 2 adds the branch filter. Angles 3 and 4 do not
                    ' join tblccmclmast, where the filtered column lives.
                    If loclsconnect.gnlogintype = 1 Then
                        lcsql = lcsql & loclsconnect.Branchfilter("tblccmclmast.Ccommonbranchcode", "CCOMMONBRANCHCODE")
                    End If

                Case 3

                    lcsql = lcsql & "  "
                    lcsql = lcsql & "  select tblnsdlclbkdetails.cbankmicrcode,"
                    lcsql = lcsql & "         tblnsdlclbkdetails.cifsccode,"
                    lcsql = lcsql & "         tblnsdlclbkdetails.cbankname,"
                    lcsql = lcsql & "         tblnsdlclbkdetails.cbankaddress1,"
                    lcsql = lcsql & "         tblnsdlclbkdetails.cbankaddress2,"
                    lcsql = lcsql & "         tblnsdlclbkdetails.cbankaddress3,"
                    lcsql = lcsql & "         tblnsdlclbkdetails.cbankcity,"
                    lcsql = lcsql & "         tblnsdlclbkdetails.cbankpincode,"
                    lcsql = lcsql & "         tblnsdlclbkdetails.caccountnumber,"
                    lcsql = lcsql & "         tblnsdlclbkdetails.naccounttype,"
                    lcsql = lcsql & "         tblnsdlclbkdetails.cmapinid,"
                    lcsql = lcsql & "         dpnsdl.tblnsbankaccounttypelookup.cbankaccounttypedesc"
                    lcsql = lcsql & "    from tblnsdlclbkdetails"
                    lcsql = lcsql & "   left outer join dpnsdl.tblnsbankaccounttypelookup@cmnsdllink"
                    lcsql = lcsql & "      on tblnsdlclbkdetails.naccounttype ="
                    lcsql = lcsql & "         dpnsdl.tblnsbankaccounttypelookup.nbankaccounttype"
                    lcsql = lcsql & "   where tblnsdlclbkdetails.ncommonclientnumber = " & tncommonclientnumber
                Case 4

                    ' Angle 4 left-joins nominee and guardian, so the client row returns even with
                    ' neither. Several rows in either table would multiply the result.
                    lcsql = lcsql & "  select tblccmnsdlcldetails.ncommonclientnumber, "
                    lcsql = lcsql & "         tblnsdlclnominee.cnomineename, "
                    lcsql = lcsql & "         tblnsdlclnominee.cnomineeaddress1, "
                    lcsql = lcsql & "         tblnsdlclnominee.cnomineeaddress2, "
                    lcsql = lcsql & "         tblnsdlclnominee.cnomineeaddress3, "
                    lcsql = lcsql & "         tblnsdlclnominee.c1stnomineentelno, "
                    lcsql = lcsql & "         tblnsdlclnominee.dnomineeminordob as dnomineeminordob, "
                    lcsql = lcsql & "         tblnsdlclnominee.cnomineeminor, "
                    lcsql = lcsql & "         tblnsdlclnominee.c1stnomineesharepercentage, "
                    lcsql = lcsql & "         tblnsdlclnominee.c1stnomineeaadhaarid, "
                    lcsql = lcsql & "         tblnsdlclnominee.c1stnomineepan, "
                    lcsql = lcsql & "         tblnsdlclnominee.cnomineeaddress4, "
                    lcsql = lcsql & "         tblnsdlclnominee.cnomineepincode, "
                    lcsql = lcsql & "         tblnsdlclnominee.n1stnomineenmobileno, "
                    lcsql = lcsql & "         tblnsdlclnominee.c1stnomineenemailid, "
                    lcsql = lcsql & "         tblnsdlclnominee.c2ndnomineename, "
                    lcsql = lcsql & "         tblnsdlclnominee.c2ndnomineesharepercentage, "
                    lcsql = lcsql & "         tblnsdlclnominee.c2ndnomineeaddress1, "
                    lcsql = lcsql & "         tblnsdlclnominee.c2ndnomineeaddress2, "
                    lcsql = lcsql & "         tblnsdlclnominee.c2ndnomineeaddress3, "
                    lcsql = lcsql & "         tblnsdlclnominee.c2ndnomineeaadhaarid, "
                    lcsql = lcsql & "         tblnsdlclnominee.c2ndnomineepan, "
                    lcsql = lcsql & "         tblnsdlclnominee.c2ndnomineeaddress4, "
                    lcsql = lcsql & "         tblnsdlclnominee.c2ndnomineepincode, "
                    lcsql = lcsql & "         tblnsdlclnominee.n2ndnomineenmobileno, "
                    lcsql = lcsql & "         tblnsdlclnominee.c2ndnomineentelno, "
                    lcsql = lcsql & "         tblnsdlclnominee.c2ndnomineenemailid, "
                    lcsql = lcsql & "         tblnsdlclnominee.ddob2ndminornominee, "
                    lcsql = lcsql & "         tblnsdlclnominee.c3rdnomineename, "
                    lcsql = lcsql & "         tblnsdlclnominee.c3rdnomineesharepercentage, "
                    lcsql = lcsql & "         tblnsdlclnominee.c3rdnomineeaddress1, "
                    lcsql = lcsql & "         tblnsdlclnominee.c3rdnomineeaddress2, "
                    lcsql = lcsql & "         tblnsdlclnominee.c3rdnomineeaddress3, "
                    lcsql = lcsql & "         tblnsdlclnominee.c3rdnomineeaadhaarid, "
                    lcsql = lcsql & "         tblnsdlclnominee.c3rdnomineepan, "
                    lcsql = lcsql & "         tblnsdlclnominee.c3rdnomineeaddress4, "
                    lcsql = lcsql & "         tblnsdlclnominee.c3rdnomineepincode, "
                    lcsql = lcsql & "         tblnsdlclnominee.n3rdnomineenmobileno, "
                    lcsql = lcsql & "         tblnsdlclnominee.c3rdnomineentelno, "
                    lcsql = lcsql & "         tblnsdlclnominee.c3rdnomineenemailid, "
                    lcsql = lcsql & "         tblnsdlclnominee.ddob3rdminornominee, "
                    lcsql = lcsql & "         tblnsdlclguardian.cguardianname, "
                    lcsql = lcsql & "         tblnsdlclguardian.ddateofbirth as dguardiandob, "
                    lcsql = lcsql & "         tblnsdlclguardian.cguardianaddress1, "
                    lcsql = lcsql & "         tblnsdlclguardian.cguardianaddress2, "
                    lcsql = lcsql & "         tblnsdlclguardian.cguardianaddress3, "
                    lcsql = lcsql & "         tblnsdlclguardian.cguardianaddress4, "
                    lcsql = lcsql & "         tblnsdlclguardian.cgiardianpincode, "
                    lcsql = lcsql & "         tblnsdlclguardian.c1stguardiantelno, "
                    lcsql = lcsql & "         tblnsdlclguardian.n1stguardianmobileno, "
                    lcsql = lcsql & "         tblnsdlclguardian.c1stguardianemailid, "
                    lcsql = lcsql & "         tblnsdlclguardian.c2ndnomineeguardianname, "
                    lcsql = lcsql & "         tblnsdlclguardian.c2ndguardiantelno, "
                    lcsql = lcsql & "         tblnsdlclguardian.c2ndguardianaddress1, "
                    lcsql = lcsql & "         tblnsdlclguardian.c2ndguardianaddress2, "
                    lcsql = lcsql & "         tblnsdlclguardian.c2ndguardianaddress3, "
                    lcsql = lcsql & "         tblnsdlclguardian.n2ndguardianmobileno, "
                    lcsql = lcsql & "         tblnsdlclguardian.c2ndguardianaddress4, "
                    lcsql = lcsql & "         tblnsdlclguardian.c2ndguardianpincode, "
                    lcsql = lcsql & "         tblnsdlclguardian.c2ndguardianemailid, "
                    lcsql = lcsql & "         tblnsdlclguardian.c3rdnomineeguardianname, "
                    lcsql = lcsql & "         tblnsdlclguardian.c3rdguardiantelno, "
                    lcsql = lcsql & "         tblnsdlclguardian.c3rdguardianaddress1, "
                    lcsql = lcsql & "         tblnsdlclguardian.c3rdguardianaddress2, "
                    lcsql = lcsql & "         tblnsdlclguardian.c3rdguardianaddress3, "
                    lcsql = lcsql & "         tblnsdlclguardian.n3rdguardianmobileno, "
                    lcsql = lcsql & "         tblnsdlclguardian.c3rdguardianaddress4, "
                    lcsql = lcsql & "         tblnsdlclguardian.c3rdguardianpincode, "
                    lcsql = lcsql & "         tblnsdlclguardian.c3rdguardianemailid, "
                    lcsql = lcsql & "         tblnsdlclnominee.c1stnomineerelid, "
                    lcsql = lcsql & "         tblnsdlclnominee.c2ndnomineerelid, "
                    lcsql = lcsql & "         tblnsdlclnominee.c3rdnomineerelid, "
                    lcsql = lcsql & "         tblnsdlclnominee.cnomineevid, "
                    lcsql = lcsql & "         tblnsdlclnominee.cshnomineevid, "
                    lcsql = lcsql & "         tblnsdlclnominee.cthnomineevid, "
                    lcsql = lcsql & "         tblnsdlclguardian.c1stguardianrelid, "
                    lcsql = lcsql & "         tblnsdlclguardian.c2ndguardianrelid, "
                    lcsql = lcsql & "         tblnsdlclguardian.c3rdguardianrelid, "
                    lcsql = lcsql & "         tblnsdlclguardian.c1stguardianpan, "
                    lcsql = lcsql & "         tblnsdlclguardian.c2ndguardianpan, "
                    lcsql = lcsql & "         tblnsdlclguardian.c3rdguardianpan "
                    lcsql = lcsql & "    from tblccmnsdlcldetails "
                    lcsql = lcsql & "    left outer join tblnsdlclnominee "
                    lcsql = lcsql & "      on tblccmnsdlcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblnsdlclnominee.ncommonclientnumber "
                    lcsql = lcsql & "    left outer join tblnsdlclguardian "
                    lcsql = lcsql & "      on tblccmnsdlcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblnsdlclguardian.ncommonclientnumber "
                    lcsql = lcsql & "   where tblccmnsdlcldetails.ncommonclientnumber =  " & tncommonclientnumber
            End Select


            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns a query for the first client, in client-code order, among the clients the branch
    ''' filter allows. Angle 1 is the only statement; any other angle returns an empty string.
    ''' </summary>
    Public Function getfilldnanddisplay(loclsconnect As clsconnection, tnAngleselection As Integer) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    ' The ordering happens inside an inline view and rownum is tested outside it.
                    ' Oracle assigns rownum before ORDER BY within one query block, so testing it
                    ' inside would pick an arbitrary row.
                    lcsql = lcsql & " select * from ( select tblccmclmast.ncommonclientnumber,tblccmclmast.cclientcode"
                    ' The condition 1=1 opens the WHERE, so the branch fragment can be appended
                    ' whether or not it is added.
                    lcsql = lcsql & " from tblccmclmast where 1=1 "
                    If loclsconnect.gnlogintype = 1 Then
                        lcsql = lcsql & loclsconnect.Branchfilter("tblccmclmast.Ccommonbranchcode", "CCOMMONBRANCHCODE")
                    End If
                    lcsql = lcsql & " order by tblccmclmast.cclientcode "
                    lcsql = lcsql & " ) where rownum=1 "

            End Select
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Returns firm-number queries. Angle 1 lists the client's firm numbers, and angle 2 lists
    ''' every firm except tcFirmcode with a zero sel column. Angle 3 lists the client's firms except
    ''' tcFirmcode, and angle 4 lists names of firms that have a tblccmldcldpbank row for the
    ''' client.
    ''' </summary>
    Public Function getldFirmdetails(loclsconnect As clsconnection, tnAngleselection As Integer, tcClientcode As String, tncommonclientnumber As String, tcFirmcode As String) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    lcsql = lcsql & " Select CFIRMNUMBER from tblccmldclfirmnumber  "
                    lcsql = lcsql & " where ncommonclientnumber= " & tncommonclientnumber & " "
                Case 2
                    lcsql = ""
                    lcsql = lcsql & "select 0 as sel,ldbo.tblfirmcreation.cfirmname as cfirmname,ldbo.tblfirmcreation.cuserfirmcode as cfirmnumber "
                    lcsql = lcsql & " from ldbo.tblfirmcreation@cmldlink "
                    ' != drops the given firm code. A firm whose code is null is dropped too,
                    ' since the comparison yields unknown.
                    lcsql = lcsql & " where ldbo.tblfirmcreation.cuserfirmcode!='" & tcFirmcode & "' "
                Case 3
                    lcsql = ""
                    lcsql = lcsql & "select tblccmldclfirmnumber.cfirmnumber as  cfirmnumber from tblccmldclfirmnumber  "
                    lcsql = lcsql & " where tblccmldclfirmnumber.ncommonclientnumber= " & tncommonclientnumber & " "
                    ' The client's own firm list minus tcFirmcode. If tcFirmcode is the client's
                    ' only firm, no rows return.
                    lcsql = lcsql & " and tblccmldclfirmnumber.cfirmnumber!='" & tcFirmcode & "' "
                Case 4
                    lcsql = lcsql & "select distinct ldbo.tblfirmcreation.cfirmname     as cfirmname,"
                    lcsql = lcsql & "                ldbo.tblfirmcreation.cuserfirmcode as cfirmnumber"
                    lcsql = lcsql & "  from ldbo.tblfirmcreation@cmldlink"
                    lcsql = lcsql & "  left outer join tblccmldcldpbank"
                    lcsql = lcsql & "    on tblccmldcldpbank.cfirmnumber = ldbo.tblfirmcreation.cuserfirmcode"
                    ' This WHERE tests the left-joined bank table, so the join acts as inner: only
                    ' firms with a bank row for the client remain, and DISTINCT collapses repeats.
                    lcsql = lcsql & " where tblccmldcldpbank.ncommonclientnumber = " & tncommonclientnumber
            End Select
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns a one-row template query on DUAL whose columns hold blanks, zeros or defaults. There
    ''' is no As clause, so the declared type is Object, though the value built is a String. Angles
    ''' 1 and 2 give bank-grid rows (angle 2 adds CFIRMNUMBER), and angle 3 gives a DP-grid row.
    ''' </summary>
    Public Function getLDBlankgrid(loclsconnect As clsconnection, tnAngleselection As Integer)
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    ' rpad produces 30 spaces, the same width as the 30-character cut applied to
                    ' bank names in getLDBankdetails.
                    lcsql = " SELECT rpad(' ',30,' ') AS ""CBANKNAME"",' ' as ""CBANKACCOUNTNUMBER"", "

                    lcsql = lcsql & "  ' ' as ""ACTYPE"",' ' as ""CBRANCHCODE"", ' ' as ""CBANKMICRCODE"" , ' '  AS ""CPOAGIVEN"", "
                    lcsql = lcsql & "  ' ' as ""CRTGSNAME"", ' ' as ""CIFSCCODE"", ' ' as ""CPRODUCTDESCRIPTION"", "
                    ' ADDDEL is 'I' in this template, while rows read from tblldclbankdetails
                    ' carry 'U'.
                    lcsql = lcsql & "  ' ' as ""CBANKCODE"", ' ' as ""NBANKACCOUNTTYPE"", 'I' as ""ADDDEL"", "
                    ' The template defaults to zero transaction numbers and 'Cheque' as the
                    ' default mode.
                    lcsql = lcsql & "  ' ' as ""NPRODUCTCODE"", 0 as ""NTRANNUMBER"",0 as ""NLDBROKTRANNUMBER"",'Cheque'  as ""CDEFAULTMODE"",  "
                    lcsql = lcsql & "  'N' as ""WMSFIELD"",  ' ' as ""CNACHUMRN"",' ' as ""CCHEQUEPRINTNAME"", "
                    ' ROWID is the text '0' here, whereas the read queries return each row's real
                    ' rowid under that name.
                    lcsql = lcsql & "  ' ' as ""CBANKSTATUS"",' ' as ""CUPIID"", 0 AS ""DEL"", 0 as ""CSETDEFAULT"",' ' as ""ACTIVE"",'0' as ""ROWID"" "
                    lcsql = lcsql & " FROM DUAL "

                Case 2
                    lcsql = ""
                    ' Angle 2 adds a blank CFIRMNUMBER first, matching the column getLDBankdetails
                    ' angle 3 returns first.
                    lcsql = " SELECT ' ' ""CFIRMNUMBER"" ,rpad(' ',30,' ') AS ""CBANKNAME"",' ' as ""CBANKACCOUNTNUMBER"", "
                    lcsql = lcsql & " ' ' as ""ACTYPE"",' ' as ""CBRANCHCODE"", ' ' as ""CBANKMICRCODE"" , ' '  AS ""CPOAGIVEN"", "
                    lcsql = lcsql & " ' ' as ""CRTGSNAME"", ' ' as ""CIFSCCODE"", ' ' as ""CPRODUCTDESCRIPTION"", "
                    lcsql = lcsql & " ' ' as ""CBANKCODE"", ' ' as ""NBANKACCOUNTTYPE"", 'I' as ""ADDDEL"", "
                    lcsql = lcsql & " ' ' as ""NPRODUCTCODE"", 0 as ""NTRANNUMBER"",0 as ""NLDBROKTRANNUMBER"",'Cheque'  as ""CDEFAULTMODE"",  "
                    lcsql = lcsql & " 'N' as ""WMSFIELD"",  ' ' as ""CNACHUMRN"",' ' as ""CCHEQUEPRINTNAME"", "
                    lcsql = lcsql & " ' ' as ""CUPIID"",0 AS ""DEL"", 0 as ""CSETDEFAULT"", ' '  as ""ACTIVE"",'0' as ""ROWID"""
                    lcsql = lcsql & " FROM DUAL "
                Case 3
                    lcsql = ""
                    ' Angle 3 carries the columns that getLDDPdetails angle 2 returns, plus blanks
                    ' for the recovery, spice and DDPI fields.
                    lcsql = lcsql & "SELECT ' ' AS ""CDPCODE"",' ' AS ""CDPID"", ' ' AS ""CBENIFICIARYACCOUNT"", ' ' AS ""CEXCHANGECODE"", ' ' AS ""CBENACCOUNT"", "
                    lcsql = lcsql & "' ' AS ""CPOAGIVEN"",' ' AS ""CRESTRICT"",' ' AS ""CPRODUCTDESCRIPTION"",' ' AS ""CMARGINBENIFIT"",0 AS ""NPRODUCTIONCODE"",0 AS ""DEL"" ,' ' AS ""DEL1"", "
                    ' Oracle treats '' as null, so DDPRECOVERYDATE is null in this template row.
                    lcsql = lcsql & "0 as ""NTRANNUMBER"",'N' as ""WMSFIELD"",'N' as ""CDPRECOVERYFLAG"" , '' as DDPRECOVERYDATE, 0 as NSPICEPOA,0 as NSPICENONPOA,'N' AS CDDPIFLAG ,0 as ""CSETDEFAULT"" ,'0' as ""ROWID""  FROM DUAL "
            End Select
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns bank-detail queries. Angle 1 reads one client's bank rows in tcFirmcode with product
    ''' description and cheque print name, in transaction order. Angle 2 reads relation id, bank
    ''' status and UPI id from tblccmLDClDpBank. Angle 3 reads the client's bank rows in firms other
    ''' than tcFirmcode.
    ''' </summary>
    Public Function getLDBankdetails(loclsconnect As clsconnection, tnAngleselection As Integer, tcClientcode As String, tncommonclientnumber As String, tcFirmcode As String) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    ' The bank name is trimmed and cut to 30 characters, and the product
                    ' description below is cut to 18.
                    lcsql = lcsql & "  select distinct substr(trim(tblldclbankdetails.cbankname), 1, 30) as cbankname,"

                    lcsql = lcsql & "                  tblldclbankdetails.cbankaccountnumber,"
                    ' decode gives SAVINGS for 1 and CURRENT for 2. Any other value, null
                    ' included, gives OTHERS.
                    lcsql = lcsql & "                  decode(tblldclbankdetails.nbankaccounttype,"
                    lcsql = lcsql & "                         1,"
                    lcsql = lcsql & "                         'SAVINGS',"
                    lcsql = lcsql & "                         2,"
                    lcsql = lcsql & "                         'CURRENT',"
                    lcsql = lcsql & "                         'OTHERS') as actype,"
                    lcsql = lcsql & "                  tblldclbankdetails.cbranchcode,"
                    lcsql = lcsql & "                  tblldclbankdetails.cbankmicrcode,"
                    lcsql = lcsql & "                  tblldclbankdetails.cpoagiven,"
                    lcsql = lcsql & "                  tblldclbankdetails.crtgsname,"
                    lcsql = lcsql & "                  tblldclbankdetails.cifsccode,"
                    lcsql = lcsql & "                  substr(tblccmldclproduct.cproductdescription, 1, 18) as cproductdescription,"
                    lcsql = lcsql & "                  tblldclbankdetails.cbankcode as cbankcode,"
                    lcsql = lcsql & "                  tblldclbankdetails.nbankaccounttype,"
                    ' The constant 'U' marks each row as read from the table. The blank template
                    ' in getLDBlankgrid uses 'I'.
                    lcsql = lcsql & "                  'U' as adddel,"
                    lcsql = lcsql & "                  tblldclbankdetails.nproductcode,"
                    lcsql = lcsql & "                  tblldclbankdetails.ntrannumber,"
                    lcsql = lcsql & "                  nldbroktrannumber,"
                    lcsql = lcsql & "                  rtrim(tblldclbankdetails.cdefaultmode) as cdefaultmode,"
                    lcsql = lcsql & "                  tblldclbankdetails.cwmsfield as wmsfield,"
                    lcsql = lcsql & "                  0 as del,"
                    ' The row whose transaction number is 1 gets csetdefault 1, and every other
                    ' row gets 0.
                    lcsql = lcsql & "                  case"
                    lcsql = lcsql & "                    when tblldclbankdetails.ntrannumber = 1 then"
                    lcsql = lcsql & "  1"
                    lcsql = lcsql & "                    else"
                    lcsql = lcsql & "  0"
                    lcsql = lcsql & "                  end as csetdefault,"
                    lcsql = lcsql & "                  tblldclchqprdet.cchequeprintname as cchequeprintname,"
                    lcsql = lcsql & "                  tblldclbankdetails.rowid,"
                    lcsql = lcsql & "                  tblldclbankdetails.cbankstatus as cbankstatus,"
                    lcsql = lcsql & "                  tblldclbankdetails.cupiid as cupiid,"
                    ' NACTIVE 1 is shown as 'N'. Any other value, null included, is shown as 'Y'.
                    lcsql = lcsql & "                 decode(tblldclbankdetails.NACTIVE,1,'N','Y') as active "
                    lcsql = lcsql & "    from tblldclbankdetails"
                    ' Product descriptions come from the remote tblproduct, aliased, matched on
                    ' product code and firm. Because the join is inner, a bank row without a
                    ' product is dropped.
                    lcsql = lcsql & "   inner join tblproduct@cmldlink tblccmldclproduct"
                    lcsql = lcsql & "      on tblccmldclproduct.nproductcode = tblldclbankdetails.nproductcode"
                    lcsql = lcsql & "     and tblccmldclproduct.cfirmnumber = tblldclbankdetails.cfirmnumber"
                    ' A cheque-print row for the same client and firm is required as well.
                    lcsql = lcsql & "   inner join tblldclchqprdet"
                    lcsql = lcsql & "      on tblldclchqprdet.ncommonclientnumber ="
                    lcsql = lcsql & "         tblldclbankdetails.ncommonclientnumber"
                    lcsql = lcsql & "     and tblldclchqprdet.cfirmnumber = tblldclbankdetails.cfirmnumber"
                    lcsql = lcsql & "   where tblldclbankdetails.ncommonclientnumber = " & tncommonclientnumber
                    ' The firm code is quoted and inserted as given, so the caller supplies it
                    ' exactly as stored.
                    lcsql = lcsql & "     and tblldclbankdetails.cfirmnumber = '" & tcFirmcode & "'"
                    ' Rows come back in transaction-number order, so number 1, the row flagged as
                    ' default, precedes higher numbers.
                    lcsql = lcsql & "   order by tblldclbankdetails.ntrannumber"
                Case 2
                    lcsql = ""

                    ' Angle 2 returns one row per tblccmLDClDpBank row for the client, across all
                    ' firms.
                    lcsql = lcsql & " select tblccmLDClDpBank.CRELID as CRELID,tblccmLDClDpBank.CBANKSTATUS as CBANKSTATUS , tblccmLDClDpBank.CUPIID as CUPIID "
                    lcsql = lcsql & " from tblccmLDClDpBank"
                    lcsql = lcsql & " where tblccmLDClDpBank.ncommonclientnumber = " & tncommonclientnumber & " "
                Case 3
                    lcsql = ""
                    ' Angle 3 adds cfirmnumber and takes the cheque print name from
                    ' tblccmldclfirmnumber instead of tblldclchqprdet.
                    lcsql = lcsql & "  select distinct tblldclbankdetails.cfirmnumber as cfirmnumber,"
                    lcsql = lcsql & "                  substr(trim(tblldclbankdetails.cbankname), 1, 30) as cbankname,"
                    lcsql = lcsql & "                  tblldclbankdetails.cbankaccountnumber,"
                    lcsql = lcsql & "                  decode(tblldclbankdetails.nbankaccounttype,"
                    lcsql = lcsql & "                         1,"
                    lcsql = lcsql & "                         'SAVINGS',"
                    lcsql = lcsql & "                         2,"
                    lcsql = lcsql & "                         'CURRENT',"
                    lcsql = lcsql & "                         'OTHERS') as actype,"
                    lcsql = lcsql & "                  tblldclbankdetails.cbranchcode,"
                    lcsql = lcsql & "                  tblldclbankdetails.cbankmicrcode,"
                    lcsql = lcsql & "                  tblldclbankdetails.cpoagiven as cpoagiven,"
                    lcsql = lcsql & "                  tblldclbankdetails.crtgsname,"
                    lcsql = lcsql & "                  tblldclbankdetails.cifsccode,"
                    lcsql = lcsql & "                  substr(tblccmldclproduct.cproductdescription, 1, 18) as cproductdescription,"
                    lcsql = lcsql & "                  tblldclbankdetails.cbankcode as cbankcode,"
                    lcsql = lcsql & "                  tblldclbankdetails.nbankaccounttype,"
                    lcsql = lcsql & "                  'U' as adddel,"
                    lcsql = lcsql & "                  tblldclbankdetails.nproductcode,"
                    lcsql = lcsql & "                  tblldclbankdetails.ntrannumber,"
                    lcsql = lcsql & "                  nldbroktrannumber as nldbroktrannumber,"
                    lcsql = lcsql & "                  rtrim(tblldclbankdetails.cdefaultmode) as cdefaultmode,"
                    lcsql = lcsql & "                  tblldclbankdetails.cwmsfield as wmsfield,"
                    lcsql = lcsql & "                  0 as del,"
                    lcsql = lcsql & "                  case"
                    lcsql = lcsql & "                    when tblldclbankdetails.ntrannumber = 1 then"
                    lcsql = lcsql & "  1"
                    lcsql = lcsql & "                    else"
                    lcsql = lcsql & "  0"
                    lcsql = lcsql & "                  end as csetdefault,"
                    lcsql = lcsql & "                  tblccmldclfirmnumber.cchequeprintname as cchequeprintname,"
                    lcsql = lcsql & "                  tblldclbankdetails.rowid,"
                    lcsql = lcsql & "                  tblldclbankdetails.cbankstatus as cbankstatus,"
                    lcsql = lcsql & "                  tblldclbankdetails.cupiid as cupiid,decode(tblldclbankdetails.NACTIVE,1,'N','Y') as active "
                    lcsql = lcsql & "    from tblccmldclfirmnumber"
                    lcsql = lcsql & "   inner join tblldclbankdetails"
                    lcsql = lcsql & "      on tblldclbankdetails.ncommonclientnumber ="
                    lcsql = lcsql & "         tblccmldclfirmnumber.ncommonclientnumber"
                    lcsql = lcsql & "     and tblldclbankdetails.cfirmnumber = tblccmldclfirmnumber.cfirmnumber"
                    lcsql = lcsql & "   inner join tblproduct@cmldlink tblccmldclproduct"
                    lcsql = lcsql & "      on tblldclbankdetails.cfirmnumber = tblccmldclproduct.cfirmnumber"
                    lcsql = lcsql & "     and tblccmldclproduct.nproductcode = tblldclbankdetails.nproductcode"
                    lcsql = lcsql & "   where tblldclbankdetails.ncommonclientnumber = " & tncommonclientnumber
                    ' The current firm is excluded by testing the product table's firm, which the
                    ' join makes equal to the bank row's firm.
                    lcsql = lcsql & "     and tblccmldclproduct.cfirmnumber != '" & tcFirmcode & "'"
            End Select
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Returns DP queries for one client and firm. Angle 1 gives DP code, DP id, beneficiary
    ''' account and client notes. Angle 2 gives DP rows with product descriptions, skipping rows
    ''' flagged as deleted, in transaction order.
    ''' </summary>
    Public Function getLDDPdetails(loclsconnect As clsconnection, tnAngleselection As Integer, tcClientcode As String, tncommonclientnumber As String, tcFirmcode As String) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    ' Angle 1 starts from a single space, which Oracle ignores.
                    lcsql = " "
                    lcsql = lcsql & "  select tblccmldcldpbank.cdpcode,tblccmldcldpbank.cdpid,"
                    lcsql = lcsql & "    tblccmldcldpbank.cbenificiaryaccount, tblldcluserdefind.cclientnotes "
                    lcsql = lcsql & "   from tblccmldcldpbank "
                    ' The notes table is joined on client number only. A missing tblldcluserdefind
                    ' row removes the result, and several such rows repeat it.
                    lcsql = lcsql & "  inner join tblldcluserdefind"
                    lcsql = lcsql & "   on tblccmldcldpbank.ncommonclientnumber=tblldcluserdefind.ncommonclientnumber"
                    lcsql = lcsql & "  where tblccmldcldpbank.ncommonclientnumber=" & tncommonclientnumber & " "
                    lcsql = lcsql & "   and tblccmldcldpbank.cfirmnumber='" & tcFirmcode & "'  "
                Case 2
                    lcsql = lcsql & "  select tblccmldcldpdetails.cdpcode,"
                    lcsql = lcsql & "         tblccmldcldpdetails.cdpid,"
                    lcsql = lcsql & "         tblccmldcldpdetails.cbenificiaryaccount,"
                    lcsql = lcsql & "         tblccmldcldpdetails.cexchangecode,"
                    lcsql = lcsql & "         tblccmldcldpdetails.cbenaccount,"
                    lcsql = lcsql & "         tblccmldcldpdetails.cpoagiven,"
                    lcsql = lcsql & "         tblccmldcldpdetails.crestrict,"
                    lcsql = lcsql & "         ldbo.tblproductinformation.cproductdescription,"
                    lcsql = lcsql & "         tblccmldcldpdetails.cmarginbenifit,"
                    lcsql = lcsql & "         tblccmldcldpdetails.nproductioncode,"
                    lcsql = lcsql & "         0 as del,"
                    ' del and del1 are constants, 0 and 'Y', on each returned row.
                    lcsql = lcsql & "         'Y' as del1,"
                    lcsql = lcsql & "         tblccmldcldpdetails.ntrannumber as ntrannumber,"
                    lcsql = lcsql & "         tblccmldcldpdetails.cwmsfield as wmsfield,"
                    lcsql = lcsql & "         tblccmldcldpdetails.cdprecoveryflag as cdprecoveryflag,"
                    ' The stored recovery date is parsed with a dd/mm/yyyy pattern.
                    lcsql = lcsql & "         to_date(tblccmldcldpdetails.ddprecoverydate, 'dd/mm/yyyy') as ddprecoverydate,"
                    lcsql = lcsql & "         case"
                    ' csetdefault is 1 only for transaction number 1, matching the bank queries.
                    lcsql = lcsql & "           when tblccmldcldpdetails.ntrannumber = 1 then"
                    lcsql = lcsql & "  1"
                    lcsql = lcsql & "           else"
                    lcsql = lcsql & "  0"
                    lcsql = lcsql & "         end as csetdefault,"
                    lcsql = lcsql & "         tblccmldcldpdetails.rowid ,"
                    lcsql = lcsql & "tblccmldcldpdetails.nspicepoa ,"
                    lcsql = lcsql & " tblccmldcldpdetails.NSPICENONPOA ,"
                    lcsql = lcsql & "  tblccmldcldpdetails.CDDPIFLAG "
                    lcsql = lcsql & "    from tblccmldcldpdetails"
                    lcsql = lcsql & "   inner join ldbo.tblproductinformation@cmldlink"
                    lcsql = lcsql & "      on tblccmldcldpdetails.nproductioncode ="
                    lcsql = lcsql & "         ldbo.tblproductinformation.nproductcode"
                    lcsql = lcsql & "     and tblccmldcldpdetails.cfirmnumber ="
                    lcsql = lcsql & "         ldbo.tblproductinformation.cfirmnumber"
                    lcsql = lcsql & "   where tblccmldcldpdetails.ncommonclientnumber = " & tncommonclientnumber
                    lcsql = lcsql & "     and tblccmldcldpdetails.cfirmnumber = '" & tcFirmcode & "'"
                    ' A null delete flag also fails <> 'Y' in Oracle, so only rows whose flag
                    ' holds some value other than 'Y' are returned.
                    lcsql = lcsql & "     and tblccmldcldpdetails.cdeleteflag <> 'Y'"
                    lcsql = lcsql & "   order by ntrannumber"
            End Select
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns lookups used to check a bank entry. Angle 1 finds the product code for a firm and
    ''' description, angle 2 the bank own code for a bank name and firm, and angle 3 the bank-master
    ''' entry for a MICR code, optionally narrowed by branch. There is no As clause, so the declared
    ''' type is Object.
    ''' </summary>
    Public Function validateBankEntry(loclsconnect As clsconnection, tnAngleselection As Integer, tcFirm As String, tcProductdesc As String, tcBankname As String, tcCDSLMicr As String, tcCDSLIfsc As String)
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    lcsql = lcsql & "select ldbo.tblproductinformation.nproductcode from ldbo.tblproductinformation@cmldlink "
                    lcsql = lcsql & " where ldbo.tblproductinformation.cfirmnumber = '" & tcFirm & "' "
                    lcsql = lcsql & " and ldbo.tblproductinformation.cproductdescription = '" & tcProductdesc & "' "
                Case 2
                    lcsql = ""
                    lcsql = lcsql & "select ldbo.bankaccts.oowncode from ldbo.bankaccts@cmldlink where ldbo.bankaccts.fibsacct = '" & tcBankname & "' "
                    lcsql = lcsql & " and ldbo.bankaccts.firmnumber = '" & tcFirm & "' "
                Case 3

                    lcsql = ""
                    ' translate maps '-' to a space and deletes the other listed characters, which
                    ' have no partner in the one-character target. nvl turns a null name into one
                    ' space and trim removes the edges. For example, 'ABC-BANK, LTD!' becomes 'ABC
                    ' BANK LTD'.
                    lcsql = lcsql & "select trim(translate(nvl(tblbankmaster.cdpbankname,' '),'-%~!,""',' ')) as cdpbankname ,dpcdsl.tblbankmaster.ndpbankid,dpcdsl.tblbankmaster.cdpbranch "
                    lcsql = lcsql & " from dpcdsl.tblcdslbankmaster@cmcdsllink tblbankmaster "
                    lcsql = lcsql & " where dpcdsl.tblbankmaster.cdpbankmicrcode='" & tcCDSLMicr & "' "
                    ' The branch condition is added only when tcCDSLIfsc is non-empty; otherwise
                    ' every branch with that MICR code is returned.
                    If Not tcCDSLIfsc = "" Then
                        lcsql = lcsql & " and dpcdsl.tblbankmaster.cdpbranch='" & tcCDSLIfsc & "' "
                    End If

            End Select
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns a query that checks whether a bank code and account number are recorded in the
    ''' remote tblpaybankrec for a firm and client code. A returned row means they are present.
    ''' Angle 1 is the only statement, and the declared type is Object because there is no As
    ''' clause.
    ''' </summary>
    Public Function validateBankInPayreco(loclsconnect As clsconnection, tnAngleselection As Integer, tcFirm As String, tcLDcode As String, tcBankcode As String, tcBankacno As String)
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            Select Case tnAngleselection
                Case 1

                    lcsql = "select cbankcode from tblpaybankrec@cmldlink"
                    lcsql = lcsql & "  where tblpaybankrec.cfirmnumber = '" & tcFirm & "'"
                    lcsql = lcsql & "  and tblpaybankrec.cclientcode='" & tcLDcode & "'"
                    ' The stored bank code and account number are trimmed in SQL, while the
                    ' arguments are inserted as given, so the caller must pass trimmed values to
                    ' get a match.
                    lcsql = lcsql & "  and trim(tblpaybankrec.cbankcode)='" & tcBankcode & "'"
                    lcsql = lcsql & "  and trim(tblpaybankrec.cbankaccountnumber)='" & tcBankacno & "'"

            End Select
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns a query for one depository nominee of a client, chosen by tnNomineeno. It adds that
    ''' nominee's guardian, relationship and residual descriptions from remote lookups, and the
    ''' customer status and sub-status names. The branch filter is appended after the Select when
    ''' login type is 1.
    ''' </summary>
    Public Function getcdslnomineedetails(loclsconnect As clsconnection, tnAngleselection As Integer, tcClientcode As String, tncommonclientnumber As String, tnNomineeno As Integer) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcsql = lcsql & "   "
                    lcsql = lcsql & "  select tblcdslclnominee.cnomineename, "
                    lcsql = lcsql & "         tblcdslclnominee.cnomineemiddlename, "
                    lcsql = lcsql & "         tblcdslclnominee.cnomineelastname, "
                    lcsql = lcsql & "         tblcdslclnominee.cnomineeaddress1, "
                    lcsql = lcsql & "         tblcdslclnominee.cnomineeaddress2, "
                    lcsql = lcsql & "         tblcdslclnominee.cnomineeaddress3, "
                    lcsql = lcsql & "         tblcdslclnominee.cnomineecity, "
                    lcsql = lcsql & "         tblcdslclnominee.cnomineestate, "
                    lcsql = lcsql & "         tblcdslclnominee.cnomineecountry, "
                    lcsql = lcsql & "         tblcdslclnominee.cnomineepin, "
                    lcsql = lcsql & "         tblcdslclnominee.cminor, "
                    lcsql = lcsql & "         tblcdslclnominee.dminordateofbirth as ddnomineeminor, "
                    lcsql = lcsql & "         tblcdslclnominee.dnomineesetupdate, "
                    lcsql = lcsql & "         tblcdslclnominee.cnomineerelationship, "
                    lcsql = lcsql & "         tblcdslclnominee.cnomineepan, "
                    lcsql = lcsql & "         tblcdslclnominee.cnomineeemail, "
                    lcsql = lcsql & "         tblcdslclnominee.cnomineephone, "
                    lcsql = lcsql & "         tblcdslclnominee.ctelindicator as cnomtelindicator, "
                    lcsql = lcsql & "         tblcdslclnominee.cnomineeuid, "
                    lcsql = lcsql & "         tblcdslclnominee.nrelationcode as nnomrelationcode, "
                    lcsql = lcsql & "         tblnomineerelation.crelationship as cnomrelationdesc, "
                    lcsql = lcsql & "         tblcdslclnominee.cresidualcode as cnomresidualcode, "
                    lcsql = lcsql & "         tblnomineeresidual.cresidualdesc as cnomresidualdesc, "
                    lcsql = lcsql & "         tblcdslclnominee.nsharepercent as nnomsharepercent, "
                    ' The status is trimmed and null becomes a single space, so cnomstatus never
                    ' comes back null.
                    lcsql = lcsql & "         nvl(trim(tblcdslclnominee.cstatus), ' ') as cnomstatus, "
                    ' decode turns S, M and D into lower-case words; any other value gives one
                    ' space.
                    lcsql = lcsql & "         decode(tblcdslclnominee.cstatus, "
                    lcsql = lcsql & "                'S', "
                    lcsql = lcsql & "                'setup', "
                    lcsql = lcsql & "                'M', "
                    lcsql = lcsql & "                'modify', "
                    lcsql = lcsql & "                'D', "
                    lcsql = lcsql & "                'delete', "
                    lcsql = lcsql & "                ' ') as cnomstatusdesc, "
                    lcsql = lcsql & "         tblcdslclnominee.creasoncode as cnomreasoncode, "
                    lcsql = lcsql & "         tblcdslclnmguardian.cnmguardianfirstname, "
                    lcsql = lcsql & "         tblcdslclnmguardian.cnmguardianmiddlename, "
                    lcsql = lcsql & "         tblcdslclnmguardian.cnmguardianlastname, "
                    lcsql = lcsql & "         tblcdslclnmguardian.cnmguardianaddress1, "
                    lcsql = lcsql & "         tblcdslclnmguardian.cnmguardianaddress2, "
                    lcsql = lcsql & "         tblcdslclnmguardian.cnmguardianaddress3, "
                    lcsql = lcsql & "         tblcdslclnmguardian.cnmguardiancity, "
                    lcsql = lcsql & "         tblcdslclnmguardian.cnmguardianstate, "
                    lcsql = lcsql & "         tblcdslclnmguardian.cnmguardiancountry, "
                    lcsql = lcsql & "         tblcdslclnmguardian.cnmguardianpin, "
                    lcsql = lcsql & "         tblcdslclnmguardian.cuidverification as cnmguaruidverification, "
                    lcsql = lcsql & "         tblcdslclnmguardian.cnmguardianrelationship, "
                    lcsql = lcsql & "         tblcdslclnmguardian.cnmguardianpan, "
                    lcsql = lcsql & "         tblcdslclnmguardian.nadharuidnumber as cdslnmuid, "
                    lcsql = lcsql & "         tblcdslclnmguardian.nrelationcode as nguarrelationcode, "
                    lcsql = lcsql & "         tblguardianrelation.crelationship as cguarrelationdesc, "
                    lcsql = lcsql & "         tblcdslclnmguardian.cresidualcode as cguarresidualcode, "
                    lcsql = lcsql & "         tblguardianresidual.cresidualdesc as cguarresidualdesc, "
                    lcsql = lcsql & "         tblcdslclnmguardian.nsharepercent as nguarsharepercent, "
                    lcsql = lcsql & "         nvl(trim(tblcdslclnmguardian.cstatus), ' ') as cnmguarstatus, "
                    lcsql = lcsql & "         decode(tblcdslclnmguardian.cstatus, "
                    lcsql = lcsql & "                'S', "
                    lcsql = lcsql & "                'setup', "
                    lcsql = lcsql & "                'M', "
                    lcsql = lcsql & "                'modify', "
                    lcsql = lcsql & "                'D', "
                    lcsql = lcsql & "                'delete', "
                    lcsql = lcsql & "                ' ') as cnmguarstatusdesc, "
                    lcsql = lcsql & "         tblcdslclnmguardian.creasoncode as cnmguarreasoncode, "
                    lcsql = lcsql & "         tblcdslclnominee.cnomineefax as cnomineefax, "
                    lcsql = lcsql & "         tblcdslclnominee.cuidverification as cnmuidverification, "
                    lcsql = lcsql & "         tblcdslclnominee.nisdcode as nnmisdcode, "
                    lcsql = lcsql & "         tblcdslclnmguardian.cnmguardianphone, "
                    lcsql = lcsql & "         tblcdslclnmguardian.nisdcode as nnmguarisdcode, "
                    lcsql = lcsql & "         tblcdslclnmguardian.cnmguardianfax as cnmguardianfax, "
                    lcsql = lcsql & "         tblcdslclnmguardian.cnmguardianemail, "
                    lcsql = lcsql & "         tblccmcdslcldetails.ncustomerproductno, "
                    lcsql = lcsql & "         tblccmcdslcldetails.ncustomerstatuscode, "
                    lcsql = lcsql & "         tblccmcdslcldetails.nbosubstatus, "
                    lcsql = lcsql & "         dpcdsl.tblcustomerstatuslookup.ccustomerstatus as ccustomerstatus, "
                    lcsql = lcsql & "         dpcdsl.tblcustomersubstatuslookup.ccustomerstatus as ccustsubstatus "
                    lcsql = lcsql & "    from tblccmcdslcldetails "
                    lcsql = lcsql & "    inner join tblccmclmast "
                    lcsql = lcsql & "      on tblccmcdslcldetails.ncommonclientnumber = tblccmclmast.ncommonclientnumber "
                    lcsql = lcsql & "    left outer join tblcdslclnominee "
                    lcsql = lcsql & "      on tblccmcdslcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblcdslclnominee.ncommonclientnumber "
                    lcsql = lcsql & "    left outer join tblcdslclnmguardian "
                    lcsql = lcsql & "      on tblccmcdslcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblcdslclnmguardian.ncommonclientnumber "
                    ' The guardian is matched on client number and the same nominee number, so
                    ' each nominee is paired only with its own guardian.
                    lcsql = lcsql & "      and tblcdslclnominee.nnomineeno=tblcdslclnmguardian.nnomineeno"
                    ' The same remote relationship table is joined twice under different aliases,
                    ' once for the nominee's code and once for the guardian's. The residual lookup
                    ' below follows the same pattern.
                    lcsql = lcsql & "    left outer join dpcdsl.tblcdslnomineerelationship@cmcdsllink tblnomineerelation "
                    lcsql = lcsql & "      on tblcdslclnominee.nrelationcode = "
                    lcsql = lcsql & "         dpcdsl.tblnomineerelation.nrelationcode "
                    lcsql = lcsql & "    left outer join dpcdsl.tblcdslnomineerelationship@cmcdsllink tblguardianrelation "
                    lcsql = lcsql & "      on tblcdslclnmguardian.nrelationcode = "
                    lcsql = lcsql & "         dpcdsl.tblguardianrelation.nrelationcode "
                    lcsql = lcsql & "    left outer join dpcdsl.tblcdslnomineeresiduallookup@cmcdsllink tblnomineeresidual "
                    lcsql = lcsql & "      on tblcdslclnominee.cresidualcode = "
                    lcsql = lcsql & "         dpcdsl.tblnomineeresidual.cresidualcode "
                    lcsql = lcsql & "    left outer join dpcdsl.tblcdslnomineeresiduallookup@cmcdsllink tblguardianresidual "
                    lcsql = lcsql & "      on tblcdslclnmguardian.cresidualcode = "
                    lcsql = lcsql & "         dpcdsl.tblguardianresidual.cresidualcode "
                    ' The sub-status lookup needs product number, status code and sub-status code
                    ' all to match; a mismatch in any of them leaves ccustsubstatus null.
                    lcsql = lcsql & "    left outer join dpcdsl.tblcdslcustomersubstatuslookup@cmcdsllink tblcustomersubstatuslookup "
                    lcsql = lcsql & "      on tblccmcdslcldetails.nbosubstatus = "
                    lcsql = lcsql & "         dpcdsl.tblcustomersubstatuslookup.ncustomersubstatuscode "
                    lcsql = lcsql & "     and tblccmcdslcldetails.ncustomerstatuscode = "
                    lcsql = lcsql & "         dpcdsl.tblcustomersubstatuslookup.ncustomerstatuscode "
                    lcsql = lcsql & "     and tblccmcdslcldetails.ncustomerproductno = "
                    lcsql = lcsql & "         dpcdsl.tblcustomersubstatuslookup.ncustomerproductno "
                    lcsql = lcsql & "    left outer join dpcdsl.tblcdslcustomerstatuslookup@cmcdsllink tblcustomerstatuslookup "
                    lcsql = lcsql & "      on tblccmcdslcldetails.ncustomerstatuscode = "
                    lcsql = lcsql & "         dpcdsl.tblcustomerstatuslookup.ncustomerstatuscode "
                    ' nvl counts a missing nominee as number 1. A client with no nominee rows
                    ' therefore returns one row for tnNomineeno 1 and none for 2 or 3.
                    lcsql = lcsql & "   where nvl(tblcdslclnominee.nnomineeno,1) =  " & tnNomineeno
                    lcsql = lcsql & "     and tblccmcdslcldetails.ncommonclientnumber =  " & tncommonclientnumber

            End Select

            ' Because this sits after End Select, the branch fragment is appended for every angle
            ' when login type is 1, including unmatched angles.
            If loclsconnect.gnlogintype = 1 Then
                lcsql = lcsql & loclsconnect.Branchfilter("tblccmclmast.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns a query giving today's date as dd/mm/yyyy text and the date 216 months, that is 18
    ''' years, after the given birth date, so the caller can compare the two. The angle is only
    ''' logged.
    ''' </summary>
    Public Function validatedob(loclsconnect As clsconnection, tnAngleselection As Integer, tcBirthdate As String) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            lcsql = ""
            ' For example, '15/06/2000' yields DOB 15/06/2018. Text that does not parse as
            ' dd/mm/yyyy makes Oracle raise an error when the statement runs.
            lcsql = lcsql & "Select to_char(sysdate,'dd/mm/yyyy') as ""SYSDATE"", Add_months((to_date('" & tcBirthdate & "' , 'dd/mm/yyyy')),216) as ""DOB"" from dual "
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns a query that looks the pan up in the remote tbldebarredentity. A returned row means
    ''' the pan is listed there, and no row means it is not. The angle is only logged.
    ''' </summary>
    Public Function validatePAN(loclsconnect As clsconnection, tnAngleselection As Integer, tcPANNo As String) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            lcsql = "select CPANNUMBER from tbldebarredentity@cmldlink where CPANNUMBER = '" & tcPANNo.Replace("'", "''") & "'"
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns a query from DUAL that echoes the given value as CAADHARNUMBER and a masked form as
    ''' CMASKADHARUIDNUMBER. The angle is only logged.
    ''' </summary>
    Public Function validateadhar(loclsconnect As clsconnection, tnAngleselection As Integer, tcadhar As String) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)

            ' The mask keeps characters 1 and 2, puts six asterisks in place of characters 3 to 8,
            ' and appends from character 9 onward. For example, '123456789012' becomes
            ' '12******9012'. A value that is blank or '0' gives '0'.
            lcsql = " select '" & tcadhar & "' as CAADHARNUMBER , decode(nvl(trim( '" & tcadhar & "'),'0'),'0', '0', substr('" & tcadhar & "', 1, 2) || '******' ||substr('" & tcadhar & "', 9, 12)) as CMASKADHARUIDNUMBER from dual "
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Returns block-series queries on tblrgrblockseries. Angle 1 returns id, option, series code
    ''' and range, for one id or for all. Angle 2 returns the ids in ascending order.
    ''' </summary>
    Public Function getreligerblockseries(loclsconnect As clsconnection, tnAngleselection As Integer, tnid As Integer) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    ' Double-quoted aliases keep their mixed case, so the result columns are named
                    ' Id, Option, SeriesCode, StartRange and EndRange exactly.
                    lcsql = "select nid         as ""Id"",  "
                    lcsql = lcsql & "      coption     as ""Option"",  "
                    lcsql = lcsql & "      cseriescode as ""SeriesCode"", "
                    lcsql = lcsql & "      NSTARTRANGE as ""StartRange"", "
                    lcsql = lcsql & "      NENDRANGE   as ""EndRange"" "
                    lcsql = lcsql & "  from tblrgrblockseries "
                    ' A tnid of 0 adds no WHERE, so every series is returned.
                    If tnid <> 0 Then
                        lcsql = lcsql & " where tblrgrblockseries.nid = " & tnid
                    End If
                Case 2
                    lcsql = "   Select nid as ""Id"" "
                    lcsql = lcsql & "     from tblrgrblockseries "
                    lcsql = lcsql & "     order by nid "
            End Select
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns a similarity search over local client tables unioned with remote account tables over
    ''' cmldlink. tcindex 0 filters by pan, 1 by name and 2 by both. When tcimportfile is "Y", the
    ''' filters use caller-supplied IN lists; otherwise they use typed values. Each row carries a
    ''' name-similarity percentage against tcclientname.
    ''' </summary>
    Public Function getreligerBulkSearch(loclsconnect As clsconnection, tnAngleselection As Integer, tcclientname As String, tcindex As Integer, tcpan As String, tcpan1 As String, tcimportfile As String, tcclientname1 As String, tcsubclientname As String, tcArrSubClient As String()) As String
        Try
            Dim lcsql As String
            ' llcnt and llcnt1 drive the word loops for the local and remote halves respectively.
            Dim llcnt, llcnt1 As Int32
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcsql = lcsql & " select "
                    lcsql = lcsql & " trim(cowncode) as ClientCode,"
                    lcsql = lcsql & " trim(cclientname) as ClientName,"
                    ' utl_match.edit_distance_similarity returns an integer from 0 to 100 that
                    ' rises as the two strings need fewer edits to match; concatenating '%' makes
                    ' it text. An identical name gives '100%'.
                    lcsql = lcsql & " utl_match.edit_distance_similarity(cclientname,'" & tcclientname.Replace("'", "''") & "') || '%' as ""Percentage"","
                    lcsql = lcsql & " trim(tblccmLDClDpBank.cbranchcode) as BranchCode,"
                    lcsql = lcsql & " trim(tblccmldcldetails.cfirmnumber) as FirmNumber,"
                    lcsql = lcsql & " trim(tblccmcldetails.cpannumber) AS PANNumber,"
                    lcsql = lcsql & " trim(tblldcldocuments.cpassportno) PassportNumber,"
                    lcsql = lcsql & " trim(cclientaddress1) as Address1,"
                    lcsql = lcsql & " trim(cclientaddress2) as Address2,"
                    lcsql = lcsql & " trim(cclientaddress3) as Address3,"
                    lcsql = lcsql & " trim(cclientcity) as City,"
                    lcsql = lcsql & " trim(cclientstate) as State,"
                    lcsql = lcsql & " trim(cclientcountry) AS Country,"
                    ' The pin is converted with to_number, so a stored pin holding non-digits
                    ' makes the query fail when it runs.
                    lcsql = lcsql & " to_number(trim(cclientpin)) as Pin,"
                    lcsql = lcsql & " trim(tblccmcldetails.cemailaddress) as PrimaryEmail,"
                    lcsql = lcsql & " trim(TBLLDCLDOCUMENTS.CCCEMAILADDRESS) as SecondaryEmail,"
                    lcsql = lcsql & " trim(tblccmcldetails.cmobilenumber) as MobileNo,"
                    lcsql = lcsql & " trim(cstdisdcode) as STDISDCode,"
                    lcsql = lcsql & " trim(tblldclcontactinfo.ctelephoneno1) as Tel1,"
                    lcsql = lcsql & " trim(tblldclcontactinfo.ctelephoneno2) as Tel2,"
                    lcsql = lcsql & " trim(tblldclcontactinfo.ctelephoneno3) as Tel3,"
                    lcsql = lcsql & " trim(cfaxnumber) as Fax,"
                    lcsql = lcsql & " trim(tblldclcontactinfo.ddateofagreement) as ActivationDate,"
                    lcsql = lcsql & " trim(TBLLDCLCOSTINFO.CSTATUS) as ActivationStatus,"
                    lcsql = lcsql & " tblccmcldetails.ddateofbirth as DOB,"
                    lcsql = lcsql & " tblccmclmast.dmodifieddate"
                    ' These comma-joined tables are linked by plain equalities, which makes them
                    ' inner joins. A client missing any one of these rows is left out of the first
                    ' half.
                    lcsql = lcsql & " from tblccmldcldetails,"
                    lcsql = lcsql & " tblccmcldetails,"
                    lcsql = lcsql & " tblccmLDClDpBank,"
                    lcsql = lcsql & " tblldclcontactinfo,"
                    lcsql = lcsql & " TBLLDCLDOCUMENTS,"
                    lcsql = lcsql & " TBLLDCLCOSTINFO,"
                    lcsql = lcsql & " tblccmclmast"
                    lcsql = lcsql & " where tblccmldcldetails.ncommonclientnumber ="
                    lcsql = lcsql & " tblccmcldetails.ncommonclientnumber"
                    lcsql = lcsql & " and tblccmldcldetails.ncommonclientnumber ="
                    lcsql = lcsql & " tblccmLDClDpBank.ncommonclientnumber"
                    lcsql = lcsql & " and tblccmldcldetails.cfirmnumber = tblccmLDClDpBank.cfirmnumber"
                    lcsql = lcsql & " and tblccmldcldetails.ncommonclientnumber ="
                    lcsql = lcsql & " tblldclcontactinfo.ncommonclientnumber"
                    lcsql = lcsql & " and tblccmldcldetails.cfirmnumber = tblldclcontactinfo.cfirmnumber"
                    lcsql = lcsql & " and tblccmldcldetails.ncommonclientnumber ="
                    lcsql = lcsql & " TBLLDCLDOCUMENTS.NCOMMONCLIENTNUMBER"
                    lcsql = lcsql & " and tblccmldcldetails.ncommonclientnumber ="
                    lcsql = lcsql & " TBLLDCLCOSTINFO.NCOMMONCLIENTNUMBER"
                    lcsql = lcsql & " and tblccmldcldetails.ncommonclientnumber = tblccmclmast.ncommonclientnumber"
                    ' tcindex chooses pan, name, or both. Any other value adds no filter, so the
                    ' half returns every joined client.
                    If tcindex = 0 Then
                        ' Or evaluates both sides, and the filter applies when either pan argument
                        ' is non-empty. Import mode reads tcpan; typed mode reads tcpan1.
                        If Not tcpan = "" Or Not tcpan1 = "" Then
                            If tcimportfile = "Y" Then
                                ' In import mode tcpan is inserted unmodified inside IN (...), so
                                ' the caller must pass a ready quoted, comma-separated list such
                                ' as 'AAAAA1111A','BBBBB2222B'.
                                lcsql = lcsql & " and tblccmcldetails.cpannumber in (" + tcpan + ") "
                            Else
                                lcsql = lcsql & " and tblccmcldetails.cpannumber = '" + tcpan1.Replace("'", "''") + "' "
                            End If
                        End If
                    ElseIf tcindex = 1 Then
                        ' In name mode, this half tests tcclientname1 for the import list and
                        ' tcArrSubClient for typed search. The second half tests tcclientname
                        ' instead.
                        If Not tcclientname1 = "" Or Not tcsubclientname = "" Then
                            If tcimportfile = "Y" Then
                                lcsql = lcsql & " and trim(cclientname) in (" & tcclientname1 & ")"
                            Else
                                ' Only the first character of tcArrSubClient(0) is used. It is
                                ' tested anywhere in the name and anywhere in the first word up to
                                ' the first space. An empty first element makes Substring throw,
                                ' and the Catch handles it.
                                lcsql = lcsql & " and ( upper(cclientname) LIKE '%" + tcArrSubClient(0).Substring(0, 1).Replace("'", "''") + "%' or "
                                lcsql = lcsql & " upper(SUBSTR(cclientname,0,INSTR(cclientname,' ',1,1))) LIKE '%" + tcArrSubClient(0).Substring(0, 1).Replace("'", "''") + "%' or"
                                ' For element n, the SQL cuts out the word between the n-th and
                                ' (n+1)-th spaces. For "RAM KUMAR SHARMA" and n = 1, that is
                                ' 'KUMAR', tested for the element's first character. A word after
                                ' the last space has no closing space, so its length comes out
                                ' negative, the substring is null, and the test fails. Empty
                                ' elements are skipped.
                                For llcnt = 1 To tcArrSubClient.Length - 1
                                    If Not tcArrSubClient(llcnt) = "" Then
                                        lcsql = lcsql & " upper(SUBSTR(cclientname, INSTR(cclientname,' ',1,"
                                        lcsql = lcsql & llcnt & ")+1 ,INSTR(cclientname,' ',1,"
                                        lcsql = lcsql & llcnt + 1 & ")-INSTR(cclientname,' ',1,"
                                        lcsql = lcsql & llcnt & ")-1)) LIKE '%" + tcArrSubClient(llcnt).Substring(0, 1).Replace("'", "''") + "%' or"
                                    End If
                                Next llcnt
                                ' Each fragment ends in "or", so removing the last two characters
                                ' drops the final "or" before the closing parenthesis is added.
                                lcsql = lcsql.Substring(0, lcsql.Length - 2) + ")"
                            End If
                        End If
                    ElseIf tcindex = 2 Then
                        If Not tcclientname1 = "" Or Not tcpan = "" Or Not tcsubclientname = "" Or Not tcpan1 = "" Then
                            If tcimportfile = "Y" Then
                                lcsql = lcsql & " and trim(cclientname) in (" & tcclientname & ") "
                                lcsql = lcsql & " and tblccmcldetails.cpannumber in (" + tcpan + ") "
                            Else
                                ' Typed combined search needs an exact trimmed name and an exact
                                ' pan, each with single quotes doubled.
                                lcsql = lcsql & " and trim(cclientname) = ('" & tcsubclientname.Replace("'", "''") & "') "
                                lcsql = lcsql & " and tblccmcldetails.cpannumber = '" + tcpan1.Replace("'", "''") + "' "
                            End If
                        End If
                    End If
                    ' UNION, unlike UNION ALL, removes duplicate rows across and within the two
                    ' halves.
                    lcsql = lcsql & " Union"
                    lcsql = lcsql & " select"
                    lcsql = lcsql & " trim(ldfibs.oowncode) as ClientCode,"
                    lcsql = lcsql & " trim(ldfibs.fibsacct) as ClientName,"
                    ' The remote half scores similarity against fibsacct, the remote account name,
                    ' using the same tcclientname.
                    lcsql = lcsql & " utl_match.edit_distance_similarity(fibsacct,'" & tcclientname.Replace("'", "''") & "') || '%' as ""Percentage"","
                    lcsql = lcsql & " trim(LDFIBS.BRCODE) as BranchCode,"
                    lcsql = lcsql & " trim(LDFIBS.FIRMNUMBER) as FirmNumber,"
                    lcsql = lcsql & " trim(Accountaddressdetail.Pangir) AS PANNumber,"
                    lcsql = lcsql & " trim(tblclientuccdetail.cpassportno) as PassportNumber,"
                    lcsql = lcsql & " trim(Address1) as Address1,"
                    lcsql = lcsql & " trim(Address2) as Address2,"
                    lcsql = lcsql & " trim(Address3) as Address3,"
                    lcsql = lcsql & " trim(City) as City,"
                    lcsql = lcsql & " trim(Cstate) as State,"
                    lcsql = lcsql & " trim(Country) AS Country,"
                    lcsql = lcsql & " to_number(trim(Pincode)) as Pin,"
                    lcsql = lcsql & " trim(email) as PrimaryEmail,"
                    lcsql = lcsql & " trim(cemailcc) as SecondaryEmail,"
                    lcsql = lcsql & " trim(Mobile) as MobileNo,"
                    lcsql = lcsql & " trim(Cstdno) as STDISDCode,"
                    lcsql = lcsql & " trim(Tel1) as Tel1,"
                    lcsql = lcsql & " trim(Tel2) as Tel2,"
                    lcsql = lcsql & " trim(Tel3) as Tel3,"
                    lcsql = lcsql & " trim(Fax) as Fax,"
                    lcsql = lcsql & " trim(tblclientuccdetail.dagreementdate) as ActivationDate,"
                    lcsql = lcsql & " trim(Accountgensplit.cstatus) as ActivationStatus,"
                    lcsql = lcsql & " tblclientuccdetail.ddateofbirth as DOB,"
                    ' The remote tables have no modified date, so null keeps this half at 26
                    ' columns like the first.
                    lcsql = lcsql & " null"
                    ' These remote tables are comma-joined with equalities, so all five rows must
                    ' exist for an account to appear.
                    lcsql = lcsql & " FROM Accountaddressdetail@Cmldlink,"
                    lcsql = lcsql & " LDFIBS@CMLDLINK,"
                    lcsql = lcsql & " ldbo.accountemaildetail@cmldlink,"
                    lcsql = lcsql & " Accountgensplit@Cmldlink,"
                    lcsql = lcsql & " tblclientuccdetail@ cmldlink"
                    lcsql = lcsql & " where Accountaddressdetail.Oowncode = LDFIBS.OOWNCODE"
                    lcsql = lcsql & " and Accountaddressdetail.Code = LDFIBS.CODE"
                    lcsql = lcsql & " and Accountaddressdetail.Firmnumber = LDFIBS.FIRMNUMBER"
                    lcsql = lcsql & " and LDFIBS.OOWNCODE = accountemaildetail.oowncode"
                    lcsql = lcsql & " and LDFIBS.CODE = accountemaildetail.code"
                    lcsql = lcsql & " and LDFIBS.FIRMNUMBER = accountemaildetail.firmnumber"
                    lcsql = lcsql & " and LDFIBS.CODE = tblclientuccdetail.cinternalcode"
                    lcsql = lcsql & " and LDFIBS.FIRMNUMBER = tblclientuccdetail.cfirmnumber"
                    lcsql = lcsql & " and LDFIBS.OOWNCODE = tblclientuccdetail.cclientcode"
                    lcsql = lcsql & " and LDFIBS.OOWNCODE = Accountgensplit.Oowncode"
                    lcsql = lcsql & " and LDFIBS.CODE = Accountgensplit.Code"
                    lcsql = lcsql & " and LDFIBS.FIRMNUMBER = Accountgensplit.Firmnumber "
                    If tcindex = 0 Then
                        If Not tcpan = "" Or Not tcpan1 = "" Then
                            If tcimportfile = "Y" Then
                                lcsql = lcsql & " and Accountaddressdetail.Pangir in (" + tcpan + ") "
                            Else
                                lcsql = lcsql & " and Accountaddressdetail.Pangir = '" + tcpan1.Replace("'", "''") + "' "
                            End If
                        End If
                    ElseIf tcindex = 1 Then
                        ' This half tests tcclientname where the local half tested tcclientname1,
                        ' so the two halves can filter on different name lists.
                        If Not tcclientname = "" Or Not tcsubclientname = "" Then
                            If tcimportfile = "Y" Then
                                lcsql = lcsql & " and trim(ldfibs.fibsacct) in (" & tcclientname & ")"
                            Else
                                lcsql = lcsql & " and (upper(ldfibs.fibsacct) LIKE '%" + tcArrSubClient(0).Substring(0, 1).Replace("'", "''") + "%' or "
                                lcsql = lcsql & " upper(SUBSTR(ldfibs.fibsacct,0,INSTR(ldfibs.fibsacct,' ',1,1))) LIKE '%" + tcArrSubClient(0).Substring(0, 1).Replace("'", "''") + "%' or"
                                For llcnt1 = 1 To tcArrSubClient.Length - 1
                                    If Not tcArrSubClient(llcnt1) = "" Then
                                        lcsql = lcsql & " upper(SUBSTR(ldfibs.fibsacct, INSTR(ldfibs.fibsacct,' ',1,"
                                        lcsql = lcsql & llcnt1 & ")+1 ,INSTR(ldfibs.fibsacct,' ',1,"
                                        lcsql = lcsql & llcnt1 + 1 & ")-INSTR(ldfibs.fibsacct,' ',1,"
                                        lcsql = lcsql & llcnt1 & ")-1)) LIKE '%" + tcArrSubClient(llcnt1).Substring(0, 1).Replace("'", "''") + "%' or"
                                    End If
                                Next llcnt1
                                lcsql = lcsql.Substring(0, lcsql.Length - 2) + ")"
                            End If
                        End If
                    ElseIf tcindex = 2 Then
                        If Not tcclientname = "" Or Not tcpan = "" Or Not tcsubclientname = "" Or Not tcpan1 = "" Then
                            If tcimportfile = "Y" Then
                                lcsql = lcsql & " and trim(ldfibs.fibsacct) in (" & tcclientname & ")"
                                lcsql = lcsql & " and Accountaddressdetail.Pangir in (" + tcpan + ") "
                            Else
                                ' LIKE is given the name without wildcards, so it matches exactly
                                ' unless the caller's text itself contains % or _.
                                lcsql = lcsql & " and trim(ldfibs.fibsacct) like ('" & tcsubclientname.Replace("'", "''") & "')"
                                lcsql = lcsql & " and Accountaddressdetail.Pangir = '" + tcpan1.Replace("'", "''") + "' "
                            End If
                        End If
                    End If
            End Select
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns queries for the debarred-import screen. Angle 1 gives the default firm from
    ''' TBLCCMPARAMETER if that firm exists remotely, angle 2 gives imported rows with display
    ''' headers, and angle 3 gives the export log.
    ''' </summary>
    Public Function getreligerimpdebarred(loclsconnect As clsconnection, tnAngleselection As Integer) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    ' The aggregate returns exactly one row, holding null when no parameter firm
                    ' matches a remote firm.
                    lcsql = "select  nvl(max(cdefaultfirm),null) "
                    lcsql = lcsql & "  from TBLCCMPARAMETER "
                    lcsql = lcsql & " inner join tblfirmcreation@cmldlink on TBLCCMPARAMETER.cdefaultfirm = "
                    lcsql = lcsql & "                                        tblfirmcreation.cuserfirmcode "
                Case 2
                    ' Each imported row carries a constant '100%' in the Percentage column, and
                    ' the quoted aliases supply display headers with spaces.
                    lcsql = lcsql & " select '100%' as ""Percentage"" , a.DATAID,a.clientname as ""Client Name"", "
                    lcsql = lcsql & " a.clientcode as ""Client Code"","
                    lcsql = lcsql & " a.branchcode as ""Branch Code"","
                    lcsql = lcsql & " a.firmnumber as ""Firm"","
                    lcsql = lcsql & " a.pannumber as ""Pan Number"","
                    lcsql = lcsql & " a.passportnumber as ""Passport Number"","
                    lcsql = lcsql & " a.address1 as ""Address1"","
                    lcsql = lcsql & " a.address2 as ""Address2"","
                    lcsql = lcsql & " a.address3 as ""Address3"","
                    lcsql = lcsql & " a.city as ""City"","
                    lcsql = lcsql & " a.state as ""State"","
                    lcsql = lcsql & " a.country as ""Country"","
                    lcsql = lcsql & " a.pin as ""Pin"","
                    lcsql = lcsql & " a.primaryemail as ""Primary Email"","
                    lcsql = lcsql & " a.secondaryemail as ""Secondary Email"","
                    lcsql = lcsql & " a.mobileno as ""Mobile No"","
                    lcsql = lcsql & " a.DOB as ""DOB"","
                    lcsql = lcsql & " a.stdisdcode as ""STD-ISD COde"","
                    lcsql = lcsql & " a.tel1 as ""Tel1"","
                    lcsql = lcsql & " a.tel2 as ""Tel2"","
                    lcsql = lcsql & " a.tel3 as ""Tel3"","
                    lcsql = lcsql & " a.fax as ""Fax"","
                    lcsql = lcsql & " a.activationdate as ""Action Date"","
                    lcsql = lcsql & " a.activationstatus as ""Activation Status"","
                    lcsql = lcsql & " a.MODIFIEDDT as ""Modified Date"" "
                    lcsql = lcsql & " from TBLTEMPCCMIMPDEBARRED a"
                Case 3
                    ' The export date is formatted as DD-MM-YYYY HH24:MI:SS text, so it keeps the
                    ' time of day.
                    lcsql = " select User_Name as ""User Name"",File_Name as ""File Name"",Dt_Consolited as ""Dt Consolited"",to_Char(Export_Date,'DD-MM-YYYY HH24:MI:SS') as ""Export Date"" from tblccmDbUDet "
            End Select
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Returns queries over import and delete logs. Angles 1, 2 and 9 list distinct client codes,
    ''' file names and users. Angle 3 gives the default firm, and angle 4 gives filtered log rows.
    ''' Angles 5 and 8 cover the latest transaction of a user and file today, angle 6 the temporary
    ''' bulk-import table, and angle 7 the delete log within a date range.
    ''' </summary>
    Public Function getreligerimport(loclsconnect As clsconnection, tnAngleselection As Integer, tcclientcode As String, tcuser As String, tcfromdt As String, tctodate As String, tcholder As String, tcindex As String, tcimportfile As String, tcstatus As String, tcuserid As String) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    ' GROUP BY acts as DISTINCT here, giving one row per client code.
                    lcsql = " select cclientcode as ""ClientCode"" from tblimportlog "

                    If Not String.IsNullOrEmpty(tcclientcode) Then
                        lcsql = lcsql & " where cclientcode = '" & tcclientcode.Replace("'", "''") & "' "
                    End If
                    lcsql = lcsql & " group by cclientcode "
                Case 2
                    lcsql = " select cfilename as ""FileName"" from tblimportlog "
                    ' The condition 1=1 lets each optional filter start with "and" regardless of
                    ' which ones are present.
                    lcsql = lcsql & " where 1=1 "
                    If tcclientcode <> "" Then
                        lcsql = lcsql & " and cclientcode = '" & tcclientcode.Replace("'", "''") & "' "
                    End If
                    If tcuser <> "" Then
                        lcsql = lcsql & " and cuser = '" & tcuser.Replace("'", "''") & "' "
                    End If
                    lcsql = lcsql & " group by cfilename "
                Case 3
                    ' Angle 3 is the same default-firm lookup as angle 1 of getreligerimpdebarred.
                    lcsql = "select  nvl(max(cdefaultfirm),null) "
                    lcsql = lcsql & "  from TBLCCMPARAMETER "
                    lcsql = lcsql & " inner join tblfirmcreation@cmldlink on TBLCCMPARAMETER.cdefaultfirm = "
                    lcsql = lcsql & "                                        tblfirmcreation.cuserfirmcode "
                Case 4
                    lcsql = "select ntransactionid as TransactionId, "
                    lcsql = lcsql & "       cclientcode as ClientCode, "
                    lcsql = lcsql & "       cpannumber as cpannumber, "
                    lcsql = lcsql & "       cfirmnumber as FirmNumber, "
                    lcsql = lcsql & "       nholder as Holder, "
                    lcsql = lcsql & "       cuser as UserName, "
                    lcsql = lcsql & "       trunc(ddate) as TranDate, "
                    ' Status 'S' is shown as Success, and every other value, null included, as
                    ' Rejected.
                    lcsql = lcsql & "       decode(cimportstatus,'S','Success','Rejected') as Status, "
                    lcsql = lcsql & "       cfilename as FileName, "
                    ' Both CASE branches must be the same type, so the success branch returns an
                    ' empty CLOB to match cinfo. For rejected rows, each '~' in cinfo becomes a
                    ' line feed.
                    lcsql = lcsql & "      case   "
                    lcsql = lcsql & "        when cimportstatus = 'S' then to_clob('')  "
                    lcsql = lcsql & "         else (select replace(cinfo,'~',chr(10)) from dual)   "
                    lcsql = lcsql & "      end  as Info ,       "
                    lcsql = lcsql & "       cowncode as cowncode, "
                    lcsql = lcsql & "       cterminalid as cterminalid "
                    lcsql = lcsql & "      from tblimportlog "
                    lcsql = lcsql & " where  1 = 1 "
                    ' The date range is added only when both dates are given. Each date is parsed
                    ' as dd/MM/yyyy and compared with the day-truncated log date, so both end days
                    ' are included.
                    If tcfromdt <> "" And tctodate <> "" Then
                        lcsql = lcsql & " and trunc(ddate) between to_date('" & tcfromdt.Replace("'", "''") & "','dd/MM/yyyy') and to_date('" & tctodate.Replace("'", "''") & "','dd/MM/yyyy') "
                    End If
                    If Not String.IsNullOrEmpty(tcclientcode) Then
                        lcsql = lcsql & " and  cclientcode = '" & tcclientcode.Replace("'", "''") & "' "
                    End If
                    ' The text "All Holder" means no holder filter. Any other text is compared
                    ' with nholder as a quoted literal.
                    If tcholder <> "All Holder" Then
                        lcsql = lcsql & " and  nholder = '" & tcholder.Replace("'", "''") & "'"
                    End If
                    If tcuser <> "" Then
                        lcsql = lcsql & " and  cuser = '" & tcuser.Replace("'", "''") & "' "
                    End If
                    If tcimportfile <> "" Then
                        lcsql = lcsql & " and  Cfilename = '" & tcimportfile.Replace("'", "''") & "' "
                    End If
                    ' tcindex is a String compared with 1 numerically. "1" skips the status
                    ' filter, any other number adds it, and text that cannot convert raises an
                    ' exception handled by the Catch.
                    If tcindex <> 1 Then
                        lcsql = lcsql & " and  cimportstatus = '" & tcstatus.Replace("'", "''") & "' "
                    End If
                ' Angle 5 counts informational log rows of the latest transaction that tcuserid
                ' logged today for the given file.
                Case 5
                    lcsql = " "
                    lcsql = lcsql & "Select count(cimportstatus) as cimportstatus from tblimportlog"
                    lcsql = lcsql & " where 1 = 1"
                    lcsql = lcsql & " and ntransactionid ="
                    lcsql = lcsql & " (select max(ntransactionid)"
                    lcsql = lcsql & " from tblimportlog"
                    lcsql = lcsql & " where cuser = '" & tcuserid.Replace("'", "''") & "' " & " and cfilename = '" & tcimportfile.Replace("'", "''") & "' and trunc(ddate) = to_date(trunc(sysdate), 'dd/MM/yyy'))"
                    lcsql = lcsql & " and cmessage_type = 'Informational'" & " and cuser = '" & tcuserid.Replace("'", "''") & "' and cfilename = '" & tcimportfile.Replace("'", "''") & "'"
                    ' In this angle tcuser selects the status: "R" counts rejected rows and any
                    ' other value counts successful ones.
                    If tcuser = "R" Then
                        lcsql = lcsql & " and cimportstatus='R' "
                    Else
                        lcsql = lcsql & " and cimportstatus='S' "
                    End If
                    lcsql = lcsql & " and trunc(ddate) = to_date(trunc(sysdate), 'dd/MM/yyy') order by ntransactionid, nholder"
                Case 6
                    lcsql = " "
                    ' The temporary import table's values are returned under display names Form
                    ' Code, Info, Difference and Status.
                    lcsql = lcsql & "Select cclientcode as ""Form Code"",cvalue1 as ""Info"",cvalue2 as""Difference"", cvalue3 as ""Status"" from tbltempbulkimport"
                Case 7
                    lcsql = "select a.cclientcode as ""Client Code"", a.cpannumber as ""PAN"",  a.cfirmnumber as ""Firm"",a.cbranchcode as ""Branch"","
                    lcsql = lcsql & " a.ddate as ""Date"", a.cuser as ""User"", a.dccmopendt as ""CCM Opening Dt"", a.dccmclosuredt as ""CCM Closure Dt"",a.cldintcode as ""LD Int code"", a.dldopendt as ""LD Opening Dt"","
                    lcsql = lcsql & " a.dldclosuredt as ""LD Closure Dt"", a.creformcode as ""Re-act form Code"""
                    lcsql = lcsql & " from tblccmdeletelog a WHERE 1=1"
                    If tcfromdt <> "" And tctodate <> "" Then
                        ' Both sides are reduced to whole days, so a log entry made late on the
                        ' to-date is still included.
                        lcsql = lcsql & " and to_date(to_char(a.ddate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & tcfromdt.Replace("'", "''") & "','dd/mm/yyyy') "
                        lcsql = lcsql & " and to_date(to_char(a.ddate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & tctodate.Replace("'", "''") & "','dd/mm/yyyy') "
                    End If
                Case 8
                    lcsql = "select ntransactionid as TransactionId, "
                    lcsql = lcsql & "       cclientcode as ClientCode, "
                    lcsql = lcsql & "       cpannumber as cpannumber, "
                    lcsql = lcsql & "       cfirmnumber as FirmNumber, "
                    lcsql = lcsql & "       nholder as Holder, "
                    lcsql = lcsql & "       cuser as UserName, "
                    lcsql = lcsql & "       trunc(ddate) as TranDate, "
                    lcsql = lcsql & "       decode(cimportstatus,'S','Success','Rejected') as Status, "
                    lcsql = lcsql & "       cfilename as FileName, "
                    lcsql = lcsql & "      case   "
                    lcsql = lcsql & "        when cimportstatus = 'S' then to_clob('')  "
                    lcsql = lcsql & "         else (select replace(cinfo,'~',chr(10)) from dual)   "
                    lcsql = lcsql & "      end  as Info ,       "
                    lcsql = lcsql & "       cowncode as cowncode, "
                    lcsql = lcsql & "       cterminalid as cterminalid "
                    lcsql = lcsql & "      from tblimportlog "
                    lcsql = lcsql & " where  1 = 1 "
                    ' Angle 8 returns the rows of that same latest transaction, with the angle 4
                    ' columns, in transaction and holder order.
                    lcsql = lcsql & "      and ntransactionid = "
                    lcsql = lcsql & "       (select max(ntransactionid) "
                    lcsql = lcsql & "          from tblimportlog where cuser = '" & tcuserid.Replace("'", "''") & "' and "
                    lcsql = lcsql & "                              cfilename = '" & tcimportfile.Replace("'", "''") & "' and "
                    lcsql = lcsql & "                              trunc(ddate) = to_date(trunc(sysdate), 'dd/MM/yyy')) "
                    lcsql = lcsql & "  and cmessage_type = 'Informational' "
                    lcsql = lcsql & "  and cuser = '" & tcuserid.Replace("'", "''") & "' "
                    lcsql = lcsql & "  and cfilename ='" & tcimportfile.Replace("'", "''") & "' "
                    lcsql = lcsql & "  and trunc(ddate) = to_date(trunc(sysdate), 'dd/MM/yyy') "
                    lcsql = lcsql & " order by ntransactionid,nholder "

                Case 9
                    ' GROUP BY yields one row per user, optionally limited to one client code.
                    lcsql = " select cuser as ""UserName"" from tblimportlog "
                    If tcclientcode <> "" Then
                        lcsql = lcsql & " where cclientcode = '" & tcclientcode.Replace("'", "''") & "' "
                    End If
                    lcsql = lcsql & " group by cuser "
            End Select
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns signature-import queries. Angle 1 maps a client code to its client number and
    ''' holders, angle 2 reads signature host settings from TBLCCMPARAMETER, and angle 3 lists
    ''' clients and holders due for signature work within an optional opening-date range.
    ''' </summary>
    Public Function getreligerSignimport(loclsconnect As clsconnection, tnAngleselection As Integer, tcclientcode As String, tcfromdt As String, tctodate As String, tcimport As String) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcsql = "select kra.ncommonclientnumber, "
                    ' For a merged account ('Y') the merge client code is reported and matched;
                    ' otherwise the ordinary client code is used.
                    lcsql = lcsql & "       decode(clmast.caccountmerged,'Y',clmast.cmergeclientcode,clmast.cclientcode) as cclientcode, "
                    ' lpad pads the holder number to two characters: 1 becomes '01'. A longer
                    ' value is cut to two characters, as lpad truncates to the given length.
                    lcsql = lcsql & "       lpad(kra.nholder, 2, '0') as ""Holder"" "
                    lcsql = lcsql & "  from tblccmkracldetails kra "
                    lcsql = lcsql & " inner join tblccmclmast clmast on kra.ncommonclientnumber = "
                    lcsql = lcsql & "                                clmast.ncommonclientnumber "
                    lcsql = lcsql & " where decode(clmast.caccountmerged,'Y',clmast.cmergeclientcode,clmast.cclientcode) = '" & tcclientcode & "' "
                Case 2
                    lcsql = " select CSIGNHOSTNAME      as ""SignHostname"", "
                    lcsql = lcsql & "         CSIGNLOGINUSER     as ""SignLoginUser"","
                    lcsql = lcsql & "         CSIGNLOGINPASSWORD as ""SignPassword"",  "
                    lcsql = lcsql & "         NSIGNPORTNUMBER    as ""SignPortNo""  "
                    lcsql = lcsql & "   from TBLCCMPARAMETER  "
                Case 3
                    ' StatusFlag starts at '-1' and Info empty for every row. Select is '1' only
                    ' for accounts opened today, compared by date without time.
                    lcsql = "select '-1' as ""StatusFlag"", "
                    lcsql = lcsql & "       '' as ""Info"", "
                    lcsql = lcsql & "       case trunc(tblccmclmast.daccountopendon) "
                    lcsql = lcsql & "         when trunc(sysdate) then "
                    lcsql = lcsql & "          '1' "
                    lcsql = lcsql & "         else "
                    lcsql = lcsql & "          '0' "
                    lcsql = lcsql & "       end ""Select"", "
                    lcsql = lcsql & "       tblccmclmast.NCOMMONCLIENTNUMBER as ""CommonClientNumber"", "
                    lcsql = lcsql & "       decode(tblccmclmast.caccountmerged,'Y',tblccmclmast.cmergeclientcode,tblccmclmast.cclientcode) as ""ClientCode"", "
                    lcsql = lcsql & "       trunc(tblccmclmast.daccountopendon) as ""AcOpeningDate"", "
                    lcsql = lcsql & "       tblldclsignature.pscannedimage as ""SignTemp"", "
                    lcsql = lcsql & "       lpad(tblccmkracldetails.nholder, 2, '0') as ""Holder"" "
                    lcsql = lcsql & "  from tblccmclmast "
                    lcsql = lcsql & "  left outer join tblldclsignature on tblccmclmast.NCOMMONCLIENTNUMBER = "
                    lcsql = lcsql & "                                      tblldclsignature.ncommonclientnumber "
                    ' The inner join to tblccmkracldetails gives one row per holder, while the
                    ' signature table is optional and leaves SignTemp null when missing.
                    lcsql = lcsql & " inner join tblccmkracldetails on tblccmclmast.NCOMMONCLIENTNUMBER = "
                    lcsql = lcsql & "                                  tblccmkracldetails.ncommonclientnumber "
                    lcsql = lcsql & " where 1 = 1 "
                    ' Clients qualify when active, or when their status is 'T' and the account is
                    ' flagged merged.
                    lcsql = lcsql & " and (tblccmclmast.Cclientstatus = 'A' or (tblccmclmast.Cclientstatus = 'T' AND UPPER(tblccmclmast.caccountmerged) = 'Y'))"

                    ' Outside import mode, only clients with at least one of the three
                    ' signature-scanned flags set to 'N' are listed.
                    If Not tcimport = "Y" Then
                        lcsql = lcsql & " and (tblccmclmast.CLDSIGNSCANNED = 'N' or tblccmclmast.CCDSLSIGNSCANNED = 'N' or tblccmclmast.CNSDLSIGNSCANNED = 'N') "
                    End If
                    ' The empty Then branch means the date range is added only when both dates are
                    ' given; with either missing, all opening dates qualify.
                    If tcfromdt = "" OrElse tctodate = "" Then
                    Else
                        lcsql = lcsql & " and  trunc(tblccmclmast.daccountopendon) between to_date('" & tcfromdt & "','dd/MM/yyyy') and to_date('" & tctodate & "','dd/MM/yyyy') "
                    End If
                    ' Rows are ordered by opening day, then by the same merged-or-ordinary client
                    ' code, then by holder.
                    lcsql = lcsql & "  order by trunc(tblccmclmast.daccountopendon),decode(tblccmclmast.caccountmerged,'Y',tblccmclmast.cmergeclientcode,tblccmclmast.cclientcode), tblccmkracldetails.nholder "

            End Select
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns nominee-related queries. tccommonno holds a client number in angles 1 and 6 to 8 and
    ''' a client code in angles 3 and 10. Angle 2 lists all clients, angle 4 a fixed status list,
    ''' angle 5 the birth-date check, angles 6 to 8 nominee 1, 2 or 3 with the matching guardian,
    ''' and angle 9 the proof codes.
    ''' </summary>
    Public Function getnomineedetail(loclsconnect As clsconnection, tnAngleselection As Integer, tccommonno As String, tcbirthdate As String) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Angle:" & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    ' Angle 1 returns the UCC category of each tblccmLDClDpBank row for the
                    ' client, one per firm row.
                    lcsql = lcsql & " Select CUCCCLIENTCATEGORY from tblccmLDClDpBank where tblccmLDClDpBank.ncommonclientnumber = " & tccommonno
                Case 2
                    lcsql = ""
                    ' Angle 2 lists every client, with no branch filter, using Oracle (+) outer
                    ' joins to the detail tables and an inner join to the account type.
                    lcsql = lcsql & " SELECT distinct  tblccmclmast.cclientcode as ""Client Code"",tblccmclmast.CCLIENTNAME AS ""Client Name"", tblccmclmast.NCOMMONCLIENTNUMBER AS ""ZENSATRO NUM"", "
                    ' Unlisted statuses, including R and null, are shown as 'TRANSMITTED'.
                    lcsql = lcsql & " DECODE(tblccmclmast.CCLIENTSTATUS, 'A', 'ACTIVE','V', 'VERIFIED', 'D', 'DUMMY', 'I','IN-ACTIVE','TRANSMITTED') "
                    lcsql = lcsql & " AS ""Client Status"", tblccmaccounttype.CACCOUNTDESC as ""A/c Description"" , "
                    lcsql = lcsql & " tblccmldcldetails.COWNCODE AS ""LD Client Code"", tblccmclmast.NACCOUNTTYPE as ""A/cType"" , "
                    lcsql = lcsql & " tblccmcdslcldetails.cclientboid AS ""CdslClientBoDpid"" , tblccmnsdlcldetails.cclientboid AS ""NsdlClientBoDpid"" "
                    lcsql = lcsql & " FROM tblccmclmast ,tblccmldcldetails,tblccmaccounttype ,tblccmcdslcldetails , tblccmnsdlcldetails"
                    lcsql = lcsql & " WHERE tblccmclmast.NCOMMONCLIENTNUMBER = tblccmldcldetails.NCOMMONCLIENTNUMBER (+) "
                    lcsql = lcsql & " and  tblccmclmast.NCOMMONCLIENTNUMBER = tblccmcdslcldetails.NCOMMONCLIENTNUMBER (+) "
                    lcsql = lcsql & " and  tblccmclmast.NCOMMONCLIENTNUMBER = tblccmnsdlcldetails.NCOMMONCLIENTNUMBER (+) "
                    lcsql = lcsql & " AND tblccmclmast.NACCOUNTTYPE=tblccmaccounttype.NACCOUNTTYPE "
                    lcsql = lcsql & " ORDER BY ""Client Code"""
                Case 3
                    lcsql = ""
                    lcsql = " select ncommonclientnumber,naccounttype from tblccmclmast  where cclientcode = '" & tccommonno & "' "
                Case 4
                    ' Angle 4 yields four fixed rows. Oracle treats '' as null, so the last row
                    ' has null code and description.
                    lcsql = " select 'S' as CSTATUSCODE , 'Setup' as CSTATUSDESC from dual union all "
                    lcsql = lcsql & " select 'M' as CSTATUSCODE , 'Modify' as CSTATUSDESC from dual union all "
                    lcsql = lcsql & " select 'D' as CSTATUSCODE , 'Delete' as CSTATUSDESC from dual union all "
                    lcsql = lcsql & " select '' as CSTATUSCODE , '' as CSTATUSDESC from dual  "
                Case 5
                    lcsql = ""
                    ' This is the same 216-month birth-date calculation as validatedob.
                    lcsql = lcsql & "Select to_char(sysdate,'dd/mm/yyyy') as ""SYSDATE"", Add_months((to_date('" & tcbirthdate & "' , 'dd/mm/yyyy')),216) as ""DOB"" from dual "
                Case 6
                    lcsql = ""
                    ' Angle 6 returns nominee 1 with the guardian whose number equals the nominee
                    ' number.
                    lcsql = lcsql & " select tblldclnominee.cnameofnominee,tblldclnominee.crelationship, tblldclnominee.cpannumber as nomineepan ,tblldclnominee.ddateofbirth as nomineedob,  "
                    lcsql = lcsql & " tblldclnominee.cprefix as nomineeprefix,tblldclnominee.caddress1 as nomineeadd1,tblldclnominee.caddress2 as nomineeadd2, tblldclnominee.nminorflag as cminor , "
                    lcsql = lcsql & " tblldclnominee.caddress3 as nomineeadd3,tblldclnominee.ccity as nomineecity,tblldclnominee.npincode as nomineepin, "
                    lcsql = lcsql & " tblldclnominee.ccountry as nomineecountry,tblldclnominee.ctelephone1 as nomineetelephone1, tblldclnominee.cmobile  as nomineemobile, "
                    lcsql = lcsql & " tblldclnominee.ctelephone2  as nomineetelephone2,tblldclnominee.ctelephone3  as nomineetelephone3, tblldclnominee.cfaxnumber  as nomineefax, "
                    lcsql = lcsql & " tblldclnominee.cpager  as nomineepager,tblldclnominee.cstate  as nomineestate,tblldclnominee.nminorflag as nnomineeminorflag, tblldclnominee.nadharuidnumber as nomineeuid , "
                    lcsql = lcsql & " tblldclnominee.cnomineenemailid as nomineeemail,tblldclnominee.cnomineesharepercentage as nomineeshare,tblldclnominee.cnomineevid as nomineevid,tblldclnominee.crelid as LDNOMRELID ,tblldclnominee.cidnomproof as nomproOf,"
                    lcsql = lcsql & " tblldclguardian.cnameofguardian,tblldclguardian.cpannumber as guardianpan,tblldclguardian.ddateofbirth as guardiandob, tblldclguardian.nadharuidnumber  as guardianuid , "
                    lcsql = lcsql & " tblldclguardian.cprefix  as guardianprefix,tblldclguardian.caddress1 as guardianadd1,tblldclguardian.caddress2 as guardianadd2, "
                    lcsql = lcsql & " tblldclguardian.caddress3 as guardianadd3,tblldclguardian.ccity as guardiancity,tblldclguardian.npincode as guardianpin, "
                    lcsql = lcsql & " tblldclguardian.ccountry  as guardiancountry,tblldclguardian.ctelephone1 as guardiantel1,tblldclguardian.ctelephone2  as guardiantel2, "
                    lcsql = lcsql & " tblldclguardian.ctelephone3  as guardiantel3,tblldclguardian.cfaxnumber as guardianfax,tblldclguardian.cmobile  as guardianmobile, "
                    lcsql = lcsql & " tblldclguardian.cpager as guardianpager,tblldclguardian.cstate  as guardianstate,tblldclguardian.CGUARSHAREPERCENTAGE as Guardsharepercentage ,  "
                    lcsql = lcsql & " tblldclguardian.cguaremailid as guaremailid,tblldclguardian.cguardianvid  as guardianvid   ,tblldclnominee.crelid as ldguardrelid,tblldclguardian.crelid as guardianrelid "
                    lcsql = lcsql & "    from tblccmldcldetails "
                    lcsql = lcsql & "   left outer join tblldclnominee "
                    lcsql = lcsql & "      on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldclnominee.ncommonclientnumber "
                    lcsql = lcsql & "   left outer join tblldclguardian "
                    lcsql = lcsql & "      on tblccmldcldetails.ncommonclientnumber = "
                    ' The guardian is matched to the nominee by number, so guardian 1 pairs with
                    ' nominee 1.
                    lcsql = lcsql & "         tblldclguardian.ncommonclientnumber and tblldclnominee.nnomineeno= tblldclguardian.nguardianno "
                    lcsql = lcsql & "   where tblccmldcldetails.ncommonclientnumber = " & tccommonno
                    ' This WHERE tests the left-joined nominee table, so a client without nominee
                    ' 1 returns no row.
                    lcsql = lcsql & "  and TBLLDCLNOMINEE.NNOMINEENO = 1  "
                Case 7
                    lcsql = ""
                    lcsql = lcsql & " select tblldclnominee.cnameofnominee,tblldclnominee.crelationship, tblldclnominee.cpannumber as nomineepan ,tblldclnominee.ddateofbirth as nomineedob,  "
                    lcsql = lcsql & " tblldclnominee.cprefix as nomineeprefix,tblldclnominee.caddress1 as nomineeadd1,tblldclnominee.caddress2 as nomineeadd2, tblldclnominee.nminorflag as cminor , "
                    lcsql = lcsql & " tblldclnominee.caddress3 as nomineeadd3,tblldclnominee.ccity as nomineecity,tblldclnominee.npincode as nomineepin, tblldclnominee.cidnomproof as nomproof, "
                    lcsql = lcsql & " tblldclnominee.ccountry as nomineecountry,tblldclnominee.ctelephone1 as nomineetelephone1, tblldclnominee.cmobile  as NOMINEEMOBILE, "
                    lcsql = lcsql & " tblldclnominee.ctelephone2  as nomineetelephone2,tblldclnominee.ctelephone3  as nomineetelephone3, tblldclnominee.cfaxnumber  as nomineefax, "
                    lcsql = lcsql & " tblldclnominee.cpager  as nomineepager,tblldclnominee.cstate  as nomineestate,tblldclnominee.nminorflag as nnomineeminorflag, tblldclnominee.nadharuidnumber as nomineeuid , "
                    lcsql = lcsql & " tblldclnominee.cnomineenemailid as nomineeemail,tblldclnominee.cnomineesharepercentage as nomineeshare,tblldclnominee.cnomineevid as nomineevid,tblldclnominee.crelid as LDNOMRELID ,"
                    lcsql = lcsql & " tblldclguardian.cnameofguardian,tblldclguardian.cpannumber as guardianpan,tblldclguardian.ddateofbirth as guardiandob, tblldclguardian.nadharuidnumber  as guardianuid , "
                    lcsql = lcsql & " tblldclguardian.cprefix  as guardianprefix,tblldclguardian.caddress1 as guardianadd1,tblldclguardian.caddress2 as guardianadd2, "
                    lcsql = lcsql & " tblldclguardian.caddress3 as guardianadd3,tblldclguardian.ccity as guardiancity,tblldclguardian.npincode as guardianpin, "
                    lcsql = lcsql & " tblldclguardian.ccountry  as guardiancountry,tblldclguardian.ctelephone1 as guardiantel1,tblldclguardian.ctelephone2  as guardiantel2, "
                    lcsql = lcsql & " tblldclguardian.ctelephone3  as guardiantel3,tblldclguardian.cfaxnumber as guardianfax,tblldclguardian.cmobile  as guardianmobile, "
                    lcsql = lcsql & " tblldclguardian.cpager as guardianpager,tblldclguardian.cstate  as guardianstate,tblldclguardian.CGUARSHAREPERCENTAGE as Guardsharepercentage ,  "
                    lcsql = lcsql & " tblldclguardian.cguaremailid as guaremailid,tblldclguardian.cguardianvid  as guardianvid   ,tblldclnominee.crelid as ldguardrelid,tblldclguardian.crelid as guardianrelid "
                    lcsql = lcsql & "    from tblccmldcldetails "
                    lcsql = lcsql & "   left outer join tblldclnominee "
                    lcsql = lcsql & "      on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldclnominee.ncommonclientnumber "
                    lcsql = lcsql & "   left outer join tblldclguardian "
                    lcsql = lcsql & "      on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldclguardian.ncommonclientnumber and tblldclnominee.nnomineeno= tblldclguardian.nguardianno "
                    lcsql = lcsql & "   where tblccmldcldetails.ncommonclientnumber = " & tccommonno
                    ' Angle 7 is the same query for nominee 2; a client without that nominee
                    ' returns no row.
                    lcsql = lcsql & "  and TBLLDCLNOMINEE.NNOMINEENO = 2 "
                Case 8
                    lcsql = ""
                    lcsql = lcsql & " select tblldclnominee.cnameofnominee,tblldclnominee.crelationship, tblldclnominee.cpannumber as nomineepan ,tblldclnominee.ddateofbirth as nomineedob,  "
                    lcsql = lcsql & " tblldclnominee.cprefix as nomineeprefix,tblldclnominee.caddress1 as nomineeadd1,tblldclnominee.caddress2 as nomineeadd2, tblldclnominee.nminorflag as cminor , "
                    lcsql = lcsql & " tblldclnominee.caddress3 as nomineeadd3,tblldclnominee.ccity as nomineecity,tblldclnominee.npincode as nomineepin,tblldclnominee.cidnomproof as nomproof , "
                    lcsql = lcsql & " tblldclnominee.ccountry as nomineecountry,tblldclnominee.ctelephone1 as nomineetelephone1, tblldclnominee.cmobile  as nomineemobile, "
                    lcsql = lcsql & " tblldclnominee.ctelephone2  as nomineetelephone2,tblldclnominee.ctelephone3  as nomineetelephone3, tblldclnominee.cfaxnumber  as nomineefax, "
                    lcsql = lcsql & " tblldclnominee.cpager  as nomineepager,tblldclnominee.cstate  as nomineestate,tblldclnominee.nminorflag as nnomineeminorflag, tblldclnominee.nadharuidnumber as nomineeuid , "
                    lcsql = lcsql & " tblldclnominee.cnomineenemailid as nomineeemail,tblldclnominee.cnomineesharepercentage as nomineeshare,tblldclnominee.cnomineevid as nomineevid,tblldclnominee.crelid as LDNOMRELID ,"
                    lcsql = lcsql & " tblldclguardian.cnameofguardian,tblldclguardian.cpannumber as guardianpan,tblldclguardian.ddateofbirth as guardiandob, tblldclguardian.nadharuidnumber  as guardianuid , "
                    lcsql = lcsql & " tblldclguardian.cprefix  as guardianprefix,tblldclguardian.caddress1 as guardianadd1,tblldclguardian.caddress2 as guardianadd2, "
                    lcsql = lcsql & " tblldclguardian.caddress3 as guardianadd3,tblldclguardian.ccity as guardiancity,tblldclguardian.npincode as guardianpin, "
                    lcsql = lcsql & " tblldclguardian.ccountry  as guardiancountry,tblldclguardian.ctelephone1 as guardiantel1,tblldclguardian.ctelephone2  as guardiantel2, "
                    lcsql = lcsql & " tblldclguardian.ctelephone3  as guardiantel3,tblldclguardian.cfaxnumber as guardianfax,tblldclguardian.cmobile  as guardianmobile, "
                    lcsql = lcsql & " tblldclguardian.cpager as guardianpager,tblldclguardian.cstate  as guardianstate,tblldclguardian.CGUARSHAREPERCENTAGE as Guardsharepercentage ,  "
                    lcsql = lcsql & " tblldclguardian.cguaremailid as guaremailid,tblldclguardian.cguardianvid  as guardianvid ,tblldclnominee.crelid as ldguardrelid,tblldclguardian.crelid as guardianrelid "
                    lcsql = lcsql & "    from tblccmldcldetails "
                    lcsql = lcsql & "   left outer join tblldclnominee "
                    lcsql = lcsql & "      on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldclnominee.ncommonclientnumber "
                    lcsql = lcsql & "   left outer join tblldclguardian "
                    lcsql = lcsql & "      on tblccmldcldetails.ncommonclientnumber = "
                    lcsql = lcsql & "         tblldclguardian.ncommonclientnumber and tblldclnominee.nnomineeno= tblldclguardian.nguardianno "
                    lcsql = lcsql & "   where tblccmldcldetails.ncommonclientnumber = " & tccommonno
                    ' Angle 8 is the same query for nominee 3.
                    lcsql = lcsql & "  and TBLLDCLNOMINEE.NNOMINEENO = 3  "
                Case 9
                    ' Angle 9 lists every nominee proof code and description, unfiltered.
                    lcsql = lcsql & "select CNOMINEECODE ,CNOMINEEDESC from TBLCCMLDNOMINEEPROOF"

                Case 10
                    ' Angle 10 maps a client code to its client number, with the code inserted
                    ' unescaped and untrimmed.
                    lcsql = "Select tblccmclmast.ncommonclientnumber from tblccmclmast where cclientcode='" & tccommonno & "'"

            End Select
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function


End Class

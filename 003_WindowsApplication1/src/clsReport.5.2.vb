' Builds Oracle SQL for two client reports, runs it through LD_DataTable and returns the resulting
' table. One report lists franking send or receive rows; the other lists document movements with
' their courier. Each function turns the client selection into an extra WHERE fragment, splits the
' caller's report condition on "|", and appends the fragment to both parts. The first UNION part,
' covering account types 1, 3, 5 and 7, takes segment 0; the second, covering 2, 4 and 6, takes
' segment 1. Each function then reports an empty result, can swap in a one-row blank table for
' screen output, sets p_bRecordfound and returns lodata. Option Compare Text makes every string =
' test here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class clsReport

    ''' <summary>
    ''' Chooses the date column from p_cFrankingflag: "S" uses DSENDDATE with status 'Franking
    ''' Send', and any other value uses DRECEIVEDDATE. The date range and the client and report
    ''' conditions are added only when p_CheckState equals "N". With the default of Nothing that
    ''' test is false, so every non-deleted franking row of the matching account types comes back.
    ''' Most parameters shape nothing here beyond the query and output choice.
    ''' </summary>
    Public Function ComRptUti13(p_cdpid As String, p_nMenuindex As Integer, p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String,
                           p_cFrankingflag As String, p_nEntireClient As Integer, p_cClientSelection As String, p_cClientFrom As String, p_cClientTo As String,
                           p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, p_cLocalOutput As String, p_cServeroutput As String,
                           p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String, Optional p_CheckState As String = Nothing _
                           ) As DataTable
        ' lccond receives the caller's two report condition segments; lccond1 collects the client
        ' filter that is appended to both of them.
        Dim lcSql, lccond() As String
        Dim lccond1 As String
        Dim lbRecordfound As Boolean
        lcSql = "" : lccond1 = ""
        lbRecordfound = False
        ' Only a zero p_nEntireClient narrows the clients; any other value leaves lccond1 empty,
        ' so only the caller's own conditions apply.
        If p_nEntireClient = 0 Then
            If p_cClientSelection = "Alphabet" Then
                ' Both bounds must be non-blank, or no range is added. Because And does not
                ' short-circuit, both strings are trimmed, so neither may be Nothing. From "A" and
                ' to "C" gives " and ( tblclmast.cclientname >= 'A' and tblclmast.cclientname <=
                ' 'C' ) ".
                If Not p_cClientFrom.Trim = "" And Not p_cClientTo.Trim = "" Then
                    ' Doubling single quotes keeps a name such as O'Neil inside its SQL literal as
                    ' 'O''Neil'.
                    lccond1 = lccond1 + " and ( tblclmast.cclientname  >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                    lccond1 = lccond1 + "  tblclmast.cclientname <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                End If
            ElseIf p_cClientSelection = "Code" Then
                If Not p_cClientFrom.Trim = "" And Not p_cClientTo.Trim = "" Then
                    lccond1 = lccond1 + " and ( tblclmast.cclientcode >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                    lccond1 = lccond1 + "  tblclmast.cclientcode <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                End If
            ElseIf p_cClientSelection = "Uds" Then
                If Not (p_cUdsstr.Trim = "") Then
                    ' A blank p_cUdscond or "and" (any case, given Option Compare Text) yields
                    ' "cclientcode In". Any other value, such as "or", yields "cclientcode not
                    ' In".
                    lccond1 = lccond1 & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                    ' p_cUdsstr is appended unchanged after In, so it must already be a full SQL
                    ' list such as ('C1','C2'); nothing here quotes or escapes it.
                    lccond1 = lccond1 + " In " + p_cUdsstr.Trim
                End If
            End If
        End If
        ' Split must yield at least two segments, or lccond(1) throws IndexOutOfRangeException;
        ' "x|y" gives lccond(0)="x" and lccond(1)="y", each then followed by the client filter.
        lccond = p_cReportcond.Split("|")
        lccond(0) = lccond(0) + lccond1
        lccond(1) = lccond(1) + lccond1
        ' The sent and received queries share the same shape and differ only in the date column,
        ' the status literal and small join details.
        If p_cFrankingflag = "S" Then
            lcSql = " select to_char(tblclmast.DACCOUNTOPENDON, 'dd/mm/yyyy') as ""Inwarddt"",tblclmast.cclientcode as ""FormNo"","
            ' Oracle translate maps "-" to a space and drops the other listed characters, because
            ' the replacement string is only one character long; "A-B,C!" becomes "A BC".
            lcSql = lcSql + " translate(tblclmast.CCLIENTNAME,'-%~!,""',' ') as ""clientName"",tblClDetails.cEmailAddress as ""Email"","
            ' Only types 1, 3, 5 and 7 reach this part, so its decode falls through to the bank
            ' branch code.
            lcSql = lcSql + " decode(tblclmast.naccounttype,2,tblcdslcldetails.cBranchCode,4,tblnsdlcldetails.cbranchcode ,tblldcldpbank.cBranchCode) as ""Branch"",'Franking Send' as ""Status""  ,"
            lcSql = lcSql + " to_char(tblfranking.DSENDDATE, 'dd/mm/yyyy') as ""Statusdate"",tblClDetails.cPANNumber as ""Panno"","
            lcSql = lcSql + " tblutispecific.cagentcode as ""Empcode"",tblutispecific.CEMPLOYEECODE as ""Smcode"","
            lcSql = lcSql + " tblcdslclstholder.cshitpannumber as ""Shitpannumber"",tblcdslclstholder.cthitpannumber as ""Thitpannumber"""
            lcSql = lcSql + " From tblfranking, tblclmast, tblClDetails,tblldcldetails, tblutispecific, tblLDClDpBank,tblcdslclstholder,tblcdslcldetails,tblnsdlcldetails,tblldclchqprdet "
            ' Joins marked (+) are Oracle outer joins that keep the client when the detail row is
            ' absent. The plain joins to tblldclchqprdet, tblLDClDpBank and tblfranking drop
            ' clients without such rows.
            lcSql = lcSql + " where tblclmast.ncommonclientnumber = tblutispecific.ncommonclientnumber(+) "
            lcSql = lcSql + " and tblclmast.ncommonclientnumber = tblClDetails.ncommonclientnumber(+) "
            lcSql = lcSql + " and tblclmast.ncommonclientnumber = tblldClDetails.ncommonclientnumber(+) "
            lcSql = lcSql + " and tblclmast.naccounttype in (1,3,5,7) "
            lcSql = lcSql + " and tblclmast.ncommonclientnumber = tblldclchqprdet.ncommonclientnumber  "
            lcSql = lcSql + " and tblclmast.ncommonclientnumber = tblLDClDpBank.ncommonclientnumber  "
            lcSql = lcSql + " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)"
            ' Matching cfirmnumber ties the details and bank rows to the same firm as the cheque
            ' row, so a client with several firms is not multiplied across them.
            lcSql = lcSql + " and tblldcldetails.cfirmnumber=tblldclchqprdet.cfirmnumber "
            lcSql = lcSql + " and tblldcldpbank.cfirmnumber=tblldclchqprdet.cfirmnumber "
            lcSql = lcSql + " and tblclmast.ncommonclientnumber =tblcdslcldetails.ncommonclientnumber(+)"
            lcSql = lcSql + " and tblclmast.ncommonclientnumber =tblnsdlcldetails.ncommonclientnumber(+)"
            lcSql = lcSql + " and tblclmast.ncommonclientnumber = tblcdslclstholder.ncommonclientnumber(+) "
            lcSql = lcSql + " and tblclmast.ncommonclientnumber = tblfranking.ncommonclientnumber  "
            ' String comparison treats Nothing as empty, so the default p_CheckState never matches
            ' "N" and this block is skipped.
            If p_CheckState = "N" Then
                ' The to_char/to_date round trip strips the time part, so a row sent at 18:30 on
                ' the to-date still falls inside a range such as 01/04/2023 to 30/04/2023. Both
                ' inputs must be in dd/mm/yyyy, or Oracle raises a conversion error.
                lcSql = lcSql + " and ( to_date(to_char(DSENDDATE,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') and  to_date(to_char(DSENDDATE,'dd/mm/yyyy'),'dd/mm/yyyy')<= " + "to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) " & lccond(0)
            End If
            ' Clients whose cclientstatus is 'D' are left out of both halves of the union.
            lcSql = lcSql + " and tblclmast.cclientstatus<>'D' "
            ' UNION removes rows that are identical in every column, and the result takes its
            ' column names from the first select.
            lcSql = lcSql + " union select to_char(tblclmast.DACCOUNTOPENDON, 'dd/mm/yyyy') as ""Inwarddt"",tblclmast.cclientcode as ""FormNo"","
            lcSql = lcSql + " translate(tblclmast.CCLIENTNAME,'-%~!,""',' ') as ""Clientname"",tblClDetails.cEmailAddress as ""Email"","
            ' In this part, types 2 and 4 take the depository branch code, and type 6 gets a
            ' single space.
            lcSql = lcSql + " decode(tblclmast.naccounttype,2,tblcdslcldetails.cBranchCode,4,tblnsdlcldetails.cbranchcode,' ') as ""Branch"",'Franking Send' as ""Status"","
            lcSql = lcSql + " to_char(tblfranking.DSENDDATE, 'dd/mm/yyyy') as ""Statusdate"",tblClDetails.cPANNumber as ""Panno"","
            lcSql = lcSql + " tblutispecific.cagentcode as ""Empcode"",tblutispecific.CEMPLOYEECODE as ""Smcode"","
            lcSql = lcSql + " tblcdslclstholder.cshitpannumber as ""Shitpannumber"",tblcdslclstholder.cthitpannumber as ""Thitpannumber"""
            lcSql = lcSql + " From tblfranking, tblclmast, tblClDetails, tblutispecific, tblcdslclstholder,tblcdslcldetails,tblnsdlcldetails "
            lcSql = lcSql + " where tblclmast.ncommonclientnumber = tblutispecific.ncommonclientnumber(+) "
            lcSql = lcSql + " and tblclmast.naccounttype in (2,4,6) "
            lcSql = lcSql + " and tblclmast.ncommonclientnumber = tblClDetails.ncommonclientnumber(+) "
            lcSql = lcSql + " and tblclmast.ncommonclientnumber =tblcdslcldetails.ncommonclientnumber(+)"
            lcSql = lcSql + " and tblclmast.ncommonclientnumber =tblnsdlcldetails.ncommonclientnumber(+)"
            lcSql = lcSql + " and tblclmast.ncommonclientnumber = tblcdslclstholder.ncommonclientnumber(+) "
            lcSql = lcSql + " and tblclmast.ncommonclientnumber = tblfranking.ncommonclientnumber  "
            If p_CheckState = "N" Then
                lcSql = lcSql + " and ( to_date(to_char(DSENDDATE,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') and  to_date(to_char(DSENDDATE,'dd/mm/yyyy'),'dd/mm/yyyy')<= " + "to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) " & lccond(1)
            End If
            lcSql = lcSql + " and tblclmast.cclientstatus<>'D' "
        Else
            ' The received variant uses DRECEIVEDDATE for both the Statusdate column and the range
            ' filter.
            lcSql = " select to_char(tblclmast.DACCOUNTOPENDON, 'dd/mm/yyyy') as ""Inwarddt"",tblclmast.cclientcode as ""FormNo"","
            lcSql = lcSql + " translate(tblclmast.CCLIENTNAME,'-%~!,""',' ') as ""Clientname"",tblClDetails.cEmailAddress as ""Email"","
            lcSql = lcSql + " decode(tblclmast.naccounttype,2,tblcdslcldetails.cBranchCode,4,tblnsdlcldetails.cbranchcode,tblldcldpbank.cBranchCode) as ""Branch"",'Franking Recived' as ""Status"","
            lcSql = lcSql + " to_char(tblfranking.DRECEIVEDDATE, 'dd/mm/yyyy') as ""Statusdate"",tblClDetails.cPANNumber as ""Panno"","
            lcSql = lcSql + " tblutispecific.cagentcode as ""Empcode"",tblutispecific.CEMPLOYEECODE as ""Smcode"","
            lcSql = lcSql + " tblcdslclstholder.cshitpannumber as ""Shitpannumber"",tblcdslclstholder.cthitpannumber as ""Thitpannumber"""
            lcSql = lcSql + " From tblfranking, tblclmast, tblClDetails,tblldcldetails, tblutispecific, tblLDClDpBank,tblcdslclstholder,tblcdslcldetails,tblnsdlcldetails,tblldclchqprdet "
            lcSql = lcSql + " where tblclmast.ncommonclientnumber = tblutispecific.ncommonclientnumber(+) "
            lcSql = lcSql + " and tblclmast.ncommonclientnumber = tblClDetails.ncommonclientnumber(+) "
            lcSql = lcSql + " and tblclmast.ncommonclientnumber = tblldClDetails.ncommonclientnumber(+) "
            lcSql = lcSql + " and tblclmast.naccounttype in (1,3,5,7) "
            lcSql = lcSql + " and tblclmast.ncommonclientnumber = tblldclchqprdet.ncommonclientnumber  "
            lcSql = lcSql + " and tblclmast.ncommonclientnumber = tblLDClDpBank.ncommonclientnumber "
            ' Unlike the sent query, only the bank row is firm-matched to the cheque row here;
            ' tblldcldetails is tied to the client alone.
            lcSql = lcSql + " and tblldcldpbank.cfirmnumber=tblldclchqprdet.cfirmnumber "
            lcSql = lcSql + " and tblclmast.ncommonclientnumber =tblcdslcldetails.ncommonclientnumber(+)"
            lcSql = lcSql + " and tblclmast.ncommonclientnumber =tblnsdlcldetails.ncommonclientnumber(+)"
            lcSql = lcSql + " and tblclmast.ncommonclientnumber = tblcdslclstholder.ncommonclientnumber(+) "
            lcSql = lcSql + " and tblclmast.ncommonclientnumber = tblfranking.ncommonclientnumber  "
            If p_CheckState = "N" Then
                lcSql = lcSql + " and ( to_date(to_char(DRECEIVEDDATE  ,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') and  to_date(to_char(DRECEIVEDDATE ,'dd/mm/yyyy'),'dd/mm/yyyy')<= " + "to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) " & lccond(0)
            End If
            lcSql = lcSql + " and tblclmast.cclientstatus<>'D' "
            lcSql = lcSql + " union select to_char(tblclmast.DACCOUNTOPENDON, 'dd/mm/yyyy') as ""Inwarddt"",tblclmast.cclientcode as ""FormNo"","
            lcSql = lcSql + " translate(tblclmast.CCLIENTNAME,'-%~!,""',' ') as ""Clientname"",tblClDetails.cEmailAddress as ""Email"","
            lcSql = lcSql + " decode(tblclmast.naccounttype,2,tblcdslcldetails.cBranchCode,4,tblnsdlcldetails.cbranchcode,' ') as ""Branch"",'Franking Recived' as ""Status""  ,"
            lcSql = lcSql + " to_char(tblfranking.DRECEIVEDDATE, 'dd/mm/yyyy') as ""Statusdate"",tblClDetails.cPANNumber as ""Panno"","
            lcSql = lcSql + " tblutispecific.cagentcode as ""Empcode"",tblutispecific.CEMPLOYEECODE as ""Smcode"","
            lcSql = lcSql + " tblcdslclstholder.cshitpannumber as ""Shitpannumber"",tblcdslclstholder.cthitpannumber as ""Thitpannumber"" "
            lcSql = lcSql + " From tblfranking, tblclmast, tblClDetails, tblutispecific, tblcdslclstholder,tblcdslcldetails,tblnsdlcldetails "
            lcSql = lcSql + " where tblclmast.ncommonclientnumber = tblutispecific.ncommonclientnumber(+) "
            lcSql = lcSql + " and tblclmast.ncommonclientnumber = tblClDetails.ncommonclientnumber(+) "
            lcSql = lcSql + " and tblclmast.naccounttype in (2,4,6) "
            lcSql = lcSql + " and tblclmast.ncommonclientnumber =tblcdslcldetails.ncommonclientnumber(+)"
            lcSql = lcSql + " and tblclmast.ncommonclientnumber =tblnsdlcldetails.ncommonclientnumber(+)"
            lcSql = lcSql + " and tblclmast.ncommonclientnumber = tblcdslclstholder.ncommonclientnumber(+) "
            lcSql = lcSql + " and tblclmast.ncommonclientnumber = tblfranking.ncommonclientnumber  "
            ' As in the sent branch, segment 1 and the client filter reach the second part only
            ' when p_CheckState is "N".
            If p_CheckState = "N" Then
                lcSql = lcSql + " and ( to_date(to_char(DRECEIVEDDATE  ,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') and  to_date(to_char(DRECEIVEDDATE ,'dd/mm/yyyy'),'dd/mm/yyyy')<= " + "to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) " & lccond(1)
            End If
            lcSql = lcSql + " and tblclmast.cclientstatus<>'D' "
        End If

        lodata = New DataTable
        ' The LD_DataTable result replaces the freshly created table, and any error text goes to
        ' lcErrormsg. The checks below treat Nothing and zero rows alike.
        lodata = LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
        lbRecordfound = True
        ' Both a missing table and an empty one show the same message and mark the report as
        ' having no records.
        If lodata Is Nothing Then
            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            lbRecordfound = False
        ElseIf lodata.Rows.Count <= 0 Then
            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            lbRecordfound = False
        End If
        ' For "Screen" output, a one-row table of blank columns is loaded from dual so the display
        ' still has a row to bind. Any other output option returns the Nothing or empty table as
        ' it came back.
        If lbRecordfound = False Then
            If p_cOutputoption = "Screen" Then
                lcSql = " select ' ' as cInwarddt,' ' as cFormNo,"
                lcSql = lcSql + "  ' '  as cClientname, ' '  as cEmail,"
                lcSql = lcSql + "  ' '  as cBranch, ' '  as cStatus  ,"
                lcSql = lcSql + "  ' '  as cStatusdate, ' '  as cPanno,"
                lcSql = lcSql + "  ' '  as cEmpcode, ' '  as cSmcode,"
                lcSql = lcSql + "  ' '  as cShitpannumber, ' '  as cThitpannumber from dual"
                lodata = New DataTable
                lodata = LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            End If
        End If
        ' p_bRecordfound stays False even when the blank placeholder is returned, so callers can
        ' tell real data from the filler row.
        p_bRecordfound = lbRecordfound
        Return lodata
    End Function

    ''' <summary>
    ''' Lists document movements joined to their courier names. Unlike ComRptUti13, it always
    ''' filters on drecgivdate within the given dd/mm/yyyy range and always applies the report and
    ''' client conditions.
    ''' </summary>
    Public Function ComRpttracker(p_cdpid As String, p_nMenuindex As Integer, p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String,
                           p_nEntireClient As Integer, p_cClientSelection As String, p_cClientFrom As String, p_cClientTo As String,
                           p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, p_cLocalOutput As String, p_cServeroutput As String,
                           p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String) As DataTable
        Dim lcSql, lccond() As String
        Dim lccond1 As String
        Dim lbRecordfound As Boolean
        lcSql = "" : lccond1 = ""
        lbRecordfound = False
        If p_nEntireClient = 0 Then
            If p_cClientSelection = "Alphabet" Then
                If Not p_cClientFrom.Trim = "" And Not p_cClientTo.Trim = "" Then
                    lccond1 = lccond1 + " and ( tblclmast.cclientname  >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                    lccond1 = lccond1 + "  tblclmast.cclientname <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                End If
            ElseIf p_cClientSelection = "Code" Then
                If Not p_cClientFrom.Trim = "" And Not p_cClientTo.Trim = "" Then
                    lccond1 = lccond1 + " and ( tblclmast.cclientcode >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                    lccond1 = lccond1 + "  tblclmast.cclientcode <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                End If
            ElseIf p_cClientSelection = "Uds" Then
                If Not (p_cUdsstr.Trim = "") Then
                    lccond1 = lccond1 & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                    lccond1 = lccond1 + " In " + p_cUdsstr.Trim
                End If
            End If
        End If
        ' The same "|" split applies: fewer than two segments makes lccond(1) throw, and the
        ' client filter is appended to each segment.
        lccond = p_cReportcond.Split("|")
        lccond(0) = lccond(0) + lccond1
        lccond(1) = lccond(1) + lccond1
        lcSql = ""
        lcSql = lcSql + " Select tblclmast.cclientcode as ""ClientCode"","
        lcSql = lcSql + " tblclmast.cclientname as ""ClientName"","
        ' These dates come back as two-digit-year text, while the filter inputs must be four-digit
        ' dd/mm/yyyy.
        lcSql = lcSql + " to_char(tblinoutdocs.ddocumentdate, 'dd/mm/yy') as ""DocDate"","
        lcSql = lcSql + " to_char(tblinoutdocs.drecgivdate, 'dd/mm/yy') as ""DrecgivDate"","
        lcSql = lcSql + " tblinoutdocs.cbranchcode as ""Branch"","
        lcSql = lcSql + " tblinoutdocs.cRemarks as ""Remarks"","
        lcSql = lcSql + " tblcourier.ccouriername as ""CourierName"","
        lcSql = lcSql + " tblinoutdocs.cReference as ""RefNo"","
        lcSql = lcSql + " tblinoutdocs.nnumberofdocs as ""Quantity"""
        lcSql = lcSql + " from tblinoutdocs ,tblcourier,tblclmast,tblldcldetails"
        lcSql = lcSql + " Where tblcourier.ccouriercode=tblinoutdocs.ccouriercode"
        lcSql = lcSql + " and tblclmast.naccounttype in (1,3,5,7)"
        lcSql = lcSql + " and tblclmast.nCommonClientNumber=tblinoutdocs.nCommonClientNumber"
        lcSql = lcSql + " and tblclmast.nCommonClientNumber=tblldcldetails.nCommonClientNumber"
        ' Stripping the time through to_char/to_date keeps the whole to-date day inside the range.
        lcSql = lcSql + " and ( to_date(to_char(drecgivdate  ,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') and  to_date(to_char(drecgivdate ,'dd/mm/yyyy'),'dd/mm/yyyy')<= " + "to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) " & lccond(0)
        lcSql = lcSql + " and tblclmast.cclientstatus<>'D' "
        ' Menu index 22 keeps only rows flagged 'O', and 23 keeps only 'I'; any other index keeps
        ' both flags.
        If p_nMenuindex = 22 Then
            lcSql = lcSql + " and tblinoutdocs.cinoutflag='O'"
        ElseIf p_nMenuindex = 23 Then
            lcSql = lcSql + " and tblinoutdocs.cinoutflag='I'"
        End If
        ' This second part repeats the select list so the UNION columns line up, takes account
        ' types 2, 4 and 6, and uses condition segment 1.
        lcSql = lcSql + " Union Select tblclmast.cclientcode as ""ClientCode"","
        lcSql = lcSql + " tblclmast.cclientname as ""ClientName"","
        lcSql = lcSql + " to_char(tblinoutdocs.ddocumentdate, 'dd/mm/yy') as ""DocDate"","
        lcSql = lcSql + " to_char(tblinoutdocs.drecgivdate, 'dd/mm/yy') as ""DrecgivDate"","
        lcSql = lcSql + " tblinoutdocs.cbranchcode as ""Branch"","
        lcSql = lcSql + " tblinoutdocs.cRemarks as ""Remarks"","
        lcSql = lcSql + " tblcourier.ccouriername as ""CourierName"","
        lcSql = lcSql + " tblinoutdocs.cReference as ""RefNo"","
        lcSql = lcSql + " tblinoutdocs.nnumberofdocs as ""Quantity"""
        lcSql = lcSql + " from tblinoutdocs ,tblcourier,tblclmast,tblldcldetails"
        lcSql = lcSql + " Where tblcourier.ccouriercode=tblinoutdocs.ccouriercode"
        lcSql = lcSql + " and tblclmast.naccounttype in (2,4,6)"
        lcSql = lcSql + " and tblclmast.nCommonClientNumber=tblinoutdocs.nCommonClientNumber"
        lcSql = lcSql + " and ( to_date(to_char(drecgivdate  ,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') and  to_date(to_char(drecgivdate ,'dd/mm/yyyy'),'dd/mm/yyyy')<= " + "to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) " & lccond(1)
        lcSql = lcSql + " and tblclmast.cclientstatus<>'D' "
        ' The flag filter is repeated because each UNION part has its own WHERE clause.
        If p_nMenuindex = 22 Then
            lcSql = lcSql + " and tblinoutdocs.cinoutflag='O'"
        ElseIf p_nMenuindex = 23 Then
            lcSql = lcSql + " and tblinoutdocs.cinoutflag='I'"
        End If

        lodata = New DataTable
        ' Empty or failed results are handled by the same checks as in ComRptUti13.
        lodata = LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
        lbRecordfound = True
        If lodata Is Nothing Then
            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            lbRecordfound = False
        ElseIf lodata.Rows.Count <= 0 Then
            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            lbRecordfound = False
        End If
        If lbRecordfound = False Then
            If p_cOutputoption = "Screen" Then
                lcSql = ""
                ' Oracle treats the '' literals as nulls, so the placeholder row holds null
                ' columns rather than the single spaces used by the franking placeholder.
                lcSql = lcSql + " Select '' as cclientcode,"
                lcSql = lcSql + " '' as cclientname,"
                lcSql = lcSql + " '' as ddocumentdate,"
                lcSql = lcSql + " '' as drecgivdate,"
                lcSql = lcSql + " '' as cbranchcode,"
                lcSql = lcSql + " '' as cRemarks,"
                lcSql = lcSql + " '' as ccouriername,"
                lcSql = lcSql + " '' as Refno,"
                lcSql = lcSql + " '' as nnumberofdocs"
                lcSql = lcSql + " from Dual"
                lodata = New DataTable
                lodata = LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            End If
        End If
        ' As before, the flag records whether real rows were found, independent of any placeholder
        ' returned.
        p_bRecordfound = lbRecordfound
        Return lodata
    End Function
End Class

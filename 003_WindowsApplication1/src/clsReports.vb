' Builds and runs an Oracle query that lists clients whose account-opened date falls in a given
' range, together with up to nine rejection entries per client, and returns the rows as a
' DataTable for the report. The caller's client filter and extra report condition are turned into
' an SQL "and" fragment that goes after the fixed joins and date filter. The query result goes to
' the class's lodata field and the outcome to p_bRecordfound. Text comparison mode makes the
' selection-mode checks below case-insensitive, so "alphabet" or "CODE" match too.
Option Compare Text
Imports Chilkat
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Drawing
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class clsReport
#Region "Properties"

#End Region
#Region "eCompliance Letters"

    ''' <summary>
    ''' Dates are dd/mm/yyyy strings. The client range applies only when p_nEntireClient is 0.
    ''' Returns lodata, which can be Nothing, an empty table, or, for "Screen" output with no data,
    ''' one blank row.
    ''' </summary>
    Function ComRptUti4(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String,
                       ByVal p_cFromDate As String, ByVal p_cTodate As String,
                       ByVal p_nEntireClient As Integer,
                       ByVal p_cClientSelection As String,
                       ByVal p_cClientFrom As String,
                       ByVal p_cClientTo As String,
                       ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String,
                       ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String,
                       ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable

        Dim lcStr As String
        Dim lcCond As String
        Dim llRecordPrsnt As Boolean
        lcStr = ""
        lcCond = ""
        llRecordPrsnt = False

        ' Every "|" is removed and the rest is appended unchanged, so the caller must pass valid
        ' SQL that starts with " and", or pass an empty string.
        p_cReportcond = p_cReportcond.Replace("|", "")


        If p_nEntireClient = 0 Then
            If p_cClientSelection = "Alphabet" Then


                ' The range is used only when both ends are non-blank; with either end blank, no
                ' client filter is added and all clients in the date range are listed.
                If Not p_cClientFrom.Trim = "" And Not p_cClientTo.Trim = "" Then




                    ' Single quotes are doubled so a name such as O'Neil stays inside the SQL
                    ' literal. Both bounds are inclusive and compare as strings.
                    lcCond = lcCond & " and ( tblclmast.cclientname  >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                    lcCond = lcCond & "  tblclmast.cclientname <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                End If


            ElseIf p_cClientSelection = "Code" Then

                If Not p_cClientFrom.Trim = "" And Not p_cClientTo.Trim = "" Then
                    lcCond = lcCond & " and ( tblclmast.cclientcode >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                    lcCond = lcCond & "  tblclmast.cclientcode <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                End If

            ElseIf p_cClientSelection = "Uds" Then
                ' p_cUdsstr is placed directly after "In", so it must already be a parenthesised
                ' list such as ('C1','C2').
                If Not p_cUdsstr.Trim = "" Then

                    ' An empty or "and" condition gives "cclientcode In (...)". Any other value,
                    ' for example "or", gives "cclientcode not In (...)".
                    lcCond = lcCond & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                    lcCond = lcCond & " In " & p_cUdsstr.Trim

                End If
            End If

        End If
        ' The report condition always goes last, after any client filter, so it narrows the result
        ' further.
        lcCond = lcCond & p_cReportcond
        ' The column aliases here are the names the report layout reads. The blank fallback query
        ' below repeats the same aliases so both tables have the same shape.
        lcStr = " select to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy') as cInwarddate,tblclmast.cclientcode  as cFormno,"
        ' Oracle translate maps "-" to a space and drops the other listed characters, because the
        ' target string has only one character. For example, A-B, Co! becomes A B Co.
        lcStr = lcStr & " translate(tblclmast.cclientname,'-%~!,""',' ') as cClientname ,tblutispecific.cagentcode as  cEmployeecode,"
        ' Prefixing chr(160) turns the value into text that starts with a non-breaking space. When
        ' the outer join finds no franking row, the column holds chr(160) alone instead of null.
        lcStr = lcStr & " chr(160) || to_char(tblfranking.DSENDDATE, 'dd/mm/yyyy') as cSenddate,"
        lcStr = lcStr & " chr(160) || to_char(tblfranking.DRECEIVEDDATE, 'dd/mm/yyyy') as cReceiveDate,"
        lcStr = lcStr & " chr(160) || to_char(tblclmast.DTRANSMITDATE, 'dd/mm/yyyy') as cAccOpen,"
        ' The DP account number is shown only for status 'T'. Any other status gets a single
        ' space.
        lcStr = lcStr & " decode(tblclmast.cclientstatus,'T',chr(160) || tblldcldetails.COWNCODE,' ') as cdDpAcNo, "
        lcStr = lcStr & " chr(160) || to_char(tblutispecificrejA.Drejectiondate, 'dd/mm/yyyy') as cRejdate1,"
        ' The first argument of fn_reason matches the Ntransactionno used for that rejection
        ' alias, so reason n lines up with rejection row n.
        lcStr = lcStr & " trim(zensatro.fn_reason(1, tblclmast.ncommonclientnumber, 'P')) as cRejreason1,"
        lcStr = lcStr & " chr(160) || to_char(tblutispecificrejA.Drrdate, 'dd/mm/yyyy') as cRejretdate1,"

        lcStr = lcStr & " tblutispecificrejb.Drejectiondate as cRejdate2,"
        lcStr = lcStr & " trim(zensatro.fn_reason(2, tblclmast.ncommonclientnumber, 'P')) as cRejreason2,"
        lcStr = lcStr & " chr(160) || to_char(tblutispecificrejB.Drrdate, 'dd/mm/yyyy') as cRejretdate2,"

        lcStr = lcStr & " tblutispecificrejc.Drejectiondate as cRejdate3,"
        lcStr = lcStr & " trim(zensatro.fn_reason(3, tblclmast.ncommonclientnumber, 'P')) as cRejreason3,"
        lcStr = lcStr & " chr(160) || to_char(tblutispecificrejc.Drrdate, 'dd/mm/yyyy') as cRejretdate3,"


        lcStr = lcStr & " tblutispecificrejD.Drejectiondate as cRejdate4,"
        lcStr = lcStr & " trim(zensatro.fn_reason(4, tblclmast.ncommonclientnumber, 'P')) as cRejreason4,"
        lcStr = lcStr & " chr(160) || to_char(tblutispecificrejD.Drrdate, 'dd/mm/yyyy') as cRejretdate4,"

        lcStr = lcStr & " tblutispecificrejE.Drejectiondate as cRejdate5,"
        lcStr = lcStr & " trim(zensatro.fn_reason(5, tblclmast.ncommonclientnumber, 'P')) as cRejreason5,"
        lcStr = lcStr & " chr(160) || to_char(tblutispecificrejE.Drrdate, 'dd/mm/yyyy') as cRejretdate5,"

        lcStr = lcStr & " tblutispecificrejF.Drejectiondate as cRejdate6,"
        lcStr = lcStr & " trim(zensatro.fn_reason(6, tblclmast.ncommonclientnumber, 'P')) as cRejreason6,"
        lcStr = lcStr & " chr(160) || to_char(tblutispecificrejF.Drrdate, 'dd/mm/yyyy') as cRejretdate6,"

        lcStr = lcStr & " tblutispecificrejG.Drejectiondate as cRejdate7,"
        lcStr = lcStr & " trim(zensatro.fn_reason(7, tblclmast.ncommonclientnumber, 'P')) as cRejreason7,"
        lcStr = lcStr & " chr(160) || to_char(tblutispecificrejG.Drrdate, 'dd/mm/yyyy') as cRejretdate7,"

        lcStr = lcStr & " tblutispecificrejH.Drejectiondate as cRejdate8,"
        lcStr = lcStr & " trim(zensatro.fn_reason(8, tblclmast.ncommonclientnumber, 'P')) as cRejreason8,"
        lcStr = lcStr & " chr(160) || to_char(tblutispecificrejH.Drrdate, 'dd/mm/yyyy') as cRejretdate8,"

        lcStr = lcStr & " tblutispecificrejI.Drejectiondate as cRejdate9,"
        lcStr = lcStr & " trim(zensatro.fn_reason(9, tblclmast.ncommonclientnumber, 'P')) as cRejreason9,"
        lcStr = lcStr & " chr(160) || to_char(tblutispecificrejI.Drrdate, 'dd/mm/yyyy') as cRejretdate9     "

        ' tblutispecificrej is joined nine times under aliases A to I. This spreads up to nine
        ' rejection rows per client across one output row instead of producing one output row per
        ' rejection.
        lcStr = lcStr & " From tblclmast,tblcldetails,tblfranking,tblutispecific,"
        lcStr = lcStr & " tblutispecificrej tblutispecificrejA,"
        lcStr = lcStr & " tblutispecificrej tblutispecificrejB,"
        lcStr = lcStr & " tblutispecificrej tblutispecificrejC,"
        lcStr = lcStr & " tblutispecificrej tblutispecificrejD,"
        lcStr = lcStr & " tblutispecificrej tblutispecificrejE,"
        lcStr = lcStr & " tblutispecificrej tblutispecificrejF,"
        lcStr = lcStr & " tblutispecificrej tblutispecificrejG,"
        lcStr = lcStr & " tblutispecificrej tblutispecificrejH,"
        lcStr = lcStr & " tblutispecificrej tblutispecificrejI,"
        lcStr = lcStr & " tblldcldetails"

        ' Every (+) makes an Oracle outer join, so a client still appears when the detail,
        ' franking or rejection rows are missing.
        lcStr = lcStr & " Where tblclmast.ncommonclientnumber = tblfranking.ncommonclientnumber(+)"
        lcStr = lcStr & " and tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber(+)"
        lcStr = lcStr & " and tblclmast.ncommonclientnumber ="
        lcStr = lcStr & " tblldcldetails.ncommonclientnumber(+)"
        lcStr = lcStr & " and tblclmast.ncommonclientnumber ="
        lcStr = lcStr & " tblutispecific.ncommonclientnumber(+)"

        lcStr = lcStr & " and tblclmast.ncommonclientnumber ="
        lcStr = lcStr & " tblutispecificrejA.ncommonclientnumber(+)"
        ' The (+) on this constant filter keeps the join outer. Without it, clients with no first
        ' rejection would be dropped from the result.
        lcStr = lcStr & " and tblutispecificrejA.Ntransactionno(+) = 1"
        lcStr = lcStr & " and tblclmast.ncommonclientnumber ="
        lcStr = lcStr & " tblutispecificrejB.ncommonclientnumber(+)"
        lcStr = lcStr & " and tblutispecificrejB.Ntransactionno(+) = 2"
        lcStr = lcStr & " and tblclmast.ncommonclientnumber ="
        lcStr = lcStr & " tblutispecificrejC.ncommonclientnumber(+)"
        lcStr = lcStr & " and tblutispecificrejC.Ntransactionno(+) = 3"

        lcStr = lcStr & " and tblclmast.ncommonclientnumber ="
        lcStr = lcStr & " tblutispecificrejD.ncommonclientnumber(+)"
        lcStr = lcStr & " and tblutispecificrejD.Ntransactionno(+) = 4"
        lcStr = lcStr & " and tblclmast.ncommonclientnumber ="
        lcStr = lcStr & " tblutispecificrejE.ncommonclientnumber(+)"
        lcStr = lcStr & " and tblutispecificrejE.Ntransactionno(+) = 5"

        lcStr = lcStr & " and tblclmast.ncommonclientnumber ="
        lcStr = lcStr & " tblutispecificrejF.ncommonclientnumber(+)"
        lcStr = lcStr & " and tblutispecificrejF.Ntransactionno(+) = 6"
        lcStr = lcStr & " and tblclmast.ncommonclientnumber ="
        lcStr = lcStr & " tblutispecificrejG.ncommonclientnumber(+)"
        lcStr = lcStr & " and tblutispecificrejG.Ntransactionno(+) = 7"

        lcStr = lcStr & " and tblclmast.ncommonclientnumber ="
        lcStr = lcStr & " tblutispecificrejH.ncommonclientnumber(+)"
        lcStr = lcStr & " and tblutispecificrejH.Ntransactionno(+) = 8"
        lcStr = lcStr & " and tblclmast.ncommonClientnumber ="
        lcStr = lcStr & " tblutispecificrejI.ncommonclientnumber(+)"
        lcStr = lcStr & " and tblutispecificrejI.Ntransactionno(+) = 9"

        ' Turning the opened date to text and back drops the time of day. An account opened late
        ' on the To date is still included, and both ends of the range are inclusive.
        lcStr = lcStr & " and ( to_date(to_char(DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate.Replace("'", "''") & "','dd/mm/yyyy') "
        lcStr = lcStr & " and to_date(to_char(DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & p_cTodate.Replace("'", "''") & "','dd/mm/yyyy') ) "
        ' Clients with status 'D' are always excluded, whatever filter the caller passes.
        lcStr = lcStr & " and tblclmast.cclientstatus <> 'D'"
        lcStr = lcStr & lcCond
        lcStr = lcStr & " Order by cFormno"

        lodata = New DataTable

        ' Any error text is written to lcErrormsg. A Nothing result is handled below.
        lodata = ModDataCall.LD_DataTable(lcStr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

        llRecordPrsnt = True

        ' A failed query shows the same message as an empty one. It jumps past the row check
        ' because Rows cannot be read on Nothing.
        If lodata Is Nothing Then
            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            llRecordPrsnt = False
            GoTo ExitFun
        End If

        ' An empty table is kept as the return value unless "Screen" output replaces it below.
        If lodata.Rows.Count <= 0 Then
            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            llRecordPrsnt = False
        End If
ExitFun:

        ' On-screen output gets one row of blanks from dual with the same columns, so the screen
        ' can still show its layout. Other output options return the empty table or Nothing
        ' unchanged.
        If llRecordPrsnt = False Then
            If p_cOutputoption = "Screen" Then


                lcStr = " select ' ' as cInwarddate,' ' as cFormno,"
                lcStr = lcStr & " ' ' as cClientname ,' ' as  cEmployeecode,"
                lcStr = lcStr & " ' '  as cSenddate, ' ' as cReceiveDate,' ' as cAccOpen,"
                lcStr = lcStr & " ' ' as cdDpAcNo,"
                lcStr = lcStr & " ' '  as cRejdate1,' ' as cRejreason1,' ' as cRejretdate1,"
                lcStr = lcStr & " ' '  as cRejdate2,' ' as cRejreason2,' ' as cRejretdate2,"
                lcStr = lcStr & " ' '  as cRejdate3,' ' as cRejreason3,' ' as cRejretdate3,"
                lcStr = lcStr & " ' '  as cRejdate4,' ' as cRejreason4,' ' as cRejretdate4,"
                lcStr = lcStr & " ' '  as cRejdate5,' ' as cRejreason5,' ' as cRejretdate5,"
                lcStr = lcStr & " ' '  as cRejdate6,' ' as cRejreason6,' ' as cRejretdate6,"
                lcStr = lcStr & " ' '  as cRejdate7,' ' as cRejreason7,' ' as cRejretdate7,"
                lcStr = lcStr & " ' '  as cRejdate8,' ' as cRejreason8,' ' as cRejretdate8,"
                lcStr = lcStr & " ' '  as cRejdate9,' ' as cRejreason9,' ' as cRejretdate9 "
                lcStr = lcStr & "  from dual "

                lodata = New DataTable

                lodata = ModDataCall.LD_DataTable(lcStr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

            End If
        End If
        ' p_bRecordfound is True only when the main query returned at least one row. It stays
        ' False even when the blank placeholder row is returned, so callers should check it rather
        ' than the row count.
        p_bRecordfound = llRecordPrsnt
        Return lodata
    End Function
#End Region

End Class

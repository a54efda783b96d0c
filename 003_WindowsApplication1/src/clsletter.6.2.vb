' Builds and runs SQL that fetches client rows for two letter reports. The first lists clients
' whose primary or correspondence first address line changed within a date range. The second lists
' clients with status 'T' whose transmit date falls within a range. Both functions build the same
' optional client filter, add the caller's pipe-separated report condition, start the select list
' with the shared gcGenquery text unless mbsetting is set, and pass the query and credentials to
' LD_DataTable. The shared lodata and lbrecfound hold each result, and the found flag is copied to
' p_bRecordfound. Option Compare Text makes every = string test below case-insensitive, so "code"
' picks the Code branch and "AND" counts as "and".
Option Compare Text

Imports System.Data.Odbc
Imports System.String
Imports DevExpress.XtraBars

Imports DevExpress.XtraPrinting
Imports System.Drawing.Imaging
Imports DevExpress.XtraReports.UI
Imports System.Drawing
Imports DevExpress.XtraReports
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Demos

Partial Public Class clsletter
    'INDICATORS

#Region "Property for internal data read"

    ''' <summary>
    ''' Set by each report function after its query runs: False when the result was Nothing or had
    ''' no rows. It is left unchanged if the function fails with an exception.
    ''' </summary>
    Public Property p_bRecordfound() As Boolean
#End Region

    ''' <summary>
    ''' Returns one pair of rows per qualifying address audit record. The first row of each pair
    ''' carries the old address in the CCLIENTADDRESS columns and the second carries the new one,
    ''' while both rows hold every OLD/NEW column side by side.
    ''' </summary>
    Public Function Modification_Address(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable

        ' Appended as-is after the fixed join conditions, so every piece added to it must begin
        ' with " and".
        Dim cClientWhereCondi As String
        Dim lcQuery As String = ""


        cClientWhereCondi = ""
        Try
            ' Any nonzero p_nEntireClient skips the range and list filters, but p_cReportcond is
            ' still appended below.
            If p_nEntireClient = 0 Then
                If p_cClientSelection = "Alphabet" Then
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        ' Single quotes are doubled to keep the literal intact. For example, From
                        ' "A" and To "C" give " and ( tblclmast.cclientname >= 'A' and
                        ' tblclmast.cclientname <= 'C' ) ", and O'Neil becomes 'O''Neil'.
                        cClientWhereCondi = cClientWhereCondi & " and ( tblclmast.cclientname  >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                        cClientWhereCondi = cClientWhereCondi & "  tblclmast.cclientname <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                    End If

                ElseIf p_cClientSelection = "Code" Then
                    ' Both bounds are needed. If either one is blank after trimming, no code
                    ' filter is added at all. The comparison is done on strings, so "C10" sorts
                    ' before "C9".
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        cClientWhereCondi = cClientWhereCondi & " and ( tblclmast.cclientcode >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                        cClientWhereCondi = cClientWhereCondi & "  tblclmast.cclientcode <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If p_cUdsstr.Trim <> "" Then
                        ' A blank condition or "and" keeps the clients in the list. Any other
                        ' value, for example "or", turns the filter into "not In" and excludes
                        ' them.
                        cClientWhereCondi = cClientWhereCondi & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        ' p_cUdsstr is inserted verbatim after trimming, so it must already be a
                        ' parenthesised list or subquery. For example, "('C1','C2')" yields " and
                        ' tblclmast.cclientcode  In ('C1','C2')".
                        cClientWhereCondi = cClientWhereCondi & " In " & p_cUdsstr.Trim
                    End If
                End If
            End If
            ' The caller sends the extra condition with pipes standing in for spaces. For example,
            ' "|and|x=1" becomes " and x=1", so it must also begin with a separator and "and".
            cClientWhereCondi = cClientWhereCondi + p_cReportcond.Replace("|", " ")


            lcQuery = ""
            ' When mbsetting is True, gcGenquery is reused exactly as it was left, and it must
            ' still end in a comma because the address columns follow directly.
            If mbsetting = False Then
                gcGenquery = ""

                ' The same prefix opens both halves of the UNION ALL below, so both halves get
                ' identical leading columns.
                gcGenquery = "select tblcldetails.NCOMMONCLIENTNUMBER,tblclmast.CCLIENTCODE,tblclmast.CCLIENTNAME, "
                gcGenquery = gcGenquery + " tblcldetails.cemailaddress,tblldcldetails.cfirmnumber,tblfirmcreation.cfirmname,tblldcldetails.cfirmnumber,"
            End If
            lcQuery = lcQuery + gcGenquery
            ' In this half the generic address columns take the OLD audit values. The second half
            ' takes the NEW values, which lets one letter layout print either address.
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCLIENTADDRESS1 as CCLIENTADDRESS1,tblcldetailsaudit.OLDCCLIENTADDRESS2 as CCLIENTADDRESS2,tblcldetailsaudit.OLDCCLIENTADDRESS3 as CCLIENTADDRESS3,"
            lcQuery = lcQuery + " tblcldetailsaudit.oldcclientstate as CCLIENTSTATE,tblcldetailsaudit.oldcclientcountry AS CCLIENTCOUNTRY,tblcldetailsaudit.oldcclientpin AS CCLIENTPIN,tblcldetails.cemailaddress,tblfirmcreation.cfirmname,"
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCLIENTADDRESS1 as OLDCCLIENTADDRESS1,tblcldetailsaudit.NEWCCLIENTADDRESS1 as NEWCCLIENTADDRESS1,"
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCLIENTADDRESS2 as OLDCCLIENTADDRESS2,tblcldetailsaudit.NEWCCLIENTADDRESS2 as NEWCCLIENTADDRESS2,"
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCLIENTADDRESS3 as OLDCCLIENTADDRESS3,tblcldetailsaudit.NEWCCLIENTADDRESS3 as NEWCCLIENTADDRESS3,"
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCLIENTCOUNTRY as OLDCCLIENTCOUNTRY,tblcldetailsaudit.NEWCCLIENTCOUNTRY as NEWCCLIENTCOUNTRY,"
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCLIENTSTATE as OLDCCLIENTSTATE,tblcldetailsaudit.NEWCCLIENTSTATE as NEWCCLIENTSTATE,"
            ' City and PIN are joined into one column. For example, 'X ' and ' 123' become 'X -
            ' 123'. Oracle treats a null piece as an empty string, so a missing PIN gives 'X - '.
            lcQuery = lcQuery + " trim(tblcldetailsaudit.OLDCCLIENTCITY) || ' - ' ||trim(tblcldetailsaudit.OLDCCLIENTPIN)  as OLDCCLIENTCITY,trim(tblcldetailsaudit.NEWCCLIENTCITY) || ' - ' ||trim(tblcldetailsaudit.NEWCCLIENTPIN) as NEWCCLIENTCITY,"
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCORROSADDRESS1 as OLDCCLIENTCORROSADDRESS1,tblcldetailsaudit.NEWCCORROSADDRESS1 as NEWCCLIENTCORROSADDRESS1,"
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCORROSADDRESS2 as OLDCCLIENTCORROSADDRESS2,tblcldetailsaudit.NEWCCORROSADDRESS2 as NEWCCLIENTCORROSADDRESS2,"
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCORROSADDRESS3 as OLDCCLIENTCORROSADDRESS3,tblcldetailsaudit.NEWCCORROSADDRESS3 as NEWCCLIENTCORROSADDRESS3,"
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCORROSCOUNTRY as OLDCCLIENTCORROSCOUNTRY,tblcldetailsaudit.NEWCCORROSCOUNTRY as NEWCCLIENTCORROSCOUNTRY,"
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCORROSSTATE as OLDCCLIENTCORROSSTATE,tblcldetailsaudit.NEWCCORROSSTATE as NEWCCLIENTCORROSSTATE,"
            lcQuery = lcQuery + " trim(tblcldetailsaudit.OLDCCORROSCITY) || ' - ' ||trim(tblcldetailsaudit.OLDCCORROSPIN)  as OLDCCLIENTCORROSCITY,trim(tblcldetailsaudit.NEWCCORROSCITY) || ' - ' ||trim(tblcldetailsaudit.NEWCCORROSPIN) as NEWCCLIENTCORROSCITY"
            ' The firm table is read across a database link. The audit table joins one-to-one per
            ' audit row, so a client with several qualifying audit rows appears several times.
            lcQuery = lcQuery + " from tblclmast,tblcldetails,tblldcldetails,tblcldetailsaudit,ldbo.tblfirmcreation@cmldlink"
            lcQuery = lcQuery + " where tblclmast.ncommonclientnumber =tblcldetailsaudit.ncommonclientnumber"
            lcQuery = lcQuery + " and tblclmast.ncommonclientnumber=tblcldetails.ncommonclientnumber"
            ' The (+) marks are Oracle outer joins. A client with no tblldcldetails row, or whose
            ' firm code has no match, is still returned, with a null firm number and name.
            lcQuery = lcQuery + " and tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER(+) "
            lcQuery = lcQuery + " and tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode(+) "
            lcQuery = lcQuery + " and ((trim(tblcldetailsaudit.OLDCCLIENTADDRESS1)<>trim(tblcldetailsaudit.NEWCCLIENTADDRESS1)) "
            lcQuery = lcQuery + " or (trim(tblcldetailsaudit.OLDCCORROSADDRESS1)<>trim(tblcldetailsaudit.NEWCCORROSADDRESS1) ))"
            ' Formatting to dd/mm/yyyy and parsing back drops the time part, so a change made late
            ' in the day on the To date is still included. Both date arguments must be in
            ' dd/mm/yyyy form, or Oracle raises an error.
            lcQuery = lcQuery + " and (to_date(to_char(tblcldetailsaudit.Dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
            lcQuery = lcQuery + " and to_date(to_char(tblcldetailsaudit.Dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
            lcQuery = lcQuery + " and trim(tblclmast.dmodifieddate) is not null "
            ' The client filter is appended to each half separately. Without the second copy
            ' below, the UNION ALL would return unfiltered new-address rows.
            lcQuery = lcQuery + cClientWhereCondi

            ' No space is added before "Union All", so the text before it must end in a space.
            ' Both the fixed condition and the built filter fragments do.
            lcQuery = lcQuery + "Union All "
            lcQuery = lcQuery + gcGenquery

            ' The second half is identical to the first except that the generic address, state,
            ' country and PIN columns take the NEW audit values.
            lcQuery = lcQuery + " tblcldetailsaudit.NEWCCLIENTADDRESS1 as CCLIENTADDRESS1,tblcldetailsaudit.NEWCCLIENTADDRESS2 as CCLIENTADDRESS2,tblcldetailsaudit.NEWCCLIENTADDRESS3 as CCLIENTADDRESS3,"
            lcQuery = lcQuery + " tblcldetailsaudit.newcclientstate as CCLIENTSTATE,tblcldetailsaudit.newcclientcountry AS CCLIENTCOUNTRY,tblcldetailsaudit.newcclientpin AS CCLIENTPIN,tblcldetails.cemailaddress,tblfirmcreation.cfirmname,"
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCLIENTADDRESS1 as OLDCCLIENTADDRESS1,tblcldetailsaudit.NEWCCLIENTADDRESS1 as NEWCCLIENTADDRESS1,"
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCLIENTADDRESS2 as OLDCCLIENTADDRESS2,tblcldetailsaudit.NEWCCLIENTADDRESS2 as NEWCCLIENTADDRESS2,"
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCLIENTADDRESS3 as OLDCCLIENTADDRESS3,tblcldetailsaudit.NEWCCLIENTADDRESS3 as NEWCCLIENTADDRESS3,"
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCLIENTCOUNTRY as OLDCCLIENTCOUNTRY,tblcldetailsaudit.NEWCCLIENTCOUNTRY as NEWCCLIENTCOUNTRY,"
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCLIENTSTATE as OLDCCLIENTSTATE,tblcldetailsaudit.NEWCCLIENTSTATE as NEWCCLIENTSTATE,"
            lcQuery = lcQuery + " trim(tblcldetailsaudit.OLDCCLIENTCITY) || ' - ' ||trim(tblcldetailsaudit.OLDCCLIENTPIN)  as OLDCCLIENTCITY,trim(tblcldetailsaudit.NEWCCLIENTCITY) || ' - ' ||trim(tblcldetailsaudit.NEWCCLIENTPIN) as NEWCCLIENTCITY,"
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCORROSADDRESS1 as OLDCCLIENTCORROSADDRESS1,tblcldetailsaudit.NEWCCORROSADDRESS1 as NEWCCLIENTCORROSADDRESS1,"
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCORROSADDRESS2 as OLDCCLIENTCORROSADDRESS2,tblcldetailsaudit.NEWCCORROSADDRESS2 as NEWCCLIENTCORROSADDRESS2,"
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCORROSADDRESS3 as OLDCCLIENTCORROSADDRESS3,tblcldetailsaudit.NEWCCORROSADDRESS3 as NEWCCLIENTCORROSADDRESS3,"
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCORROSCOUNTRY as OLDCCLIENTCORROSCOUNTRY,tblcldetailsaudit.NEWCCORROSCOUNTRY as NEWCCLIENTCORROSCOUNTRY,"
            lcQuery = lcQuery + " tblcldetailsaudit.OLDCCORROSSTATE as OLDCCLIENTCORROSSTATE,tblcldetailsaudit.NEWCCORROSSTATE as NEWCCLIENTCORROSSTATE,"
            lcQuery = lcQuery + " trim(tblcldetailsaudit.OLDCCORROSCITY) || ' - ' ||trim(tblcldetailsaudit.OLDCCORROSPIN)  as OLDCCLIENTCORROSCITY,trim(tblcldetailsaudit.NEWCCORROSCITY) || ' - ' ||trim(tblcldetailsaudit.NEWCCORROSPIN) as NEWCCLIENTCORROSCITY"
            lcQuery = lcQuery + " from tblclmast,tblcldetails,tblldcldetails,tblcldetailsaudit,ldbo.tblfirmcreation@cmldlink"
            lcQuery = lcQuery + " where tblclmast.ncommonclientnumber =tblcldetailsaudit.ncommonclientnumber"
            lcQuery = lcQuery + " and tblclmast.ncommonclientnumber=tblcldetails.ncommonclientnumber"
            lcQuery = lcQuery + " and tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER(+) "
            lcQuery = lcQuery + " and tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode(+) "
            lcQuery = lcQuery + " and ((trim(tblcldetailsaudit.OLDCCLIENTADDRESS1)<>trim(tblcldetailsaudit.NEWCCLIENTADDRESS1)) "
            lcQuery = lcQuery + " or (trim(tblcldetailsaudit.OLDCCORROSADDRESS1)<>trim(tblcldetailsaudit.NEWCCORROSADDRESS1) ))"
            lcQuery = lcQuery + " and (to_date(to_char(tblcldetailsaudit.Dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
            lcQuery = lcQuery + " and to_date(to_char(tblcldetailsaudit.Dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
            lcQuery = lcQuery + " and trim(tblclmast.dmodifieddate) is not null "
            lcQuery = lcQuery + cClientWhereCondi

            ' The empty table is replaced at once by LD_DataTable's result, which may be Nothing.
            lodata = New DataTable
            lodata = LD_DataTable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

            ' The flag starts True and is cleared by either check, and the user sees a message in
            ' each case.
            lbrecfound = True
            If lodata Is Nothing Then

                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                lbrecfound = False
            End If
            ' AndAlso stops the row count from being read when the first check already found
            ' Nothing.
            If lodata IsNot Nothing AndAlso lodata.Rows.Count <= 0 Then

                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                lbrecfound = False
            End If

            If lbrecfound = False Then

                ' Only screen output gets a placeholder. For any other output option, the empty
                ' table or Nothing is returned unchanged.
                If p_cOutputoption = "Screen" Then

                    ' A single row from dual gives every expected column name a blank value, with
                    ' NACCOUNTTYPE as the number 0, so a screen report bound to these names still
                    ' has a row to show.
                    lcQuery = "select ' ' as NCOMMONCLIENTNUMBER,' ' as CCLIENTCODE,' ' as CCLIENTNAME, "
                    lcQuery = lcQuery & "' ' as CPANNUMBER,' ' as CEMAILADDRESS,' ' as CCLIENTADDRESS1, "
                    lcQuery = lcQuery & "' ' as CCLIENTADDRESS2,' ' as CCLIENTADDRESS3,' ' as CCLIENTCOUNTRY , "
                    lcQuery = lcQuery & "' ' as CCLIENTSTATE,' ' as CCLIENTCITY ,' ' as CCLIENTPIN  , "
                    lcQuery = lcQuery & "' ' as CCORROSADDRESS1,' ' as CCORROSADDRESS2 ,' ' as CCORROSADDRESS3 , "
                    lcQuery = lcQuery & "' ' as CCORROSCOUNTRY,' ' as CCORROSSTATE ,'  ' as CCORROSCITY, "
                    lcQuery = lcQuery & "' ' as CCORROSPIN,' ' as CPREFIX  ,' ' as CRESNUMBER, "
                    lcQuery = lcQuery & "' ' as DACCOUNTOPENDON,' ' as CCOMMONBRANCHCODE  ,' ' as cresnumber,' '  as cdealercode,' ' as cowncode  ,' ' as  CEMAILADDRESS ,' ' as ccdslboid,' ' as cnsdlboid ,0 as NACCOUNTTYPE,' ' as CTERMINALID, "
                    lcQuery = lcQuery & "' ' as CBANKNAME  ,' ' as CBANKACCOUNTNUMBER,' ' as cBANKACCOUNTTYPE , "
                    lcQuery = lcQuery & "' ' as cintroducername from dual "

                    lodata = New DataTable
                    lodata = LD_DataTable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
                End If

            End If

            ' The flag and return value are set only on the normal path.
            Me.p_bRecordfound = lbrecfound
            Modification_Address = lodata

        Catch ex As Exception
            ' After an exception, the function return variable is never assigned, so Nothing is
            ' returned and p_bRecordfound keeps its earlier value.
            CatchOperations(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Returns one row per client whose status is 'T' and whose transmit date is in range, ordered
    ''' by client code. Each row has contact, dealer, depository, bank and introducer details, with
    ''' blanks where the optional data is missing.
    ''' </summary>
    Public Function RENRIZA_Letter(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable

        Dim cClientWhereCondi As String
        Dim lcQuery As String = ""


        cClientWhereCondi = ""
        Try
            ' This filter is built the same way as in Modification_Address, so a change to one
            ' should usually be mirrored in the other.
            If p_nEntireClient = 0 Then
                If p_cClientSelection = "Alphabet" Then
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        cClientWhereCondi = cClientWhereCondi & " and ( tblclmast.cclientname  >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                        cClientWhereCondi = cClientWhereCondi & "  tblclmast.cclientname <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                    End If

                ElseIf p_cClientSelection = "Code" Then
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        cClientWhereCondi = cClientWhereCondi & " and ( tblclmast.cclientcode >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                        cClientWhereCondi = cClientWhereCondi & "  tblclmast.cclientcode <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If p_cUdsstr.Trim <> "" Then
                        cClientWhereCondi = cClientWhereCondi & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        cClientWhereCondi = cClientWhereCondi & " In " & p_cUdsstr.Trim
                    End If
                End If
            End If
            cClientWhereCondi = cClientWhereCondi + p_cReportcond.Replace("|", " ")

            ' The fixed status, date and firm conditions go into the same fragment after the
            ' caller's report condition, so they apply whatever that condition contains.
            cClientWhereCondi = cClientWhereCondi & " and tblclmast.cclientstatus = 'T'"
            ' Dtransmitdate is not qualified with a table name, so it must stay unique among the
            ' joined tables. The time part is dropped, as in the address report.
            cClientWhereCondi = cClientWhereCondi & " and (to_date(to_char(Dtransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
            cClientWhereCondi = cClientWhereCondi & " and to_date(to_char(Dtransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
            ' A client with no tblldcldetails row has a null firm number, and the != test is not
            ' true for null. Such clients are therefore left out despite the outer join.
            cClientWhereCondi = cClientWhereCondi & " and tblldcldetails.cfirmnumber!=' ' "

            lcQuery = ""
            If mbsetting = False Then
                gcGenquery = ""

                ' The name combines prefix and name with two spaces. For example, 'MR ' and 'X'
                ' give 'MR  X'.
                gcGenquery = "select tblcldetails.NCOMMONCLIENTNUMBER,tblclmast.CCLIENTCODE,trim(tblcldetails.CPREFIX)||'  ' || trim(tblclmast.CCLIENTNAME) as CCLIENTNAME, "
                gcGenquery = gcGenquery + " tblcldetails.CCLIENTADDRESS1,tblcldetails.CCLIENTADDRESS2,tblcldetails.CCLIENTADDRESS3,"


                gcGenquery = gcGenquery + " tblcldetails.cclientstate,tblcldetails.cclientcountry,tblcldetails.cemailaddress,tblldcldetails.cfirmnumber,ldbo.tblfirmcreation.cfirmname as cfirmname,"


            End If
            ' gcGenquery is joined to "nvl(" directly, so when mbsetting supplies it, it must end
            ' with a comma. Each nvl turns a missing outer-joined value into a single space.
            lcQuery = lcQuery + gcGenquery + "nvl(tblldcldetails.CDEALERCODE,' ') as cdealercode,nvl(tblldcldetails.cowncode,' ') as cowncode ,nvl(tblcdslcldetails.CCLIENTBOID,' ') as ccdslboid,nvl(tblnsdlcldetails.CCLIENTBOID,' ') as cnsdlboid ,tblclmast.NACCOUNTTYPE,nvl(tblldcldetails.CTERMINALID,' ') as CTERMINALID, "
            ' Account types 1, 2 and 3 map to labels. Any other value, or no bank row, leaves
            ' cBANKACCOUNTTYPE null.
            lcQuery = lcQuery + " nvl(tblldcldpbank.CBANKNAME,' ') as CBANKNAME  ,nvl(tblldcldpbank.CBANKACCOUNTNUMBER,' ') as CBANKACCOUNTNUMBER,decode(tblldcldpbank.NBANKACCOUNTTYPE,1,'Saving ',2,'Current',3,'Others') as cBANKACCOUNTTYPE , "
            lcQuery = lcQuery + " nvl(tblintroducer.cintroducername,' ') as cintroducername,tblldcldetails.cterminalid as cterminalid"
            ' Bank, depository, introducer and firm rows are all optional. A client with several
            ' bank rows, for example, appears once for each of them.
            lcQuery = lcQuery + " from tblclmast,tblcldetails,tblldcldetails,tblnsdlcldetails,tblcdslcldetails,tblldcldpbank,tblintroducer,ldbo.tblfirmcreation@cmldlink  "
            lcQuery = lcQuery + " where tblcldetails.NCOMMONCLIENTNUMBER=tblclmast.NCOMMONCLIENTNUMBER "
            ' All of these are Oracle outer joins, so missing detail rows do not drop the client.
            ' The exception is the firm number test added above.
            lcQuery = lcQuery + " and tblcldetails.NCOMMONCLIENTNUMBER=tblldcldpbank.NCOMMONCLIENTNUMBER(+) "
            lcQuery = lcQuery + " and tblcldetails.NCOMMONCLIENTNUMBER=tblnsdlcldetails.NCOMMONCLIENTNUMBER(+) "
            lcQuery = lcQuery + " and tblcldetails.NCOMMONCLIENTNUMBER=tblcdslcldetails.NCOMMONCLIENTNUMBER(+) "
            lcQuery = lcQuery + " and tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER(+) "
            lcQuery = lcQuery + " and tblldcldetails.cintroducercode=tblintroducer.cintroducercode(+) "
            lcQuery = lcQuery + " and tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode(+) "

            ' The filter must come after the join conditions because it begins with " and".
            lcQuery = lcQuery + cClientWhereCondi

            ' Ordering is by the code string, so "C10" comes before "C9".
            lcQuery = lcQuery + " order by cclientcode "


            lodata = New DataTable
            ' As in the address report, the result may be Nothing. The two checks below handle
            ' both the Nothing case and the no-rows case.
            lodata = LD_DataTable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

            lbrecfound = True
            If lodata Is Nothing Then

                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                lbrecfound = False
            End If
            If lodata IsNot Nothing AndAlso lodata.Rows.Count <= 0 Then

                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                lbrecfound = False
            End If

            If lbrecfound = False Then

                ' The placeholder is the same single blank row used by the address report, and it
                ' is built only for screen output.
                If p_cOutputoption = "Screen" Then

                    lcQuery = "select ' ' as NCOMMONCLIENTNUMBER,' ' as CCLIENTCODE,' ' as CCLIENTNAME, "
                    lcQuery = lcQuery & " ' ' as CPANNUMBER,' ' as CEMAILADDRESS,' ' as CCLIENTADDRESS1, "
                    lcQuery = lcQuery & " ' ' as CCLIENTADDRESS2,' ' as CCLIENTADDRESS3,' ' as CCLIENTCOUNTRY , "
                    lcQuery = lcQuery & " ' ' as CCLIENTSTATE,' ' as CCLIENTCITY ,' ' as CCLIENTPIN  , "
                    lcQuery = lcQuery & " ' ' as CCORROSADDRESS1,' ' as CCORROSADDRESS2 ,' ' as CCORROSADDRESS3 , "
                    lcQuery = lcQuery & " ' ' as CCORROSCOUNTRY,' ' as CCORROSSTATE ,'  ' as CCORROSCITY, "
                    lcQuery = lcQuery & " ' ' as CCORROSPIN,' ' as CPREFIX  ,' ' as CRESNUMBER, "
                    lcQuery = lcQuery & " ' ' as DACCOUNTOPENDON,' ' as CCOMMONBRANCHCODE  ,' ' as cresnumber,' '  as cdealercode,' ' as cowncode  ,' ' as  CEMAILADDRESS ,' ' as ccdslboid,' ' as cnsdlboid ,0 as NACCOUNTTYPE,' ' as CTERMINALID, "
                    lcQuery = lcQuery & " ' ' as CBANKNAME  ,' ' as CBANKACCOUNTNUMBER,' ' as cBANKACCOUNTTYPE , "
                    lcQuery = lcQuery & " ' ' as cintroducername from dual "

                    lodata = New DataTable
                    lodata = LD_DataTable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
                End If

            End If

            ' This line is skipped if an exception occurs, so callers should check the returned
            ' table as well as the flag.
            Me.p_bRecordfound = lbrecfound
            RENRIZA_Letter = lodata

        Catch ex As Exception
            ' After an exception the function returns Nothing, because its return variable was
            ' never assigned.
            CatchOperations(ex, Nothing)
        End Try
    End Function

End Class

' Builds and runs an Oracle query that lists clients whose NSDL accounts were closed within a date
' range, for a closure letter. The client filter is assembled first, then appended to a select
' clause that is either rebuilt or reused from the shared gcGenquery, depending on mbsetting. A
' message box is shown when no rows come back, and for screen output a one-row table of blank
' columns is returned in their place. Whether rows were found is reported through p_bRecordfound.
Option Compare Text
Imports LdDataCall
Partial Public Class clsletter
#Region "NSDL Closure"
    Public Function NSDLClosure_Letter(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lccondstr As String
        lccondstr = ""
        Dim lccondition As String = ""
        Try
            ' Client filters apply only when p_nEntireClient is 0. Because of Option Compare Text,
            ' the Select Case labels match case-insensitively, so "code" selects the Code branch.
            If p_nEntireClient = 0 Then
                Select Case p_cClientSelection
                    Case "Alphabet"
                        ' Both bounds must be non-blank and the range is inclusive. For example,
                        ' From "A" and To "C" yields cclientname >= 'A' and cclientname <= 'C'.
                        ' Single quotes are doubled so names such as O'Neil stay inside the
                        ' literal.
                        If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                            lccondstr = lccondstr & " and ( tblclmast.cclientname  >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                            lccondstr = lccondstr & "  tblclmast.cclientname <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                        End If
                    Case "Code"
                        If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                            lccondstr = lccondstr & " and ( tblclmast.cclientcode >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                            lccondstr = lccondstr & "  tblclmast.cclientcode <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                        End If
                    Case "Uds"
                        If p_cUdsstr.Trim <> "" Then
                            ' A blank p_cUdscond or "and" keeps clients in the list, and any other
                            ' value excludes them with "not In". p_cUdsstr is appended as given,
                            ' so it must already be a complete parenthesised list.
                            lccondstr = lccondstr & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                            lccondstr = lccondstr & " In " & p_cUdsstr.Trim
                        End If
                End Select
            End If
            ' Pipe characters in the report condition are turned into spaces before it joins the
            ' filter.
            lccondstr = lccondstr & p_cReportcond.Replace("|", " ")
            lccondstr = lccondstr & " and tblclmast.cclientstatus = 'T'"
            ' Converting the closing date to dd/mm/yyyy text and back drops its time of day, so
            ' both bounds include the whole day. p_cFromDate and p_cTodate must use the dd/mm/yyyy
            ' format.
            lccondstr = lccondstr & " and (to_date(to_char(tblnsdlcldetails.daccountclosingdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate.Replace("'", "''") & "','dd/mm/yyyy') "
            lccondstr = lccondstr & " and to_date(to_char(tblnsdlcldetails.daccountclosingdate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & p_cTodate.Replace("'", "''") & "','dd/mm/yyyy') ) "
            lccondition = ""
            ' If the shared gcGenquery contains the firm-name column, mbsetting is cleared and the
            ' default select list is rebuilt. Otherwise, when mbsetting is true, the existing
            ' gcGenquery is kept as the prefix and must end with a comma.
            If gcGenquery.IndexOf("tblfirmcreation.cfirmname") > 0 Then mbsetting = False
            If Not mbsetting Then
                gcGenquery = ""
                gcGenquery = "select tblcldetails.NCOMMONCLIENTNUMBER,tblclmast.CCLIENTCODE,trim(tblcldetails.CPREFIX)||'  ' || trim(tblclmast.CCLIENTNAME) as CCLIENTNAME, "
                gcGenquery = gcGenquery & " tblcldetails.CCLIENTADDRESS1,tblcldetails.CCLIENTADDRESS2,tblcldetails.CCLIENTADDRESS3,"
                gcGenquery = gcGenquery & " tblcldetails.cclientstate,tblcldetails.cclientcountry,tblcldetails.cemailaddress,"
            End If
            ' The NSDL columns are appended directly after whichever prefix was chosen above.
            lccondition = lccondition & gcGenquery & "nvl(tblnsdlcldetails.cclientboid,' ') as cclientboid ,tblnsdlcldetails.cdpid,tblcompanymaster.ccompanyname as cfirmname,tblnsdlcldetails.cdpinternalreferencenono as cdprefno, "
            lccondition = lccondition & " 'Closed' as cstatus,to_char(tblnsdlcldetails.daccountclosingdate,'dd/mm/yyyy') as ddateofclosure"
            ' The company master is read through the cmnsdllink database link.
            lccondition = lccondition & " from tblclmast,tblcldetails,tblnsdlcldetails,dpnsdl.tblcompanymaster@cmnsdllink  "
            lccondition = lccondition & " where tblcldetails.NCOMMONCLIENTNUMBER=tblclmast.NCOMMONCLIENTNUMBER "
            lccondition = lccondition & " and tblclmast.NCOMMONCLIENTNUMBER=tblnsdlcldetails.NCOMMONCLIENTNUMBER(+) "
            lccondition = lccondition & " and tblnsdlcldetails.cdpid=tblcompanymaster.cdpid "
            lccondition = lccondition & lccondstr
            lccondition = lccondition & " order by cclientcode "
            lodata = New DataTable
            ' LD_DataTable runs the query with the caller's credentials and places any error text
            ' in lcErrormsg.
            lodata = LD_DataTable(lccondition, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lbrecfound = True
            ' A Nothing result and an empty table are both treated as no data.
            If lodata Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                lbrecfound = False
            ElseIf lodata.Rows.Count <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                lbrecfound = False
            End If
            If Not (lbrecfound) Then
                ' Only "Screen" output gets the placeholder row selected from dual, so the caller
                ' still has named columns to bind. Other outputs return the empty table or
                ' Nothing.
                If p_cOutputoption = "Screen" Then
                    lccondition = "select ' ' as NCOMMONCLIENTNUMBER,' ' as CCLIENTCODE,' ' as CCLIENTNAME, "
                    lccondition = lccondition & " ' ' as CPANNUMBER,' ' as CEMAILADDRESS,' ' as CCLIENTADDRESS1, "
                    lccondition = lccondition & " ' ' as CCLIENTADDRESS2,' ' as CCLIENTADDRESS3,' ' as CCLIENTCOUNTRY , "
                    lccondition = lccondition & " ' ' as CCLIENTSTATE,' ' as CCLIENTCITY ,' ' as CCLIENTPIN  , "
                    lccondition = lccondition & " ' ' as CCORROSADDRESS1,' ' as CCORROSADDRESS2 ,' ' as CCORROSADDRESS3 , "
                    lccondition = lccondition & " ' ' as CCORROSCOUNTRY,' ' as CCORROSSTATE ,'  ' as CCORROSCITY, "
                    lccondition = lccondition & " ' ' as CCORROSPIN,' ' as CPREFIX  ,' ' as CRESNUMBER, "
                    lccondition = lccondition & " ' ' as DACCOUNTOPENDON,' ' as CCOMMONBRANCHCODE  ,' ' as cresnumber,' '  as cdealercode,' ' as cowncode  ,' ' as  CEMAILADDRESS ,' ' as ccdslboid,' ' as cnsdlboid ,0 as NACCOUNTTYPE,' ' as CTERMINALID, "
                    lccondition = lccondition & " ' ' as CBANKNAME  ,' ' as CBANKACCOUNTNUMBER,' ' as cBANKACCOUNTTYPE , "
                    lccondition = lccondition & " ' ' as cintroducername from dual "
                    lodata = New DataTable
                    lodata = LD_DataTable(lccondition, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
                End If
            End If
            p_bRecordfound = lbrecfound
            Return lodata
        Catch ex As Exception
            ' After the exception is handled, the function ends without a Return and so yields
            ' Nothing.
            CatchOperations(ex, Nothing)
            p_bRecordfound = False
        End Try
    End Function
#End Region
End Class

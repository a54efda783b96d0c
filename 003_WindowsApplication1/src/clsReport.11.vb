' Builds Oracle SQL reports as DataTables: one audits client update requests and one lists each
' client's per-exchange UCC export columns. Each method assembles a SELECT string from its
' parameters, loads it through LD_DataTable, and stores the result in the class members lodata and
' p_bRecordfound before returning it. A null or row-less result shows a "Data Not Available" box
' and leaves p_bRecordfound False, so callers should read that flag after the call rather than
' test the returned table alone. Option Compare Text makes the string tests below
' case-insensitive, so "code" selects the same branch as "Code".
Option Compare Text

Imports System
Imports System.Data
Imports System.Data.OleDb
Imports DevExpress.XtraEditors

Partial Public Class clsReport
    Public Function ClientUpdateRequestAudit(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, p_lcString As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, ByVal p_dFromDate As Date, ByVal p_DToDate As Date) As Data.DataTable
        Dim lcstr As String = ""
        Dim lccondstr As String = ""
        Dim UDS() As String
        Dim bRecordfound As Boolean
        bRecordfound = False
        Try
            If p_nEntireClient = 0 Then
                If p_cClientSelection = "Alphabet" Then
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        lccondstr = lccondstr & " and ( tblclmast.cclientname  >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                        lccondstr = lccondstr & "  tblclmast.cclientname <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                    End If
                Else
                    If p_cClientSelection = "Code" Then
                        If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                            lccondstr = lccondstr & " and ( tblclmast.cclientcode >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                            lccondstr = lccondstr & "  tblclmast.cclientcode <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                        End If
                    Else
                        If p_cClientSelection = "Uds" Then
                            If p_cUdsstr.Trim <> "" Then
                                lccondstr = lccondstr & IIf(p_cUdscond.Trim = "", " where ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                                lccondstr = lccondstr & " In " & p_cUdsstr.Trim
                            End If
                        End If
                    End If
                End If
            End If
            ' Every request row is returned with readable labels; no join or client filter is part
            ' of this statement.
            lcstr = lcstr & " select tblClientupdaterequest.Nreqtranno as ""Request Tra. No"","
            lcstr = lcstr & " tblClientupdaterequest.Ntrannumber as ""Transaction No"","
            lcstr = lcstr & " tblClientupdaterequest.Cfirmnumber as ""FirmNumber"","
            ' DECODE maps Nreqtype 1 to 20 onto these labels; with no default argument, any other
            ' type code comes back as null in "Request Type".
            lcstr = lcstr & " decode(tblClientupdaterequest.Nreqtype,1,'Bank',"
            lcstr = lcstr & " 2,'DP',"
            lcstr = lcstr & " 3,'Address',"
            lcstr = lcstr & " 4,'contacts',"
            lcstr = lcstr & " 5,'POA',"
            lcstr = lcstr & " 6,'thirdparty',"
            lcstr = lcstr & " 7,'tradingacclosure',"
            lcstr = lcstr & " 8,'segment',"
            lcstr = lcstr & " 9,'dormant',"
            lcstr = lcstr & " 10,'exposurescheme',"
            lcstr = lcstr & " 11,'SMS',"
            lcstr = lcstr & " 12,'Nomination',"
            lcstr = lcstr & " 13,'signature',"
            lcstr = lcstr & " 14,'E-Contract',"
            lcstr = lcstr & " 15,'Name',"
            lcstr = lcstr & " 16,'OnlineDiet',"
            lcstr = lcstr & " 17,'PAN',"
            lcstr = lcstr & " 18,'demata/cclosure',"
            lcstr = lcstr & " 19,'PROOFID',"
            lcstr = lcstr & " 20,'DPNOMINEE') as ""Request Type"","
            lcstr = lcstr & " tblClientupdaterequest.Dtrandate as ""Transaction Date"","
            lcstr = lcstr & " tblClientupdaterequest.Cusername as ""User Name"","
            ' Status letters map to workflow labels, for example 'V' gives 'Verified'; an unlisted
            ' letter yields null.
            lcstr = lcstr & " DECODE(tblClientupdaterequest.Cstatusflag,"
            lcstr = lcstr & "'A',"
            lcstr = lcstr & "'Punched',"
            lcstr = lcstr & "'S',"
            lcstr = lcstr & "'Scan And Verified',"
            lcstr = lcstr & "'R',"
            lcstr = lcstr & "'Rejected Scan Verified',"
            lcstr = lcstr & "'D',"
            lcstr = lcstr & "'Dispatch',"
            lcstr = lcstr & "'U',"
            lcstr = lcstr & "'Received',"
            lcstr = lcstr & "'E',"
            lcstr = lcstr & "'Rejected Received Doucment',"
            lcstr = lcstr & "'V',"
            lcstr = lcstr & "'Verified',"
            lcstr = lcstr & "'T',"
            lcstr = lcstr & "'Update') as ""STATUS FLAG"","
            lcstr = lcstr & " tblClientupdaterequest.Cbranchcode  as ""Branch Code"","
            lcstr = lcstr & " tblClientupdaterequest.Crejectionreason as ""Rejection Reason"""
            lcstr = lcstr & " from tblClientupdaterequest"
            ' The date range applies only when p_CheckState is exactly "0"; any other value
            ' returns requests from all dates. The string date parameters are not used here, only
            ' p_dFromDate and p_DToDate.
            If p_CheckState = "0" Then
                ' Dates are written as day, abbreviated month name and four-digit year inside
                ' quotes, and both bounds are inclusive.
                lcstr = lcstr & " where tblClientupdaterequest.Dtrandate>='" & p_dFromDate.ToString("dd-MMM-yyyy") & "'"
                lcstr = lcstr & " and tblClientupdaterequest.Dtrandate<='" & p_DToDate.ToString("dd-MMM-yyyy") & "'"
            End If
            lcstr = lcstr & "  order by Nreqtranno,Dtrandate"
            ' The new DataTable is replaced at once by LD_DataTable's result, which may be
            ' Nothing; lcErrormsg is the class member passed in for the error text.
            lodata = New DataTable
            lodata = LD_DataTable(lcstr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            ' Starts as True and is cleared for both a null result and a zero-row result, so a
            ' False flag covers both cases.
            bRecordfound = True
            If lodata Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                bRecordfound = False
            Else
                If lodata.Rows.Count <= 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                    bRecordfound = False
                End If
            End If
            ' The table is returned even when empty, so callers must check p_bRecordfound to tell
            ' "no data" from data.
            p_bRecordfound = bRecordfound
            Return lodata
        Catch ex As Exception
            ' On any exception CatchOperations receives the error and this instance, and execution
            ' falls through to return Nothing; p_bRecordfound is not updated on this path.
            CatchOperations(ex, Me)
        End Try
        Return Nothing
    End Function
    Public Function UCCExpRpt(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, Optional ByVal p_CheckState As String = Nothing) As Data.DataTable
        Dim lcstr As String = ""
        Dim bRecordfound As Boolean
        bRecordfound = False
        ' Pipe characters are removed from the caller's extra condition, which is then appended
        ' verbatim before ORDER BY, so it must start with its own connector such as " and ".
        p_cReportcond = p_cReportcond.Replace("|", "")
        lcstr = ""
        lcstr = " select"
        ' Column aliases are quoted, so the DataTable column names keep their spaces and case, for
        ' example "NSE CUR".
        lcstr = lcstr & " tblclmast.cclientcode AS ""CLIENTCODE"",tblldcldetails.COWNCODE AS ""LD CODE"",tblclmast.cclientname AS ""CLIENTNAME"","
        lcstr = lcstr & " tblldcldetails.CBSEUCCEXPORT as ""BSE"",tblldcldetails.CMCXUCCEXPORT as ""MCX"",tblldcldetails.CNSEUCCEXPORT as ""NSE"","
        lcstr = lcstr & " tblldcldetails.CNCDXUCCEXPORT as ""NCDX"",tblldcldetails.CNSECURUCCEXPORT as ""NSE CUR"",tblldcldetails.CMCXCURUCCEXPORT as ""MCX CUR"", "
        lcstr = lcstr & " tblldcldetails.CICEXUCCEXPORT as ""ICEX"",tblldcldetails.CMCXSPOTUCCEXPORT as ""MCX SPOT"",tblldcldetails.CMCXCASHUCCEXPORT as ""MCX CASH"","
        lcstr = lcstr & " tblldcldetails.CNMCEUCCEXPORT as ""NMCE"",tblldcldetails.CNSELUCCEXPORT as ""NSEL"",tblldcldetails.CNSEFUCCEXPORT as ""NSEF"", "
        lcstr = lcstr & " tblldcldetails.CBSEFUCCEXPORT as ""BSEF"",tblldcldetails.CBSECURUCCEXPORT as ""BSE CUR"""
        ' The comma joins act as inner joins: a client without a matching tblldcldetails row or
        ' account type row does not appear.
        lcstr = lcstr & " From tblclmast,tblldcldetails, tblaccounttype"
        lcstr = lcstr & " Where tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER "
        lcstr = lcstr & " and tblclmast.naccounttype=tblaccounttype.naccounttype"
        ' The to_char/to_date round trip drops the time part of DACCOUNTOPENDON, so both day
        ' bounds are inclusive; p_cFromDate and p_cTodate must be dd/mm/yyyy text.
        lcstr = lcstr & " and ( to_date(to_char(DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate.Replace("'", "''") & "','dd/mm/yyyy') "
        lcstr = lcstr & " and to_date(to_char(DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & p_cTodate.Replace("'", "''") & "','dd/mm/yyyy') ) "

        'if user enter all client no need to apply client filter
        If p_nEntireClient = 0 Then
            ' Both range branches apply only when both bounds are non-blank; if either is blank,
            ' no client filter is added.
            If p_cClientSelection = "Alphabet" Then
                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                    ' Name bounds compare as strings in the database, so "A" to "C" includes
                    ' "B..." names but excludes names beginning "C" followed by more letters.
                    lcstr = lcstr & " and ( tblclmast.cclientname  >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                    lcstr = lcstr & "  tblclmast.cclientname <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                End If
            Else
                If p_cClientSelection = "Code" Then
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        lcstr = lcstr & " and ( tblclmast.cclientcode >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                        lcstr = lcstr & "  tblclmast.cclientcode <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                    End If
                Else
                    If p_cClientSelection = "Uds" Then
                        ' p_cUdsstr is appended after " In " unchanged, so it must already be a
                        ' parenthesised list such as ('A1','B2').
                        If p_cUdsstr.Trim <> "" Then
                            ' A blank or "and" condition gives IN; any other value gives NOT IN.
                            ' For example, "or" with ('A1','B2') yields "cclientcode not  In
                            ' ('A1','B2')".
                            lcstr = lcstr & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                            lcstr = lcstr & " In " & p_cUdsstr.Trim
                        End If
                    End If
                End If
            End If
        End If
        lcstr = lcstr & p_cReportcond
        ' CCLIENTCODE resolves to the unquoted column, so rows sort by client code.
        lcstr = lcstr & " order by CCLIENTCODE "

        lodata = New DataTable
        ' There is no Try block here, so database or string errors raise to the caller instead of
        ' going through CatchOperations.
        lodata = LD_DataTable(lcstr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
        bRecordfound = True
        If lodata Is Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            bRecordfound = False
        Else
            If lodata.Rows.Count <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                bRecordfound = False
            End If
        End If
        If bRecordfound = False Then
            ' For screen output, an empty result is replaced by a single row of blanks from dual
            ' with the same aliases, so the grid still shows its headers; p_bRecordfound stays
            ' False.
            If p_cOutputoption = "Screen" Then
                lcstr = " select ' ' AS ""CLIENTCODE"", ' ' AS ""LD CODE"" ,' ' AS ""CLIENTNAME"","
                lcstr = lcstr & " ' ' as ""BSE"",' ' as ""MCX"",' ' as ""NSE"","
                lcstr = lcstr & " ' ' as ""NCDX"",' ' as ""NSE CUR"",' ' as ""MCX CUR"", "
                lcstr = lcstr & "  ' ' as ""ICEX"",' ' as ""MCX SPOT"",' ' as ""MCX CASH"","
                lcstr = lcstr & " ' 'as ""NMCE"",' ' as ""NSEL"",' ' as ""NSEF"",  "
                lcstr = lcstr & "  ' ' as ""BSEF"", ' ' as ""BSE CUR"" "
                lcstr = lcstr & "  from dual "
                lodata = New DataTable
                lodata = LD_DataTable(lcstr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            End If
            ' For other output options the null or empty table from the first query is returned as
            ' it is.
            p_bRecordfound = bRecordfound
            Return lodata
        End If
        p_bRecordfound = bRecordfound
        Return lodata
    End Function
End Class

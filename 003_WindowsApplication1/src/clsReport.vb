' Wraps a report SQL builder. Each public method asks objclsReport for a query string, runs it
' with getDataTable using the caller's user id, password and database string, and returns the
' resulting DataTable. The builder is called with a selector of 1 or 2 to choose between two query
' variants. When the selector 1 result is Nothing or has no rows, a text-file run falls back to
' selector 2. ComRpt1 tries selector 1 only for text-file output, while ComRptUti1 through
' ComRptUti7 always try it first. Every call overwrites dtbReader and blnRecordfound, so both
' belong to the most recent call on the instance.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Net.Mail
Imports System.IO

Partial Public Class clsReport
	''' <summary>
	''' Builds report SQL through an TORVEDOR.clsClientReports builder, runs it with getDataTable
	''' and hands back the rows. The last result stays in dtbReader and p_bRecordfound until the
	''' next call on the same instance.
	''' </summary>
	Public clsConnection As New LDconnection
    ''' <summary>
    ''' Holds the table from the most recent query. Every report method reassigns it before
    ''' returning it, and it is Nothing whenever the last getDataTable call returned Nothing.
    ''' </summary>
    Dim dtbReader As DataTable = New DataTable

    ''' <summary>
    ''' Passed as the fifth argument to every getDataTable call in this class. None of the report
    ''' methods reads it afterwards.
    ''' </summary>
    Dim tempvar_String As String = String.Empty

    ''' <summary>
    ''' Backing field for p_bRecordfound. It starts False and is written exactly once near the end
    ''' of each report method, replacing any value left by an earlier call.
    ''' </summary>
    Private blnRecordfound As Boolean
    ''' <summary>
    ''' SQL builder shared by all report methods. Only the constructor assigns it, so every report
    ''' method relies on New having run first.
    ''' </summary>
    Dim objclsReport As TORVEDOR.clsClientReports

    Private strTempPISQL As String = String.Empty

    ''' <summary>
    ''' Callers read this after a report method returns. In ComRptUti1–7 it reflects only the first
    ''' query. In ComRpt1 it is True only when a text-file run finds rows.
    ''' </summary>
    Public Property p_bRecordfound() As Boolean
        Get
            Return blnRecordfound
        End Get
        Set(value As Boolean)
            blnRecordfound = value
        End Set
    End Property


    Public Sub New()
        ' Because the builder is created here, the report methods call objclsReport directly
        ' without checking it for Nothing.
        objclsReport = New TORVEDOR.clsClientReports
    End Sub

    ''' <summary>
    ''' Picks between two builder query variants for ComRpt1. For text-file output it tries selector
    ''' 1 and keeps those rows if there are any. Any other output option, or a text-file run whose
    ''' first pass is empty or Nothing, goes to selector 2. p_CheckState and p_AccountOpen are only
    ''' forwarded to the builder.
    ''' </summary>
    Public Function ComRpt1(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, _
                                ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, _
                                ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, _
                                 ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, _
                                 ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, _
                                 Optional ByVal p_CheckState As String = Nothing, Optional ByVal p_AccountOpen As Integer = 0) As DataTable

        Dim cSQL1 As String = ""
        ' bFound stays False unless the text-file branch below sees at least one row. That default
        ' is what sends every output option other than text-file output into the selector 2
        ' branch.
        Dim bFound As Boolean = False
        ' Option Compare Text makes this comparison case-insensitive, so "text file" or "Text
        ' File" also take this branch.
        If p_cOutputoption = "TEXT FILE" Then
            ' CLng(gAppid) throws InvalidCastException if gAppid cannot be converted to a Long,
            ' and it does so before any query is built or run.
            cSQL1 = objclsReport.getComRpt1(CLng(gAppid), 1, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, _
                                                               p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, _
                                                               p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, _
                                                               p_cDatabaseString, p_CheckState, p_AccountOpen, gSchemaLDPMS)
            dtbReader = New DataTable
            dtbReader = getDataTable(cSQL1, p_cUserId, p_cUserPassword, p_cDatabaseString, tempvar_String, gSchemaLDPMS)
            ' Starts as True and is cleared for either form of empty result: a Nothing table, or a
            ' table with zero rows.
            bFound = True
            If dtbReader Is Nothing Then bFound = False
            ' The IsNot Nothing guard uses AndAlso, so Rows is never read on a Nothing table. A
            ' Nothing result is already handled by the check above.
            If dtbReader IsNot Nothing AndAlso dtbReader.Rows.Count <= 0 Then bFound = False
        End If

        ' Or does not short-circuit, so both tests are evaluated. Example: option "PRINT REPORT"
        ' skips the first branch, bFound is False, and selector 2 runs. Option "TEXT FILE" with 3
        ' rows sets bFound to True, neither test holds, and the selector 1 rows are returned.
        ' Option "TEXT FILE" with 0 rows falls through to selector 2.
        If bFound = False Or p_cOutputoption = "PRINT REPORT" Then
            cSQL1 = objclsReport.getComRpt1(CLng(gAppid), 2, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, _
                                                                p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, _
                                                                p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, _
                                                                p_cDatabaseString, p_CheckState, p_AccountOpen, gSchemaLDPMS)
            dtbReader = New DataTable
            ' The selector 2 result is returned as is, even if it is Nothing or has no rows. No
            ' further fallback follows.
            dtbReader = getDataTable(cSQL1, p_cUserId, p_cUserPassword, p_cDatabaseString, tempvar_String, gSchemaLDPMS)

            ' bFound is always False on this path, so p_bRecordfound is set to False here.
            p_bRecordfound = bFound
            Return dtbReader
        Else
            ' It is always True here, because bFound was True to reach this branch.
            p_bRecordfound = bFound
            Return dtbReader
        End If

    End Function
    ''' <summary>
    ''' Always runs the selector 1 query first. Only when that yields Nothing or no rows and the
    ''' output option is text-file output does it replace the result with the selector 2 query. For
    ''' any other option, the empty or Nothing first result is what the caller receives.
    ''' </summary>
    Public Function ComRptUti1(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, _
                               ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, _
                               ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, _
                                ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, _
                                ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim bFound As Boolean = False
        Dim cSQL1 As String = ""
        Dim cConstr As String = ""
        ' All eighteen caller arguments are forwarded to the builder unchanged, after CLng(gAppid)
        ' and the selector, with gSchemaLDPMS appended last.
        cSQL1 = objclsReport.getComRptUti1(CLng(gAppid), 1, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, _
                                                               p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, _
                                                               p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, _
                                                               p_cDatabaseString, gSchemaLDPMS)
        dtbReader = New DataTable
        dtbReader = getDataTable(cSQL1, p_cUserId, p_cUserPassword, p_cDatabaseString, tempvar_String, gSchemaLDPMS)
        ' Found means a non-Nothing table with at least one row. For example, 0 rows gives False
        ' and 1 row gives True.
        bFound = True

        If dtbReader Is Nothing Then bFound = False
        If dtbReader IsNot Nothing AndAlso dtbReader.Rows.Count <= 0 Then bFound = False

        If bFound = False Then
            ' The retry happens only for text-file output. The comparison is case-insensitive
            ' under Option Compare Text.
            If p_cOutputoption = "TEXT FILE" Then
                ' Same arguments as the first pass except the selector, so the only difference
                ' between the two queries comes from how the builder treats selector 2.
                cSQL1 = objclsReport.getComRptUti1(CLng(gAppid), 2, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, _
                                                                p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, _
                                                                p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, _
                                                                p_cDatabaseString, gSchemaLDPMS)
                dtbReader = New DataTable
                dtbReader = getDataTable(cSQL1, p_cUserId, p_cUserPassword, p_cDatabaseString, tempvar_String, gSchemaLDPMS)
            End If
        End If
        ' Written after both passes have finished, so the value set here is the one callers read
        ' for this call.
        p_bRecordfound = bFound

        Dim a() As String

        ' May be the selector 2 table, the empty selector 1 table, or Nothing if the last
        ' getDataTable call returned Nothing.
        Return dtbReader


    End Function
    ''' <summary>
    ''' Same two-pass flow as ComRptUti1, with p_cDecflag forwarded to the builder between the date
    ''' range and the client-range arguments.
    ''' </summary>
    Public Function ComRptUti2(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, _
                               ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_cDecflag As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, _
                               ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, _
                                ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, _
                                ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable


        Dim cSQL1 As String = ""
        Dim cConstr As String = ""
        Dim ndx As Integer
        Dim bFound As Boolean = False
        cSQL1 = objclsReport.getComRptUti2(CLng(gAppid), 1, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, _
                                                               p_cDecflag, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, _
                                                               p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, _
                                                               p_cDatabaseString, gSchemaLDPMS)
        dtbReader = New DataTable
        dtbReader = getDataTable(cSQL1, p_cUserId, p_cUserPassword, p_cDatabaseString, tempvar_String, gSchemaLDPMS)
        bFound = True
        ' Same emptiness rule as the other report methods: Nothing or zero rows counts as not
        ' found.
        If dtbReader Is Nothing Then bFound = False
        If dtbReader IsNot Nothing AndAlso dtbReader.Rows.Count <= 0 Then bFound = False

        If bFound = False Then
            If p_cOutputoption = "TEXT FILE" Then
                ' The retry builder call receives the same arguments as the first pass, including
                ' gSchemaLDPMS.
                cSQL1 = objclsReport.getComRptUti2(CLng(gAppid), 2, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, _
                                                                   p_cDecflag, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, _
                                                                   p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, _
                                                                   p_cDatabaseString, gSchemaLDPMS)
                dtbReader = New DataTable
                ' Unlike the first pass, the last getDataTable argument here is Nothing rather
                ' than gSchemaLDPMS. The selector 2 query therefore runs with whatever
                ' getDataTable does when that argument is Nothing.
                dtbReader = getDataTable(cSQL1, p_cUserId, p_cUserPassword, p_cDatabaseString, tempvar_String, Nothing)

            End If
        End If
        p_bRecordfound = bFound
        Dim a() As String

        Return dtbReader
    End Function
    ''' <summary>
    ''' Same two-pass flow as ComRptUti1, through the builder's getComRptUti3. gSchemaLDPMS is
    ''' passed on both builder calls and both getDataTable calls.
    ''' </summary>
    Public Function ComRptUti3(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, _
                                ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, _
                                ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, _
                                 ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, _
                                 ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable

        Dim cSQL1 As String = ""
        Dim cConstr As String = ""
        Dim a() As String
        Dim bFound As Boolean = False

        cSQL1 = objclsReport.getComRptUti3(CLng(gAppid), 1, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, _
                                                                p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, _
                                                                p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, _
                                                                p_cDatabaseString, gSchemaLDPMS)
        dtbReader = New DataTable
        dtbReader = getDataTable(cSQL1, p_cUserId, p_cUserPassword, p_cDatabaseString, tempvar_String, gSchemaLDPMS)
        bFound = True

        If dtbReader Is Nothing Then bFound = False
        If dtbReader IsNot Nothing AndAlso dtbReader.Rows.Count <= 0 Then bFound = False

        ' An empty first pass with any option other than text-file output returns that empty
        ' table, or Nothing, directly.
        If bFound = False Then
            If p_cOutputoption = "TEXT FILE" Then
                cSQL1 = objclsReport.getComRptUti3(CLng(gAppid), 2, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, _
                                                               p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, _
                                                               p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, _
                                                               p_cDatabaseString, gSchemaLDPMS)

                dtbReader = New DataTable
                dtbReader = getDataTable(cSQL1, p_cUserId, p_cUserPassword, p_cDatabaseString, tempvar_String, gSchemaLDPMS)

            End If
        End If
        p_bRecordfound = bFound
        ' The returned table and dtbReader refer to the same result until the next report call on
        ' this instance reassigns the field.
        Return dtbReader


    End Function
    ''' <summary>
    ''' Same two-pass flow as ComRptUti1. Its retry differs from its first pass in the schema value
    ''' passed on.
    ''' </summary>
    Public Function ComRptUti4(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, _
                                 ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, _
                                 ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, _
                                  ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, _
                                  ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable

        Dim cSQL1 As String = ""
        Dim cConstr As String = ""
        Dim bFound As Boolean = False

        cSQL1 = objclsReport.getComRptUti4(CLng(gAppid), 1, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, _
                                                                p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, _
                                                                p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, _
                                                                p_cDatabaseString, gSchemaLDPMS)
        dtbReader = New DataTable
        dtbReader = getDataTable(cSQL1, p_cUserId, p_cUserPassword, p_cDatabaseString, tempvar_String, gSchemaLDPMS)
        bFound = True

        ' Nothing and zero rows are treated alike here, so a failed first query and an empty one
        ' both lead to the text-file retry.
        If dtbReader Is Nothing Then bFound = False
        If dtbReader IsNot Nothing AndAlso dtbReader.Rows.Count <= 0 Then bFound = False

        If bFound = False Then
            If p_cOutputoption = "TEXT FILE" Then
                ' For the retry, both this builder call and the getDataTable call below receive
                ' Nothing where the first pass used gSchemaLDPMS.
                cSQL1 = objclsReport.getComRptUti4(CLng(gAppid), 2, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, _
                                                               p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, _
                                                               p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, _
                                                               p_cDatabaseString, Nothing)
                dtbReader = New DataTable
                dtbReader = getDataTable(cSQL1, p_cUserId, p_cUserPassword, p_cDatabaseString, tempvar_String, Nothing)
            End If
        End If
        p_bRecordfound = bFound
        Return dtbReader


    End Function
    ''' <summary>
    ''' Same two-pass flow as ComRptUti1, with one extra builder argument read from
    ''' gArrCustumerType(16) and converted with CStr, placed just before gSchemaLDPMS.
    ''' </summary>
    Public Function ComRptUti5(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, _
                                 ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, _
                                 ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, _
                                  ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, _
                                  ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable

        Dim cSQL1 As String = ""
        Dim cConstr As String = ""
        Dim a() As String
        Dim bFound As Boolean = False
        ' gArrCustumerType must have an element at index 16, or this line throws before any query
        ' runs.
        cSQL1 = objclsReport.getComRptUti5(CLng(gAppid), 1, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, _
                                                               p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, _
                                                               p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, CStr(gArrCustumerType(16)), gSchemaLDPMS)
        dtbReader = New DataTable
        dtbReader = getDataTable(cSQL1, p_cUserId, p_cUserPassword, p_cDatabaseString, tempvar_String, gSchemaLDPMS)
        bFound = True
        If dtbReader Is Nothing Then bFound = False
        If dtbReader IsNot Nothing AndAlso dtbReader.Rows.Count <= 0 Then bFound = False

        If bFound = False Then
            If p_cOutputoption = "TEXT FILE" Then
                ' Reads index 16 again rather than reusing the first value, so the retry sees the
                ' array element as it is at that moment.
                cSQL1 = objclsReport.getComRptUti5(CLng(gAppid), 2, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, _
                                                                   p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, _
                                                                   p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, CStr(gArrCustumerType(16)), gSchemaLDPMS)
                dtbReader = New DataTable
                dtbReader = getDataTable(cSQL1, p_cUserId, p_cUserPassword, p_cDatabaseString, tempvar_String, gSchemaLDPMS)

            End If
        End If
        p_bRecordfound = bFound
        Return dtbReader


    End Function
    ''' <summary>
    ''' Same two-pass flow as ComRptUti1, through the builder's getComRptUti6, with gSchemaLDPMS on
    ''' all four calls.
    ''' </summary>
    Public Function ComRptUti6(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, _
                                    ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, _
                                    ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, _
                                     ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, _
                                     ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable


        Dim cSQL1 As String = ""
        Dim cConstr As String = ""
        Dim bFound As Boolean = False
        cSQL1 = objclsReport.getComRptUti6(CLng(gAppid), 1, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, _
                                                               p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, _
                                                               p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, _
                                                               p_cDatabaseString, gSchemaLDPMS)
        dtbReader = New DataTable
        dtbReader = getDataTable(cSQL1, p_cUserId, p_cUserPassword, p_cDatabaseString, tempvar_String, gSchemaLDPMS)
        bFound = True
        If dtbReader Is Nothing Then bFound = False
        ' With a non-Nothing table, a Rows.Count of 0 clears bFound. Any positive count keeps it
        ' True and skips the retry.
        If dtbReader IsNot Nothing AndAlso dtbReader.Rows.Count <= 0 Then bFound = False

        If bFound = False Then
            If p_cOutputoption = "TEXT FILE" Then
                cSQL1 = objclsReport.getComRptUti6(CLng(gAppid), 2, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, _
                                                               p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, _
                                                               p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, _
                                                               p_cDatabaseString, gSchemaLDPMS)
                dtbReader = New DataTable
                dtbReader = getDataTable(cSQL1, p_cUserId, p_cUserPassword, p_cDatabaseString, tempvar_String, gSchemaLDPMS)

            End If
        End If
        p_bRecordfound = bFound

        ' Returns Nothing only if the last getDataTable call that ran returned Nothing.
        Return dtbReader

    End Function
    ''' <summary>
    ''' Same two-pass flow, through the builder's getComRptUti7. Like ComRptUti1, 3, 5 and 6, it
    ''' uses gSchemaLDPMS on every builder and getDataTable call.
    ''' </summary>
    Public Function ComRptUti7(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, _
                                 ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, _
                                 ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, _
                                  ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, _
                                  ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim cSQL1 As String = ""
        Dim cConstr As String = ""
        Dim a() As String
        Dim bFound As Boolean = False
        cSQL1 = objclsReport.getComRptUti7(CLng(gAppid), 1, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, _
                                                               p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, _
                                                               p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, _
                                                               p_cDatabaseString, gSchemaLDPMS)
        dtbReader = New DataTable
        dtbReader = getDataTable(cSQL1, p_cUserId, p_cUserPassword, p_cDatabaseString, tempvar_String, gSchemaLDPMS)
        bFound = True
        ' Example: the first pass returns a table with 0 rows. With option "TEXT FILE", bFound is
        ' False, the retry runs and its table is returned. With option "PRINT REPORT", the 0-row
        ' table itself is returned.
        If dtbReader Is Nothing Then bFound = False
        If dtbReader IsNot Nothing AndAlso dtbReader.Rows.Count <= 0 Then bFound = False

        If bFound = False Then
            If p_cOutputoption = "TEXT FILE" Then
                cSQL1 = objclsReport.getComRptUti7(CLng(gAppid), 2, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, _
                                                               p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, _
                                                               p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, _
                                                               p_cDatabaseString, gSchemaLDPMS)
                dtbReader = New DataTable
                dtbReader = getDataTable(cSQL1, p_cUserId, p_cUserPassword, p_cDatabaseString, tempvar_String, gSchemaLDPMS)
            End If
        End If

        ' Set once here for the whole call, so a caller reading p_bRecordfound sees this call's
        ' first-pass outcome rather than one from an earlier call.
        p_bRecordfound = bFound
        Return dtbReader


    End Function

End Class

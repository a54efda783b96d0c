' Builds report DataTables for several report types by asking mClientReports for a result string
' and turning it into a table with CreateDatatable, using the caller's credentials and database
' string. Each public function stores the table in mDtReport, sets p_bRecordfound to say whether
' the first build produced any rows, and returns the table. When that first build is Nothing or
' empty and the output option is Preview, most of the functions build a second table, either from
' a second fetch in mode 2 or from fixed strings, so a preview can still be produced. Option
' Compare Text makes the "Preview" and "Remarks" tests case-insensitive.
Option Compare Text

Partial Public Class clsReport
    ''' <summary>
    ''' Holds the table from the latest build. Every report function overwrites it and returns it,
    ''' so a caller keeps an earlier table only through the reference it was handed.
    ''' </summary>
    Private mDtReport As DataTable

    ''' <summary>
    ''' Passed as the message argument to every CreateDatatable call in this file, alongside the
    ''' user id, password and database string.
    ''' </summary>
    Private mErrormsg As String

    ''' <summary>
    ''' Source of the result string for every report function here. It must be set before any of
    ''' them is called, or the first member access on it fails.
    ''' </summary>
    Private mClientReports As TORVEDOR.clsClientReports

    ''' <summary>
    ''' Fetches in mode 1 and builds the table. A Nothing or zero-row table clears the found flag,
    ''' and under Preview a mode 2 fetch is built and returned instead. The flag keeps its
    ''' first-pass value. With Preview and an empty first pass, the mode 2 table comes back with
    ''' p_bRecordfound False. With any other option, the empty first table comes back.
    ''' </summary>
    Public Function ComRptUti11(ByVal p_cdpid As String, _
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
     ByVal p_cUserId As String, _
                                ByVal p_cUserPassword As String, _
                                ByVal p_cDatabaseString As String) As DataTable

        Dim sResult As String = ""
        Dim sErrormsg As String = ""
        Dim bRecordfound As Boolean = False

        ' The 1 before p_cdpid selects the first fetch. gcFirmcode and gnLangcode come from shared
        ' state rather than from the arguments.
        sResult = mClientReports.getComRptUti11(gcFirmcode, 1, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, gnLangcode)


        mDtReport = New DataTable
        mDtReport = CreateDatatable(sResult, p_cUserId, p_cUserPassword, p_cDatabaseString, mErrormsg, gnLangcode)
        bRecordfound = True
        If mDtReport Is Nothing Then bRecordfound = False
        ' AndAlso skips Rows.Count when the table is Nothing. A table that exists but has zero
        ' rows also counts as no records found.
        If mDtReport IsNot Nothing AndAlso mDtReport.Rows.Count <= 0 Then bRecordfound = False
        If bRecordfound = False Then
            ' Under Option Compare Text this also matches "preview" or "PREVIEW".
            If p_cOutputoption = "Preview" Then

                '----- New Structure : 2 Jan 2018----
                sResult = mClientReports.getComRptUti11(gcFirmcode, 2, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, gnLangcode)
                mDtReport = New DataTable
                mDtReport = CreateDatatable(sResult, p_cUserId, p_cUserPassword, p_cDatabaseString, mErrormsg, gnLangcode)
            Else

            End If
        End If
        ' Reports the first-pass result, not whether the mode 2 table has rows.
        p_bRecordfound = bRecordfound
        Return mDtReport
    End Function

    ''' <summary>
    ''' Same two-pass flow as ComRptUti11, fetching through getComRptUti12 in mode 1 and, for an
    ''' empty Preview, in mode 2.
    ''' </summary>
    Public Function ComRptUti12(ByVal p_cdpid As String, _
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
     ByVal p_cUserId As String, _
                                ByVal p_cUserPassword As String, _
                                ByVal p_cDatabaseString As String) As DataTable

        Dim sResult As String = ""
        Dim sErrormsg As String = ""
        Dim bRecordfound As Boolean = False

        sResult = mClientReports.getComRptUti12(gcFirmcode, 1, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, gnLangcode)


        mDtReport = New DataTable
        mDtReport = CreateDatatable(sResult, p_cUserId, p_cUserPassword, p_cDatabaseString, mErrormsg, gnLangcode)
        bRecordfound = True
        If mDtReport Is Nothing Then bRecordfound = False
        If mDtReport IsNot Nothing AndAlso mDtReport.Rows.Count <= 0 Then bRecordfound = False
        If bRecordfound = False Then
            If p_cOutputoption = "Preview" Then

                '----- New Structure : 2 Jan 2018----
                sResult = mClientReports.getComRptUti12(gcFirmcode, 2, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, gnLangcode)
                mDtReport = New DataTable
                mDtReport = CreateDatatable(sResult, p_cUserId, p_cUserPassword, p_cDatabaseString, mErrormsg, gnLangcode)
            Else

            End If
        End If
        p_bRecordfound = bRecordfound
        Return mDtReport
    End Function

    ''' <summary>
    ''' Like ComRptUti11, but passes p_cFrankingflag and p_CheckState through to the fetch.
    ''' p_CheckState is Nothing when the caller omits it. The Preview fallback builds from fixed
    ''' text rather than from a second fetch.
    ''' </summary>
    Public Function ComRptUti13(ByVal p_cdpid As String, _
                                ByVal p_nMenuindex As Integer, _
                                ByVal p_cFilename As String, _
                                ByVal p_cOutputoption As String, _
                                ByVal p_cFromDate As String, _
                                ByVal p_cTodate As String, _
                                ByVal p_cFrankingflag As String, _
                                ByVal p_nEntireClient As Integer, _
                                ByVal p_cClientSelection As String, _
                                ByVal p_cClientFrom As String, _
                                ByVal p_cClientTo As String, _
                                ByVal p_cUdsstr As String, _
                                ByVal p_cUdscond As String, _
                                ByVal p_cReportcond As String, _
     ByVal p_cLocalOutput As String, _
     ByVal p_cServeroutput As String, _
     ByVal p_cUserId As String, _
                                ByVal p_cUserPassword As String, _
                                ByVal p_cDatabaseString As String, _
                                Optional ByVal p_CheckState As String = Nothing) As DataTable

        Dim sResult As String = ""
        Dim sErrormsg As String = ""
        Dim bRecordfound As Boolean = False

        sResult = mClientReports.getComRptUti13(gcFirmcode, 1, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_cFrankingflag, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, p_CheckState, gnLangcode)

        mDtReport = New DataTable
        mDtReport = CreateDatatable(sResult, p_cUserId, p_cUserPassword, p_cDatabaseString, mErrormsg, gnLangcode)
        bRecordfound = True
        If mDtReport Is Nothing Then bRecordfound = False
        ' Same found rule as the other functions: Nothing or zero rows gives False.
        If mDtReport IsNot Nothing AndAlso mDtReport.Rows.Count <= 0 Then bRecordfound = False
        If bRecordfound = False Then
            If p_cOutputoption = "Preview" Then

                ''----- New Structure : 2 Jan 2018----
                sResult = "UtilityQuery13"
                ' Each appended fragment joins the previous text with no separator. The combined
                ' string replaces a fetched result as the input to CreateDatatable.
                sResult &= "UtilityQueryy12"
                sResult &= "UtilityQuery13a"
                sResult &= "UtilityQuery13aa"
                sResult &= "UtilityQuery13aaa"
                sResult &= "UtilityQuery13aaaa"
                mDtReport = New DataTable
                mDtReport = CreateDatatable(sResult, p_cUserId, p_cUserPassword, p_cDatabaseString, mErrormsg, gnLangcode)
            Else

            End If
        End If
        ' False here means the first build was empty, even when the fallback table has rows.
        p_bRecordfound = bRecordfound
        Return mDtReport
    End Function


    ''' <summary>
    ''' Single-fetch version whose call carries neither gcFirmcode nor a mode number. Its Preview
    ''' fallback builds from ten fixed fragments.
    ''' </summary>
    Public Function ComRpttracker(ByVal p_cdpid As String, _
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
     ByVal p_cUserId As String, _
                                ByVal p_cUserPassword As String, _
                                ByVal p_cDatabaseString As String) As DataTable


        Dim sResult As String = ""
        Dim sDivision As String = ""
        Dim bRecordfound As Boolean = False
        ' p_cReportcond must hold at least one '|'. With none, Split yields a single element and
        ' narr(1) raises IndexOutOfRangeException. A Nothing value fails at Split itself.
        Dim narr() As String = p_cReportcond.Split("|"c)
        narr(0) &= sDivision
        narr(1) &= sDivision

        sResult = ""
        ' Unlike the Uti functions, this passes p_cReportcond exactly as received and no firm code
        ' or mode number.
        sResult = mClientReports.getComRpttracker(p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, gnLangcode)

        mDtReport = New DataTable
        mDtReport = CreateDatatable(sResult, p_cUserId, p_cUserPassword, p_cDatabaseString, mErrormsg, gnLangcode)
        bRecordfound = True
        If mDtReport Is Nothing Then bRecordfound = False
        If mDtReport IsNot Nothing AndAlso mDtReport.Rows.Count <= 0 Then bRecordfound = False
        If bRecordfound = False Then
            If p_cOutputoption = "Preview" Then

                'NewStructure : 03-14-2024
                ' NewStructure : 10-25-2023
                sResult = ""
                ' Ten fragments are concatenated in order 0 to 9 with no separator to form the
                ' fallback input.
                sResult &= "ComRptTracker0"
                sResult &= "ComRptTracker1"
                sResult &= "ComRptTracker2"
                sResult &= "ComRptTracker3"
                sResult &= "ComRptTracker4"
                sResult &= "ComRptTracker5"
                sResult &= "ComRptTracker6"
                sResult &= "ComRptTracker7"
                sResult &= "ComRptTracker8"
                sResult &= "ComRptTracker9"
                mDtReport = New DataTable
                mDtReport = CreateDatatable(sResult, p_cUserId, p_cUserPassword, p_cDatabaseString, mErrormsg, gnLangcode)

            Else

            End If
        End If

        ' As elsewhere, False means the first build was empty, whatever the fallback produced.
        p_bRecordfound = bRecordfound
        Return mDtReport
    End Function


    ''' <summary>
    ''' Builds one table with no fallback. Both branches make the same fetch, passing p_option,
    ''' p_cCondition and gaReportfield(16) as a string. The found flag is cleared only for Preview,
    ''' so an empty result with the output option "Print" still reports True.
    ''' </summary>
    Public Function ComRptDuplicate(ByVal p_nMenuindex As Integer, _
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
                               ByRef p_option As String, _
                               ByVal p_cCondition As String, _
                               ByVal p_cLocalOutput As String, _
                               ByVal p_cServeroutput As String, _
                               ByVal p_cUserId As String, _
                               ByVal p_cUserPassword As String, _
                               ByVal p_cDatabaseString As String) As DataTable


        Dim sResult As String = ""
        Dim sErrormsg As String = ""
        Dim bRecordfound As Boolean = False
        Dim dtValue As New DataTable
        Dim lcValue As String = ""
        Dim lcValue1 As String = ""

        ' Text comparison, so "remarks" in any letter case takes this branch.
        If p_option = "Remarks" Then
            ' gaReportfield(16) is converted with CStr before being passed as an argument.
            sResult = mClientReports.getComRptDuplicate(gcFirmcode, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_option, p_cCondition, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, CStr(gaReportfield(16)), gnLangcode)
            mDtReport = New DataTable
            mDtReport = CreateDatatable(sResult, p_cUserId, p_cUserPassword, p_cDatabaseString, mErrormsg, gnLangcode)
            bRecordfound = True
            ' And evaluates both sides, which does no harm here because neither side touches the
            ' table's members.
            If mDtReport Is Nothing And p_cOutputoption = "Preview" Then bRecordfound = False
            ' AndAlso and And share precedence and group left to right, so this reads as (table
            ' exists AndAlso no rows) And Preview.
            If mDtReport IsNot Nothing AndAlso mDtReport.Rows.Count <= 0 And p_cOutputoption = "Preview" Then bRecordfound = False

        Else
            Dim dtValue2 As New DataTable
            Dim lcValue2 As String = ""
            Dim lcValue3 As String = ""

            sResult = mClientReports.getComRptDuplicate(gcFirmcode, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_option, p_cCondition, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, CStr(gaReportfield(16)), gnLangcode)

            mDtReport = New DataTable
            mDtReport = CreateDatatable(sResult, p_cUserId, p_cUserPassword, p_cDatabaseString, mErrormsg, gnLangcode)
            bRecordfound = True
            If mDtReport Is Nothing And p_cOutputoption = "Preview" Then bRecordfound = False
            If mDtReport IsNot Nothing AndAlso mDtReport.Rows.Count <= 0 And p_cOutputoption = "Preview" Then bRecordfound = False

        End If

        ' Both branches set the flag by the same rule, so p_option only changes which condition
        ' the fetch receives.
        p_bRecordfound = bRecordfound
        Return mDtReport

    End Function


End Class

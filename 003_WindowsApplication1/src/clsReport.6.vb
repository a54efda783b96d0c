' Builds report tables. Each public function passes its report settings, client range, conditions
' and credentials to the matching get method of the clsClientReports object in lcNotiFy, and gets
' a string back. It then hands that string, with the same user id, password and database string,
' to clsDatabase.fillDataTable. The resulting DataTable is stored in the shared field
' lobjDataTable and returned, and p_bRecordfound is set to True only when that table exists and
' has at least one row. Both lobjDataTable and lcErrMsg belong to the instance, so each call
' overwrites what the previous call left there. Functions with a Try block send exceptions to
' handleExceptions, while the rest let them reach the caller.
Option Compare Text
Imports TORVEDOR
Partial Public Class clsReport
    ''' <summary>
    ''' Holds the table from the most recent report call. Every function writes it, so its contents
    ''' always belong to whichever report ran last on this instance.
    ''' </summary>
    Private lobjDataTable As DataTable
    ''' <summary>
    ''' Error argument handed to clsDatabase.fillDataTable by ClientUpdateRequestAudit and
    ''' UCCExpRpt. The other functions pass their own local lcErrStr, so they leave this field
    ''' untouched.
    ''' </summary>
    Private lcErrMsg As String
    ''' <summary>
    ''' Report builder that every function here calls first. Its get methods return the string that
    ''' is then passed to clsDatabase.fillDataTable, so this field must refer to an object before
    ''' any report function runs.
    ''' </summary>
    Private lcNotiFy As clsClientReports
    ''' <summary>
    ''' Takes both string and Date forms of the period and forwards all of them to the builder,
    ''' which needs them in that order with gcReportFields last. Unlike most builders here, this one
    ''' is not given gcUser.
    ''' </summary>
    Public Function ClientUpdateRequestAudit(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_lcString As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, ByVal p_dFromDate As Date, ByVal p_DToDate As Date) As DataTable
        Dim lcStr As String = ""
        Dim lcErrStr As String = ""
        Dim llRecordfound As Boolean = False
        Dim lcArray() As String
        Try
            ' Everything after this line depends on the builder's string. If the builder throws,
            ' control jumps to the Catch block and p_bRecordfound keeps whatever an earlier call
            ' set.
            lcStr = lcNotiFy.getClientUpdateRequestAudit(p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_lcString, p_CheckState, p_cUserId, p_cUserPassword, p_cDatabaseString, p_dFromDate, p_DToDate, gcReportFields)
            lobjDataTable = New DataTable
            ' The new table from the line above is replaced by whatever fillDataTable returns,
            ' which may be Nothing. The field lcErrMsg is given as the error argument.
            lobjDataTable = clsDatabase.fillDataTable(lcStr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrMsg, gcReportFields)
            ' Starts from True and clears it for the two empty cases. For example, a table with 4
            ' rows keeps True, while Nothing or 0 rows gives False.
            llRecordfound = True
            If lobjDataTable Is Nothing Then
                llRecordfound = False
            ElseIf lobjDataTable.Rows.Count <= 0 Then
                llRecordfound = False
            End If
            ' The flag is written just before returning, so callers can test it right after the
            ' call to decide whether the report has anything to show.
            p_bRecordfound = llRecordfound
            Return lobjDataTable
        Catch ex As Exception
            ' After handleExceptions returns, execution falls through to End Function without a
            ' Return. The function then yields Nothing, the default for a DataTable result.
            handleExceptions(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Looks up a report in two passes. The first request goes to getUCCExpRpt with 1 as its second
    ''' argument, and a second request with 2 is made only when the first finds no rows. P_cOption
    ''' defaults to FIRSTTRANSMITDATE and p_CheckState to Nothing, and both are forwarded unchanged.
    ''' There is no Try block, so any exception goes to the caller.
    ''' </summary>
    Public Function UCCExpRpt(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, Optional ByVal p_CheckState As String = Nothing, Optional ByVal P_cOption As String = "FIRSTTRANSMITDATE") As DataTable
        Dim lcStr As String = "", llRecordfound As Boolean = False
        lcStr = ""
        ' The three Nothing arguments and gcPathFields sit between p_CheckState and P_cOption.
        ' Their order must match the builder's parameter list.
        lcStr = lcNotiFy.getUCCExpRpt(gcUser, 1, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, p_CheckState, Nothing, Nothing, Nothing, gcReportFields, gcPathFields, P_cOption)
        lobjDataTable = New DataTable
        lobjDataTable = clsDatabase.fillDataTable(lcStr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrMsg, gcReportFields)
        llRecordfound = True
        ' Both tests must run in this order. The second uses AndAlso so that Rows is never read
        ' when the table is Nothing.
        If lobjDataTable Is Nothing Then llRecordfound = False
        If lobjDataTable IsNot Nothing AndAlso lobjDataTable.Rows.Count <= 0 Then llRecordfound = False
        ' Reached when the first pass gave Nothing or an empty table. Only the Fatcawise output
        ' option tries again, and any other option returns that first result with the flag False.
        If llRecordfound = False Then
            ' Because of Option Compare Text, this test is case-insensitive, so an option of
            ' FATCAWISE or fatcawise also triggers the second pass.
            If p_cOutputoption = "Fatcawise" Then
                ' Same arguments as the first pass except 2 in place of 1. For example, if pass
                ' one returns 0 rows and this pass returns 5, the function returns the 5-row table
                ' with the flag True.
                lcStr = lcNotiFy.getUCCExpRpt(gcUser, 2, p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, p_CheckState, Nothing, Nothing, Nothing, gcReportFields, gcPathFields, P_cOption)
                lobjDataTable = New DataTable
                lobjDataTable = clsDatabase.fillDataTable(lcStr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrMsg, gcReportFields)
                ' Sets the flag in one expression for the second pass: True only for a table that
                ' exists and has rows.
                llRecordfound = lobjDataTable IsNot Nothing AndAlso lobjDataTable.Rows.Count > 0
            End If
            p_bRecordfound = llRecordfound
            Return lobjDataTable
        Else
            p_bRecordfound = llRecordfound
            Return lobjDataTable
        End If
    End Function
    ''' <summary>
    ''' p_option is declared ByRef and handed straight to the builder. Any change made there reaches
    ''' the caller only if the builder's parameter is ByRef too. Errors from the builder or from
    ''' fillDataTable are not caught here.
    ''' </summary>
    Public Function TeleAuditorRpt(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcStr As String = "", lcErrStr As String = "", llRecordfound As Boolean = False
        lcStr = lcNotiFy.getTeleAuditorRpt(p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_option, p_cCondition, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, gcReportFields)
        lobjDataTable = New DataTable
        ' Uses the local lcErrStr as the error argument, so whatever it receives is discarded when
        ' the function returns.
        lobjDataTable = clsDatabase.fillDataTable(lcStr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrStr, gcReportFields)
        ' Set to True, then cleared for Nothing and again for zero rows. The AndAlso keeps the row
        ' test from running against Nothing.
        llRecordfound = True
        If lobjDataTable Is Nothing Then llRecordfound = False
        If lobjDataTable IsNot Nothing AndAlso lobjDataTable.Rows.Count <= 0 Then llRecordfound = False
        p_bRecordfound = llRecordfound
        Return lobjDataTable
    End Function
    ''' <summary>
    ''' Adds p_cAccountType after p_cCondition and gives gcUser to the builder first. The call runs
    ''' inside a Try block, so failures are reported through handleExceptions instead of reaching
    ''' the caller.
    ''' </summary>
    Public Function ComrptFatca(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cAccountType As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcStr As String = "", lcErrStr As String = "", llRecordfound As Boolean = False
        Dim lcArray() As String
        Try
            ' The argument order here is gcUser, menu index, file, output, dates, client scope,
            ' conditions, account type, outputs, check state, credentials, and then
            ' gcReportFields.
            lcStr = lcNotiFy.getComrptFatca(gcUser, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_option, p_cCondition, p_cAccountType, p_cLocalOutput, p_cServeroutput, p_CheckState, p_cUserId, p_cUserPassword, p_cDatabaseString, gcReportFields)
            lobjDataTable = New DataTable
            lobjDataTable = clsDatabase.fillDataTable(lcStr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrStr, gcReportFields)
            llRecordfound = True
            ' The ElseIf reads Rows.Count only after the table has been confirmed not to be
            ' Nothing.
            If lobjDataTable Is Nothing Then
                llRecordfound = False
            ElseIf lobjDataTable.Rows.Count <= 0 Then
                llRecordfound = False
            End If
            p_bRecordfound = llRecordfound
            Return lobjDataTable
        Catch ex As Exception
            ' If handleExceptions returns, the function ends with no Return and the caller
            ' receives Nothing with p_bRecordfound unchanged.
            handleExceptions(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Follows the common pattern without a Try block and passes gcUser to the builder first. An
    ''' empty or missing table sets the flag to False.
    ''' </summary>
    Public Function InwardDetailsRpt(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcStr As String = "", lcErrStr As String = "", llRecordfound As Boolean = False
        lcStr = lcNotiFy.getInwardDetailsRpt(gcUser, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_option, p_cCondition, p_cLocalOutput, p_cServeroutput, p_CheckState, p_cUserId, p_cUserPassword, p_cDatabaseString, gcReportFields)
        lobjDataTable = New DataTable
        ' The error text goes to the local lcErrStr, not the shared lcErrMsg field.
        lobjDataTable = clsDatabase.fillDataTable(lcStr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrStr, gcReportFields)
        llRecordfound = True
        If lobjDataTable Is Nothing Then llRecordfound = False
        If lobjDataTable IsNot Nothing AndAlso lobjDataTable.Rows.Count <= 0 Then llRecordfound = False
        p_bRecordfound = llRecordfound
        Return lobjDataTable
    End Function
    ''' <summary>
    ''' Same pattern as InwardDetailsRpt, except that the builder is not given gcUser.
    ''' </summary>
    Public Function SplitModificationRpt(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcStr As String = "", lcErrStr As String = "", llRecordfound As Boolean = False
        lcStr = ""
        lcStr = lcNotiFy.getSplitModificationRpt(p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_option, p_cCondition, p_cLocalOutput, p_cServeroutput, p_CheckState, p_cUserId, p_cUserPassword, p_cDatabaseString, gcReportFields)
        lobjDataTable = New DataTable
        ' Whatever fillDataTable returns, including Nothing, becomes both the stored field and the
        ' return value.
        lobjDataTable = clsDatabase.fillDataTable(lcStr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrStr, gcReportFields)
        llRecordfound = True
        If lobjDataTable Is Nothing Then llRecordfound = False
        If lobjDataTable IsNot Nothing AndAlso lobjDataTable.Rows.Count <= 0 Then llRecordfound = False
        p_bRecordfound = llRecordfound
        Return lobjDataTable
    End Function
    ''' <summary>
    ''' Passes gcUser to its builder first, like InwardDetailsRpt. The rest of the arguments follow
    ''' the same order with gcReportFields last.
    ''' </summary>
    Public Function CDDClientDetailsRpt(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcStr As String = "", lcErrStr As String = "", llRecordfound As Boolean = False
        lcStr = ""
        lcStr = lcNotiFy.getCDDClientDetailsRpt(gcUser, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_option, p_cCondition, p_cLocalOutput, p_cServeroutput, p_CheckState, p_cUserId, p_cUserPassword, p_cDatabaseString, gcReportFields)
        lobjDataTable = New DataTable
        ' The returned table may be Nothing. The two checks below turn that case, and the zero-row
        ' case, into False.
        lobjDataTable = clsDatabase.fillDataTable(lcStr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrStr, gcReportFields)
        llRecordfound = True
        If lobjDataTable Is Nothing Then llRecordfound = False
        If lobjDataTable IsNot Nothing AndAlso lobjDataTable.Rows.Count <= 0 Then llRecordfound = False
        p_bRecordfound = llRecordfound
        Return lobjDataTable
    End Function
    ''' <summary>
    ''' Builder call without gcUser. Exceptions from it or from fillDataTable go to the caller.
    ''' </summary>
    Public Function CDDClientAuditRpt(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcStr As String = "", lcErrStr As String = "", llRecordfound As Boolean = False
        lcStr = ""
        lcStr = lcNotiFy.getCDDClientAuditRpt(p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_option, p_cCondition, p_cLocalOutput, p_cServeroutput, p_CheckState, p_cUserId, p_cUserPassword, p_cDatabaseString, gcReportFields)
        lobjDataTable = New DataTable
        lobjDataTable = clsDatabase.fillDataTable(lcStr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrStr, gcReportFields)
        llRecordfound = True
        ' For example, a result of Nothing sets the flag to False on this line, and the next line
        ' is skipped by AndAlso.
        If lobjDataTable Is Nothing Then llRecordfound = False
        If lobjDataTable IsNot Nothing AndAlso lobjDataTable.Rows.Count <= 0 Then llRecordfound = False
        p_bRecordfound = llRecordfound
        Return lobjDataTable
    End Function
    ''' <summary>
    ''' Same pattern as CDDClientAuditRpt, with its own builder method and no gcUser.
    ''' </summary>
    Public Function CIPClientDetails(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcStr As String = "", lcErrStr As String = "", llRecordfound As Boolean = False
        lcStr = ""
        lcStr = lcNotiFy.getCIPClientDetails(p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_option, p_cCondition, p_cLocalOutput, p_cServeroutput, p_CheckState, p_cUserId, p_cUserPassword, p_cDatabaseString, gcReportFields)
        lobjDataTable = New DataTable
        lobjDataTable = clsDatabase.fillDataTable(lcStr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrStr, gcReportFields)
        llRecordfound = True
        ' These two checks set the flag to False for Nothing and for an empty table, and leave it
        ' True for any table with at least one row.
        If lobjDataTable Is Nothing Then llRecordfound = False
        If lobjDataTable IsNot Nothing AndAlso lobjDataTable.Rows.Count <= 0 Then llRecordfound = False
        p_bRecordfound = llRecordfound
        Return lobjDataTable
    End Function
    ''' <summary>
    ''' Calls its builder directly without first clearing lcStr, which the other functions do. The
    ''' result is the same because lcStr is assigned from the call either way.
    ''' </summary>
    Public Function UtiUIDAuthDetailsRpt(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcStr As String = "", lcErrStr As String = "", llRecordfound As Boolean = False
        lcStr = lcNotiFy.getUtiUIDAuthDetailsRpt(p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_option, p_cCondition, p_cLocalOutput, p_cServeroutput, p_CheckState, p_cUserId, p_cUserPassword, p_cDatabaseString, gcReportFields)
        lobjDataTable = New DataTable
        ' Same fillDataTable call shape as the rest of the file: builder string, credentials,
        ' local error string and gcReportFields.
        lobjDataTable = clsDatabase.fillDataTable(lcStr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrStr, gcReportFields)
        llRecordfound = True
        If lobjDataTable Is Nothing Then llRecordfound = False
        If lobjDataTable IsNot Nothing AndAlso lobjDataTable.Rows.Count <= 0 Then llRecordfound = False
        p_bRecordfound = llRecordfound
        Return lobjDataTable
    End Function
    ''' <summary>
    ''' Has the longest argument list in the file. It adds p_cAccountType after p_cCondition and
    ''' p_modifynoString just before gcReportFields, and passes gcUser first. The call runs inside a
    ''' Try block.
    ''' </summary>
    Public Function StockHoldingRpt(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cAccountType As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, ByVal p_modifynoString As String) As DataTable
        Dim lcStr As String = "", lcErrStr As String = "", llRecordfound As Boolean = False
        Dim lcArray() As String
        Try
            ' p_modifynoString must stay in the second-to-last position so that gcReportFields
            ' remains the final argument.
            lcStr = lcNotiFy.getStockHoldingRpt(gcUser, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_option, p_cCondition, p_cAccountType, p_cLocalOutput, p_cServeroutput, p_CheckState, p_cUserId, p_cUserPassword, p_cDatabaseString, p_modifynoString, gcReportFields)
            lobjDataTable = New DataTable
            lobjDataTable = clsDatabase.fillDataTable(lcStr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrStr, gcReportFields)
            llRecordfound = True
            ' Nothing and zero rows both give False. A table with rows keeps the True set just
            ' above.
            If lobjDataTable Is Nothing Then
                llRecordfound = False
            ElseIf lobjDataTable.Rows.Count <= 0 Then
                llRecordfound = False
            End If
            p_bRecordfound = llRecordfound
            Return lobjDataTable
        Catch ex As Exception
            ' When the handler returns, control reaches End Function, so the caller gets Nothing
            ' and must not assume the flag describes this call.
            handleExceptions(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Same pattern as CIPClientDetails: no gcUser, no Try block, and the flag is set from whether
    ''' the table exists and has rows.
    ''' </summary>
    Public Function comRptUtiRelBankReport(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcStr As String = "", lcErrStr As String = "", llRecordfound As Boolean = False
        lcStr = ""
        lcStr = lcNotiFy.getcomRptUtiRelBankReport(p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_option, p_cCondition, p_cLocalOutput, p_cServeroutput, p_CheckState, p_cUserId, p_cUserPassword, p_cDatabaseString, gcReportFields)
        lobjDataTable = New DataTable
        ' The table replaces lobjDataTable, so an earlier report's table on this instance is no
        ' longer held by the field.
        lobjDataTable = clsDatabase.fillDataTable(lcStr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrStr, gcReportFields)
        llRecordfound = True
        If lobjDataTable Is Nothing Then llRecordfound = False
        If lobjDataTable IsNot Nothing AndAlso lobjDataTable.Rows.Count <= 0 Then llRecordfound = False
        p_bRecordfound = llRecordfound
        Return lobjDataTable
    End Function
    ''' <summary>
    ''' Same arguments as the other single-pass reports but wrapped in a Try block, so errors from
    ''' the builder or the fill step are routed to handleExceptions.
    ''' </summary>
    Public Function UpdateReekycData(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcStr As String = "", lcErrStr As String = "", llRecordfound As Boolean = False
        Dim lcArray() As String
        Try
            lcStr = ""
            ' The builder receives no gcUser. It gets p_option as given by the caller through the
            ' ByRef parameter.
            lcStr = lcNotiFy.getUpdateReekycData(p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_option, p_cCondition, p_cLocalOutput, p_cServeroutput, p_CheckState, p_cUserId, p_cUserPassword, p_cDatabaseString, gcReportFields)
            lobjDataTable = New DataTable
            lobjDataTable = clsDatabase.fillDataTable(lcStr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrStr, gcReportFields)
            llRecordfound = True
            ' Checks Nothing first so that Rows.Count is read only when a table came back.
            If lobjDataTable Is Nothing Then
                llRecordfound = False
            ElseIf lobjDataTable.Rows.Count <= 0 Then
                llRecordfound = False
            End If
            p_bRecordfound = llRecordfound
            Return lobjDataTable
        Catch ex As Exception
            ' After this call the function returns Nothing, and p_bRecordfound keeps the value
            ' from whichever report last set it.
            handleExceptions(ex, Me)
        End Try
    End Function
End Class

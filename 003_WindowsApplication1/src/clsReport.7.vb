' Runs a set of client reports as database queries and hands each result back as a DataTable. Each
' public function follows the same path: oclsClientReports builds the SQL text from the caller's
' filters, then oclsExecute.fnGetTableFromDB runs it with the caller's user id, password and
' database string. The functions share class state. oDs holds the latest table, p_bRecordfound
' reports whether it had rows, and p_cBrowserUserAgent is passed on to both calls. A caller should
' read p_bRecordfound straight after the call, because the next report overwrites oDs and the
' flag.
Imports System.Data.OracleClient
Imports TORVEDOR
Imports System.Data.SqlClient
Imports CCMService.Entity
Imports System.Configuration.ConfigurationSettings
Imports DevExpress.XtraReports.UI
Imports System.Linq
Imports CCMService.Services
Partial Public Class clsReport



#Region "CKYC Modified Data"
    ''' <summary>
    ''' Builds and runs the CKYC modified-data query from the full filter set: dates, client range,
    ''' UDS strings and output options. It returns the table, or Nothing if an exception is thrown.
    ''' </summary>
    Public Function CkycModifiedData(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim cSql As String = ""
        Dim cErrormsg As String = ""
        Dim bResult As Boolean = False
        Try
            ' The class-level report name mP_cReportName goes first, so the SQL builder can vary
            ' its query by report. p_option is ByRef in both signatures, so any value the builder
            ' writes to it can reach this method's caller.
            cSql = oclsClientReports.getCkycModifiedData(mP_cReportName, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_option, p_cCondition, p_cLocalOutput, p_cServeroutput, p_CheckState, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cBrowserUserAgent)
            oDs = New DataTable
            oDs = oclsExecute.fnGetTableFromDB(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, cErrormsg, p_cBrowserUserAgent)
            bResult = True
            ' The flag is True only for a non-null table with at least one row. A table with 0
            ' rows gives False, but the empty table is still returned rather than Nothing.
            If oDs Is Nothing Then
                bResult = False
            ElseIf oDs.Rows.Count <= 0 Then
                bResult = False
            End If
            ' The flag is not cleared before the Try here. If an exception is thrown,
            ' p_bRecordfound keeps whatever value the previous report left.
            p_bRecordfound = bResult
            CkycModifiedData = oDs
        Catch ex As Exception
            ' The exception is logged, not rethrown. The function result was never assigned on
            ' this path, so the caller receives Nothing.
            LogException(ex, Me)
        End Try
    End Function

#End Region
#Region "Auto Email SMS Log"
    ''' <summary>
    ''' Same query-run-check sequence as the CKYC report, with the same parameters, but for the
    ''' automatic email and SMS log.
    ''' </summary>
    Public Function AutoEmailSMSLog(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim cSql As String = ""
        Dim cErrormsg As String = ""
        Dim bResult As Boolean = False
        Try
            cSql = ""
            ' Unlike the CKYC call, no report name is passed, so the builder's query does not
            ' depend on mP_cReportName.
            cSql = oclsClientReports.getAutoEmailSMSLog(p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_option, p_cCondition, p_cLocalOutput, p_cServeroutput, p_CheckState, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cBrowserUserAgent)
            oDs = New DataTable
            oDs = oclsExecute.fnGetTableFromDB(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, cErrormsg, p_cBrowserUserAgent)
            bResult = True
            If oDs Is Nothing Then
                bResult = False
            ElseIf oDs.Rows.Count <= 0 Then
                bResult = False
            End If
            p_bRecordfound = bResult
            AutoEmailSMSLog = oDs
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Function

#End Region
#Region "Document Details"
    ''' <summary>
    ''' Lists document details for a date range only. Client and output filters play no part in the
    ''' query.
    ''' </summary>
    Public Function DocumentDetails(ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim cSql As String = ""
        Dim bResult As Boolean = False
        Try
            ' Clearing the flag before any work means an exception thrown while building or
            ' running the query leaves p_bRecordfound False.
            p_bRecordfound = bResult
            cSql = oclsClientReports.getDocumentDetails(p_cFromDate, p_cTodate, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cBrowserUserAgent)
            oDs = New DataTable
            ' This method and those below pass the class-level ErrorInfo to the executor, not a
            ' local string.
            oDs = oclsExecute.fnGetTableFromDB(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, ErrorInfo, p_cBrowserUserAgent)
            bResult = True
            If oDs Is Nothing Then
                bResult = False
            ElseIf oDs.Rows.Count <= 0 Then
                bResult = False
            End If
            p_bRecordfound = bResult
            DocumentDetails = oDs
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Function
#End Region
#Region "Client Bank Details"
    ''' <summary>
    ''' Client bank details for a date range. p_ReportOption is forwarded to the SQL builder
    ''' together with mP_cReportname to choose the query shape.
    ''' </summary>
    Public Function ClientBankDetails(ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, ByVal p_ReportOption As String) As DataTable
        Dim cSql As String
        Dim bResult As Boolean = False
        Try
            ' cSql has no initial value here, but it is only read after this assignment succeeds.
            cSql = oclsClientReports.getClientBankDetails(mP_CReportname, p_cFromDate, p_cTodate, p_cUserId, p_cUserPassword, p_cDatabaseString, p_ReportOption, p_cBrowserUserAgent)
            oDs = New DataTable
            oDs = oclsExecute.fnGetTableFromDB(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, ErrorInfo, p_cBrowserUserAgent)
            bResult = True
            If oDs Is Nothing Then
                bResult = False
            ElseIf oDs.Rows.Count <= 0 Then
                bResult = False
            End If
            p_bRecordfound = bResult
            ClientBankDetails = oDs
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Function

#End Region
#Region "Beneficiary Details"
    ''' <summary>
    ''' Beneficiary details for a date range. Only the dates and credentials shape the query.
    ''' </summary>
    Public Function BeneficiaryDetails(ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim cSql As String
        Dim bResult As Boolean = False
        Try
            cSql = oclsClientReports.getBeneficiaryDetails(p_cFromDate, p_cTodate, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cBrowserUserAgent)
            oDs = New DataTable
            oDs = oclsExecute.fnGetTableFromDB(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, ErrorInfo, p_cBrowserUserAgent)
            bResult = True
            If oDs Is Nothing Then
                bResult = False
            ElseIf oDs.Rows.Count <= 0 Then
                bResult = False
            End If
            ' Same rule as elsewhere: a returned table with rows gives True, and a null or empty
            ' result gives False.
            p_bRecordfound = bResult
            BeneficiaryDetails = oDs
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Function
#End Region
#Region "State Charges Report"
    ''' <summary>
    ''' State-wise charges for a date range, narrowed by p_State and p_ReportOption, which are both
    ''' forwarded to the builder.
    ''' </summary>
    Public Function StateChargesReport(ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, ByVal p_ReportOption As String, ByVal p_State As String) As DataTable
        Dim cSql As String
        Dim bResult As Boolean = False
        Try
            ' Reset first, so a failed query never leaves True from an earlier report.
            p_bRecordfound = bResult
            cSql = ""
            cSql = oclsClientReports.getStateChargesReport(p_cFromDate, p_cTodate, p_cUserId, p_cUserPassword, p_cDatabaseString, p_ReportOption, p_State, p_cBrowserUserAgent)
            oDs = New DataTable
            oDs = oclsExecute.fnGetTableFromDB(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, ErrorInfo, p_cBrowserUserAgent)
            bResult = True
            If oDs Is Nothing Then
                bResult = False
            ElseIf oDs.Rows.Count <= 0 Then
                bResult = False
            End If
            p_bRecordfound = bResult
            StateChargesReport = oDs
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Function
#End Region
#Region "PAN Verify Report"
    ''' <summary>
    ''' PAN verification report for a date range. mP_CReportname is passed so the builder can pick
    ''' the variant.
    ''' </summary>
    Public Function PanVerifyReport(ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim cSql As String
        Dim bResult As Boolean = False
        Try
            p_bRecordfound = bResult
            cSql = ""
            cSql = oclsClientReports.getPanVerifyReport(mP_CReportname, p_cFromDate, p_cTodate, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cBrowserUserAgent)
            oDs = New DataTable
            oDs = oclsExecute.fnGetTableFromDB(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, ErrorInfo, p_cBrowserUserAgent)
            bResult = True
            If oDs Is Nothing Then
                bResult = False
            ElseIf oDs.Rows.Count <= 0 Then
                bResult = False
            End If
            p_bRecordfound = bResult
            PanVerifyReport = oDs
        Catch ex As Exception
            ' Logged and swallowed. The caller gets Nothing, and p_bRecordfound stays False from
            ' the reset above.
            LogException(ex, Me)
        End Try
    End Function
#End Region
End Class

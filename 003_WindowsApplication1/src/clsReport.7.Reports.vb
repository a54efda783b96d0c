Imports System.Data.OracleClient
Imports TORVEDOR
Imports System.Data.SqlClient
Imports CCMService.Entity
Imports System.Configuration.ConfigurationSettings
Imports DevExpress.XtraReports.UI
Imports System.Linq
Imports CCMService.Services
Partial Public Class clsReport
#Region "Upload variables"
    ''' <summary>
    ''' Holds the table from the most recent report. Every method replaces it, so the table one call
    ''' returns stays referenced here until the next report runs.
    ''' </summary>
    Private oDs As DataTable
    Private ErrorInfo As String
    ''' <summary>
    ''' Builds the SQL text for each report. This class only runs that text through oclsExecute and
    ''' reports whether rows came back.
    ''' </summary>
    Private oclsClientReports As TORVEDOR.clsClientReports
#End Region
#Region "Action Audit Report"
    ''' <summary>
    ''' p_User goes only to the query builder. p_cUserId is the login that also opens the database
    ''' connection.
    ''' </summary>
    Public Function ActionAuditReport(ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, ByVal p_User As String) As DataTable
        Dim cSql As String
        Dim bResult As Boolean = False
        Try
            ' p_User follows the connection string, and the browser user agent is always last.
            cSql = oclsClientReports.getActionAuditReport(p_cFromDate, p_cTodate, p_cUserId, p_cUserPassword, p_cDatabaseString, p_User, p_cBrowserUserAgent)
            oDs = New DataTable
            oDs = oclsExecute.fnGetTableFromDB(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, ErrorInfo, p_cBrowserUserAgent)
            bResult = True
            If oDs Is Nothing Then
                bResult = False
            ElseIf oDs.Rows.Count <= 0 Then
                bResult = False
            End If
            p_bRecordfound = bResult
            ActionAuditReport = oDs
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Function
#End Region
#Region "InwardRejectionLog"
    Public Function InwardRejectionLog(ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim cSql As String
        Dim bResult As Boolean = False
        Try
            cSql = oclsClientReports.getInwardRejectionLog(p_cFromDate, p_cTodate, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cBrowserUserAgent)
            oDs = New DataTable
            oDs = oclsExecute.fnGetTableFromDB(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, ErrorInfo, p_cBrowserUserAgent)
            bResult = True
            If oDs Is Nothing Then
                bResult = False
            ElseIf oDs.Rows.Count <= 0 Then
                bResult = False
            End If
            p_bRecordfound = bResult
            InwardRejectionLog = oDs
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Function
#End Region

#Region "UCC Batch wise log"
    Public Function UCCBatchWiseLog(ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim cSql As String
        Dim bResult As Boolean = False
        Try
            cSql = oclsClientReports.getUCCBatchWiseLog(p_cFromDate, p_cTodate, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cBrowserUserAgent)
            oDs = New DataTable
            oDs = oclsExecute.fnGetTableFromDB(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, ErrorInfo, p_cBrowserUserAgent)
            bResult = True
            If oDs Is Nothing Then
                bResult = False
            ElseIf oDs.Rows.Count <= 0 Then
                bResult = False
            End If
            p_bRecordfound = bResult
            UCCBatchWiseLog = oDs
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Function
#End Region

#Region "Department Wise Closing stage"
    ''' <summary>
    ''' Takes no date range, so the builder gets only the connection details and the user agent.
    ''' </summary>
    Public Function DeptWiseClosingStage(ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim cSql As String
        Dim bResult As Boolean = False
        Try
            cSql = oclsClientReports.getDeptWiseClosingStage(p_cUserId, p_cUserPassword, p_cDatabaseString, p_cBrowserUserAgent)
            oDs = New DataTable
            oDs = oclsExecute.fnGetTableFromDB(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, ErrorInfo, p_cBrowserUserAgent)
            bResult = True
            If oDs Is Nothing Then
                bResult = False
            ElseIf oDs.Rows.Count <= 0 Then
                bResult = False
            End If
            p_bRecordfound = bResult
            DeptWiseClosingStage = oDs
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Function
#End Region

#Region "Auto Client Import"
    Public Function AutoClientImport(ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim cSql As String
        Dim bResult As Boolean = False
        Try
            cSql = oclsClientReports.getAutoClientImport(p_cFromDate, p_cTodate, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cBrowserUserAgent)
            oDs = New DataTable
            oDs = oclsExecute.fnGetTableFromDB(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, ErrorInfo, p_cBrowserUserAgent)
            bResult = True
            If oDs Is Nothing Then
                bResult = False
            ElseIf oDs.Rows.Count <= 0 Then
                bResult = False
            End If
            p_bRecordfound = bResult
            AutoClientImport = oDs
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Function
#End Region
#Region "CIP Status Report"
    Public Function CIPStatusReport(ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim cSql As String
        Dim bResult As Boolean = False
        Try
            cSql = oclsClientReports.getCIPStatusReport(p_cFromDate, p_cTodate, p_cUserId, p_cUserPassword, p_cDatabaseString, p_cBrowserUserAgent)
            oDs = New DataTable
            oDs = oclsExecute.fnGetTableFromDB(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, ErrorInfo, p_cBrowserUserAgent)
            bResult = True
            If oDs Is Nothing Then bResult = False
            If oDs IsNot Nothing AndAlso oDs.Rows.Count <= 0 Then
                bResult = False
            End If
            p_bRecordfound = bResult
            CIPStatusReport = oDs
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Function
#End Region

#Region "ldccmtomilesreport"
    ''' <summary>
    ''' Like DeptWiseClosingStage, this report has no date bounds.
    ''' </summary>
    Public Function ldccmtomilesrpt(ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim cSql As String
        Dim bResult As Boolean = False
        Try
            cSql = ""
            cSql = oclsClientReports.getldccmtomilesrpt(p_cUserId, p_cUserPassword, p_cDatabaseString, p_cBrowserUserAgent)
            oDs = New DataTable
            oDs = oclsExecute.fnGetTableFromDB(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, ErrorInfo, p_cBrowserUserAgent)
            bResult = True
            If oDs Is Nothing Then
                bResult = False
            ElseIf oDs.Rows.Count <= 0 Then
                bResult = False
            End If
            p_bRecordfound = bResult
            ldccmtomilesrpt = oDs
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Function
#End Region

#Region "cbtsreport1"
    ''' <summary>
    ''' Unlike the other dated reports, this one takes the credentials first and the dates last. All
    ''' five are strings, so passing dates first would compile and quietly give the builder the
    ''' wrong values.
    ''' </summary>
    Public Function cbtsreport1(ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, ByVal p_cFromDate As String, ByVal p_cToDate As String) As DataTable
        Dim cSql As String
        Dim bResult As Boolean = False
        Try
            cSql = ""
            ' The argument order matches this method's own signature, so the dates again follow
            ' the connection string.
            cSql = oclsClientReports.getcbtsreport1(p_cUserId, p_cUserPassword, p_cDatabaseString, p_cFromDate, p_cToDate, p_cBrowserUserAgent)
            oDs = New DataTable
            oDs = oclsExecute.fnGetTableFromDB(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, ErrorInfo, p_cBrowserUserAgent)
            bResult = True
            If oDs Is Nothing Then
                bResult = False
            ElseIf oDs.Rows.Count <= 0 Then
                bResult = False
            End If
            p_bRecordfound = bResult
            cbtsreport1 = oDs
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Function
#End Region

End Class
